Imports Mindjet.MindManager.Interop
Imports Microsoft.Win32
Imports System.IO
Imports Microsoft.Office.Interop
Imports System
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Xml.XPath

Partial Module NewProject
    Public Sub AttachDocuments(ByVal dTopic As Mindjet.MindManager.Interop.Topic, ByVal pPath As String, ByVal x_FolderId As String, ByVal dfile As String, ByVal dBook As String)
        Try
            ' Only the file name of dfile is kept. For example, pPath "C:\P", folder "F1", prefix
            ' "X1" and dfile "D:\a\plan.docx" give "C:\P\Projektdokumente\F1\X1 - plan.docx".
            Dim accessPath As String = pPath & "\" & "Projektdokumente" & "\" & x_FolderId & "\" & Connect.ProjectPrefixName & " - " & Path.GetFileName(dfile)
            Call Connect.add_cs_DocURLx(dTopic)
            dTopic.Item("http://www.olympic-limited.co.uk").SetAttributeValue("DocURL", accessPath)
            dTopic.Item("http://www.olympic-limited.co.uk").SetAttributeValue("BookMark", dBook)
            dTopic.TopicLabel = ""
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    Public Sub AttachMaps(ByVal dTopic As Mindjet.MindManager.Interop.Topic, ByVal x_linkedMap As String)
        Try
            ' The link climbs one folder with "../", while AttachMapsNav uses the same prefixed
            ' name without it, so the two point to that name one folder level apart.
            dTopic.CreateHyperlink("../" & Connect.ProjectPrefixName & " - " & x_linkedMap)
            dTopic.TopicLabel = ""
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    Public Sub AttachMapsNav(ByVal dTopic As Mindjet.MindManager.Interop.Topic, ByVal x_linkedMap As String)
        Try
            dTopic.CreateHyperlink(Connect.ProjectPrefixName & " - " & x_linkedMap)
            dTopic.TopicLabel = ""
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    Public Function ValidateSchema(ByVal ProjectSchema As String) As Boolean
        Dim AllDocumentsExisting As Boolean = True
        Dim ndXml As XmlDocument = New XmlDocument()
        ndXml.XmlResolver = Nothing
        ' The load sits outside the Try, so a missing or unreadable schema file throws to the
        ' caller instead of showing a box.
        ndXml.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")
        Dim RootNode As XmlNode = ndXml.SelectSingleNode("MySchemas")
        Try
            For Each nodeSchema As XmlNode In RootNode.ChildNodes
                ' Every child with a matching Name is checked, and if none matches the function
                ' returns True. A node lacking the attribute throws and is reported below.
                If nodeSchema.Attributes("Name").Value = ProjectSchema Then
                    For Each node As XmlNode In nodeSchema.ChildNodes
                        Dim DocumentPath As String = node.Attributes("Path").Value
                        ' A Path of "*" never counts as missing, and any other absent path makes
                        ' the result False without ending the loop.
                        If File.Exists(DocumentPath) = False AndAlso DocumentPath <> "*" Then
                            AllDocumentsExisting = False
                        End If
                    Next
                End If
            Next
            Return AllDocumentsExisting

        Catch ex As Exception
            ' After a reported error the function ends without Return and so yields False.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Function
End Module
