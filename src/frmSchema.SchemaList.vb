' Reloads the schema drop-down from the Name attributes of the MySchemas root's children in
' xmlMySchemas.xml, showing any error in a message box.
Partial Public Class frmSchema
   Inherits System.Windows.Forms.Form

   Public Sub refreshSchemaList()
      Try

         ' Cleared first so repeated calls don't duplicate entries.
         cboSelectSchema.Items.Clear()

         Dim xd As New Xml.XmlDocument
         xd.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")

         Dim xnRoot As Xml.XmlNode = xd.SelectSingleNode("MySchemas")
         Dim xn As Xml.XmlNode

         For Each xn In xnRoot.ChildNodes
            cboSelectSchema.Items.Add(xn.Attributes("Name").Value)
         Next

      Catch ex As Exception
         MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
      End Try
   End Sub

End Class
