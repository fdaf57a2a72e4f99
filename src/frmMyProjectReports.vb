' Builds a project report map in MindManager from the projects the user ticks in a tree view.
' Clicking the new-report button creates a map from a language-specific dashboard template, sets
' its central topic's title and a date label, then walks every level of the tree. Each checked
' node's text is looked up in an XML project list, and each matching entry becomes a formatted
' branch holding time, phase progress, status and comments. The branches go into whichever map is
' active during the walk, and Connect supplies the template folder and the MindManager application
' object. Each stage catches its own exceptions and passes them to HandleError.
Imports System.Security
Imports System.Security.Permissions
Imports Mindjet.MindManager.Interop

Public Class frmMyProjectReports

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Closes the form by disposing it; no report state is kept on the form, so nothing else needs
    ''' releasing here.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Dispose()
        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Entry point for building a report: it creates the map first, then the tree walk fills it,
    ''' because AddTopicToReport writes into the active document rather than into oDoc directly.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            'open the file permission
            Dim oFileIOPermission As New FileIOPermission(FileIOPermissionAccess.Write, Connect.strProjectTemplates & My.Settings.Language & "\Map Templates\Dashboards\Projektebericht.mmap")
            ' Asserts write access to the template file path so the template can be opened under
            ' code access security; RevertAll below drops the assertion once the report is built.
            oFileIOPermission.Assert()

            ' The template path is the project template folder plus the language from My.Settings,
            ' so each language needs its own copy of the template under that subfolder.
            Dim oDoc As Mindjet.MindManager.Interop.Document = Connect.o_MM.Documents.AddFromTemplate(Connect.strProjectTemplates & My.Settings.Language & "\Map Templates\Dashboards\Projektebericht.mmap", "", True)
            oDoc.CentralTopic.Text = "Projektebericht"
            ' The date label uses today's date in the current culture's short format, so its
            ' layout follows the machine's regional settings.
            oDoc.CentralTopic.TextLabels.AddTextLabel("Created on: " & DateTime.Today.ToShortDateString, True)

            ' Starts the walk at the top-level nodes; RecurseNodes handles all deeper levels.
            RecurseNodes(Me.TreeView1.Nodes)

            CodeAccessPermission.RevertAll()

        Catch ex As Exception
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)

        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk over a node collection: a node's own check state and its children are
    ''' handled separately, so checked children are reported even when their parent is unchecked.
    ''' Checked nodes are reported in tree order.
    ''' </summary>
    Private Sub RecurseNodes(ByVal col As TreeNodeCollection)
        Try
            For Each node As TreeNode In col
                ' The node text is the lookup key and must equal an entry's ProjectPrefixName
                ' exactly, or no branch is added for that node.
                If node.Checked Then AddTopicToReport(node.Text)
                ' Recursion descends only into nodes with children; leaves end the recursion.
                If node.Nodes.Count > 0 Then
                    RecurseNodes(node.Nodes)
                End If
            Next
        Catch ex As Exception
            ' An exception from AddTopicToReport lands here and ends this level's loop only; the
            ' caller one level up then carries on with its remaining nodes.
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one branch under the central topic of the active map for each XML entry named projectName.
    ''' Each branch holds the time, phase progress, status and comments.
    ''' </summary>
    Private Sub AddTopicToReport(ByVal projectName As String)
        ' Cursor topic: it is moved down with AddSubTopic and back up with ParentTopic to build
        ' the branch, so each section's start depends on where the previous section left it.
        Dim myLeadTopic As Mindjet.MindManager.Interop.Topic
        Dim myStartDate, myEndDate As Date
        Dim myDiff As TimeSpan
        Dim myProjectDays As Integer
        Dim myElapsedDays As Integer
        Dim myRemainingDays As Integer

        Dim strPrjPrefixName As String
        Dim strPrjManager As String
        Dim strPrjLocation As String
        Dim strPlannedStartDate As String
        Dim strPlannedEndDate As String
        Dim strPrjType As String
        Dim strPrjDescription As String
        Dim strPrjStatus As String
        Dim strPrjComments As String
        Dim strOA As String
        Dim strSP As String
        Dim strDP As String
        Dim strIP As String
        Dim strCP As String
        Dim strPathDailyLog As String
        Dim strPathExecDesktop As String
        Dim strPathOrgChart As String
        Dim strPathRiskReg As String
        Dim strPathQualityReg As String
        Dim strPathLessonsLog As String
        Dim strPathDocumentDesktop As String

        ' Reads the active document, which is the map that btnNew_Click has just created when it
        ' is called from there.
        Dim objDoc As Mindjet.MindManager.Interop.Document = Connect.o_MM.ActiveDocument
        myLeadTopic = objDoc.CentralTopic

        ' The XML list is reloaded on every call, so each checked node rereads the file.
        Dim xmlDoc As New Xml.XmlDocument
        ' With no resolver, external resources referenced by the XML, such as DTDs or entities,
        ' are not fetched during Load.
        xmlDoc.XmlResolver = Nothing
        ' Load sits outside this method's Try, so a missing or malformed file is caught by the
        ' calling RecurseNodes instead.
        xmlDoc.Load(Connect.strProjectTemplates & "xmlMyProjects.xml")
        Dim xmlRoot As Xml.XmlNode = xmlDoc.SelectSingleNode("MyProjects")
        Dim projectEntry As Xml.XmlNode

        Try
            ' Every child of MyProjects must be an element with a ProjectPrefixName attribute; a
            ' node without attributes, or a missing attribute, throws here and stops the remaining
            ' entries.
            For Each projectEntry In xmlRoot.ChildNodes
                ' Every entry with a matching name gets its own branch, so duplicate names produce
                ' duplicate branches.
                If projectEntry.Attributes.Item("ProjectPrefixName").Value = projectName Then
                    'Lese Daten aus node
                    strPrjPrefixName = projectEntry.Attributes.Item("ProjectPrefixName").Value
                    ' Each attribute read here must exist, because Item returns Nothing for a
                    ' missing name and .Value then throws, which aborts this entry and the rest of
                    ' the loop.
                    strPrjManager = projectEntry.Attributes.Item("ProjectManager").Value
                    strPrjLocation = projectEntry.Attributes.Item("ProjectSaveLocation").Value
                    strPlannedStartDate = projectEntry.Attributes.Item("PlannedStartDate").Value
                    strPlannedEndDate = projectEntry.Attributes.Item("PlannedEndDate").Value
                    strPrjType = projectEntry.Attributes.Item("ProjectType").Value
                    strPrjDescription = projectEntry.Attributes.Item("ProjectDescription").Value
                    strPrjStatus = projectEntry.Attributes.Item("ProjectStatus").Value
                    strPrjComments = projectEntry.Attributes.Item("ProjectComments").Value
                    strOA = projectEntry.Attributes.Item("ProgressOA").Value
                    strSP = projectEntry.Attributes.Item("ProgressSP").Value
                    strDP = projectEntry.Attributes.Item("ProgressDP").Value
                    strIP = projectEntry.Attributes.Item("ProgressIP").Value
                    strCP = projectEntry.Attributes.Item("ProgressCP").Value
                    strPathDailyLog = projectEntry.Attributes.Item("PathDailyLog").Value
                    strPathExecDesktop = projectEntry.Attributes.Item("PathExecutionDesktop").Value
                    strPathOrgChart = projectEntry.Attributes.Item("PathOrgChart").Value
                    strPathRiskReg = projectEntry.Attributes.Item("PathRiskRegister").Value
                    strPathQualityReg = projectEntry.Attributes.Item("PathQualityRegister").Value
                    strPathLessonsLog = projectEntry.Attributes.Item("PathLessonsLog").Value
                    strPathDocumentDesktop = projectEntry.Attributes.Item("PathDocumentDesktop").Value


                    'calculate # of days in project
                    myStartDate = strPlannedStartDate
                    ' The string is converted to Date implicitly with the current culture, so the
                    ' XML dates must be in a format that culture can parse.
                    myEndDate = strPlannedEndDate
                    myDiff = myEndDate.Subtract(myStartDate)
                    ' The project length is whatever MasterTasks.CountWeekDays returns for the
                    ' planned start and end, not the raw calendar span.
                    myProjectDays = MasterTasks.CountWeekDays(myStartDate, myEndDate)

                    'calculate # of days from startdate to todaysdate = elapsed days
                    myDiff = DateTime.Today.Subtract(myStartDate)
                    myElapsedDays = myDiff.Days
                    ' The elapsed count runs from the planned start to now through the same
                    ' counter, so it can be compared directly with myProjectDays.
                    myElapsedDays = MasterTasks.CountWeekDays(myStartDate, DateTime.Now)
                    ' The remaining count runs from today to the planned end; it can come out
                    ' negative once the end has passed, which is handled when the topic is added.
                    myRemainingDays = MasterTasks.CountWeekDays(DateTime.Today, myEndDate)

                    ' Resets the cursor to the central topic, so each matched entry starts its
                    ' branch from the root.
                    myLeadTopic = objDoc.CentralTopic
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    ' The project topic becomes the cursor; its boundary and all following
                    ' sections hang under it.
                    myLeadTopic = myLeadTopic.AddSubTopic("Projekt: " & strPrjPrefixName)
                    myLeadTopic.FillColor.SetARGB(255, 7, 0, 68)
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myLeadTopic.TextLabels.AddTextLabel("Projektmanager: " & strPrjManager, True)

                    'add project boundary
                    myLeadTopic.CreateBoundary()
                    myLeadTopic.Boundary.Shape = MmBoundaryShape.mmBoundaryShapeCurvedRectangle
                    myLeadTopic.Boundary.FillColor.SetARGB(255, 255, 255, 255)
                    myLeadTopic.Boundary.LineWidth = 1
                    myLeadTopic.Boundary.LineDashStyle = MmLineDashStyle.mmLineDashStyleSolid
                    myLeadTopic.Boundary.LineColor.SetARGB(255, 7, 0, 68)

                    ' ---------------------  Start Postdatum Map "Zeit" ------------------------------------
                    myLeadTopic = myLeadTopic.AddSubTopic("Zeit")
                    myLeadTopic.FillColor.SetARGB(255, 7, 0, 68)
                    myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconClock, True)
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myLeadTopic.SubTopicsLayout.TopicGrowthDirection = MmTopicGrowthDirection.mmTopicGrowthDirectionMap
                    ' The dates are added to the text with the current culture's default Date
                    ' formatting.
                    Dim myChildTopic As Mindjet.MindManager.Interop.Topic = myLeadTopic.AddSubTopic("Geplantes Startdatum: " & myStartDate)
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myChildTopic = myLeadTopic.AddSubTopic("Geplantes Enddatum: " & myEndDate)
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myChildTopic = myLeadTopic.AddSubTopic("Tage in Projekt: " & myProjectDays)
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' Elapsed days are capped at the project length. Example: 20 project days and
                    ' 25 elapsed shows 20, while 12 elapsed shows 12.
                    If myElapsedDays >= myProjectDays Then
                        myChildTopic = myLeadTopic.AddSubTopic("Verstrichene Tage: " & myProjectDays)
                    Else
                        myChildTopic = myLeadTopic.AddSubTopic("Verstrichene Tage: " & myElapsedDays)
                    End If
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' Negative remaining days are shown as 0. Example: an end date that passed
                    ' three counted days ago gives -3, so the topic shows 0.
                    If myRemainingDays >= 0 Then
                        myChildTopic = myLeadTopic.AddSubTopic("Verbleibend Tage: " & myRemainingDays)
                    Else : myChildTopic = myLeadTopic.AddSubTopic("Verbleibend Tage: 0")
                    End If
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)

                    ' Goes back up from the time section to the project topic, so the next section
                    ' becomes a sibling of it.
                    myLeadTopic = myLeadTopic.ParentTopic

                    ' ---------------------  Start Postdatum Map "Projectprogress" ------------------------------------
                    myLeadTopic = myLeadTopic.AddSubTopic("Bearbeitung")
                    myLeadTopic.FillColor.SetARGB(255, 7, 0, 68)
                    myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconCalendar, True)
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myLeadTopic.SubTopicsLayout.TopicGrowthDirection = MmTopicGrowthDirection.mmTopicGrowthDirectionMap

                    myLeadTopic = myLeadTopic.AddSubTopic("Vorbereitung: " & strSP & "/6")
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' The string is compared with numbers through implicit conversion. With "/6",
                    ' 6 is green, 2 to 5 and 7 or more are orange, and 0 and 1 are red. A negative
                    ' value gets no flag, and a non-numeric value throws and aborts the entry.
                    Select Case strSP
                        Case 6 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagGreen, True)
                        Case Is >= 2 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagOrange, True)
                        Case Is >= 0 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagRed, True)
                    End Select

                    myLeadTopic = myLeadTopic.ParentTopic()
                    myLeadTopic = myLeadTopic.AddSubTopic("Initiierung: " & strIP & "/8")
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' With "/8", 8 is green, 4 to 7 and 9 or more are orange, and 0 to 3 are red;
                    ' a negative value gets no flag.
                    Select Case strIP
                        Case 8 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagGreen, True)
                        Case Is >= 4 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagOrange, True)
                        Case Is >= 0 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagRed, True)
                    End Select

                    myLeadTopic = myLeadTopic.ParentTopic()
                    myLeadTopic = myLeadTopic.AddSubTopic("Lenken: " & strDP & "/3")
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' With "/3", only 3 is green and only 2 is orange, so 0, 1 and anything from 4
                    ' upward are red.
                    Select Case strDP
                        Case 3 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagGreen, True)
                        Case 2 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagOrange, True)
                        Case Is >= 0 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagRed, True)
                    End Select

                    myLeadTopic = myLeadTopic.ParentTopic
                    myLeadTopic = myLeadTopic.AddSubTopic("Abschluss: " & strCP & "/4")
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    ' With "/4": 4 is green, 3 and 5 or more are orange, 0 to 2 are red.
                    Select Case strCP
                        Case 4 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagGreen, True)
                        Case Is >= 3 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagOrange, True)
                        Case Is >= 0 : myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconFlagRed, True)
                    End Select

                    ' ---------------------  Start Postdatum Map "Status" ------------------------------------
                    myLeadTopic = myLeadTopic.ParentTopic
                    ' Two steps up are needed here, from the last phase topic to the progress
                    ' topic and then to the project topic, because the cursor was not raised after
                    ' the last phase.
                    myLeadTopic = myLeadTopic.ParentTopic
                    ' The status section is added as a sibling of the time and progress sections
                    ' under the project topic.
                    myLeadTopic = myLeadTopic.AddSubTopic("Status")
                    myLeadTopic.FillColor.SetARGB(255, 7, 0, 68)
                    myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconScales, True)
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myLeadTopic.SubTopicsLayout.TopicGrowthDirection = MmTopicGrowthDirection.mmTopicGrowthDirectionMap
                    myChildTopic = myLeadTopic.AddSubTopic("Status: " & strPrjStatus)
                    myChildTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeNone, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)


                    ' ---------------------  Start Postdatum Map "Comments" ------------------------------------
                    myLeadTopic = myLeadTopic.ParentTopic
                    myLeadTopic = myLeadTopic.AddSubTopic("Kommentare/Anmerkungen")
                    myLeadTopic.FillColor.SetARGB(255, 7, 0, 68)
                    myLeadTopic.Icons.AddStockIcon(MmStockIcon.mmStockIconNote, True)
                    myLeadTopic.SubTopicsLayout.ConnectionStyle = MmSubTopicsConnectionStyle.mmSubTopicsConnectionStyleRoundedElbow
                    myLeadTopic.Shape.SetTypes(MmStandardTopicShape.mmStandardTopicShapeRoundedRectangle, MmFloatingTopicShape.mmFloatingTopicShapeNone, MmCalloutTopicShape.mmCalloutTopicShapeNone)
                    myLeadTopic.SubTopicsLayout.TopicGrowthDirection = MmTopicGrowthDirection.mmTopicGrowthDirectionMap
                    ' The comments text is placed in the topic's notes, not in its text, and
                    ' Commit is called after Insert to apply it.
                    myLeadTopic.Notes.Insert(strPrjComments)
                    myLeadTopic.Notes.Commit()

                End If
            Next
        Catch ex As Exception
            ' Any failure in one entry ends the loop, so matching entries after it get no branch
            ' for this node.
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
