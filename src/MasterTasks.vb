' Runs the project commands of a MindManager add-in: it copies attributes from an XML template
' onto labelled topics, scores phase progress from done tasks in the project's cockpit map,
' colours health-check branches by their share of done tasks, maps the project's document folders,
' and adds, edits or deletes stage, task and member topics through dialogs. Most paths are built
' from My.Settings.ProjectSaveLocation and ProjectPrefixName, so those settings must name the
' current project first. stageCMD and taskCMD pick an action from their form's radio buttons. They
' then call a worker that reads the module's public fields and the current selection instead of
' taking parameters.
Imports System.Security
Imports System.Security.Permissions
Imports System.Xml
Imports Mindjet.MindManager.Interop

Module MasterTasks
    'Global Declarations
    Public memberPosition As String = ""
    Public memberName As String = ""
    Public memberEmail As String = ""
    ''' <summary>
    ''' stageName and stageComments give the folder name under Phasenplaene and the notes for
    ''' createStage and editStage. DirName is the existing folder name that editStage renames and
    ''' deleteStage removes. All three keep their values between commands, since nothing in this
    ''' module clears them.
    ''' </summary>
    Public stageName, stageComments, DirName As String
    ''' <summary>
    ''' addTask and editTask copy these values onto a task topic. TaskDurType must equal one of the
    ''' four German unit labels in their Select Case, or the task's duration unit is left as it was,
    ''' and TaskDuration is then read in that unit.
    ''' </summary>
    Public taskName As String
    Public taskPriority As MmTaskPriority
    Public taskStartDate, taskEndDate As Date
    Public TaskDuration As Decimal
    Public TaskDurType, taskNotes, taskRes As String
    ''' <summary>
    ''' Declared WithEvents so that iterator_TopicFound receives its TopicFound events. Each new
    ''' assignment in pHealthCheckCommand moves the handler to the new finder and detaches it from
    ''' the previous one, and setting the field to Nothing detaches it altogether.
    ''' </summary>
    Private WithEvents iterator As TopicFinder
    ''' <summary>
    ''' Counts of found topics, and of those whose task is done, for the branch being searched. They
    ''' are module state because the event handler increments them, not the loop, and
    ''' pHealthCheckCommand zeroes them after each branch.
    ''' </summary>
    Private tCnt As Integer = 0
    Private tDoneCnt As Integer = 0

    ''' <summary>
    ''' Looks at every topic of every open map and, for each topic with a non-empty label, finds the
    ''' MapTopics entries whose TopicId attribute equals that label. Each match writes its ten
    ''' attribute values onto the topic under the custom namespace, so if several entries share one
    ''' TopicId, the last one in the file decides the values.
    ''' </summary>
    Sub TagMaps()
        Dim oCurrDoc As Document
        Try
            oCurrDoc = Connect.o_MM.ActiveDocument

            'This code tags the maps with metadata for MM. ------------------------------------------
            Dim My_Doc As New XmlDocument
            My_Doc.XmlResolver = Nothing
            ' Connect.strProjectTemplates is joined to the file name with no separator, so it must
            ' already end in one. With no resolver, Load does not fetch external DTDs or entities
            ' named by the file.
            Call My_Doc.Load(Connect.strProjectTemplates & "xmlMasterMapTemplatesSchemas.xml")
            ' The XPath is evaluated from the document node, so this returns the root only when it
            ' is named MapTopics and otherwise Nothing. Nothing then throws as soon as a labelled
            ' topic reaches the ChildNodes loop.
            Dim My_Root As XmlNode = My_Doc.SelectSingleNode("MapTopics")

            Dim oDoc As Document
            Dim oTopic As Topic
            Dim oNode As XmlNode

            ' The open maps are listed first, so closing one below skips none of the others.
            Dim oDocs As List(Of Document) = Connect.o_MM.Documents.Cast(Of Document).ToList()
            For Each oDoc In oDocs
                For Each oTopic In oDoc.Range(MmRange.mmRangeAllTopics)
                    ' Unlabelled topics are skipped before the XML is scanned, so only labelled
                    ' topics cost a pass over all template entries.
                    If oTopic.TopicLabel.ToString() <> "" Then

                        For Each oNode In My_Root.ChildNodes

                            ' Attributes.Item returns Nothing for an attribute the node lacks. Any
                            ' child node without a TopicId, or a matching node lacking any of the
                            ' other nine attributes, therefore throws. The catch then ends the run
                            ' for every map not yet processed, while maps already saved stay
                            ' saved.
                            If oNode.Attributes.Item("TopicId").Value = oTopic.TopicLabel.ToString() Then

                                Dim TopicId As String = oNode.Attributes.Item("TopicId").Value
                                Dim DocId As String = oNode.Attributes.Item("DocId").Value
                                Dim FolderId As String = oNode.Attributes.Item("FolderId").Value
                                Dim OGCURL As String = oNode.Attributes.Item("OGCURL").Value
                                Dim UserURL As String = oNode.Attributes.Item("UserURL").Value
                                Dim TriggerId As String = oNode.Attributes.Item("TriggerId").Value
                                Dim LinkedMap As String = oNode.Attributes.Item("LinkedMap").Value
                                Dim DocURL As String = oNode.Attributes.Item("DocURL").Value
                                Dim FolderURL As String = oNode.Attributes.Item("FolderURL").Value
                                Dim Type As String = oNode.Attributes.Item("Type").Value

                                ' Indexing the topic by the namespace URI gives the attribute set
                                ' these values are written to. RefreshProperties later reads
                                ' TopicId back from the same namespace to score done tasks.
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("TopicId", TopicId)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("DocId", DocId)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("FolderId", FolderId)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("OGCURL", OGCURL)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("UserURL", UserURL)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("TriggerId", TriggerId)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("LinkedMap", LinkedMap)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("DocURL", DocURL)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", FolderURL)
                                oTopic("http://www.brimevia.co.uk").SetAttributeValue("Type", Type)

                            End If

                        Next

                    End If

                Next
                ' With only one map open, the tags are written into it but the map is neither
                ' saved nor closed. With several, each of them is saved and closed.
                If oDocs.Count > 1 Then
                    oDoc.Save()
                    oDoc.Close()
                End If
            Next

            'This code tags the maps with metadata for MM. ------------------------------------------

            MsgBox("Tagging complete")

        Catch ex As Exception
            ' Shows the message and stack trace. Nothing already written is undone, and the final
            ' Tagging complete box does not appear.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

        End Try

    End Sub


    ''' <summary>
    ''' Resets the project settings to empty strings and the five progress scores to 0. Save then
    ''' writes them to the user settings store, so they stay cleared in later sessions.
    ''' </summary>
    Sub ClearUserSettings()
        Try
            My.Settings.ProjectPrefixName = ""
            My.Settings.ProjectSaveLocation = ""
            My.Settings.ProjectManager = ""
            My.Settings.ProjectDescription = ""
            My.Settings.PlannedEndDate = ""
            My.Settings.PlannedStartDate = ""
            My.Settings.ProjectSchema = ""
            My.Settings.ProjectType = ""
            My.Settings.ProjectStatus = ""
            My.Settings.ProgressOA = 0
            My.Settings.ProgressIP = 0
            My.Settings.ProgressSP = 0
            My.Settings.ProgressDP = 0
            My.Settings.ProgressCP = 0
            My.Settings.ProjectComments = ""
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)

        End Try
    End Sub

    ''' <summary>
    ''' RefreshProperties runs first and outside the Try. It catches and reports its own errors, so
    ''' a failure there still lets the dialog open with the settings as they were.
    ''' </summary>
    Sub pPropertiesCommand()
        Call RefreshProperties()
        Try

            ' The string settings convert implicitly to Date. An empty or unparsable value, as
            ' ClearUserSettings leaves them, throws here, and the catch shows the message instead
            ' of the dialog.
            Dim pStartDate As Date = My.Settings.PlannedStartDate
            Dim pEndDate As Date = My.Settings.PlannedEndDate
            ' All three counts include both ends. Example: with a start at midnight on a Monday,
            ' an end on the Friday and today the Wednesday, total is 5, elapsed is 3 (Monday to
            ' now) and remaining is 3 (Wednesday to Friday), so today is counted in both elapsed
            ' and remaining.
            Dim totalWeekDays As Integer = CountWeekDays(pStartDate, pEndDate)

            Dim elapsedWeekDays As Integer = CountWeekDays(pStartDate, Date.Now)

            Dim remainingWeekDays As Integer = CountWeekDays(Date.Today, pEndDate)

            Dim frmProps As New frmProjectProperties

            frmProps.Label13.Text = My.Settings.ProjectPrefixName
            frmProps.Label14.Text = My.Settings.ProjectManager
            frmProps.Label15.Text = pStartDate.ToShortDateString
            frmProps.Label16.Text = pEndDate.ToShortDateString
            frmProps.totalDays.Text = totalWeekDays.ToString
            frmProps.ComboBox1.Text = My.Settings.ProjectStatus
            ' A ProgressBar rejects a Value above its Maximum, so once elapsed reaches the total,
            ' the bar and the text are held at the total. Before that, the text shows
            ' elapsed/remaining, for example 3/3 for the Wednesday above.
            frmProps.ProgressBar1.Maximum = totalWeekDays
            If elapsedWeekDays >= totalWeekDays Then
                frmProps.ProgressBar1.Value = totalWeekDays
                frmProps.elapsedDays.Text = totalWeekDays.ToString
            Else
                frmProps.ProgressBar1.Value = elapsedWeekDays
                frmProps.elapsedDays.Text = elapsedWeekDays.ToString + "/" & remainingWeekDays
            End If
            frmProps.RichTextBox1.Text = My.Settings.ProjectComments

            ' Both results lead to Dispose, so the dialog's result changes nothing here.
            If frmProps.ShowDialog = Windows.Forms.DialogResult.OK Then
                frmProps.Dispose()
            Else
                frmProps.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the project's cockpit map and marks which of a fixed list of TopicId values belong to
    ''' done tasks. It turns those marks into four phase scores and their sum. The scores go to
    ''' My.Settings and then into the xmlMyProjects.xml entry whose ProjectPrefixName matches the
    ''' current project. The map is opened and left open, since nothing here closes or saves it.
    ''' </summary>
    Sub RefreshProperties()
        Dim oUnTopic As Topic
        Dim oDoc As Document
        Dim oTopic As Topic
        Dim oNode As XmlNode
        Dim pStageStrength, pDevelopStrength, pImplementStrength, pCloseStrength, pProgress As Integer
        Dim OAstrength1, OAstrength2, OAstrength3, OAstrength4, OAstrength5, OAstrength6 As Integer
        Dim DPstrength1, DPstrength2, DPstrength3, DPstrength4, DPstrength5 As Integer
        Dim IPstrength1, IPstrength2, IPstrength3, IPstrength4, IPstrength5, IPstrength6, IPstrength7, IPstrength8 As Integer
        Dim CPstrength1, CPstrength2, CPstrength3, CPstrength4, CPstrength5 As Integer
        Dim oProperties As Document
        ' Example: save location D:\Work and prefix P1 give D:\Work\P1\P1 - Cockpit des
        ' Projekts.mmap. The other commands here build their map paths with the same folder
        ' pattern.
        Dim filePath As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\" & My.Settings.ProjectPrefixName & " - Cockpit des Projekts.mmap"

        Try
            ''-------------------------------------------------------------------------------
            Dim fp As New FileIOPermission(FileIOPermissionAccess.Write, filePath)
            fp.Assert()
            oProperties = Connect.o_MM.Documents.Open(filePath)

            oDoc = oProperties
            oUnTopic = oProperties.CentralTopic
            ' oUnTopic just points at each topic in turn. The flags only ever go from 0 to 1, so a
            ' TopicId found on several topics counts as done if any one of them is done.
            For Each oTopic In oDoc.Range(MmRange.mmRangeAllTopics)
                oUnTopic = oTopic
                'Stage Outlining Strength Checks
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t1" And oUnTopic.Task.IsDone = True Then OAstrength1 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t2" And oUnTopic.Task.IsDone = True Then OAstrength2 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t3" And oUnTopic.Task.IsDone = True Then OAstrength3 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t4" And oUnTopic.Task.IsDone = True Then OAstrength4 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t5" And oUnTopic.Task.IsDone = True Then OAstrength5 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a1t6" And oUnTopic.Task.IsDone = True Then OAstrength6 = 1

                'Develop Phase Strength Checks
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a2t1" And oUnTopic.Task.IsDone = True Then DPstrength1 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a2t2" And oUnTopic.Task.IsDone = True Then DPstrength2 = 1
                ' Only the first, second and fifth develop IDs are checked, and below they become
                ' develop scores 1, 2 and 3.
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a2t5" And oUnTopic.Task.IsDone = True Then DPstrength5 = 1

                'Implement Phase Strength Checks
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t1" And oUnTopic.Task.IsDone = True Then IPstrength1 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t2" And oUnTopic.Task.IsDone = True Then IPstrength2 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t3" And oUnTopic.Task.IsDone = True Then IPstrength3 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t4" And oUnTopic.Task.IsDone = True Then IPstrength4 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t5" And oUnTopic.Task.IsDone = True Then IPstrength5 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t6" And oUnTopic.Task.IsDone = True Then IPstrength6 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t7" And oUnTopic.Task.IsDone = True Then IPstrength7 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a3t8" And oUnTopic.Task.IsDone = True Then IPstrength8 = 1

                'Close Phase Strength Checks
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a7t1" And oUnTopic.Task.IsDone = True Then CPstrength1 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a7t2" And oUnTopic.Task.IsDone = True Then CPstrength2 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a7t3" And oUnTopic.Task.IsDone = True Then CPstrength3 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a7t4" And oUnTopic.Task.IsDone = True Then CPstrength4 = 1
                If oUnTopic("http://www.brimevia.co.uk").GetAttributeValue("TopicId") = "_a7t5" And oUnTopic.Task.IsDone = True Then CPstrength5 = 1
            Next oTopic
            ' Each phase score is the length of the unbroken run of done flags counted from the
            ' first. A later line overwrites an earlier one only when its longer run is complete.
            ' Example: stage flags 1, 2 and 3 done, 4 missing, 5 and 6 done gives pStageStrength
            ' 3.
            If OAstrength1 = 1 Then pStageStrength = 1
            If OAstrength1 = 1 And OAstrength2 = 1 Then pStageStrength = 2
            If OAstrength1 = 1 And OAstrength2 = 1 And OAstrength3 = 1 Then pStageStrength = 3
            If OAstrength1 = 1 And OAstrength2 = 1 And OAstrength3 = 1 And OAstrength4 = 1 Then pStageStrength = 4
            If OAstrength1 = 1 And OAstrength2 = 1 And OAstrength3 = 1 And OAstrength4 = 1 And OAstrength5 = 1 Then pStageStrength = 5
            If OAstrength1 = 1 And OAstrength2 = 1 And OAstrength3 = 1 And OAstrength4 = 1 And OAstrength5 = 1 And OAstrength6 = 1 Then pStageStrength = 6

            ' The phases are gated. Develop is scored only once all six stage flags are set,
            ' implement only once develop reaches 2, and close only once implement reaches 8.
            ' Otherwise the later phases stay at 0 even if their tasks are done.
            If pStageStrength = 6 Then
                If DPstrength1 = 1 Then pDevelopStrength = 1
                If DPstrength1 = 1 And DPstrength2 = 1 Then pDevelopStrength = 2
                If DPstrength1 = 1 And DPstrength2 = 1 And DPstrength5 = 1 Then pDevelopStrength = 3
            End If
            If pDevelopStrength >= 2 Then
                If IPstrength1 = 1 Then pImplementStrength = 1
                If IPstrength1 = 1 And IPstrength2 = 1 Then pImplementStrength = 2
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 Then pImplementStrength = 3
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 And IPstrength4 = 1 Then pImplementStrength = 4
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 And IPstrength4 = 1 And IPstrength5 = 1 Then pImplementStrength = 5
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 And IPstrength4 = 1 And IPstrength5 = 1 And IPstrength6 = 1 Then pImplementStrength = 6
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 And IPstrength4 = 1 And IPstrength5 = 1 And IPstrength6 = 1 And IPstrength7 = 1 Then pImplementStrength = 7
                If IPstrength1 = 1 And IPstrength2 = 1 And IPstrength3 = 1 And IPstrength4 = 1 And IPstrength5 = 1 And IPstrength6 = 1 And IPstrength7 = 1 And IPstrength8 = 1 Then pImplementStrength = 8
            End If

            ' Close starts with either of its first two flags, then needs the third, fourth and
            ' fifth in order, for a score from 0 to 4. Example: first missing, second done, third
            ' done, fourth missing and fifth done gives 2.
            If pImplementStrength = 8 Then
                If CPstrength1 = 1 Or CPstrength2 = 1 Then
                    pCloseStrength = 1
                    If CPstrength3 = 1 Then
                        pCloseStrength = 2
                        If CPstrength4 = 1 Then
                            pCloseStrength = 3
                            If CPstrength5 = 1 Then
                                pCloseStrength = 4
                            End If
                        End If
                    End If
                End If
            End If

            ' The sum runs from 0 to 21 (6 + 3 + 8 + 4). Example: stage 6, develop 2, implement 3
            ' and close 0 give 11.
            pProgress = pStageStrength + pDevelopStrength + pImplementStrength + pCloseStrength

            If pProgress > 0 Then
                My.Settings.ProgressOA = pProgress
            Else
                My.Settings.ProgressOA = 0
            End If

            If pStageStrength > 0 Then
                My.Settings.ProgressSP = pStageStrength
            Else
                My.Settings.ProgressSP = 0
            End If
            If pDevelopStrength > 0 Then
                My.Settings.ProgressDP = pDevelopStrength
            Else
                My.Settings.ProgressDP = 0
            End If
            If pImplementStrength > 0 Then
                My.Settings.ProgressIP = pImplementStrength
            Else
                My.Settings.ProgressIP = 0
            End If
            If pCloseStrength > 0 Then
                My.Settings.ProgressCP = pCloseStrength
            Else
                My.Settings.ProgressCP = 0
            End If

            ' The settings are saved before the XML file is touched, so a failure in the XML
            ' update below still leaves the new scores in My.Settings.
            My.Settings.Save()

            ''-------------------------------------------------------------------------------
            Dim My_Doc As New XmlDocument
            My_Doc.XmlResolver = Nothing
            Call My_Doc.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
            Dim My_Root As XmlNode = My_Doc.SelectSingleNode("MyProjects")

            ' Every entry whose ProjectPrefixName equals the current prefix is updated, not just
            ' the first, and with no match the file is written back unchanged. A child node
            ' without a ProjectPrefixName attribute throws and stops the update before the save.
            For Each oNode In My_Root.ChildNodes
                If oNode.Attributes.Item("ProjectPrefixName").Value = My.Settings.ProjectPrefixName Then
                    ' An empty comments setting never overwrites the comments already stored in
                    ' the entry.
                    If My.Settings.ProjectComments <> "" Then
                        oNode.Attributes.Item("ProjectComments").Value = My.Settings.ProjectComments
                    End If
                    oNode.Attributes.Item("ProgressOA").Value = My.Settings.ProgressOA.ToString
                    oNode.Attributes.Item("ProgressSP").Value = My.Settings.ProgressSP.ToString
                    oNode.Attributes.Item("ProgressDP").Value = My.Settings.ProgressDP.ToString
                    oNode.Attributes.Item("ProgressIP").Value = My.Settings.ProgressIP.ToString
                    oNode.Attributes.Item("ProgressCP").Value = My.Settings.ProgressCP.ToString

                End If

            Next

            ' Writes the whole document back over the file it was loaded from.
            My_Doc.Save(Connect.strProjectTemplates & "xmlMyProjects.xml")

            System.Security.CodeAccessPermission.RevertAll()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try


    End Sub

    ''' <summary>
    ''' Counts Monday to Friday from startDate to endDate with both ends included, then subtracts one
    ''' for each listed day it passes. Example: Monday to Friday of the same week gives 5. If
    ''' startDate is after endDate, it returns 0.
    ''' </summary>
    Public Function CountWeekDays(ByVal startDate As Date, ByVal endDate As Date) As Integer
        ' The function name serves as the running count. If an error occurs, the caller receives
        ' the count reached so far, after the message box.
        CountWeekDays = 0
        Dim WkDay As Date = startDate
        Try
            ' The comparison uses the full date and time. With endDate = Date.Now, as
            ' pPropertiesCommand passes, today counts when startDate's time of day is not later
            ' than the current time; otherwise the loop stops before today.
            While WkDay <= endDate
                ' Weekday numbers the days with Sunday as day 1, so these two tests exclude
                ' exactly Sunday and Saturday.
                If Weekday(WkDay, vbSunday) <> vbSunday And _
                    Weekday(WkDay, vbSunday) <> vbSaturday Then
                    CountWeekDays = CountWeekDays + 1
                End If

                ' DateSerial yields midnight, while WkDay keeps the time of day from startDate. A
                ' start date with a time part never matches these days.
                If WkDay = DateSerial(2004, 1, 1) Or WkDay = DateSerial(2004, 1, 2) _
                    Or WkDay = DateSerial(2004, 4, 9) _
                    Or WkDay = DateSerial(2004, 4, 12) Or WkDay = DateSerial(2004, 5, 3) _
                    Or WkDay = DateSerial(2004, 5, 31) Or WkDay = DateSerial(2004, 8, 30) _
                    Or WkDay = DateSerial(2004, 12, 27) Or WkDay = DateSerial(2004, 12, 28) Then
                    CountWeekDays = CountWeekDays - 1 'if wkday is bank holiday, decrease count of work days
                End If

                ' AddDays keeps the time of day, so every WkDay has the same time as startDate,
                ' and the loop runs once per calendar day in the range.
                WkDay = WkDay.AddDays(1)
            End While
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Opens the project's health-check map and, for each branch off the central topic, starts a
    ''' topic finder from that branch, whose TopicFound handler counts found topics and done tasks.
    ''' The done share then sets the branch's fill colour: red below 75 percent, orange from 75 up
    ''' to 100, and green at exactly 100.
    ''' </summary>
    Public Sub pHealthCheckCommand()
        Dim oCentralTopic, oNodeTopic As Topic
        Dim oDoc As Document
        Dim progressLevel As Double
        Dim filePath As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\" & My.Settings.ProjectPrefixName & " - Health Check.mmap"

        ' The assertion and the Open run before the Try, so a missing or unopenable map throws to
        ' the caller instead of reaching this method's message box.
        Dim fp As New FileIOPermission(FileIOPermissionAccess.Write, filePath)
        fp.Assert()

        oDoc = Connect.o_MM.Documents.Open(filePath, , True)
        oDoc.Zoom(MmZoomOption.mmZoomOptionFitToMap)
        oCentralTopic = oDoc.CentralTopic

        Try

            For Each oNodeTopic In oCentralTopic.SubTopics
                ' A fresh finder is made for each branch, and assigning it to the WithEvents field
                ' is what connects iterator_TopicFound to this search.
                iterator = oNodeTopic.NewTopicFinder
                '---- set criteria (set CriteriaMask & necessary values---------------------------
                iterator.IncludeTopicTypes = 0
                iterator.CriteriaMask = 16
                '---- start the search and process returned results with event TopicFound --------------------------
                iterator.Start()
                ' Integer / Integer gives a Double in VB. Example: 3 done of 4 found is 75, which
                ' is orange, while 2 of 3 is 66.666…, rounded to 66.67, which is red. With nothing
                ' found, 0 / 0 is NaN, none of the three tests below holds, and the branch keeps
                ' its colour.
                progressLevel = (tDoneCnt / tCnt) * 100
                progressLevel = Math.Round(progressLevel, 2)
                If progressLevel < 75 Then oNodeTopic.FillColor.SetARGB(255, 255, 0, 0)
                If progressLevel >= 75 And progressLevel < 100 Then oNodeTopic.FillColor.SetARGB(255, 255, 140, 0)
                If progressLevel = 100 Then oNodeTopic.FillColor.SetARGB(255, 34, 139, 34)
                ' Zeroing the counters lets the next branch start its own count; without this,
                ' each branch would include the counts of the branches before it.
                tCnt = 0
                tDoneCnt = 0
                progressLevel = 0

            Next

            ' Clearing the field detaches the handler from the last finder.
            iterator = Nothing

            System.Security.CodeAccessPermission.RevertAll()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once for each topic the current finder reports. Every topic counts toward tCnt, and
    ''' only those whose task is marked done also count toward tDoneCnt.
    ''' </summary>
    Private Sub iterator_TopicFound(ByVal sTopic As Topic) Handles iterator.TopicFound
        Try
            tCnt = tCnt + 1
            If sTopic.Task.IsDone Then
                tDoneCnt += 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Refuses to run while any open map's name contains Cockpit des Dokumente. Otherwise it opens
    ''' the project's document-cockpit map, retitles its central topic and adds a hyperlinked topic
    ''' for each folder under Projektdokumente. Each such folder gets child topics for its files,
    ''' then for its subfolders, and each subfolder gets topics for its files; anything nested
    ''' deeper is not added. Topics are added on every run, on top of whatever the map already
    ''' holds.
    ''' </summary>
    Public Sub CreateDocumentMap()
        Dim oDocument As Document
        Dim oTopic As Topic
        Dim filePath As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\" & My.Settings.ProjectPrefixName & " - Cockpit des Dokumente.mmap"

        Try
            ' Nothing compared with an Integer means 0, so with no documents open the check for an
            ' open copy is skipped.
            If Connect.o_MM.Documents.Count = Nothing Then
            Else
                oDocument = Connect.o_MM.ActiveDocument
                Try
                    ' The match is a substring test on the name, so any open map whose name
                    ' contains that phrase blocks the command.
                    For Each oDocument In Connect.o_MM.AllDocuments
                        If oDocument.Name.Contains("Cockpit des Dokumente") Then
                            MsgBox("Sie haben die Dokumentenübersicht bereits offen." _
                                    & vbCrLf & vbCrLf & "Bitte schliessen Sie diese Kopie zuerst und versuchen Sie es dann erneut." _
                                    & vbCrLf & vbCrLf & "Es besteht keine Notwendigkeit zur Speicherung dieser Kopie.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                            Exit Sub
                        End If
                    Next
                Catch ex As Exception
                    ' Any error while checking also ends the command, with the full exception text
                    ' shown.
                    MsgBox(ex.ToString)
                    Exit Sub
                End Try
            End If

            Dim fp As New FileIOPermission(FileIOPermissionAccess.Write, filePath)
            fp.Assert()

            oDocument = Connect.o_MM.Documents.Open(filePath, , True)

            ' The central topic shows the title and the project prefix on two lines.
            oDocument.CentralTopic.Text = "Cockpit des Dokumente" & vbCrLf & My.Settings.ProjectPrefixName
            oTopic = oDocument.CentralTopic
            oTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
            Dim sFolder As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente"
            Dim oDI As New System.IO.DirectoryInfo(sFolder)
            Dim oDInfo As System.IO.DirectoryInfo
            Dim oSubFile As System.IO.FileSystemInfo

            '---- set main folder ---------------------------------
            For Each oDInfo In oDI.GetDirectories
                oTopic = oDocument.CentralTopic
                oTopic = oTopic.AddSubTopic(oDInfo.Name)
                oTopic.CreateHyperlink(oDInfo.FullName)
                oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                oTopic.FillColor.SetARGB(255, 204, 204, 232)
                oTopic.TextColor.SetARGB(255, 7, 0, 105)

                '---- then main files / folder ---------------------------------
                Dim oFolderInfo As New System.IO.DirectoryInfo(oDInfo.FullName)
                Dim fI As System.IO.FileSystemInfo, dI As System.IO.DirectoryInfo

                ' oTopic steps down to each new file topic to style it and back up through
                ' ParentTopic. After this loop it again refers to the top folder's topic, which
                ' the subfolder loop below relies on.
                For Each fI In oFolderInfo.GetFiles()
                    oTopic = oTopic.AddSubTopic(fI.Name)
                    oTopic.CreateHyperlink(fI.FullName)
                    oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    oTopic.TextColor.SetARGB(255, 7, 0, 105)
                    oTopic.FillColor.SetARGB(255, 255, 255, 255)
                    oTopic.Font.Name = "Calibri"
                    oTopic.Font.Bold = False
                    oTopic.Font.Size = 10
                    oTopic = oTopic.ParentTopic
                Next fI

                '---- then sub folders / files ---------------------------------

                For Each dI In oFolderInfo.GetDirectories()
                    ' oTopic steps down to the subfolder topic, and each of its file topics steps
                    ' down and back. The ParentTopic after the file loop returns to the top
                    ' folder's topic before the next subfolder.
                    oTopic = oTopic.AddSubTopic(dI.Name)
                    oTopic.CreateHyperlink(dI.FullName)
                    oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    oTopic.FillColor.SetARGB(255, 204, 204, 232)
                    oTopic.TextColor.SetARGB(255, 7, 0, 105)
                    For Each oSubFile In dI.GetFiles()
                        oTopic = oTopic.AddSubTopic(oSubFile.Name)
                        oTopic.CreateHyperlink(oSubFile.FullName)
                        oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                        oTopic.TextColor.SetARGB(255, 7, 0, 105)
                        oTopic.FillColor.SetARGB(255, 255, 255, 255)
                        oTopic.Font.Name = "Calibri"
                        oTopic.Font.Bold = False
                        oTopic.Font.Size = 10
                        oTopic = oTopic.ParentTopic
                    Next oSubFile
                    oTopic = oTopic.ParentTopic
                Next dI

            Next oDInfo

            oDocument.Zoom(MmZoomOption.mmZoomOptionFitToMap)

            System.Security.CodeAccessPermission.RevertAll()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the create-document dialog modally. The form is disposed whichever way it closes, and
    ''' on an error the catch shows the message and exits.
    ''' </summary>
    Public Sub CreateNewDocument()
        Try
            Dim cDoc As New frmCreateDocument
            If cDoc.ShowDialog = Windows.Forms.DialogResult.OK Then
                cDoc.Close()
            End If
            cDoc.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected topic into the member dialog: the topic text as the role, its text label
    ''' as the name and its hyperlink as the e-mail. After OK, the radio buttons decide what
    ''' happens. The first rewrites the topic, the second adds a child member topic with a contact
    ''' notes template, and the third deletes the topic after a Yes on the confirmation box.
    ''' </summary>
    Public Sub ProjectMember()
        Dim oTopic As Topic
        Dim oResponse As MsgBoxResult
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        oTopic = oDoc.Selection.PrimaryTopic

        Try

            If oDoc.Selection.IsEmpty Then
                MsgBox("Bitte wählen Sie eine Rolle/Position aus." & vbCrLf & vbCrLf & "Bitte versuchen Sie es erneut.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            End If

            memberPosition = oTopic.Text.ToString
            If oTopic.HasHyperlink = True Then
                memberEmail = oTopic.Hyperlink.Address.ToString
                ' Drops the first seven characters, the length of the mailto: prefix this method
                ' adds when it writes the link; for example, mailto:x becomes x. A link address
                ' shorter than seven characters makes the length negative, so Right throws and the
                ' catch shows the message.
                memberEmail = Right(memberEmail, (Len(memberEmail) - 7))
            Else
                memberEmail = ""
            End If

            ' With no label present, "T.B.A." is added and shown as the name. With several
            ' labels, the last one wins.
            If oTopic.TextLabels.Count = 0 Then
                oTopic.TextLabels.AddTextLabel("T.B.A.", True)
                memberName = "T.B.A."
            Else
                For Each labl As TextLabel In oTopic.TextLabels
                    memberName = labl.Name.ToString
                Next
            End If

            Dim frmMem As New frmProjectMember
            frmMem.TextBox1.Text = memberPosition
            frmMem.TextBox2.Text = memberName
            frmMem.TextBox3.Text = memberEmail

            If frmMem.ShowDialog = Windows.Forms.DialogResult.OK Then
                memberPosition = frmMem.TextBox1.Text
                memberName = frmMem.TextBox2.Text
                memberEmail = frmMem.TextBox3.Text
                ' For an edit, the topic keeps only the edited name as its label. Its link is
                ' replaced by a mailto: link, or removed when the e-mail box is empty, and the old
                ' link is deleted before a new one is created.
                If frmMem.RadioButton1.Checked = True Then
                    oTopic.Text = frmMem.TextBox1.Text
                    oTopic.TextLabels.RemoveAll()
                    oTopic.TextLabels.AddTextLabel(frmMem.TextBox2.Text, True)
                    If frmMem.TextBox3.Text <> "" Then
                        If oTopic.HasHyperlink = True Then
                            oTopic.Hyperlink.Delete()
                            oTopic.CreateHyperlink("mailto:" & frmMem.TextBox3.Text)
                        Else
                            oTopic.CreateHyperlink("mailto:" & frmMem.TextBox3.Text)
                        End If
                    Else
                        If oTopic.HasHyperlink = True Then
                            oTopic.Hyperlink.Delete()
                        End If
                    End If
                    memberPosition = ""
                    memberName = ""
                    memberEmail = ""
                    frmMem.TextBox1.Text = memberPosition
                    frmMem.TextBox2.Text = memberName
                    frmMem.TextBox3.Text = memberEmail
                Else
                    frmMem.Dispose()
                End If

                If frmMem.RadioButton2.Checked = True Then
                    ' Shows the entered role, name and e-mail in three separate message boxes
                    ' before the child topic is added.
                    MsgBox(frmMem.TextBox1.Text)
                    MsgBox(frmMem.TextBox2.Text)
                    MsgBox(frmMem.TextBox3.Text)

                    ' The child's text is memberPosition, which holds the role typed in the
                    ' dialog. From here on, oTopic refers to that child, not the selected topic.
                    oTopic = oTopic.AddSubTopic(memberPosition)
                    oTopic.Notes.Font.Bold = True
                    oTopic.Notes.Font.Underline = True
                    ' The notes are built as a bold, underlined heading, three contact lines left
                    ' blank, a second heading and an italic placeholder. The font flags are
                    ' switched between Inserts, and Commit stores the result.
                    oTopic.Notes.Insert("Kontaktdetails")
                    oTopic.Notes.Insert(vbCrLf)
                    oTopic.Notes.Font.Bold = False
                    oTopic.Notes.Font.Underline = False
                    oTopic.Notes.Insert("Tel:" & vbCrLf & "Fax:" & vbCrLf & "E-Mail:" & vbCrLf & "Standort:")
                    oTopic.Notes.Insert(vbCrLf)
                    oTopic.Notes.Font.Bold = True
                    oTopic.Notes.Font.Underline = True
                    oTopic.Notes.Insert("Stellenbeschreibung:")
                    oTopic.Notes.Insert(vbCrLf)
                    oTopic.Notes.Font.Bold = False
                    oTopic.Notes.Font.Underline = False
                    oTopic.Notes.Font.Italic = True
                    oTopic.Notes.Insert("Bitte tragen Sie hier die Details zur Stellenbeschreibung ein....")
                    oTopic.Notes.Commit()
                    oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    oTopic.TextLabels.AddTextLabel(frmMem.TextBox2.Text, True)

                    If frmMem.TextBox3.Text <> "" Then
                        oTopic.CreateHyperlink("mailto:" & frmMem.TextBox3.Text)
                    End If

                    memberPosition = ""
                    memberName = ""
                    memberEmail = ""
                    frmMem.TextBox1.Text = memberPosition
                    frmMem.TextBox2.Text = memberName
                    frmMem.TextBox3.Text = memberEmail
                Else
                    frmMem.Dispose()
                End If

                If frmMem.RadioButton3.Checked = True Then
                    oResponse = MsgBox("Das wird alle untergeordneten Rollen/Positionen entfernen." _
                                        & vbCrLf & vbCrLf & "Wollen Sie fortsetzen?", MsgBoxStyle.YesNo, "OPTi-P2 Confirmation")

                    ' Only a Yes answer deletes, and the confirmation text warns that subordinate
                    ' roles go with the topic.
                    If oResponse = vbYes Then
                        oTopic.Delete()
                    End If
                Else
                    memberPosition = ""
                    memberName = ""
                    memberEmail = ""
                    frmMem.TextBox1.Text = memberPosition
                    frmMem.TextBox2.Text = memberName
                    frmMem.TextBox3.Text = memberEmail
                    frmMem.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the stage dialog from the selection. With nothing selected or the central topic
    ''' selected, only create is allowed. A main topic preselects edit, disables create and prefills
    ''' the form with the topic's text and notes, while any other selection opens the form with its
    ''' own defaults. On OK, the checked radio button decides which of createStage, editStage or
    ''' deleteStage runs.
    ''' </summary>
    Public Sub stageCMD()
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        Dim oTopic As Topic = oDoc.Selection.PrimaryTopic
        Dim frmStages As New frmStage
        frmStages.btnCommit.Enabled = False

        Try
            If oDoc.Selection.IsEmpty Then
                frmStages.RadioButton2.Checked = True
                frmStages.RadioButton1.Enabled = False
                frmStages.RadioButton3.Enabled = False
            ElseIf oDoc.Selection.PrimaryTopic.IsMainTopic Then
                frmStages.RadioButton1.Checked = True
                frmStages.RadioButton2.Enabled = False
                oTopic = oDoc.Selection.PrimaryTopic
                frmStages.TextBox3.Text = oTopic.Text.ToString
                frmStages.TextBox1.Text = oTopic.Notes.Text.ToString
                ' Captures the stage title before the dialog can change it, so that editStage and
                ' deleteStage can still find the existing folder.
                DirName = frmStages.TextBox3.Text
            ElseIf oDoc.Selection.PrimaryTopic.IsCentralTopic Then
                frmStages.RadioButton2.Checked = True
                frmStages.RadioButton1.Enabled = False
                frmStages.RadioButton3.Enabled = False
            End If

            If frmStages.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' createStage reads stageName and stageComments as they already stand, and
                ' deleteStage the selected stage's DirName. This method assigns them only on the
                ' edit path.
                If frmStages.RadioButton2.Checked = True Then
                    Call createStage()
                End If
                If frmStages.RadioButton1.Checked = True Then
                    stageName = frmStages.TextBox3.Text
                    stageComments = frmStages.TextBox1.Text
                    Call editStage()
                End If
                If frmStages.RadioButton3.Checked = True Then
                    Call deleteStage()
                End If
            Else
                frmStages.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new stage as a main topic of the active map and creates its folder under
    ''' Phasenplaene. An existing folder of that name stops it before the map is touched. The topic
    ''' is added first, so if CreateDirectory fails the topic stays in the map without a folder.
    ''' With an empty stageName the path ends at Phasenplaene itself, so whenever that folder exists
    ''' the method stops at the message.
    ''' </summary>
    Public Sub createStage()
        Dim sNewStage As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\Phasenplaene\" & stageName

        Try
            If System.IO.Directory.Exists(sNewStage) Then
                MsgBox("Ein Verzeichnis namens  " & stageName & " existiert bereits. Bitte benutzen Sie einen alternativen Phasennamen.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            Else
                Dim oTopic, oChildTopic As Topic
                oTopic = Connect.o_MM.ActiveDocument.CentralTopic
                oTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                oChildTopic = oTopic.AddSubTopic(stageName)
                oChildTopic.SubTopicsLayout.TopicGrowthDirection = MmTopicGrowthDirection.mmTopicGrowthDirectionTree
                oChildTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                oChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                oChildTopic.FillColor.SetARGB(255, 204, 204, 232)
                oChildTopic.TextColor.SetARGB(255, 7, 0, 68)
                ' The new topic's notes hold stageComments exactly as the field stood when
                ' createStage was called.
                oChildTopic.Notes.Insert(stageComments)
                oChildTopic.Notes.Commit()
                System.IO.Directory.CreateDirectory(sNewStage)
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies stageName and stageComments to the selected topic and renames the stage folder, but
    ''' only if the folder named by DirName still exists. The selection must still be the main topic
    ''' stageCMD read, since this method reads the selection again here.
    ''' </summary>
    Public Sub editStage()
        Dim sNewStageName As String

        Dim sCurrDir As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\Phasenplaene\" & DirName
        sNewStageName = stageName

        Try
            If System.IO.Directory.Exists(sCurrDir) Then
                Dim oSelection As Topic
                oSelection = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic
                oSelection.Text = stageName
                oSelection.FillColor.SetARGB(255, 204, 204, 232)
                oSelection.TextColor.SetARGB(255, 7, 0, 68)
                ' Emptying and committing the notes before the Insert makes the new comments
                ' replace the old notes instead of adding to them.
                oSelection.Notes.Text = ""
                oSelection.Notes.Commit()
                oSelection.Notes.Insert(stageComments)
                oSelection.Notes.Commit()

                ' sNewStageName holds the new name taken from stageName, while DirName holds the
                ' title captured before the dialog. The folder is renamed only when the two
                ' differ. RenameDirectory takes only the new name, not a full path.
                If sCurrDir <> My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\Phasenplaene\" & sNewStageName Then
                    ' A folder that already holds the new name makes RenameDirectory throw into
                    ' the catch, after the topic text and notes have already changed.
                    Microsoft.VisualBasic.FileIO.FileSystem.RenameDirectory(sCurrDir, sNewStageName)
                End If
            Else
                MsgBox("Der (die) von Ihnen bearbeitete Phase existiert nicht im Projektsystem.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected topic and then the stage folder named by DirName, with every file in
    ''' it. The folder must exist first; otherwise nothing is removed and only the message appears.
    ''' </summary>
    Public Sub deleteStage()
        Dim sDir As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\Phasenplaene\" & DirName

        Try
            If System.IO.Directory.Exists(sDir) Then
                Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Delete()
                Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(sDir,
                                                                        Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
            Else
                MsgBox("Der (die) von Ihnen bearbeitete Phase existiert nicht im Projektsystem.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the task dialog from the selection. With nothing selected or the central topic
    ''' selected, the method ends with a message. A main topic (a stage) allows only add, while a
    ''' deeper topic allows edit or delete and prefills the form from its task. On OK, the checked
    ''' radio button picks addTask, editTask or deleteTask, which read the module's task fields and
    ''' the selection again instead of taking arguments.
    ''' </summary>
    Public Sub taskCMD()
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        Dim oTopic As Topic = oDoc.Selection.PrimaryTopic
        Dim frmTasks As New frmTask
        frmTasks.btnCommit.Enabled = False

        Try
            If oDoc.Selection.IsEmpty Then
                MsgBox("Bitte wählen Sie ein(e) Projektstage/-phase zum Zuordnen von Tasks/Aktivitäten.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            ElseIf oDoc.Selection.PrimaryTopic.IsCentralTopic Then
                MsgBox("Bitte wählen Sie ein(e) Projektstage/-phase zum Zuordnen von Tasks/Aktivitäten.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            ElseIf oDoc.Selection.PrimaryTopic.IsMainTopic Then
                frmTasks.RadioButton2.Checked = True
                frmTasks.RadioButton1.Enabled = False
                frmTasks.RadioButton3.Enabled = False
            ElseIf oDoc.Selection.PrimaryTopic.IsSubTopic Then
                frmTasks.RadioButton2.Enabled = False
                frmTasks.RadioButton1.Enabled = True
                frmTasks.RadioButton1.Checked = True
                frmTasks.RadioButton3.Enabled = True
                frmTasks.TextBox1.Text = oTopic.Text.ToString
                ' SelectedIndex is set from the priority's numeric value, so the combo's item
                ' order must follow the MmTaskPriority values.
                frmTasks.cmbtaskPriority.SelectedIndex = oTopic.Task.Priority
                frmTasks.dtpStartDate.Value = oTopic.Task.StartDate
                frmTasks.dtpEndDate.Value = oTopic.Task.DueDate
                ' The duration is read in the task's own unit, and the Select Case below names
                ' that unit in the combo. A unit other than the four listed leaves the combo text
                ' as the form had it.
                frmTasks.nudDuration.Value = oTopic.Task.GetDuration(oTopic.Task.DurationUnit)
                Select Case oTopic.Task.DurationUnit.ToString
                    Case "mmDurationUnitHour"
                        frmTasks.cmbDuration.Text = "Stunde(n)"
                    Case "mmDurationUnitDay"
                        frmTasks.cmbDuration.Text = "Tag(e)"
                    Case "mmDurationUnitWeek"
                        frmTasks.cmbDuration.Text = "Woche(n)"
                    Case "mmDurationUnitMonth"
                        frmTasks.cmbDuration.Text = "Monat(e)"
                End Select
            End If

            If frmTasks.ShowDialog = Windows.Forms.DialogResult.OK Then
                If frmTasks.RadioButton2.Checked = True Then
                    Call addTask()
                End If
                If frmTasks.RadioButton1.Checked = True Then
                    Call editTask()
                End If
                If frmTasks.RadioButton3.Checked = True Then
                    Call deleteTask()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a child task under the selected topic with Complete 0, so a new task never starts as
    ''' done. The lines before the Try are outside its catch, so an error there goes to taskCMD's
    ''' handler.
    ''' </summary>
    Sub addTask()
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        Dim oTopic As Topic = oDoc.Selection.PrimaryTopic

        oTopic = oTopic.AddSubTopic(taskName)

        oTopic.Task.Complete = 0
        oTopic.Task.Priority = taskPriority
        oTopic.Task.StartDate = taskStartDate
        oTopic.Task.DueDate = taskEndDate

        Try

            ' Example: TaskDurType Tag(e) with TaskDuration 3 gives a three-day duration. Any
            ' other label leaves DurationUnit at its current value, and SetDuration then uses that
            ' unit.
            Select Case TaskDurType
                Case Is = "Stunde(n)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitHour
                Case Is = "Tag(e)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitDay
                Case Is = "Woche(n)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitWeek
                Case Is = "Monat(e)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitMonth
            End Select

            oTopic.Task.SetDuration(oTopic.Task.DurationUnit, TaskDuration)
            oTopic.Task.Resources = taskRes
            oTopic.Notes.Insert(taskNotes)
            oTopic.Notes.Commit()
            oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
            oTopic.Font.Name = "Calibri"
            oTopic.Font.Bold = False
            oTopic.Font.Size = 10
            oTopic.TextColor.SetARGB(255, 7, 0, 68)
            ' Alpha 0 gives a fully transparent fill, while the text colour above is opaque.
            oTopic.FillColor.SetARGB(0, 255, 255, 255)

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the selected task topic from the module's task fields, using the same unit mapping
    ''' and styling as addTask.
    ''' </summary>
    Sub editTask()
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        Dim oTopic As Topic = oDoc.Selection.PrimaryTopic

        oTopic.Text = taskName
        ' The task's completion is kept. Unlike editStage, the notes are not cleared before the
        ' Insert.
        oTopic.Task.Priority = taskPriority
        oTopic.Task.StartDate = taskStartDate
        oTopic.Task.DueDate = taskEndDate

        Try
            Select Case TaskDurType
                Case Is = "Stunde(n)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitHour
                Case Is = "Tag(e)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitDay
                Case Is = "Woche(n)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitWeek
                Case Is = "Monat(e)"
                    oTopic.Task.DurationUnit = MmDurationUnit.mmDurationUnitMonth
            End Select

            oTopic.Task.SetDuration(oTopic.Task.DurationUnit, TaskDuration)
            oTopic.Task.Resources = taskRes
            oTopic.Notes.Insert(taskNotes)
            oTopic.Notes.Commit()
            oTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
            oTopic.Font.Name = "Calibri"
            oTopic.Font.Bold = False
            oTopic.Font.Size = 10
            oTopic.TextColor.SetARGB(255, 7, 0, 68)
            oTopic.FillColor.SetARGB(0, 255, 255, 255)

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Removes whichever topic is selected when it is called; taskCMD checked beforehand that it
    ''' lies below a main topic.
    ''' </summary>
    Sub deleteTask()
        Dim oDoc As Document = Connect.o_MM.ActiveDocument
        Dim oTopic As Topic = oDoc.Selection.PrimaryTopic

        Try
            oTopic.Delete()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the entries in xmlMyProjects.xml by ProjectType and lists each one under the Lokal or
    ''' Remote group of the reports tree. Each node shows whether its cockpit map exists and which
    ''' project is the current one. The tree must already contain a first root node with two child
    ''' groups, since nodes are added by position.
    ''' </summary>
    Public Sub ProjectReports()
        Dim frmReports As New frmMyProjectReports
        Dim My_Doc As New XmlDocument
        My_Doc.XmlResolver = Nothing
        ' Loading happens before the Try, so a missing or unreadable file throws to the caller.
        Call My_Doc.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
        Dim My_Root As XmlNode = My_Doc.SelectSingleNode("MyProjects")
        Dim oReportNode As XmlNode
        Dim locProjects As Integer = 0
        Dim remProjects As Integer = 0
        Try

            For Each oReportNode In My_Root.ChildNodes
                ' Entries with an empty ProjectPrefixName are left out of both the counts and the
                ' tree. A ProjectType containing both words is counted, and listed, in both
                ' groups.
                If oReportNode.Attributes.Item("ProjectPrefixName").Value <> "" Then
                    If oReportNode.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        locProjects = locProjects + 1
                    End If
                    If oReportNode.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        remProjects = remProjects + 1
                    End If
                End If
            Next

            For Each oReportNode In My_Root.ChildNodes
                If oReportNode.Attributes.Item("ProjectPrefixName").Value <> "" Then
                    Dim prefix As String = oReportNode.Attributes.Item("ProjectPrefixName").Value
                    Dim projLoc As String = oReportNode.Attributes.Item("ProjectSaveLocation").Value
                    ' This is the same cockpit-map path that RefreshProperties opens, but built
                    ' from this entry's own save location and prefix instead of the settings.
                    Dim fileName As String = projLoc & "\" & prefix & "\" & prefix & " - Cockpit des Projekts.mmap"
                    Dim oNewNode As TreeNode
                    If oReportNode.Attributes.Item("ProjectType").Value.Contains("Lokal") Then
                        oNewNode = frmReports.TreeView1.Nodes.Item(0).Nodes.Item(0).Nodes.Add(prefix)
                        oNewNode.Tag = projLoc
                        ' An existing cockpit map gives image 3 and dark green text, and a missing
                        ' one gives image 4 and dark red text.
                        If System.IO.File.Exists(fileName) Then
                            oNewNode.ImageIndex = 3
                            oNewNode.SelectedImageIndex = 3
                            oNewNode.ForeColor = System.Drawing.Color.DarkGreen
                        Else
                            oNewNode.ImageIndex = 4
                            oNewNode.SelectedImageIndex = 4
                            oNewNode.ForeColor = System.Drawing.Color.DarkRed
                        End If
                        ' The current project's node then switches to image 5, keeping its green
                        ' or red text.
                        If oNewNode.Text = My.Settings.ProjectPrefixName Then
                            oNewNode.ImageIndex = 5
                            oNewNode.SelectedImageIndex = 5
                        Else
                        End If
                    End If

                    If oReportNode.Attributes.Item("ProjectType").Value.Contains("Remote") Then
                        oNewNode = frmReports.TreeView1.Nodes.Item(0).Nodes.Item(1).Nodes.Add(prefix)
                        oNewNode.Tag = projLoc
                        If System.IO.File.Exists(fileName) Then
                            oNewNode.ImageIndex = 3
                            oNewNode.SelectedImageIndex = 3
                            oNewNode.ForeColor = System.Drawing.Color.DarkGreen
                        Else
                            oNewNode.ImageIndex = 4
                            oNewNode.SelectedImageIndex = 4
                            oNewNode.ForeColor = System.Drawing.Color.DarkRed
                        End If
                        If oNewNode.Text = My.Settings.ProjectPrefixName Then
                            oNewNode.ImageIndex = 5
                            oNewNode.SelectedImageIndex = 5
                        Else
                        End If
                    End If
                End If
            Next
            frmReports.TreeView1.Sort()
            frmReports.TreeView1.Nodes.Item(0).Expand()
            ' The captions come from the counts of the first pass; for example, three local
            ' entries give Lokal (3).
            frmReports.TreeView1.Nodes.Item(0).Nodes.Item(0).Text = "Lokal (" & locProjects & ")"
            frmReports.TreeView1.Nodes.Item(0).Nodes.Item(1).Text = "Remote (" & remProjects & ")"
            ' Both dialog results close the form the same way.
            If frmReports.ShowDialog = Windows.Forms.DialogResult.OK Then
                frmReports.Close()
            Else
                frmReports.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Module
