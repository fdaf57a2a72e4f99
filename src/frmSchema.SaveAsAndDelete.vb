Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores a copy of the chosen schema, with all its entries, under a new name in
    ''' xmlMySchemas.xml, then shows the copy.
    ''' </summary>
    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        Try
            ' Cancel returns an empty text, so nothing is stored.
            Dim newName As String = Trim(InputBox("Name des neuen Schemas:", "Speichern unter"))
            If newName = "" Then Exit Sub

            Dim xd As New XmlDocument
            xd.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")
            Dim xnRoot As XmlNode = xd.SelectSingleNode("MySchemas")
            Dim xnSource As XmlNode = Nothing

            For Each xn As XmlNode In xnRoot.ChildNodes
                If xn.Attributes("Name").Value = newName Then
                    MsgBox("Ein Schema mit dem Namen """ & newName & """ existiert bereits.")
                    Exit Sub
                End If
                If xnSource Is Nothing AndAlso xn.Attributes("Name").Value = cboSelectSchema.SelectedItem.ToString Then
                    xnSource = xn
                End If
            Next

            Dim xnCopy As XmlNode = xnSource.CloneNode(True)
            xnCopy.Attributes("Name").Value = newName
            xnRoot.AppendChild(xnCopy)
            xd.Save(Connect.strProjectTemplates & "xmlMySchemas.xml")

            refreshSchemaList()
            cboSelectSchema.SelectedItem = newName
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the chosen schema from xmlMySchemas.xml after a confirmation. The first schema
    ''' (the built-in Default schema) cannot be deleted.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If Me.cboSelectSchema.SelectedIndex <= 0 Then
                MsgBox("Das Vorgabeschema ""Default"" kann nicht gelöscht werden. Bitte wählen Sie ein eigenes Schema aus!")
                Exit Sub
            End If

            Dim oldName As String = cboSelectSchema.SelectedItem.ToString
            If MsgBox("Soll das Schema """ & oldName & """ wirklich gelöscht werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Schema löschen") <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            Dim xd As New XmlDocument
            xd.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")
            Dim xnRoot As XmlNode = xd.SelectSingleNode("MySchemas")
            ' A copy of the child list, because removing changes ChildNodes.
            For Each xn As XmlNode In xnRoot.ChildNodes.Cast(Of XmlNode)().ToList()
                If xn.Attributes("Name").Value = oldName Then xnRoot.RemoveChild(xn)
            Next
            xd.Save(Connect.strProjectTemplates & "xmlMySchemas.xml")

            refreshSchemaList()
            ' Show the first (built-in) schema instead of the deleted one.
            If cboSelectSchema.Items.Count > 0 Then cboSelectSchema.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
