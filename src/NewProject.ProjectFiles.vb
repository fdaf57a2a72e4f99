' Registers a new project in a shared XML catalog and sets up its files by copying a template
' directory and prefixing the copied files' names. WriteXml reads the project settings held on
' Connect, along with module-level template paths and suffixes, and appends one Project element to
' the catalog. Its stored paths use the form "prefix - filename", which is the naming that
' RenameTemplates gives files. Each routine reports errors in a message box instead of throwing,
' so a caller carries on after a failure.
Imports System.IO
Imports System.Xml
Partial Module NewProject

    ''' <summary>
    ''' Loads the catalog, builds the element, appends it and saves back to the same file. Because
    ''' saving is the last step, a failed load or a missing root element leaves the file unchanged.
    ''' </summary>
    Private Sub WriteXml()

        ' The project folder is the save location plus the prefix name, joined with a backslash.
        Dim strProjectPath As String = Connect.ProjectSaveLocation & "\" & Connect.ProjectPrefixName

        Try
            Dim doc As New XmlDocument

            'open XML file
            doc.Load(Connect.commonPath & "\OPTi-P2V2\xmlMyProjects.xml")

            'create a projectElement element 
            Dim projectElement As XmlElement = doc.CreateElement("Project")

            'Add an attribute to the projectElement element
            projectElement.SetAttribute("ProjectPrefixName", Connect.ProjectPrefixName)
            projectElement.SetAttribute("ProjectManager", Connect.ProjectManager)
            projectElement.SetAttribute("ProjectSaveLocation", Connect.ProjectSaveLocation)
            ' Short date strings follow the current culture's format.
            projectElement.SetAttribute("PlannedStartDate", Connect.PlannedStartDate.ToShortDateString)
            projectElement.SetAttribute("PlannedEndDate", Connect.PlannedEndDate.ToShortDateString)
            projectElement.SetAttribute("ProjectType", Connect.ProjectType)
            projectElement.SetAttribute("ProjectDescription", Connect.ProjectDescription)
            projectElement.SetAttribute("Schema", Connect.ProjectSchema)
            projectElement.SetAttribute("ProjectStatus", "Erwarte Initiierung")
            ' Each of the five progress values starts at "0".
            projectElement.SetAttribute("ProgressOA", "0")
            projectElement.SetAttribute("ProgressSP", "0")
            projectElement.SetAttribute("ProgressIP", "0")
            projectElement.SetAttribute("ProgressDP", "0")
            projectElement.SetAttribute("ProgressCP", "0")
            projectElement.SetAttribute("ProjectComments", "Tragen Sie hier Ihre Kommentare zum Projekt ein:")
            ' Path attributes are built as folder, prefix, " - ", template file name, then the
            ' bookmark suffix. For example, prefix "ABC" and template "X\Plan.docx" give
            ' "<folder>\ABC - Plan.docx" plus the suffix.
            projectElement.SetAttribute("PathExecutionDesktop", strProjectPath & "\" & Connect.ProjectPrefixName & " - " & Path.GetFileName(pathExecutionDesktop) & pathExecutionDesktopBM)
            projectElement.SetAttribute("PathDocumentDesktop", strProjectPath & "\" & Connect.ProjectPrefixName & " - " & Path.GetFileName(pathDocumentDesktop) & PathDocumentDesktopBM)
            projectElement.SetAttribute("PathOrgChart", strProjectPath & "\" & Connect.ProjectPrefixName & " - " & Path.GetFileName(pathOrgChart) & pathOrgChartBM)
            ' Register paths also insert the "\Projektdokumente" folder and pRecords before the
            ' file name.
            projectElement.SetAttribute("PathIssueRegister", strProjectPath & "\Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA12) & dA12bm)
            projectElement.SetAttribute("PathQualityRegister", strProjectPath & "\Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA23) & dA23bm)
            projectElement.SetAttribute("PathRiskRegister", strProjectPath & "\Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA25) & dA25bm)
            projectElement.SetAttribute("PathDailyLog", strProjectPath & "\Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA7) & dA7bm)
            projectElement.SetAttribute("PathLessonsLog", strProjectPath & "\Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA14) & dA14bm)


            'Add to root element of the xml file
            doc.DocumentElement.AppendChild(projectElement)

            'To save at doc
            doc.Save(Connect.commonPath & "\OPTi-P2V2\xmlMyProjects.xml")

        Catch ex As Exception

            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

        End Try

    End Sub
    ''' <summary>
    ''' Copies the whole template tree. Passing True overwrites files that already exist at the
    ''' target.
    ''' </summary>
    Private Sub CopyTemplates(ByVal strTemplates As String, ByVal strDirectory As String)
        Try
            My.Computer.FileSystem.CopyDirectory(strTemplates, strDirectory, True)

        Catch ex As Exception

            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

        End Try
    End Sub
    ''' <summary>
    ''' Only the files directly in the directory are renamed, not those in subfolders. Running this
    ''' twice would prefix names twice.
    ''' </summary>
    Private Sub RenameTemplates(ByVal strDirectory As String)

        Dim targetDirectory As New System.IO.DirectoryInfo(strDirectory)
        Dim newName As String


        ' The outer catch covers failures of GetFiles, such as a missing directory.
        Try
            For Each currentFile As IO.FileInfo In targetDirectory.GetFiles()

                newName = Connect.ProjectPrefixName & " - " & currentFile.Name

                ' The inner catch lets the remaining files be renamed after one rename fails.
                Try
                    My.Computer.FileSystem.RenameFile(currentFile.FullName, newName)

                Catch ex As Exception

                    MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

                End Try

            Next

        Catch ex As Exception

            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

        End Try
    End Sub
End Module
