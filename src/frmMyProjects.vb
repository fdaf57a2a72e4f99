' Shows the projects registered in xmlMyProjects.xml under the project-templates folder as a tree
' with two groups, and lets the user open, close, create, back up, unregister or delete a project.
' Each handler reloads the XML file, so the file on disk is the only shared list; refreshList
' rebuilds the tree after every change. A project node's Text is its ProjectPrefixName and its Tag
' is its save location, and from these the handlers rebuild the mind map path location\name\name -
' Cockpit des Projekts.mmap. Connect.ProjectOpen and My.Settings.ProjectPrefixName record which
' project is open, and AfterSelect reads both to decide which buttons are enabled.
Option Strict Off
Option Explicit On

Imports Mindjet.MindManager.Interop

Public Class frmMyProjects

    ''' <summary>
    ''' Opens the selected project. The path lines run before the Try, so a selected node that is
    ''' Nothing or has no Tag throws outside the handler's error reporting.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim strPath As String = TreeView1.SelectedNode.Tag.ToString
        Dim strProjectName As String = TreeView1.SelectedNode.Text.ToString
        ' For example, Tag "C:\P" and Text "Alpha" give "C:\P\Alpha\Alpha - Cockpit des
        ' Projekts.mmap". AfterSelect and refreshList build the same path.
        Dim strMindMap As String = strPath & "\" & strProjectName & "\" & strProjectName & " - Cockpit des Projekts.mmap"

        Try
            If System.IO.File.Exists(strMindMap) Then

                Dim myXMLfile As Xml.XmlDocument = New Xml.XmlDocument
                ' With no resolver, loading does not fetch external resources such as DTDs or
                ' external entities referenced by the file.
                myXMLfile.XmlResolver = Nothing
                myXMLfile.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
                Dim ParentNode As Xml.XmlNode = myXMLfile.SelectSingleNode("MyProjects")
                Dim ChildNode As Xml.XmlNode

                For Each ChildNode In ParentNode.ChildNodes
                    ' Entries match by name only. If several entries share a name, each one
                    ' overwrites the settings and the last match wins. A missing attribute makes
                    ' Item return Nothing, and the resulting exception goes to HandleError.
                    If ChildNode.Attributes.Item("ProjectPrefixName").Value = strProjectName Then
                        My.Settings.ProjectPrefixName = ChildNode.Attributes.Item("ProjectPrefixName").Value
                        My.Settings.ProjectSaveLocation = ChildNode.Attributes.Item("ProjectSaveLocation").Value
                        My.Settings.ProjectManager = ChildNode.Attributes.Item("ProjectManager").Value
                        My.Settings.ProjectDescription = ChildNode.Attributes.Item("ProjectDescription").Value
                        My.Settings.ProjectComments = ChildNode.Attributes.Item("ProjectComments").Value
                        My.Settings.PlannedEndDate = ChildNode.Attributes.Item("PlannedEndDate").Value
                        My.Settings.PlannedStartDate = ChildNode.Attributes.Item("PlannedStartDate").Value
                        My.Settings.ProjectSchema = ChildNode.Attributes.Item("Schema").Value
                        My.Settings.ProjectType = ChildNode.Attributes.Item("ProjectType").Value
                        My.Settings.ProjectStatus = ChildNode.Attributes.Item("ProjectStatus").Value
                        My.Settings.ProgressOA = ChildNode.Attributes.Item("ProgressOA").Value
                        My.Settings.ProgressSP = ChildNode.Attributes.Item("ProgressSP").Value
                        My.Settings.ProgressIP = ChildNode.Attributes.Item("ProgressIP").Value
                        My.Settings.ProgressDP = ChildNode.Attributes.Item("ProgressDP").Value
                        My.Settings.ProgressCP = ChildNode.Attributes.Item("ProgressCP").Value
                        My.Settings.PathExecutionDesktop = ChildNode.Attributes.Item("PathExecutionDesktop").Value
                        My.Settings.PathDocumentDesktop = ChildNode.Attributes.Item("PathDocumentDesktop").Value
                        My.Settings.PathOrgChart = ChildNode.Attributes.Item("PathOrgChart").Value
                        My.Settings.PathIssueRegister = ChildNode.Attributes.Item("PathIssueRegister").Value
                        My.Settings.PathQualityRegister = ChildNode.Attributes.Item("PathQualityRegister").Value
                        My.Settings.PathRiskRegister = ChildNode.Attributes.Item("PathRiskRegister").Value
                        My.Settings.PathDailyLog = ChildNode.Attributes.Item("PathDailyLog").Value
                        My.Settings.PathLessonsLog = ChildNode.Attributes.Item("PathLessonsLog").Value
                        ' The settings are persisted so that ProjectPrefixName still identifies
                        ' the open project in AfterSelect, refreshList and btnClose_Click. If no
                        ' entry matches, the previous settings stay in place and the map is still
                        ' opened.
                        My.Settings.Save()
                    End If
                Next
                ' The map is opened and zoomed to fit before the form closes. ProjectOpen is set
                ' only after both steps succeed, so a failed open leaves the flag False.
                Connect.o_MM.Documents.Open(strMindMap).Zoom(MmZoomOption.mmZoomOptionFitToMap)
                Me.Close()
                Connect.ProjectOpen = True
            Else
                MsgBox("Das gewählte Projekt kann leider nicht gefunden werden.")
            End If

        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the description box and sets the buttons from the open-project flag and whether the
    ''' selected project's map file exists. The XML load runs before the Try, so a load failure is
    ''' not passed to HandleError.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim myXMLfile As Xml.XmlDocument = New Xml.XmlDocument
        myXMLfile.XmlResolver = Nothing
        myXMLfile.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
        Dim ParentNode As Xml.XmlNode = myXMLfile.SelectSingleNode("MyProjects")
        Dim ChildNode As Xml.XmlNode

        Try
            For Each ChildNode In ParentNode.ChildNodes
                ' If no entry matches, for example when a group node is selected, the box keeps
                ' the previous project's description.
                If ChildNode.Attributes.Item("ProjectPrefixName").Value = TreeView1.SelectedNode.Text Then
                    TextBox1.Text = ChildNode.Attributes.Item("ProjectDescription").Value
                End If
            Next

            ' A node without a Tag throws here, and the Catch reports it, leaving the buttons as
            ' they were.
            Dim strPath As String = TreeView1.SelectedNode.Tag.ToString
            Dim strProjectName As String = TreeView1.SelectedNode.Text.ToString
            Dim strMindMap As String = strPath & "\" & strProjectName & "\" & strProjectName & " - Cockpit des Projekts.mmap"

            ' While a project is open, every action except Close is disabled. Close is enabled
            ' only on the node whose text equals the stored ProjectPrefixName.
            If Connect.ProjectOpen = True Then
                btnOpen.Enabled = False
                btnRemove.Enabled = False
                btnNew.Enabled = False
                btnBackUp.Enabled = False
                btnDelete.Enabled = False
                If My.Settings.ProjectPrefixName = TreeView1.SelectedNode.Text Then
                    btnClose.Enabled = True
                Else
                    btnClose.Enabled = False
                End If

            ElseIf Connect.ProjectOpen = False Then
                ' With no project open, all actions except Close are offered when the map exists.
                ' When it is missing, only New and Remove remain, and Remove is blocked for nodes
                ' whose Tag is the literal text "null".
                If System.IO.File.Exists(strMindMap) Then
                    btnOpen.Enabled = True
                    btnRemove.Enabled = True
                    btnClose.Enabled = False
                    btnNew.Enabled = True
                    btnBackUp.Enabled = True
                    btnDelete.Enabled = True
                Else
                    btnOpen.Enabled = False
                    If TreeView1.SelectedNode.Tag.ToString = "null" Then
                        btnRemove.Enabled = False
                    Else
                        btnRemove.Enabled = True
                    End If
                    btnClose.Enabled = False
                    btnNew.Enabled = True
                    btnBackUp.Enabled = False
                    btnDelete.Enabled = False
                End If
            End If
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Unregisters the selected project by deleting its XML entry only; its files on disk are left
    ''' untouched. The tree is refreshed afterwards even if the user answers No or an error occurs.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            If MsgBox("Die Ausführung dieses Befehls wird das Projekt verschieben. Wollen Sie fortsetzen?", MsgBoxStyle.YesNo, "Bestätigen Sie das Verschieben des gewählten Projekts!") = MsgBoxResult.Yes Then

                Dim myXMLfile As Xml.XmlDocument = New Xml.XmlDocument
                myXMLfile.XmlResolver = Nothing
                myXMLfile.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
                Dim ParentNode As Xml.XmlNode = myXMLfile.SelectSingleNode("MyProjects")
                Dim ChildNode As Xml.XmlNode

                For Each ChildNode In ParentNode.ChildNodes
                    If ChildNode.Attributes.Item("ProjectPrefixName").Value = TreeView1.SelectedNode.Text Then
                        ' Leaving the loop right after RemoveChild stops enumeration of the
                        ' collection being modified. Only the first entry with that name is
                        ' removed.
                        ChildNode.ParentNode.RemoveChild(ChildNode)
                        Exit For
                    End If
                Next
                ' Save writes the whole document back over the same file the entries were read
                ' from.
                myXMLfile.Save(Connect.strProjectTemplates & "xmlMyProjects.xml")
            End If
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        Call refreshList()
    End Sub

    ''' <summary>
    ''' Rebuilds both groups from the XML file. It expects the first root node to have its local
    ''' group at child index 0 and its remote group at index 1.
    ''' </summary>
    Private Sub refreshList()
        TreeView1.Nodes.Item(0).Nodes(0).Nodes.Clear()
        TreeView1.Nodes.Item(0).Nodes(1).Nodes.Clear()
        TextBox1.Text = ""

        Dim myXMLfile As Xml.XmlDocument = New Xml.XmlDocument
        myXMLfile.XmlResolver = Nothing
        myXMLfile.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
        Dim ParentNode As Xml.XmlNode = myXMLfile.SelectSingleNode("MyProjects")
        Dim ChildNode As Xml.XmlNode

        Dim localCount As Integer = 0
        Dim remoteCount As Integer = 0

        ' The first pass only counts entries, so the group labels can show totals after the nodes
        ' are added.
        Try  'count Number of Local Projects and Remote Projects
            For Each ChildNode In ParentNode.ChildNodes
                ' Entries with an empty ProjectPrefixName are skipped in both passes and never
                ' appear in the tree.
                If ChildNode.Attributes.Item("ProjectPrefixName").Value <> "" Then
                    ' Contains is case-sensitive substring matching. A type containing both
                    ' "Lokal" and "Remote" is counted in, and listed under, both groups.
                    If ChildNode.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        localCount = localCount + 1
                    End If
                    If ChildNode.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        remoteCount = remoteCount + 1
                    End If
                End If
            Next

            For Each ChildNode In ParentNode.ChildNodes
                Dim strMindMap As String

                If ChildNode.Attributes.Item("ProjectPrefixName").Value <> "" Then
                    Dim strProjectName As String = ChildNode.Attributes.Item("ProjectPrefixName").Value
                    Dim strPath As String = ChildNode.Attributes.Item("ProjectSaveLocation").Value
                    strMindMap = strPath & "\" & strProjectName & "\" & strProjectName & " - Cockpit des Projekts.mmap"

                    If ChildNode.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        Dim projectNode As TreeNode = TreeView1.Nodes.Item(0).Nodes(0).Nodes.Add(strProjectName)
                        ' The Tag keeps the save location so that the click handlers can rebuild
                        ' the map and folder paths.
                        projectNode.Tag = strPath
                        ' Image 3 with green text is used when the map file exists, and image 4
                        ' with dark red text when it does not. Image 5 then replaces either one
                        ' for the node whose name equals the stored ProjectPrefixName.
                        If System.IO.File.Exists(strMindMap) Then
                            projectNode.ImageIndex = 3
                            projectNode.SelectedImageIndex = 3
                            projectNode.ForeColor = Color.DarkGreen
                        Else
                            projectNode.ImageIndex = 4
                            projectNode.SelectedImageIndex = 4
                            projectNode.ForeColor = Color.DarkRed
                        End If
                        If projectNode.Text = My.Settings.ProjectPrefixName Then
                            projectNode.ImageIndex = 5
                            projectNode.SelectedImageIndex = 5
                        End If
                    End If

                    If ChildNode.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        Dim projectNode As TreeNode = TreeView1.Nodes.Item(0).Nodes(1).Nodes.Add(strProjectName)
                        projectNode.Tag = strPath
                        If System.IO.File.Exists(strMindMap) Then
                            projectNode.ImageIndex = 3
                            projectNode.SelectedImageIndex = 3
                            projectNode.ForeColor = Color.DarkGreen
                        Else
                            projectNode.ImageIndex = 4
                            projectNode.SelectedImageIndex = 4
                            projectNode.ForeColor = Color.DarkRed
                            btnOpen.Enabled = False
                        End If
                        If projectNode.Text = My.Settings.ProjectPrefixName Then
                            projectNode.ImageIndex = 5
                            projectNode.SelectedImageIndex = 5
                        End If
                    End If
                End If
            Next

            ' The group labels are rewritten after sorting. For example, two local entries and one
            ' remote entry give "Lokal (2)" and "Remote (1)".
            TreeView1.Sort()
            TreeView1.Nodes.Item(0).Expand()
            TreeView1.Nodes.Item(0).Nodes(0).Text = "Lokal (" & localCount & ")"
            TreeView1.Nodes.Item(0).Nodes(1).Text = "Remote (" & remoteCount & ")"
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The name is captured before RefreshProperties runs. Every open document whose name contains
    ''' it is then saved and closed.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim strSearch As String = My.Settings.ProjectPrefixName.ToString
        RefreshProperties()

        Try 'Saving and closing all mindmaps open with the name "strSearch" (should STRICTLY be only 3!!!)
            Dim blnFound As Boolean = True
            ' After each close the scan restarts from item 1, because closing shifts the
            ' collection's indexes. For example, with "Alpha - Cockpit", "Beta" and "Alpha - Log"
            ' open, the first pass closes item 1 and the second closes "Alpha - Log", now item 2.
            ' The third finds no match and ends the loop.
            Do While blnFound = True
                blnFound = False
                For i = 1 To Connect.o_MM.Documents.Count
                    ' Like matches any name that contains the text, so "Alpha" also matches
                    ' "Alphabet". Characters such as ?, # or [ in the name act as pattern symbols.
                    If Connect.o_MM.Documents.Item(i).Name Like "*" & strSearch & "*" Then
                        Connect.o_MM.Documents.Item(i).Save()
                        Connect.o_MM.Documents.Item(i).Close()
                        blnFound = True
                        Exit For
                    End If
                Next i
            Loop
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try

        ' This step also runs when saving or closing a document failed.
        ClearUserSettings()

        ' The flag is cleared even if a save or close failed, and the rebuilt tree drops the
        ' open-project image only if ClearUserSettings changed the stored name.
        Connect.ProjectOpen = False
        btnClose.Enabled = False
        refreshList()
    End Sub

    ''' <summary>
    ''' Shows the new-project dialog modally and creates the project only on OK. New is disabled
    ''' during creation and re-enabled after the tree is refreshed, whatever the outcome.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click
        Try
            Dim newProjectForm As New frmNewProject

            If newProjectForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                btnNew.Enabled = False
                CreateNewProject()
                newProjectForm.Close()
            Else
                newProjectForm.Close()
            End If
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try

        refreshList()
        btnNew.Enabled = True
    End Sub

    Private Sub btnBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackUp.Click
        ' These lines run before the Try, so a node without a Tag throws here without HandleError.
        Dim strProjectFolder As String = TreeView1.SelectedNode.Tag.ToString + "\"
        Dim strProjectName As String = TreeView1.SelectedNode.Text.ToString
        Dim strPath As String = strProjectFolder & strProjectName

        Try
            ' Directories are created before files are copied, so every file copy has an existing
            ' target folder.
            If System.IO.Directory.Exists(strPath) = True Then
                Dim BrowseFolder As New FolderBrowserDialog
                BrowseFolder.Description = "Bitte wählen Sie einen Ordner für ein Backup Ihres Projekts aus!"
                If BrowseFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    MsgBox("Von Ihrem Projekt wird ein Backup angelegt in " & BrowseFolder.SelectedPath)
                    ' First copy the directory using the Directory class' GetDirectories and Create Directory methods.
                    Dim folders() As String = System.IO.Directory.GetDirectories(strPath, "*", IO.SearchOption.AllDirectories)
                    Dim i As Integer
                    For i = 0 To folders.Length - 1
                        ' Replace swaps the project path for the chosen folder. For example, with
                        ' strPath "C:\P\Alpha" and target "D:\Bak", "C:\P\Alpha\Docs" becomes
                        ' "D:\Bak\Docs", so the contents land directly in the chosen folder, not
                        ' in an Alpha subfolder.
                        System.IO.Directory.CreateDirectory(folders(i).Replace(strPath, BrowseFolder.SelectedPath))
                    Next

                    ' Now copy the files. The Directory class' GetFiles method is used for this. Then
                    ' simply loop through the returned list of files (using a For Each loop) and use
                    ' the File class' Copy method to copy the individual files to their new home.
                    Dim files() As String = System.IO.Directory.GetFiles(strPath, "*.*", IO.SearchOption.AllDirectories)
                    For Each strFile As String In files
                        ' File.Copy does not overwrite, so an existing target file throws and
                        ' stops the backup part-way. Files copied before that point remain.
                        System.IO.File.Copy(strFile, strFile.Replace(strPath, BrowseFolder.SelectedPath))
                    Next
                    MsgBox("Das Backup für Ihr Projekt wurde durchgeführt")
                    BrowseFolder.Dispose()
                Else
                    BrowseFolder.Dispose()
                End If
            Else
                MsgBox("Das ausgewählte Projekt ist nicht mehr länger verfügbar")
            End If
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first XML entry with the selected name and recursively deletes the project
    ''' folder. If the folder does not exist, only the entry is removed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If MsgBox("Die Ausführung dieses Befehls wird das Projekt verschieben UND ALLE Projektdateien löschen . Wollen Sie fortsetzen?", MsgBoxStyle.YesNo, "Bestätigen Sie das Verschieben und Löschen des gewählten Projekts!") = MsgBoxResult.Yes Then

                Dim strProjectFolder As String = TreeView1.SelectedNode.Tag.ToString + "\"
                Dim strProjectName As String = TreeView1.SelectedNode.Text.ToString
                Dim strPath As String = strProjectFolder & strProjectName

                Dim myXMLfile As Xml.XmlDocument = New Xml.XmlDocument
                myXMLfile.XmlResolver = Nothing
                myXMLfile.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
                Dim ParentNode As Xml.XmlNode = myXMLfile.SelectSingleNode("MyProjects")
                Dim ChildNode As Xml.XmlNode

                For Each ChildNode In ParentNode.ChildNodes
                    If ChildNode.Attributes.Item("ProjectPrefixName").Value = strProjectName Then
                        ChildNode.ParentNode.RemoveChild(ChildNode)
                        If Not System.IO.Directory.Exists(strPath) Then Exit For
                        ' The entry is removed only in memory at this point. If Delete throws,
                        ' Save is never reached and the file on disk still lists the project.
                        System.IO.Directory.Delete(strPath, True)
                        Exit For
                    End If
                Next
                myXMLfile.Save(Connect.strProjectTemplates & "xmlMyProjects.xml")

            End If
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        ' The tree is rebuilt whether the user confirmed, declined or an error occurred.
        refreshList()
    End Sub

End Class
