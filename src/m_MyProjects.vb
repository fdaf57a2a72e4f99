' Builds and shows a modal project browser from the xmlMyProjects.xml list. A first pass counts
' entries per type, and a second pass adds one tree node per entry under a Lokal or Remote
' category node. Each node is coloured by whether its cockpit map file exists, and the project
' named in settings is highlighted and selected. Any failure is shown in a message box with its
' stack trace.
Imports System.IO

Module m_MyProjects
    Public Sub displayForm()
        Try
            Dim oMyProjectsFrm As New frmMyProjects

            Dim xmlMyProjectsDoc As New Xml.XmlDocument
            ' The file name is appended directly, so strProjectTemplates must already end with a
            ' path separator.
            xmlMyProjectsDoc.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")

            Dim xmlNodeMyProjects As Xml.XmlNode = xmlMyProjectsDoc.SelectSingleNode("MyProjects")

            Dim LokalCount As Integer = 0
            Dim RemoteCount As Integer = 0

            ' Entries with an empty prefix are skipped. ProjectType is matched with Contains, so a
            ' value holding both words counts, and gets a node, under both categories.
            For Each xmlNodeMyProject As System.Xml.XmlNode In xmlNodeMyProjects.ChildNodes
                If xmlNodeMyProject.Attributes.Item("ProjectPrefixName").Value <> "" Then
                    If xmlNodeMyProject.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        LokalCount += 1
                    End If
                    If xmlNodeMyProject.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        RemoteCount += 1
                    End If
                End If
            Next

            For Each xmlNodeMyProject As System.Xml.XmlNode In xmlNodeMyProjects.ChildNodes

                If xmlNodeMyProject.Attributes.Item("ProjectPrefixName").Value <> "" Then

                    Dim PrefixName As String = xmlNodeMyProject.Attributes.Item("ProjectPrefixName").Value

                    Dim SaveLocation As String = xmlNodeMyProject.Attributes.Item("ProjectSaveLocation").Value

                    ' For example, SaveLocation "D:\Proj" and prefix "ABC" give "D:\Proj\ABC\ABC -
                    ' Cockpit des Projekts.mmap".
                    Dim MapFilePath As String = SaveLocation & "\" & PrefixName & "\" & PrefixName & " - Cockpit des Projekts.mmap"

                    Dim MyProjectNode As Windows.Forms.TreeNode

                    If xmlNodeMyProject.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        ' The form's tree must already hold a root node with the Lokal category as
                        ' its first child and the Remote category as its second.
                        MyProjectNode = oMyProjectsFrm.TreeView1.Nodes(0).Nodes(0).Nodes.Add(PrefixName)
                        MyProjectNode.Tag = SaveLocation

                        ' Image 3 with green text means the map file exists, and image 4 with red
                        ' text means it is missing.
                        If File.Exists(MapFilePath) Then
                            MyProjectNode.ImageIndex = 3
                            MyProjectNode.SelectedImageIndex = 3
                            MyProjectNode.ForeColor = Drawing.Color.DarkGreen
                        Else
                            MyProjectNode.ImageIndex = 4
                            MyProjectNode.SelectedImageIndex = 4
                            MyProjectNode.ForeColor = Drawing.Color.DarkRed
                        End If

                        ' The current project keeps its colour but takes image 5, and its category
                        ' is expanded so that it is visible when selected.
                        If MyProjectNode.Text = My.Settings.ProjectPrefixName Then
                            MyProjectNode.ImageIndex = 5
                            MyProjectNode.SelectedImageIndex = 5
                            MyProjectNode.Parent.Expand()
                            oMyProjectsFrm.TreeView1.SelectedNode = MyProjectNode
                            oMyProjectsFrm.TreeView1.Select()
                        End If

                    End If

                    ' This mirrors the Lokal branch under the second category node.
                    If xmlNodeMyProject.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        MyProjectNode = oMyProjectsFrm.TreeView1.Nodes(0).Nodes(1).Nodes.Add(PrefixName)
                        MyProjectNode.Tag = SaveLocation

                        If File.Exists(MapFilePath) Then
                            MyProjectNode.ImageIndex = 3
                            MyProjectNode.SelectedImageIndex = 3
                            MyProjectNode.ForeColor = Drawing.Color.DarkGreen
                        Else
                            MyProjectNode.ImageIndex = 4
                            MyProjectNode.SelectedImageIndex = 4
                            MyProjectNode.ForeColor = Drawing.Color.DarkRed
                        End If

                        If MyProjectNode.Text = My.Settings.ProjectPrefixName Then
                            MyProjectNode.ImageIndex = 5
                            MyProjectNode.SelectedImageIndex = 5
                            MyProjectNode.Parent.Expand()
                            oMyProjectsFrm.TreeView1.SelectedNode = MyProjectNode
                            oMyProjectsFrm.TreeView1.Select()
                        End If

                    End If
                End If
            Next

            ' Sorting reorders nodes alphabetically. The selection set above stays on the same
            ' node object.
            oMyProjectsFrm.TreeView1.Sort()

            oMyProjectsFrm.TreeView1.Nodes(0).Expand()

            ' The labels are set after the loops from the first-pass counts, which use the same
            ' conditions as the node creation.
            oMyProjectsFrm.TreeView1.Nodes(0).Nodes(0).Text = "Lokal (" & LokalCount & ")"

            oMyProjectsFrm.TreeView1.Nodes(0).Nodes(1).Text = "Remote (" & RemoteCount & ")"

            If oMyProjectsFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                oMyProjectsFrm.Close()
            Else
                oMyProjectsFrm.Close()
            End If
            ' The form is disposed here because ShowDialog leaves it undisposed.
            oMyProjectsFrm.Dispose()

        Catch ex As Exception
            ' A missing file, a missing MyProjects root or a missing attribute ends up here,
            ' before the dialog is shown.
            MsgBox(ex.Message & vbNewLine & vbNewLine & ". Stack: " & ex.StackTrace)
        End Try

    End Sub
End Module
