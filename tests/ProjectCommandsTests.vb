' Commands on the open project: properties, health check, document map, navigation, report and
' the ribbon's state.
Public Class ProjectCommandsTests
    ''' <summary>
    ''' ARGB hex strings in the form FillColor.Value returns; the health-check test compares the
    ''' main topics' fills against them.
    ''' </summary>
    Private Const Red As String = "#FFFF0000", Orange As String = "#FFFF8C00", Green As String = "#FF228B22"

    ''' <summary>Opens a map in the host, marks the named task topics done and saves it.</summary>
    Private Shared Function MarkDone(ByVal map As String, ByVal ParamArray texts() As String) As Document
        ' The map is opened through the shared host in Connect.o_MM, every topic in it is visited,
        ' and any topic whose whole text equals one of the given texts gets Complete set to 100.
        ' Texts with no matching topic are ignored. Saving puts the marks into the map file before
        ' the command under test runs.
        Dim doc As Document = Connect.o_MM.Documents.Open(map)
        For Each t As Topic In doc.Range(MmRange.mmRangeAllTopics)
            If texts.Contains(t.Text) Then t.Task.Complete = 100
        Next
        doc.Save()
        Return doc
    End Function

    Private Shared Function Activities(ByVal chapter As Integer, ByVal count As Integer) As String()
        ' Builds one chapter's activity names, numbered from 1: Activities(12, 3) gives "Aktivität
        ' 12-4-1", "Aktivität 12-4-2" and "Aktivität 12-4-3", and a count of 0 gives an empty
        ' array.
        Return Enumerable.Range(1, count).Select(Function(i) "Aktivität " & chapter & "-4-" & i).ToArray()
    End Function

    Private Shared Function Child(ByVal parent As Topic, ByVal text As String) As Topic
        ' Single throws unless exactly one direct subtopic has this text, so each lookup also
        ' asserts that the topic is present and unique.
        Return parent.SubTopics.Single(Function(t) t.Text = text)
    End Function

    Private Shared Function Registry() As XmlElement
        Dim xml As New XmlDocument
        xml.Load(Path.Combine(AppData, "OPTi-P2V2", "xmlMyProjects.xml"))
        ' Reads the registry from disk on each call, so it shows what the command saved. The XPath
        ' picks the entry whose ProjectPrefixName is Alpha, and a missing entry yields Nothing.
        Return CType(xml.SelectSingleNode("MyProjects/Project[@ProjectPrefixName='Alpha']"), XmlElement)
    End Function

    <Fact>
    Public Sub PropertiesShowProgressAndDaysAndOkKeepsStatusAndComments()
        NewHost()
        Dim dir = CreateProject("Alpha")
        OpenProject("Alpha")
        ' Marks six activities of chapter 12, two of chapter 13 and the first of chapter 14. The
        ' asserts below expect these as progress 6, 2 and 1, with their sum, 9, in ProgressOA.
        MarkDone(Path.Combine(dir, "Alpha - Cockpit des Projekts.mmap"), Activities(12, 6).Concat(Activities(13, 2)).Concat({"Aktivität 14-4-1"}).ToArray())
        Dim workday = Function(d As Date) d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday
        ' The expected day counts are the workdays among today and tomorrow, the start and end the
        ' form shows. From Monday to Thursday total is 2 and elapsed 1. On a Friday both are 1, on
        ' a Saturday both are 0, and on a Sunday total is 1 and elapsed 0.
        Dim total As Integer = {Date.Today, Date.Today.AddDays(1)}.Count(workday)
        Dim elapsed As Integer = If(workday(Date.Today), 1, 0)
        Dim shown As New List(Of String)
        ' The handler first records what the form shows, then changes status and comments and
        ' confirms with OK. One run therefore checks both the loaded values and what OK stores.
        Dialogs.Expect(Of frmProjectProperties)(Sub(f)
                                                    shown.AddRange({f.Label13.Text, f.Label14.Text, f.Label15.Text, f.Label16.Text, f.totalDays.Text, f.elapsedDays.Text, f.ComboBox1.Text, f.RichTextBox1.Text, CStr(f.ProgressBar1.Value) & "/" & f.ProgressBar1.Maximum})
                                                    f.ComboBox1.Text = "In Durchführung"
                                                    f.RichTextBox1.Text = "Lenkungsausschuss informiert"
                                                    f.btnOK.PerformClick()
                                                End Sub)
        Call New Connect().cmdProperties_Click()
        ' Zero pending shows that the queued form was actually shown and handled.
        Assert.Equal(0, Dialogs.Pending)
        ' The elapsed text is the bare total once elapsed reaches it, and "elapsed/total"
        ' otherwise: Monday gives "1/2", Friday "1" and Sunday "0/1". The progress bar caps
        ' elapsed at the total, so Saturday gives "0/0".
        Assert.Equal({"Alpha", "Erika Muster", Date.Today.ToShortDateString, Date.Today.AddDays(1).ToShortDateString, CStr(total),
                      If(elapsed >= total, CStr(total), elapsed & "/" & total), "Erwarte Initiierung",
                      "Tragen Sie hier Ihre Kommentare zum Projekt ein:", Math.Min(elapsed, total) & "/" & total}, shown.ToArray())
        Assert.Equal({9, 6, 2, 1, 0}, {Settings.ProgressOA, Settings.ProgressSP, Settings.ProgressDP, Settings.ProgressIP, Settings.ProgressCP})
        Assert.Equal("In Durchführung", Settings.ProjectStatus)
        Assert.Equal("Lenkungsausschuss informiert", Settings.ProjectComments)
        Dim entry = Registry()
        ' The registry holds the same values as strings, so OK writes progress, status and
        ' comments to the file as well as to Settings.
        Assert.Equal({"9", "6", "2", "1", "0", "In Durchführung", "Lenkungsausschuss informiert"},
                     {"OA", "SP", "DP", "IP", "CP"}.Select(Function(p) entry.GetAttribute("Progress" & p)).Concat({entry.GetAttribute("ProjectStatus"), entry.GetAttribute("ProjectComments")}).ToArray())
    End Sub

    <Fact>
    Public Sub ProgressStopsAtAGapAndWaitsForTheEarlierPhaseAndCancelKeepsNothing()
        NewHost()
        Dim dir = CreateProject("Alpha")
        OpenProject("Alpha")
        ' Activity 12-4-3 is left open while both chapter 13 activities are done. The expected
        ' progress counts 2 for chapter 12, stopping at the gap, and 0 for chapter 13, because the
        ' earlier phase is not finished.
        MarkDone(Path.Combine(dir, "Alpha - Cockpit des Projekts.mmap"), "Aktivität 12-4-1", "Aktivität 12-4-2", "Aktivität 12-4-4", "Aktivität 13-4-1", "Aktivität 13-4-2")
        Dialogs.Expect(Of frmProjectProperties)(Sub(f)
                                                    f.ComboBox1.Text = "Angehalten"
                                                    f.btnCancel.PerformClick()
                                                End Sub)
        Call New Connect().cmdProperties_Click()
        Assert.Equal(0, Dialogs.Pending)
        ' Progress is asserted after Cancel, so it is set whether or not the form is confirmed;
        ' only the status change is dropped.
        Assert.Equal({2, 2, 0}, {Settings.ProgressOA, Settings.ProgressSP, Settings.ProgressDP})
        Assert.Equal("Erwarte Initiierung", Settings.ProjectStatus)
        Assert.Equal("Erwarte Initiierung", Registry().GetAttribute("ProjectStatus"))
    End Sub

    <Fact>
    Public Sub HealthCheckColoursMainTopicsRedOrangeGreen()
        NewHost()
        Dim dir = CreateProject("Alpha")
        OpenProject("Alpha")
        Dim map As String = Path.Combine(dir, "Alpha - Health Check.mmap")
        Dim doc As Document = Connect.o_MM.Documents.Open(map)
        ' The third main topic gets two more checks, of which only 3.3 is marked done below. A new
        ' last main topic holds a single child with no task.
        Dim third As Topic = doc.CentralTopic.SubTopics(2)
        third.AddSubTopic("Prüfpunkt 3.3").Task.Complete = 0
        third.AddSubTopic("Prüfpunkt 3.4").Task.Complete = 0
        doc.CentralTopic.AddSubTopic("Notizen").AddSubTopic("ohne Aufgabe")
        ' The map is closed once it is saved, and the result is read from the document the command
        ' makes active.
        MarkDone(map, "Prüfpunkt 1.1", "Prüfpunkt 1.2", "Prüfpunkt 2.1", "Prüfpunkt 3.1", "Prüfpunkt 3.2", "Prüfpunkt 3.3").Close()
        Call New Connect().cmdHealthCheck_Click()
        Assert.Equal(0, Dialogs.Pending)
        Dim shown As Document = Connect.o_MM.ActiveDocument
        Assert.Equal("Alpha - Health Check.mmap", shown.Name)
        ' The first main topic, with both its checks done, is green. The third, with one of four
        ' checks open, is orange. The added "Notizen" topic, last in order, gets no fill.
        Assert.Equal({Green, Red, Orange, Red, Red, Red, Red, ""}, shown.CentralTopic.SubTopics.Select(Function(t) t.FillColor.Value).ToArray())
    End Sub

    <Fact>
    Public Sub DocumentMapListsFoldersAndFilesAndIsRefusedWhileOpen()
        NewHost()
        Dim dir = CreateProject("Alpha")
        OpenProject("Alpha")
        Dim docs As String = Path.Combine(dir, "Projektdokumente")
        ' WriteAllText does not create folders, so Berichte must already exist in a new project.
        ' Phase 1 is a nested folder made here so that a second level is mapped too.
        File.WriteAllText(Path.Combine(docs, "Berichte", "Alpha - Highlight.doc"), "x")
        Directory.CreateDirectory(Path.Combine(docs, "Phasenplaene", "Phase 1"))
        File.WriteAllText(Path.Combine(docs, "Phasenplaene", "Phase 1", "Alpha - Phasenplan.doc"), "x")
        Call New Connect().cmdDocumentMap_Click()
        Dim map As Document = Connect.o_MM.ActiveDocument
        Assert.Equal("Alpha - Cockpit des Dokumente.mmap", map.Name)
        Assert.Equal("Cockpit des Dokumente" & vbCrLf & "Alpha", map.CentralTopic.Text)
        ' The main topics must match the subfolder names of Projektdokumente. Both sides are
        ' sorted, so their order is not tested.
        Assert.Equal(Directory.GetDirectories(docs).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(s) s), map.CentralTopic.SubTopics.Select(Function(t) t.Text).OrderBy(Function(s) s))
        Dim report As Topic = Child(Child(map.CentralTopic, "Berichte"), "Alpha - Highlight.doc")
        ' Hyperlinks hold full paths for files and folders alike, as the nested Phase 1 checks
        ' below also show.
        Assert.Equal(Path.Combine(docs, "Berichte", "Alpha - Highlight.doc"), report.Hyperlink.Address)
        Dim phase As Topic = Child(Child(map.CentralTopic, "Phasenplaene"), "Phase 1")
        Assert.Equal(Path.Combine(docs, "Phasenplaene", "Phase 1"), phase.Hyperlink.Address)
        Assert.Equal(Path.Combine(docs, "Phasenplaene", "Phase 1", "Alpha - Phasenplan.doc"), Child(phase, "Alpha - Phasenplan.doc").Hyperlink.Address)
        ' The topic count is taken so that the refused second click can be shown to add nothing.
        Dim count As Integer = map.Range(MmRange.mmRangeAllTopics).Count

        Dialogs.ExpectMessage()
        Call New Connect().cmdDocumentMap_Click()
        Assert.Equal(0, Dialogs.Pending)
        ' Seen.Last() is the message box just shown by the refused click.
        Assert.Contains("Sie haben die Dokumentenübersicht bereits offen.", Dialogs.Seen.Last())
        Assert.Equal(count, map.Range(MmRange.mmRangeAllTopics).Count)
    End Sub

    <Fact>
    Public Sub NavigationCommandsOpenTheProjectMapsAndRegisters()
        Dim host = NewHost()
        Dim dir = CreateProject("Alpha")
        OpenProject("Alpha")
        ' Its result is dropped here, so the later call's list should hold only the files opened
        ' by the five register buttons.
        ShellOpened()
        Dim addIn As New Connect
        addIn.cmdOrgChart_Click()
        Assert.Equal("Alpha - Cockpit des Projektorganisation.mmap", host.ActiveDocument.Name)
        addIn.cmdBreakdown_Click()
        Assert.Equal("Alpha - Cockpit der Ausführung.mmap", host.ActiveDocument.Name)
        addIn.cmdIssueButton_Click()
        addIn.cmdQualityButton_Click()
        addIn.cmdRiskButton_Click()
        addIn.cmdDailyButton_Click()
        addIn.cmdLessonButton_Click()
        Dim opened = ShellOpened()
        ' The lists must match in order, so each button opens its own register. Only the part
        ' after the last slash or backslash is compared, whichever separator the path uses.
        Assert.Equal({"Register offener Punkte.xls", "Qualitätsregister.xls", "Risikoregister.xls", "Projekttagebuch.doc", "Erfahrungsprotokoll.xls"}.Select(Function(n) "Alpha - " & n),
                     opened.Select(Function(o) o.Substring(o.LastIndexOfAny({"/"c, "\"c}) + 1)))

        ' With the risk register file gone, the button shows a not-found message naming the file
        ' and opens nothing.
        File.Delete(Path.Combine(dir, "Projektdokumente", "Aufzeichnungen", "Alpha - Risikoregister.xls"))
        Dialogs.ExpectMessage()
        addIn.cmdRiskButton_Click()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Contains("Alpha - Risikoregister.xls"" wurde nicht gefunden.", Dialogs.Seen.Last())
        Assert.Empty(ShellOpened())
    End Sub

    <Fact>
    Public Sub ReportHasABranchPerTickedProject()
        Dim host = NewHost()
        Dim dir = CreateProject("Alpha")
        ' Beta gets a different manager so its label can be told apart; Gamma exists only to be
        ' left unticked.
        CreateProject("Beta", "Max Mustermann")
        CreateProject("Gamma")
        OpenProject("Alpha")
        ' Alpha's chapters are fully or partly marked, and its status is then set to Abgeschlossen
        ' through the properties form. The report therefore shows values other than the defaults
        ' Beta keeps.
        MarkDone(Path.Combine(dir, "Alpha - Cockpit des Projekts.mmap"), Activities(12, 6).Concat(Activities(13, 2)).Concat(Activities(14, 8)).Concat(Activities(18, 5)).ToArray())
        Dialogs.Expect(Of frmProjectProperties)(Sub(f)
                                                    f.ComboBox1.Text = "Abgeschlossen"
                                                    f.btnOK.PerformClick()
                                                End Sub)
        Call New Connect().cmdProperties_Click()
        Dialogs.Expect(Of frmMyProjectReports)(Sub(f)
                                                   ' Nodes(0).Nodes(0) holds the created projects.
                                                   ' Ticking all but Gamma should give one report
                                                   ' branch each for Alpha and Beta, in that order.
                                                   Dim local As TreeNode = f.TreeView1.Nodes(0).Nodes(0)
                                                   local.Expand()
                                                   For Each n As TreeNode In local.Nodes
                                                       n.Checked = n.Text <> "Gamma"
                                                   Next
                                                   f.btnNew.PerformClick()
                                               End Sub)
        Call New Connect().cmdProjRep_Click()
        Assert.Equal(0, Dialogs.Pending)
        Dim report As Topic = host.ActiveDocument.CentralTopic
        Assert.Equal("Projektebericht", report.Text)
        ' The label uses ToShortDateString, while the start date below uses CStr. For a Date with
        ' no time part, CStr also prints only the date, in the current culture.
        Assert.Equal("Created on: " & Date.Today.ToShortDateString, report.TextLabels(0).Name)
        Assert.Equal({"Projekt: Alpha", "Projekt: Beta"}, report.SubTopics.Select(Function(t) t.Text).ToArray())
        Dim alpha As Topic = report.SubTopics(0), beta As Topic = report.SubTopics(1)
        Assert.Equal("Projektmanager: Max Mustermann", beta.TextLabels(0).Name)
        Assert.Equal({"Zeit", "Bearbeitung", "Status", "Kommentare/Anmerkungen"}, alpha.SubTopics.Select(Function(t) t.Text).ToArray())
        Assert.Equal("Geplantes Startdatum: " & CStr(Date.Today), Child(alpha, "Zeit").SubTopics(0).Text)
        ' Each phase topic's text is paired with its only icon; Single fails if a phase carries no
        ' icon or several.
        Dim phases = Function(p As Topic) Child(p, "Bearbeitung").SubTopics.Select(Function(t) t.Text & " " & t.Icons.Names.Single()).ToArray()
        ' A phase done in full is flagged green, a partly done one orange, and one with nothing
        ' done red, as all of Beta's are.
        Assert.Equal({"Vorbereitung: 6/6 mmStockIconFlagGreen", "Initiierung: 8/8 mmStockIconFlagGreen", "Lenken: 2/3 mmStockIconFlagOrange", "Abschluss: 4/4 mmStockIconFlagGreen"}, phases(alpha))
        Assert.Equal({"Vorbereitung: 0/6 mmStockIconFlagRed", "Initiierung: 0/8 mmStockIconFlagRed", "Lenken: 0/3 mmStockIconFlagRed", "Abschluss: 0/4 mmStockIconFlagRed"}, phases(beta))
        Assert.Equal("Status: Abgeschlossen", Child(alpha, "Status").SubTopics.Single().Text)
        Assert.Equal("Status: Erwarte Initiierung", Child(beta, "Status").SubTopics.Single().Text)
        Assert.Equal("Tragen Sie hier Ihre Kommentare zum Projekt ein:", Child(alpha, "Kommentare/Anmerkungen").Notes.Text)
    End Sub

    <Fact>
    Public Sub RibbonStateFollowsTheOpenProjectAndTheActiveMap()
        Dim host = NewHost()
        ' Every command is given a Command object so that its enabled state and caption can be
        ' read.
        Dim addIn As New Connect With {.cmdProperties = New Command, .cmdHealthCheck = New Command, .cmdDocumentMap = New Command,
            .cmdOrgChart = New Command, .cmdBreakdown = New Command, .cmdIssueButton = New Command, .cmdQualityButton = New Command,
            .cmdRiskButton = New Command, .cmdDailyButton = New Command, .cmdLessonButton = New Command, .cmdReportDoc = New Command,
            .cmdOgc = New Command, .cmdRefButton = New Command, .cmdNameButton = New Command, .cmdStatusButton = New Command,
            .cmdMySchemas = New Command, .cmdProjRep = New Command, .cmdProjMem = New Command, .cmdStage = New Command, .cmdTask = New Command}
        Dim projectCommands = {addIn.cmdProperties, addIn.cmdHealthCheck, addIn.cmdDocumentMap, addIn.cmdOrgChart, addIn.cmdBreakdown, addIn.cmdIssueButton,
            addIn.cmdQualityButton, addIn.cmdRiskButton, addIn.cmdDailyButton, addIn.cmdLessonButton, addIn.cmdReportDoc, addIn.cmdOgc,
            addIn.cmdRefButton, addIn.cmdNameButton, addIn.cmdStatusButton}
        ' These three captions show the open project's name, manager and status. Note the trailing
        ' space in the manager caption when no project is open.
        Dim captions = Function() {addIn.cmdRefButton.Caption, addIn.cmdNameButton.Caption, addIn.cmdStatusButton.Caption}
        ' With no project open, all fifteen project commands are off, while the schema and report
        ' commands are on.
        Assert.All(projectCommands, Sub(c) Assert.False(c.QueryEnabled()))
        Assert.Equal({"Projekt: n/a", "Projektmanager: n/a ", "Projektstatus: n/a"}, captions())
        Assert.True(addIn.cmdMySchemas.QueryEnabled())
        Assert.True(addIn.cmdProjRep.QueryEnabled())
        ' These three commands depend on the active map, not only on whether a project is open.
        Dim onMap = Function() {addIn.cmdProjMem.QueryEnabled(), addIn.cmdStage.QueryEnabled(), addIn.cmdTask.QueryEnabled()}
        Assert.Equal({False, False, False}, onMap())

        CreateProject("Alpha")
        OpenProject("Alpha")
        Assert.All(projectCommands, Sub(c) Assert.True(c.QueryEnabled()))
        Assert.Equal({"Projekt: Alpha", "Projektmanager: Erika Muster", "Projektstatus: Erwarte Initiierung"}, captions())
        ' Opening a project turns the schema command off, the reverse of the project commands.
        Assert.False(addIn.cmdMySchemas.QueryEnabled())
        Assert.Equal({False, False, False}, onMap())
        addIn.cmdOrgChart_Click()
        ' The organisation map enables only cmdProjMem, while the execution map enables cmdStage
        ' and cmdTask but not cmdProjMem.
        Assert.Equal({True, False, False}, onMap())
        addIn.cmdBreakdown_Click()
        Assert.Equal({False, True, True}, onMap())
    End Sub
End Class
