' The guidance pane, the control strips on the project maps' topics and the new-document dialog,
' each driven through the program's own handlers on a project built through "Meine Projekte".
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

''' <summary>
''' Mono's WebBrowser has no engine here: Navigate, GoBack, GoForward and Refresh reach the engine's
''' Navigation object and stop there. This stands between the pane's WebBrowser and that engine
''' and keeps each call the browser makes on it, so a test sees which page the pane asked for.
''' </summary>
Friend Class Engine
    Inherits RealProxy
    ''' <summary>
    ''' Shared list of calls made on the navigation object, each entry being the method name
    ''' followed by its arguments joined by spaces and then trimmed. Listen empties it, and tests
    ''' read and clear it directly. A parameterless Back call becomes "Back", and a navigation to a
    ''' path becomes "Go" followed by that path.
    ''' </summary>
    Public Shared ReadOnly Asked As New List(Of String)
    ''' <summary>
    ''' The real object that each intercepted call is forwarded to.
    ''' </summary>
    Private ReadOnly Inner As Object
    ''' <summary>
    ''' False for the proxy over the web host and True for the proxy over its Navigation object, so
    ''' only calls on the navigation object are added to Asked.
    ''' </summary>
    Private ReadOnly Records As Boolean

    ''' <summary>
    ''' face is the type that the transparent proxy presents to callers, which is the declared type
    ''' of the field or of the return value being replaced.
    ''' </summary>
    Private Sub New(ByVal face As Type, ByVal inner As Object, ByVal records As Boolean)
        MyBase.New(face)
        Me.Inner = inner
        Me.Records = records
    End Sub

    ''' <summary>
    ''' Swaps the browser's non-public webHost field for a proxy over the host that is already
    ''' there, so every call the WebBrowser makes on its engine passes through Invoke.
    ''' </summary>
    Public Shared Sub Listen(ByVal browser As WebBrowser)
        Dim host As FieldInfo = GetType(WebBrowserBase).GetField("webHost", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A browser whose host is already a proxy keeps it, because wrapping it again would nest
        ' proxies. In that case only Asked is cleared.
        If Not RemotingServices.IsTransparentProxy(host.GetValue(browser)) Then
            host.SetValue(browser, New Engine(host.FieldType, host.GetValue(browser), False).GetTransparentProxy())
        End If
        Asked.Clear()
    End Sub

    ''' <summary>
    ''' Forwards each call to Inner by reflection with the same arguments. When the call is
    ''' get_Navigation, the returned object is wrapped in a recording Engine, so later Navigate,
    ''' GoBack, GoForward and Refresh calls come back through here with Records set. Other host
    ''' calls pass through unrecorded.
    ''' </summary>
    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim c As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim result As Object = c.MethodBase.Invoke(Inner, c.Args)
        If c.MethodName = "get_Navigation" Then
            result = New Engine(CType(c.MethodBase, MethodInfo).ReturnType, result, True).GetTransparentProxy()
        ElseIf Records Then
            ' A call of Reload with the enum argument None is recorded as "Reload None". For a
            ' call without arguments, the trailing space is trimmed away.
            Asked.Add((c.MethodName & " " & String.Join(" ", c.Args)).Trim())
        End If
        ' Passes back the forwarded result together with the arguments, so the browser sees the
        ' same outcome as from an unwrapped engine.
        Return New ReturnMessage(result, c.Args, c.ArgCount, c.LogicalCallContext, c)
    End Function
End Class

Public Class GuidanceTests
    ''' <summary>
    ''' Attribute namespace key passed to a topic's indexer to read the OGCURL attribute that each
    ''' guidance strip navigates to.
    ''' </summary>
    Private Const Olympic As String = "http://www.olympic-limited.co.uk"

    ''' <summary>
    ''' A project built and opened through "Meine Projekte", and the pane added as OnConnection does.
    ''' With guidance (entry Id, page), it is built on a schema "Beratung" giving those user guidance pages.
    ''' </summary>
    Private Shared Function Start(Optional ByVal guidance As Dictionary(Of String, String) = Nothing) As String
        Dim host = NewHost()
        Dim folder As String
        If guidance Is Nothing Then
            folder = CreateProject("P9")
        Else
            ' Appends a deep copy of the first schema under the name "Beratung" and saves the file
            ' before the project is created, so CreateProject builds from it.
            Dim schemas As String = Connect.strProjectTemplates & "xmlMySchemas.xml"
            Dim xml As New XmlDocument
            xml.Load(schemas)
            Dim schema As XmlElement = CType(xml.DocumentElement.AppendChild(xml.DocumentElement.FirstChild.CloneNode(True)), XmlElement)
            schema.SetAttribute("Name", "Beratung")
            For Each entry In guidance
                ' Each key must be the Id of a child element of the first schema. Otherwise
                ' SelectSingleNode finds nothing and the SetAttribute call fails. Keys are placed
                ' inside a quoted XPath literal.
                CType(schema.SelectSingleNode("*[@Id='" & entry.Key & "']"), XmlElement).SetAttribute("UserGuidance", entry.Value)
            Next
            xml.Save(schemas)
            folder = CreateProject("P9", schema:="Beratung")
        End If
        OpenProject("P9")
        ' The pane is added hidden and without its tab, so each test can see that a command is
        ' what makes it visible.
        Connect.OGCTpaneOPV2 = host.TaskPanes.Add(Connect.OTPOPV2.Handle.ToInt32, "", "OGC Beratung", "OGC MSP")
        Connect.OGCTpaneOPV2.TabVisible = False
        Connect.OGCTpaneOPV2.Visible = False
        ' Runs after the pane exists and clears Asked, so each test starts with no recorded
        ' navigation.
        Engine.Listen(Connect.OTPOPV2.WebBrowser1)
        Return folder
    End Function

    Private Shared Function Map(ByVal folder As String, ByVal name As String) As Document
        ' Sub-maps lie in the project's "Project Framework" folder and are named "P9 - " followed
        ' by the given name.
        Return Connect.o_MM.Documents.Open(folder & "\Project Framework\P9 - " & name & ".mmap")
    End Function

    ''' <summary>Clicks a topic, as the host's user does before clicking its strip.</summary>
    Private Shared Function Pick(ByVal doc As Document, ByVal text As String) As Topic
        ' First throws when no topic has this text, so a missing topic fails the test at this
        ' line.
        Dim t As Topic = doc.Range(MmRange.mmRangeAllTopics).First(Function(x) x.Text = text)
        doc.Selection.Set(t)
        Return t
    End Function

    ''' <summary>
    ''' Expected Asked entry for a shipped page. For example, Page("15.html") is "Go " followed by
    ''' the templates path, "DE\Guidance Templates\" and "15.html".
    ''' </summary>
    Private Shared Function Page(ByVal file As String) As String
        Return "Go " & Connect.strProjectTemplates & "DE\Guidance Templates\" & file
    End Function

    <Fact>
    Public Sub OgcCommandShowsThePaneOnTheStartPage()
        Start()
        Call New Connect().cmdOgc_Click()
        Assert.True(Connect.OGCTpaneOPV2.Visible And Connect.OGCTpaneOPV2.Active)
        Assert.False(Connect.OGCTpaneOPV2.TabVisible)
        Assert.Equal(400, Connect.OGCTpaneOPV2.Width)
        ' Exactly one navigation: the start page, with nothing recorded before it.
        Assert.Equal({Page("index.html")}, Engine.Asked)
        ' Substring(3) drops the leading "Go " to leave the file path.
        Assert.True(File.Exists(Engine.Asked(0).Substring(3)))
    End Sub

    <Fact>
    Public Sub PaneMenusOpenEveryShippedPageAndToolbarNavigates()
        Start()
        Dim leaves As New List(Of ToolStripMenuItem)
        ' Collects the leaf menu items recursively. OfType skips separators and any other non-menu
        ' items, and an item with a drop-down is descended into rather than clicked.
        Dim walk As Action(Of ToolStripItemCollection) = Sub(items)
                                                             For Each item As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
                                                                 If item.DropDownItems.Count = 0 Then leaves.Add(item) Else walk(item.DropDownItems)
                                                             Next
                                                         End Sub
        walk(Connect.OTPOPV2.MenuStrip1.Items)
        leaves.ForEach(Sub(item) item.PerformClick())
        ' The leaves together ask for 106 distinct pages. The next assertion requires one
        ' navigation per leaf, so some leaves may share a page.
        Assert.Equal(106, Engine.Asked.Distinct().Count())
        Assert.Equal(leaves.Count, Engine.Asked.Count)
        Assert.All(Engine.Asked, Sub(a) Assert.True(File.Exists(a.Substring(3)), a))
        Assert.Contains(Page("Business Case.html"), Engine.Asked)

        Engine.Asked.Clear()
        ' Buttons 1 to 3 map to Back, Forward and Reload with refresh option None, in that order.
        Connect.OTPOPV2.ToolStripButton1.PerformClick()
        Connect.OTPOPV2.ToolStripButton2.PerformClick()
        Connect.OTPOPV2.ToolStripButton3.PerformClick()
        Assert.Equal({"Back", "Forward", "Reload None"}, Engine.Asked)
        ' Mono's WebBrowser cannot print: the pane reports that through its error dialog.
        Dim report As String = ""
        ' The handler is queued before the click. It reads the error text and closes the form, and
        ' Pending being 0 shows that the form came.
        Dialogs.Expect(Of frmError)(Sub(f)
                                        report = f.txtBoxErrorMessage.Text
                                        f.btnOK.PerformClick()
                                    End Sub)
        Connect.OTPOPV2.ToolStripButton4.PerformClick()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Contains("WebBrowser.Print", report)
    End Sub

    <Fact>
    Public Sub WidthMenuSetsTheShareOfTheHostWindow()
        Start()
        ' With the host 1600 wide, the widths 1200, 800, 528 and 400 are 75, 50, 33 and 25 percent
        ' of it. 1580 is the full width less 20.
        Connect.o_MM.Width = 1600
        Dim widths As New List(Of Integer)
        For Each entry In {Connect.OTPOPV2.OfWindowToolStripMenuItem4, Connect.OTPOPV2.OfWindowToolStripMenuItem3,
                          Connect.OTPOPV2.OfWindowToolStripMenuItem2, Connect.OTPOPV2.OfWindowToolStripMenuItem1,
                          Connect.OTPOPV2.OfWindowToolStripMenuItem}
            entry.PerformClick()
            widths.Add(Connect.OGCTpaneOPV2.Width)
        Next
        Assert.Equal({1580, 1200, 800, 528, 400}, widths)
    End Sub

    <Fact>
    Public Sub GuidanceStripsShowTheTopicsPage()
        Dim folder As String = Start()
        Pick(Connect.o_MM.ActiveDocument, "Steuern einer Phase")
        Call New Connect().c_ProcessURL_Click()
        Pick(Map(folder, "Aktivitaet 15-4-1"), "Nutzenrevisionsplan")
        Call New Connect().c_Input_Click()
        ' The process strip on the cockpit topic asked for 15.html, and the input strip on the
        ' sub-map topic asked for A-1.html, in click order.
        Assert.Equal({Page("15.html"), Page("A-1.html")}, Engine.Asked)
        Assert.True(Connect.OGCTpaneOPV2.Visible)

        ' Every guidance strip the project's maps carry asks for its topic's page, which is shipped.
        Dim guidance As String() = {"Input", "Output", "ActivityURL", "Update", "Confirm", "Create", "Assemble", "Request",
                                    "Approve", "Authorization", "Notification", "Raise", "Recommendation", "Obtain", "Close", "ProcessURL"}
        Dim strips As New HashSet(Of String)
        ' Opens every map under the project folder, including sub-folders, and tries each guidance
        ' strip that any topic carries.
        For Each file As String In Directory.GetFiles(folder, "*.mmap", SearchOption.AllDirectories)
            Dim doc As Document = Connect.o_MM.Documents.Open(file)
            For Each t As Topic In doc.Range(MmRange.mmRangeAllTopics)
                ' Control strip types carry a three-character prefix such as "cs_". Intersect
                ' keeps only the names in guidance and drops duplicates.
                For Each strip As String In t.ControlStripTypes.Select(Function(s) s.Substring(3)).Intersect(guidance)
                    doc.Selection.Set(t)
                    Engine.Asked.Clear()
                    ' The handler is found by name as "c_" plus the strip plus "_Click" and
                    ' invoked with no arguments. A missing handler makes GetMethod return Nothing,
                    ' and the test fails.
                    GetType(Connect).GetMethod("c_" & strip & "_Click").Invoke(New Connect(), Nothing)
                    ' Each strip asks for exactly the page named in its topic's OGCURL attribute,
                    ' and for nothing else.
                    Assert.Equal({Page(t(Olympic).GetAttributeValue("OGCURL"))}, Engine.Asked)
                    Assert.True(IO.File.Exists(Engine.Asked(0).Substring(3)), Engine.Asked(0))
                    strips.Add(strip)
                Next
            Next
        Next
        ' Every one of the listed strip kinds was met at least once across the project's maps.
        Assert.Equal(guidance.Length, strips.Count)
    End Sub

    <Fact>
    Public Sub UserGuidanceStripShowsTheSchemasPageOnCockpitAndSubMap()
        ' Process4 and dA1 receive configured pages outside the shipped templates, so the expected
        ' entries are built without Page.
        Dim folder As String = Start(New Dictionary(Of String, String) From {{"Process4", "C:\Handbuch\Phase.html"}, {"dA1", "C:\Handbuch\Nutzen.html"}})
        Pick(Connect.o_MM.ActiveDocument, "Steuern einer Phase")
        Call New Connect().c_UserGuidance_Click()
        ' Pick returns the topic, so the sub-map topic is checked to carry the user guidance strip
        ' before its handler runs.
        Assert.Contains("cs_UserGuidance", Pick(Map(folder, "Aktivitaet 15-4-1"), "Nutzenrevisionsplan").ControlStripTypes)
        Call New Connect().c_UserGuidance_Click()
        Assert.Equal({"Go C:\Handbuch\Phase.html", "Go C:\Handbuch\Nutzen.html"}, Engine.Asked)
    End Sub

    <Fact>
    Public Sub FolderAndDocumentStripsHandTheirPathsToTheShell()
        Dim folder As String = Start()
        Dim doc As Document = Map(folder, "Aktivitaet 15-4-1")
        Pick(doc, "Ordner Arbeitspakete")
        Call New Connect().c_FolderURL_Click()
        Pick(doc, "Nutzenrevisionsplan")
        Call New Connect().c_DocURLx_Click()
        ' Paths handed to the shell, in the order the two handlers ran. The folder path ends with
        ' a backslash.
        Dim opened As List(Of String) = ShellOpened()
        Assert.Equal({ProjectRoot & "\P9\Projektdokumente\Arbeitspakete\",
                      ProjectRoot & "\P9\Projektdokumente\Baselines\P9 - Nutzenrevisionsplan.doc"}, opened)
        Assert.True(Directory.Exists(opened(0)) And File.Exists(opened(1)))
    End Sub

    <Fact>
    Public Sub NextAndPreviousActivityOpenTheLinkedSubMap()
        Dim folder As String = Start()
        Pick(Map(folder, "Aktivitaet 15-4-1"), "Nächste Aktivität")
        Call New Connect().c_NextActivity_Click()
        ' The "Nächste Aktivität" topic links to the next sub-map, which becomes the host's active
        ' document.
        Assert.Equal("P9 - Aktivitaet 15-4-2.mmap", Connect.o_MM.ActiveDocument.Name)
        Pick(Connect.o_MM.ActiveDocument, "Vorherige Aktivität")
        Call New Connect().c_PreviousActivity_Click()
        Assert.Equal("P9 - Aktivitaet 15-4-1.mmap", Connect.o_MM.ActiveDocument.Name)
    End Sub

    Private Shared Function Templates(ByVal kind As String) As String
        Return Connect.strProjectTemplates & "DE\Document Templates\" & kind & " Templates\"
    End Function

    ''' <summary>
    ''' Ordinal sorting makes the comparison independent of the list box's own order and of culture.
    ''' </summary>
    Private Shared Function Names(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String)().OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub DocumentCommandListsTemplatesAndCreatesIntoAStageFolder()
        Dim folder As String = Start()
        ' The stage folder must exist before the dialog opens. Setting ComboBox1.SelectedItem to a
        ' value that is not among its items leaves the selection unchanged.
        Dim stage As String = folder & "\Projektdokumente\Phasenplaene\Phase 1"
        Directory.CreateDirectory(stage)
        Dim lists As New List(Of String())
        Dialogs.Expect(Of frmCreateDocument)(Sub(f)
                                                 ' The three lists are captured as the dialog first
                                                 ' shows them, before any template is added or
                                                 ' created.
                                                 lists.AddRange({Names(f.ListBox1), Names(f.ListBox2), Names(f.ListBox3)})
                                                 f.ListBox1.SelectedItem = "Besprechungsprotokoll.doc"
                                                 f.RadioButton2.Checked = True
                                                 f.ComboBox1.SelectedItem = "Phase 1"
                                                 f.TextBox2.Text = "Sitzung 3"
                                                 ' Queues the success message before the click that
                                                 ' raises it.
                                                 Dialogs.ExpectMessage()
                                                 f.Button3.PerformClick()
                                             End Sub)
        Call New Connect().cmdReportDoc_Click()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Contains("Projektdokument ist erfolgreich angelegt.", Dialogs.Seen.Last())
        ' The created file is named as project, template base name and identifier joined by " - ".
        Assert.True(File.Exists(stage & "\P9 - Besprechungsprotokoll - Sitzung 3.doc"))
        ' File names of the System, User and Core folders, each sorted the same way as Names,
        ' compared in the same order as the list boxes.
        Dim shipped = {"System", "User", "Core"}.Select(Function(k) Directory.GetFiles(Templates(k)).Select(Function(n) Path.GetFileName(n)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray())
        Assert.Equal(shipped, lists)
    End Sub

    <Fact>
    Public Sub NewDocStripCreatesFromAUserTemplateIntoAChosenFolder()
        Dim folder As String = Start()
        Pick(Map(folder, "Aktivitaet 15-4-1"), "Neues Dokument anlegen")
        Dim captions As String() = Nothing
        Dialogs.Expect(Of frmCreateDocument)(Sub(f)
                                                 ' The user templates tab is selected first. Its
                                                 ' caption and the core tab's caption are recorded.
                                                 f.TabControl1.SelectedTab = f.TabPage2
                                                 captions = {f.TabPage2.Text, f.TabPage3.Text}
                                                 f.ListBox2.SelectedItem = "Eigene Vorlage.doc"
                                                 ' TextBox4 holds the chosen target folder, and
                                                 ' Button9 creates the document there.
                                                 f.TextBox4.Text = folder & "\Projektdokumente\Berichte"
                                                 f.TextBox3.Text = "Mai"
                                                 Dialogs.ExpectMessage()
                                                 f.Button9.PerformClick()
                                             End Sub)
        Call New Connect().c_NewDoc_Click()
        Assert.Equal(0, Dialogs.Pending)
        Assert.True(File.Exists(folder & "\Projektdokumente\Berichte\P9 - Eigene Vorlage - Mai.doc"))
        Assert.Equal({"Benutzervorlagen", "Kernvorlagen"}, captions)
    End Sub

    <Fact>
    Public Sub SystemTemplateIsAddedAndDeletedAndACoreTemplateOpened()
        Start()
        ' A template file outside the project, to be added through the dialog's file chooser.
        Dim mine As String = Path.Combine(ProjectRoot, "Statusbericht.doc")
        File.WriteAllText(mine, "Vorlage")
        Dim seen As New List(Of Object)
        Dialogs.Expect(Of frmCreateDocument)(Sub(f)
                                                 ' The file chooser is matched by its type name and
                                                 ' answered by typing the path into its editable
                                                 ' combo box and pressing its accept button.
                                                 Dialogs.Expect(Function(d) d.GetType().Name = "DialogForm",
                                                                Sub(d)
                                                                    d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = mine
                                                                    CType(d.AcceptButton, Button).PerformClick()
                                                                End Sub)
                                                 Dialogs.ExpectMessage()
                                                 ' TextBox1 is filled before Button1 is clicked. The
                                                 ' values read afterwards show TextBox1 enabled and
                                                 ' TextBox2 disabled.
                                                 f.TextBox1.Text = ProjectRoot
                                                 f.Button1.PerformClick()
                                                 ' Records that the file was copied into the System
                                                 ' templates folder, that it is listed, and the two
                                                 ' boxes' enabled states.
                                                 seen.AddRange({File.Exists(Templates("System") & "Statusbericht.doc"), Names(f.ListBox1).Contains("Statusbericht.doc"), f.TextBox1.Enabled, f.TextBox2.Enabled})
                                                 f.ListBox1.SelectedItem = "Statusbericht.doc"
                                                 ' The Yes answer confirms the delete. The two values
                                                 ' recorded afterwards show the file removed from
                                                 ' disk and from the list.
                                                 Dialogs.ExpectMessage(DialogResult.Yes)
                                                 f.Button5.PerformClick()
                                                 seen.AddRange({File.Exists(Templates("System") & "Statusbericht.doc"), Names(f.ListBox1).Contains("Statusbericht.doc")})
                                                 ' Button11 on the core tab hands the selected
                                                 ' template to the shell rather than creating a
                                                 ' document.
                                                 f.TabControl1.SelectedTab = f.TabPage3
                                                 f.ListBox3.SelectedItem = "Plan.doc"
                                                 f.Button11.PerformClick()
                                             End Sub)
        Call New Connect().cmdReportDoc_Click()
        Assert.Equal(0, Dialogs.Pending)
        ' The six values in the order recorded: after the add, the two box states, and after the
        ' delete.
        Assert.Equal(New Object() {True, True, True, False, False, False}, seen)
        ' The dialog's template paths carry a doubled backslash after "OPTi-P2V2".
        Assert.Equal({Templates("Core") & "Plan.doc"}, ShellOpened().Select(Function(p) p.Replace("\\", "\")))
    End Sub

    <Fact>
    Public Sub DialogKeepsTheIdentifierShutOnItsPromptsAndRefusesABadCharacter()
        Dim folder As String = Start()
        Directory.CreateDirectory(folder & "\Projektdokumente\Phasenplaene\Phase 1")
        Dim open As New List(Of Boolean)
        Dim identifier As String = ""
        Dialogs.Expect(Of frmCreateDocument)(Sub(f)
                                                 ' Checking RadioButton1 shuts the identifier box
                                                 ' again after RadioButton2 has been chosen.
                                                 f.RadioButton2.Checked = True
                                                 f.RadioButton1.Checked = True
                                                 open.Add(f.TextBox2.Enabled)
                                                 f.RadioButton2.Checked = True
                                                 ' With RadioButton2 checked, the identifier box
                                                 ' opens for combo index 1, the stage folder created
                                                 ' above, and shuts again for index 0.
                                                 f.ComboBox1.SelectedIndex = 1
                                                 open.Add(f.TextBox2.Enabled)
                                                 f.ComboBox1.SelectedIndex = 0
                                                 open.Add(f.TextBox2.Enabled)
                                                 Dialogs.ExpectMessage()
                                                 ' The slash is refused with a message, and the box
                                                 ' keeps "Sitzung". The form is then closed without
                                                 ' creating a document.
                                                 f.TextBox2.Text = "Sitzung/"
                                                 identifier = f.TextBox2.Text
                                                 f.Close()
                                             End Sub)
        Call New Connect().cmdReportDoc_Click()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal({False, True, False}, open)
        Assert.Equal("Sitzung", identifier)
        Assert.Contains("Das von Ihnen benutzte Zeichen ist für einen Dateinamen nicht gültig.", Dialogs.Seen.Last())
    End Sub
End Class
