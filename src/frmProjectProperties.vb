Imports System.Xml

''' <summary>
''' Project properties, filled by MasterTasks.pPropertiesCommand. OK keeps the status and the
''' comments in the settings and in the project's entry of xmlMyProjects.xml, where
''' frmMyProjects.btnOpen reads them when the project is opened again.
''' </summary>
Public Class frmProjectProperties

    ''' <summary>
    ''' btnOK has DialogResult OK, so the form closes after this handler returns.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            My.Settings.ProjectStatus = ComboBox1.Text
            My.Settings.ProjectComments = RichTextBox1.Text
            My.Settings.Save()

            Dim My_Doc As New XmlDocument
            My_Doc.XmlResolver = Nothing
            My_Doc.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
            Dim My_Root As XmlNode = My_Doc.SelectSingleNode("MyProjects")

            ' Every entry with the open project's prefix is updated, as in RefreshProperties.
            For Each oNode As XmlNode In My_Root.ChildNodes
                Dim oProject As XmlElement = TryCast(oNode, XmlElement)
                If oProject IsNot Nothing AndAlso oProject.GetAttribute("ProjectPrefixName") = My.Settings.ProjectPrefixName Then
                    oProject.SetAttribute("ProjectStatus", ComboBox1.Text)
                    oProject.SetAttribute("ProjectComments", RichTextBox1.Text)
                End If
            Next

            My_Doc.Save(Connect.strProjectTemplates & "xmlMyProjects.xml")
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
