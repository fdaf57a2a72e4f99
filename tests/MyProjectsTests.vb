' "Meine Projekte" (ribbon cmdProjects): list, new, open, close, remove, delete and backup.
Imports System.Reflection

Public Class MyProjectsTests
    ''' <summary>
    ''' Index into cboProjectType that CreateAs selects: the list then files the project under the
    ''' "Remote" group, while index 0 files it under "Lokal".
    ''' </summary>
    Private Const Remote As Integer = 1
    ''' <summary>
    ''' The XML project registry the add-in writes. Entry reads it back from disk so each assertion
    ''' sees what creation, removal or closing actually saved.
    ''' </summary>
    Private Shared ReadOnly Registry As String = Path.Combine(AppData, "OPTi-P2V2", "xmlMyProjects.xml")
    ''' <summary>
    ''' Folder of shipped map templates. Some tests delete or edit a template here before creating a
    ''' project, to steer how the framework is built.
    ''' </summary>
    Private Shared ReadOnly Support As String = Path.Combine(AppData, "OPTi-P2V2", "DE", "Map Templates", "Support")

    ''' <summary>Opens "Meine Projekte", hands the dialog to answer; thenExpect queues the dialogs it opens.</summary>
    Private Shared Sub ShowList(ByVal answer As Action(Of frmMyProjects), Optional ByVal thenExpect As Action = Nothing)
        ' The list dialog's expectation is queued before anything thenExpect queues, so handlers
        ' line up in the order the dialogs open. Closing the form after answer lets
        ' cmdProjects_Click return.
        Dialogs.Expect(Of frmMyProjects)(Sub(f)
                                             answer(f)
                                             f.Close()
                                         End Sub)
        If thenExpect IsNot Nothing Then thenExpect()
        Call New Connect().cmdProjects_Click()
        ' A non-zero count means a queued dialog never appeared, so a missing confirmation or
        ' message fails the test here.
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    ''' <summary>Like CreateProject, with a project type and a schema chosen in the dialog.</summary>
    Private Shared Sub CreateAs(ByVal name As String, ByVal type As Integer, Optional ByVal schema As String = "Vorgabe", Optional ByVal thenExpect As Action = Nothing)
        ' btnNew opens frmNewProject from inside the list. Its expectation, and then any from
        ' thenExpect, are queued after the list's, matching the order the dialogs appear during
        ' creation.
        ShowList(Sub(f) f.btnNew.PerformClick(),
                 Sub()
                     Dialogs.Expect(Of frmNewProject)(Sub(f)
                                                          ' Every field is filled before btnCreateProject is
                                                          ' clicked, because
                                                          ' NewEnablesCreateOnlyWhileEveryEntryHolds shows the
                                                          ' button stays disabled while the prefix or save
                                                          ' location is blank.
                                                          f.txtProjectPrefixName.Text = name
                                                          f.txtProjectManager.Text = "Max Muster"
                                                          f.txtProjectSaveLocation.Text = ProjectRoot
                                                          f.cboProjectType.SelectedIndex = type
                                                          f.cboProjectSchema.Text = schema
                                                          f.btnCreateProject.PerformClick()
                                                      End Sub)
                     If thenExpect IsNot Nothing Then thenExpect()
                 End Sub)
    End Sub

    Private Shared Function SeenTexts() As String
        ' Joining every seen dialog text with a separator lets one Assert.Contains look for a
        ' message, whichever dialog showed it.
        Return String.Join(" || ", Dialogs.Seen)
    End Function

    ''' <summary>
    ''' Returns Nothing when no Project element carries that prefix name, which the remove and
    ''' delete tests assert with Assert.Null.
    ''' </summary>
    Private Shared Function Entry(ByVal name As String) As XmlElement
        Dim doc As New XmlDocument
        doc.Load(Registry)
        ' The name goes straight into the XPath predicate, so the lookup matches the
        ' ProjectPrefixName attribute exactly.
        Return CType(doc.SelectSingleNode("MyProjects/Project[@ProjectPrefixName='" & name & "']"), XmlElement)
    End Function

    Private Shared Function Describe(ByVal n As TreeNode) As String
        ' Gives text, image index and colour name joined by slashes, e.g. "Gamma/4/DarkRed" for a
        ' project whose cockpit map is gone.
        Return n.Text & "/" & n.ImageIndex & "/" & n.ForeColor.Name
    End Function

    Private Shared Function RibbonCaptions() As String
        ' Each call builds a fresh Connect with new commands. Any project shown in the captions
        ' therefore comes from state held outside the instance, such as Connect.ProjectOpen and
        ' Settings.
        Dim c As New Connect With {.cmdRefButton = New Command, .cmdNameButton = New Command, .cmdStatusButton = New Command}
        ' QueryEnabled is what sets each command's Caption. Without these calls the captions would
        ' not show the project state.
        c.cmdRefButton.QueryEnabled() : c.cmdNameButton.QueryEnabled() : c.cmdStatusButton.QueryEnabled()
        Return c.cmdRefButton.Caption & " | " & c.cmdNameButton.Caption & " | " & c.cmdStatusButton.Caption
    End Function

    <Fact>
    Public Sub ListShowsProjectsByTypeColouredByCockpitAndMarksTheOpenOne()
        NewHost()
        CreateProject("Alpha")
        CreateAs("Beta", Remote)
        ' With Gamma's cockpit map deleted, its node turns DarkRed with image 4. Open and delete
        ' are disabled while remove stays enabled, as the expected strings below show.
        File.Delete(Path.Combine(CreateProject("Gamma"), "Gamma - Cockpit des Projekts.mmap"))
        Dim shown As New List(Of String)
        ShowList(Sub(f)
                     ' Nodes(0) is the root; its children are the type groups, "Lokal" before
                     ' "Remote", each labelled with its project count.
                     Dim groups = f.TreeView1.Nodes(0).Nodes
                     shown.Add(groups(0).Text & ": " & String.Join(", ", groups(0).Nodes.Cast(Of TreeNode).Select(AddressOf Describe)))
                     shown.Add(groups(1).Text & ": " & String.Join(", ", groups(1).Nodes.Cast(Of TreeNode).Select(AddressOf Describe)))
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Gamma")
                     shown.Add(f.TextBox1.Text & " open=" & f.btnOpen.Enabled & " remove=" & f.btnRemove.Enabled & " delete=" & f.btnDelete.Enabled)
                     ' Selecting a group node rather than a project disables remove.
                     f.TreeView1.SelectedNode = groups(0)
                     shown.Add("group remove=" & f.btnRemove.Enabled)
                 End Sub)
        Assert.Equal({"Lokal (2): Alpha/3/DarkGreen, Gamma/4/DarkRed", "Remote (1): Beta/3/DarkGreen",
                      "Beschreibung von Gamma open=False remove=True delete=False", "group remove=False"}, shown)

        ' Once Alpha is open, the list preselects it with image 5 and expands its group. Open and
        ' new are disabled, and close is enabled only while the open project is selected.
        OpenProject("Alpha")
        shown.Clear()
        ShowList(Sub(f)
                     Dim alpha = FindNode(f.TreeView1.Nodes, "Alpha")
                     shown.Add(Describe(alpha) & " selected=" & (f.TreeView1.SelectedNode Is alpha) & " expanded=" & alpha.Parent.IsExpanded)
                     shown.Add("open=" & f.btnOpen.Enabled & " close=" & f.btnClose.Enabled & " new=" & f.btnNew.Enabled)
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Beta")
                     shown.Add("Beta close=" & f.btnClose.Enabled)
                 End Sub)
        Assert.Equal({"Alpha/5/DarkGreen selected=True expanded=True", "open=False close=True new=False", "Beta close=False"}, shown)
    End Sub

    <Fact>
    Public Sub NewCreatesFoldersDocumentsRegistryEntryAndFramework()
        NewHost()
        CreateProject("Alpha")
        ' CreateProject returns the new project folder. q is joined with a backslash because the
        ' add-in writes document URLs in that form.
        Dim p As String = CreateProject("Beta", "Max Muster")
        Dim q As String = ProjectRoot & "\Beta"
        Assert.Equal(2, Directory.GetDirectories(ProjectRoot).Length)
        Dim e = Entry("Beta")
        ' A fresh entry records the manager, save location, the "Vorgabe" schema, status "Erwarte
        ' Initiierung", today as planned start, and overall progress "0".
        Assert.Equal({"Max Muster", ProjectRoot, "Vorgabe", "Erwarte Initiierung", Date.Today.ToShortDateString, "0"},
                     {e.GetAttribute("ProjectManager"), e.GetAttribute("ProjectSaveLocation"), e.GetAttribute("Schema"),
                      e.GetAttribute("ProjectStatus"), e.GetAttribute("PlannedStartDate"), e.GetAttribute("ProgressOA")})
        Assert.StartsWith("Lokal", e.GetAttribute("ProjectType"))
        Dim docs = Path.Combine(p, "Projektdokumente")
        Assert.Equal({"Arbeitspakete", "Aufzeichnungen", "Baselines", "Berichte", "Phasenplaene", "Spezialistenprodukte", "Teamplaene"},
                     Directory.GetDirectories(docs).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
        ' Counts of files carrying the "Beta - " prefix: 12 in Baselines, 5 in Aufzeichnungen and
        ' 2 in Berichte.
        Assert.Equal({12, 5, 2}, {"Baselines", "Aufzeichnungen", "Berichte"}.Select(Function(d) Directory.GetFiles(Path.Combine(docs, d), "Beta - *").Length))
        ' Six maps sit at the project root; two activity sub-maps go under "Project Framework".
        Assert.Equal(6, Directory.GetFiles(p, "Beta - *.mmap").Length)
        Assert.Equal(2, Directory.GetFiles(Path.Combine(p, "Project Framework"), "Beta - Aktivitaet *.mmap").Length)
        Assert.True(File.Exists(Path.Combine(docs, "Aufzeichnungen", "Beta - Risikoregister.xls")))

        Dim cockpit = Path.Combine(p, "Beta - Cockpit des Projekts.mmap")
        ' The cockpit's central topic text is its title and the project name joined by a CRLF, and
        ' its first text label names the manager.
        Dim central = TopicOf(cockpit, "Cockpit des Projekts" & vbCrLf & "Beta")
        Assert.Equal("Projektmanager: Max Muster", central.TextLabels(0).Name)
        ' Hyperlinks between the two cockpits are relative, starting with a backslash, and each
        ' cockpit links to the other.
        Assert.Equal("\Beta - Cockpit der Ausführung.mmap", central.Hyperlink.Address)
        Assert.Equal("\Beta - Cockpit des Projekts.mmap", TopicOf(Path.Combine(p, "Beta - Cockpit der Ausführung.mmap"), "Cockpit der Ausführung" & vbCrLf & "Beta").Hyperlink.Address)
        Assert.Equal({"cs_ProcessURL"}, TopicOf(cockpit, "Vorbereiten eines Projekts").ControlStripTypes)
        Assert.Equal({"cs_ActivityURL"}, TopicOf(cockpit, "Aktivität 12-4-1").ControlStripTypes)
        ' Activity topics in the cockpit link to their sub-map inside "Project Framework".
        Assert.Equal("\Project Framework\Beta - Aktivitaet 15-4-1.mmap", TopicOf(cockpit, "Aktivität 15-4-1").Hyperlink.Address)

        Dim subMap = Path.Combine(p, "Project Framework", "Beta - Aktivitaet 15-4-1.mmap")
        Dim subCentral = TopicOf(subMap, "Aktivität 15-4-1")
        ' A sub-map's central topic labels the project and links back up one level with "..\" to
        ' the cockpit.
        Assert.Equal({"Projekt: Beta", "..\Beta - Cockpit des Projekts.mmap"}, {subCentral.TextLabels(0).Name, subCentral.Hyperlink.Address})
        Dim plan = TopicOf(subMap, "Nutzenrevisionsplan")
        Assert.Equal({"cs_DocURLx", "cs_Input"}, plan.ControlStripTypes)
        ' Document topics carry an absolute DocURL under the project folder, pointing at a copied
        ' template with the project prefix.
        Dim docUrl = plan("http://www.olympic-limited.co.uk").GetAttributeValue("DocURL")
        Assert.Equal(q & "\Projektdokumente\Baselines\Beta - Nutzenrevisionsplan.doc", docUrl)
        ' The stored backslash path is turned into forward slashes before the existence check, so
        ' the copied document must really be on disk.
        Assert.True(File.Exists(docUrl.Replace("\", "/")))
        Dim folder = TopicOf(subMap, "Ordner Arbeitspakete")
        Assert.Equal({"cs_FolderURL"}, folder.ControlStripTypes)
        ' Folder topics point at the document folder, with a trailing backslash.
        Assert.Equal(q & "\Projektdokumente\Arbeitspakete\", folder("http://www.brimevia.co.uk").GetAttributeValue("FolderURL"))
        Assert.Equal({"cs_NewDoc"}, TopicOf(subMap, "Neues Dokument anlegen").ControlStripTypes)
        Assert.Equal({"cs_ActivityURL", "cs_NextActivity"}, TopicOf(subMap, "Nächste Aktivität").ControlStripTypes)
        ' Creating a project leaves no map documents open in the host.
        Assert.Equal(0, Connect.o_MM.Documents(False).Count)
    End Sub

    <Fact>
    Public Sub NewEnablesCreateOnlyWhileEveryEntryHolds()
        NewHost()
        Dim enabled As New List(Of Boolean)
        ShowList(Sub(f) f.btnNew.PerformClick(),
                 Sub() Dialogs.Expect(Of frmNewProject)(Sub(f)
                                                            ' Records the create button's state after each
                                                            ' single change, giving one entry per check() call.
                                                            Dim check = Sub() enabled.Add(f.btnCreateProject.Enabled)
                                                            f.txtProjectPrefixName.Text = "Gamma"
                                                            f.txtProjectManager.Text = "Max Muster"
                                                            f.txtProjectSaveLocation.Text = ProjectRoot
                                                            f.cboProjectType.SelectedIndex = 0
                                                            check()
                                                            f.txtProjectPrefixName.Text = "" : check()
                                                            f.txtProjectPrefixName.Text = "  " : check()
                                                            f.txtProjectPrefixName.Text = "Gamma"
                                                            f.txtProjectSaveLocation.Text = "" : check()
                                                            f.txtProjectSaveLocation.Text = ProjectRoot
                                                            f.dtpPlannedStartDate.Value = Date.Today.AddDays(5) : check()
                                                            f.dtpPlannedStartDate.Value = Date.Today.AddDays(-1) : check()
                                                            f.dtpPlannedStartDate.Value = Date.Today : check()
                                                            ' Cancelling means nothing is created, which is why
                                                            ' no folder may exist below.
                                                            f.Cancel.PerformClick()
                                                        End Sub))
        ' Valid; prefix deleted; blank prefix; location cleared; start after the end; start in the past; valid again.
        Assert.Equal({True, False, False, False, False, False, True}, enabled)
        Assert.Empty(Directory.GetDirectories(ProjectRoot))
    End Sub

    <Fact>
    Public Sub NewShowsProgressWhileBuildingAndGoesOnPastAMissingSubMap()
        NewHost()
        ' Without this template, creation meets a missing sub-map. It must report it in a message
        ' and keep building the rest.
        File.Delete(Path.Combine(Support, "Aktivitaet 15-4-2.mmap"))
        Dim progress As String = ""
        ' The message box is matched by its runtime type name. While it is up, the progress form
        ' must be visible with a value above zero, showing the message comes mid-build.
        CreateAs("Alpha", 0, thenExpect:=Sub() Dialogs.Expect(Function(f) f.GetType().Name = "MessageBoxForm",
                                                               Sub(f)
                                                                   Dim bar = System.Windows.Forms.Application.OpenForms.OfType(Of frmCreateProgress)().Single()
                                                                   progress = bar.Visible & " " & (bar.ProgressBar1.Value > 0)
                                                                   f.DialogResult = DialogResult.OK
                                                               End Sub))
        Dim p = Path.Combine(ProjectRoot, "Alpha")
        Assert.Equal("True True", progress)
        Assert.Contains("Alpha - Aktivitaet 15-4-2.mmap", SeenTexts())
        ' The progress form is gone once creation finishes.
        Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of frmCreateProgress)())
        Dim cockpit = Path.Combine(p, "Alpha - Cockpit des Projekts.mmap")
        ' A later activity, 18-4-5, still gets its control strip, proving the build went on past
        ' the missing map.
        Assert.Equal({"cs_ActivityURL"}, TopicOf(cockpit, "Aktivität 18-4-5").ControlStripTypes)
        Assert.Equal(0, Connect.o_MM.Documents(False).Count)
    End Sub

    <Fact>
    Public Sub OpenLoadsTheEntryOpensTheCockpitAndTheRibbonShowsTheProject()
        NewHost()
        CreateProject("Alpha")
        CreateProject("Beta", "Max Muster")
        ' Exact caption strings, including the double space after the manager's "n/a".
        Assert.Equal("Projekt: n/a | Projektmanager: n/a  | Projektstatus: n/a", RibbonCaptions())
        OpenProject("Beta")
        Assert.True(Connect.ProjectOpen)
        ' Opening fills Settings from the registry entry. The risk register path is built from the
        ' save location, project name and the Aufzeichnungen folder.
        Assert.Equal({"Beta", "Max Muster", ProjectRoot & "\Beta\Projektdokumente\Aufzeichnungen\Beta - Risikoregister.xls"},
                     {Settings.ProjectPrefixName, Settings.ProjectManager, Settings.PathRiskRegister})
        Dim doc = Connect.o_MM.ActiveDocument
        ' Opening makes the project's cockpit map the active document, zoomed to fit the map.
        Assert.Equal({"Beta - Cockpit des Projekts.mmap", "mmZoomOptionFitToMap"}, {doc.Name, doc.ZoomOption.ToString})
        Assert.Equal("Projekt: Beta | Projektmanager: Max Muster | Projektstatus: Erwarte Initiierung", RibbonCaptions())
    End Sub

    <Fact>
    Public Sub OpenRefusesAProjectWhoseCockpitWentMissing()
        NewHost()
        Dim alpha = CreateProject("Alpha")
        ' The cockpit is deleted after the list has loaded and the node is selected. Open is
        ' therefore still enabled, and the check happens at click time, answered by one message.
        ShowList(Sub(f)
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Alpha")
                     File.Delete(Path.Combine(alpha, "Alpha - Cockpit des Projekts.mmap"))
                     f.btnOpen.PerformClick()
                 End Sub, Sub() Dialogs.ExpectMessage())
        Assert.Contains("Das gewählte Projekt kann leider nicht gefunden werden.", SeenTexts())
        Assert.False(Connect.ProjectOpen)
        ' A refused open leaves no project name in Settings and no document open.
        Assert.Equal("", Settings.ProjectPrefixName)
        Assert.Equal(0, Connect.o_MM.Documents(False).Count)
    End Sub

    <Fact>
    Public Sub CloseStoresProgressClosesTheMapsAndClearsTheProject()
        NewHost()
        Dim p = CreateProject("Alpha")
        OpenProject("Alpha")
        For Each t As Topic In Connect.o_MM.ActiveDocument.Range(MmRange.mmRangeAllTopics)
            ' Tasks are found by the TopicId attribute and marked 100 percent complete, so closing
            ' has progress to store.
            If {"_a1t1", "_a1t2", "_a1t4"}.Contains(t("http://www.brimevia.co.uk").GetAttributeValue("TopicId")) Then t.Task.Complete = 100
        Next
        ShowList(Sub(f) f.btnClose.PerformClick())
        Assert.False(Connect.ProjectOpen)
        Assert.Equal(0, Connect.o_MM.Documents(False).Count)
        Assert.Equal({"", "0"}, {Settings.ProjectPrefixName, Settings.ProgressSP.ToString})
        ' Closing writes the progress values into the registry entry, while Settings are reset to
        ' an empty name and zero.
        Assert.Equal({"2", "2"}, {Entry("Alpha").GetAttribute("ProgressSP"), Entry("Alpha").GetAttribute("ProgressOA")})
        ' The reopened cockpit file still shows a finished task, so closing saved the map before
        ' closing it.
        Assert.True(TopicOf(Path.Combine(p, "Alpha - Cockpit des Projekts.mmap"), "Aktivität 12-4-4").Task.IsDone)
        Assert.Equal("Projekt: n/a | Projektmanager: n/a  | Projektstatus: n/a", RibbonCaptions())
    End Sub

    <Fact>
    Public Sub RemoveDropsOnlyTheEntryAndKeepsTheFiles()
        NewHost()
        Dim alpha = CreateProject("Alpha")
        CreateProject("Beta")
        Dim after As String = ""
        ShowList(Sub(f)
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Alpha")
                     f.btnRemove.PerformClick()
                     ' Read after the removal, so the group label must already show the new count,
                     ' "Lokal (1)".
                     after = String.Join(", ", f.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)) & " in " & f.TreeView1.Nodes(0).Nodes(0).Text
                 End Sub, Sub() Dialogs.ExpectMessage(DialogResult.Yes))
        Assert.Contains("Bestätigen Sie das Verschieben des gewählten Projekts!", SeenTexts())
        Assert.Equal("Beta in Lokal (1)", after)
        Assert.Null(Entry("Alpha"))
        Assert.NotNull(Entry("Beta"))
        ' The project's files stay on disk.
        Assert.True(File.Exists(Path.Combine(alpha, "Alpha - Cockpit des Projekts.mmap")))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndOnYesDropsTheEntryAndTheFolder()
        NewHost()
        Dim alpha = CreateProject("Alpha")
        Dim beta = CreateProject("Beta")
        Dim keptOnNo As Boolean
        ShowList(Sub(f)
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Alpha")
                     f.btnDelete.PerformClick()
                     ' The first confirmation is answered No, so the folder and the entry must
                     ' both survive that click.
                     keptOnNo = Directory.Exists(alpha) AndAlso Entry("Alpha") IsNot Nothing
                     ' The node is selected again before the second delete click.
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Alpha")
                     f.btnDelete.PerformClick()
                 End Sub, Sub()
                              ' Messages are consumed in queue order: the first delete gets No,
                              ' the second gets Yes.
                              Dialogs.ExpectMessage(DialogResult.No)
                              Dialogs.ExpectMessage(DialogResult.Yes)
                          End Sub)
        Assert.True(keptOnNo)
        Assert.Contains("Bestätigen Sie das Verschieben und Löschen des gewählten Projekts!", SeenTexts())
        Assert.Null(Entry("Alpha"))
        Assert.False(Directory.Exists(alpha))
        Assert.NotNull(Entry("Beta"))
        Assert.True(Directory.Exists(beta))
    End Sub

    <Fact>
    Public Sub BackUpCopiesTheProjectTreeIntoTheChosenFolder()
        NewHost()
        Dim alpha = CreateProject("Alpha")
        Dim target = Path.Combine(AppData, "Sicherung")
        Directory.CreateDirectory(target)
        ShowList(Sub(f)
                     f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, "Alpha")
                     f.btnBackUp.PerformClick()
                 End Sub,
                 Sub()
                     ' Under Mono the FolderBrowserDialog shows a CommonDialog+DialogForm that knows its dialog as "owner".
                     Dialogs.Expect(Function(f) f.GetType().Name = "DialogForm",
                                    Sub(f)
                                        ' The private "owner" field is read by reflection to reach
                                        ' the FolderBrowserDialog and set its SelectedPath.
                                        ' Setting DialogResult to OK then accepts the choice.
                                        Dim owner = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                                        CType(owner, FolderBrowserDialog).SelectedPath = target
                                        f.DialogResult = DialogResult.OK
                                    End Sub)
                     ' Two messages follow the folder choice: one announcing the backup target,
                     ' then one confirming it finished.
                     Dialogs.ExpectMessage()
                     Dialogs.ExpectMessage()
                 End Sub)
        Assert.Contains("Von Ihrem Projekt wird ein Backup angelegt in " & target, SeenTexts())
        Assert.Contains("Das Backup für Ihr Projekt wurde durchgeführt", SeenTexts())
        Dim files = Directory.GetFiles(alpha, "*", SearchOption.AllDirectories)
        ' The project tree holds 27 files. Each must exist byte for byte at the same relative path
        ' directly under target, so the backup copies the folder's contents rather than a
        ' subfolder named after the project.
        Assert.Equal(27, files.Length)
        For Each f In files
            ' The relative path keeps its leading separator, so plain concatenation with target
            ' forms the backup path.
            Assert.Equal(File.ReadAllBytes(f), File.ReadAllBytes(target & f.Substring(alpha.Length)))
        Next
    End Sub

    <Fact>
    Public Sub SchemaGuidanceOfEachDocumentGoesToItsOwnTopic()
        NewHost()
        Dim schemas As New XmlDocument
        schemas.Load(Path.Combine(AppData, "OPTi-P2V2", "xmlMySchemas.xml"))
        ' Adds a schema "Eigen" with only two Document entries. Each has Path and OGCGuidance set
        ' to "*" and its own UserGuidance file, so the two guidance values can be told apart.
        Dim own = CType(schemas.DocumentElement.AppendChild(schemas.CreateElement("Schema")), XmlElement)
        own.SetAttribute("Name", "Eigen")
        For Each id In {"dAX1", "dAX2"}
            Dim d = CType(own.AppendChild(schemas.CreateElement("Document")), XmlElement)
            d.SetAttribute("Id", id) : d.SetAttribute("Path", "*") : d.SetAttribute("BookMark", "")
            d.SetAttribute("OGCGuidance", "*") : d.SetAttribute("UserGuidance", "hilfe-" & id & ".html")
        Next
        ' The schema file is saved before CreateAs, so creation with the "Eigen" schema can find
        ' it on disk.
        schemas.Save(Path.Combine(AppData, "OPTi-P2V2", "xmlMySchemas.xml"))
        CreateAs("Alpha", 0, "Eigen")
        Dim subMap = Path.Combine(ProjectRoot, "Alpha", "Project Framework", "Alpha - Aktivitaet 15-4-2.mmap")
        ' Each document's guidance must land as UserURL on its own topic in the 15-4-2 sub-map,
        ' and that topic must gain a cs_UserGuidance strip.
        For Each pair In {({"Projektlösungsansatz", "hilfe-dAX1.html"}), ({"Empfehlungen für Folgeaktionen", "hilfe-dAX2.html"})}
            Dim t = TopicOf(subMap, pair(0))
            Assert.Equal(pair(1), t("http://www.olympic-limited.co.uk").GetAttributeValue("UserURL"))
            Assert.Contains("cs_UserGuidance", t.ControlStripTypes)
        Next
    End Sub

    <Fact>
    Public Sub DefaultProjectAfterAUserSchemaProjectStartsFromTheShippedValues()
        NewHost()
        Dim own = Path.Combine(ProjectRoot, "Eigener Nutzenplan.doc")
        File.WriteAllText(own, "Eigene Vorlage")
        Dim schemas As New XmlDocument
        schemas.Load(Path.Combine(AppData, "OPTi-P2V2", "xmlMySchemas.xml"))
        ' Clones the first shipped schema in full and renames it, so every document keeps its
        ' shipped values except dA1.
        Dim schema = CType(schemas.DocumentElement.AppendChild(schemas.DocumentElement.FirstChild.CloneNode(True)), XmlElement)
        schema.SetAttribute("Name", "Eigen")
        Dim dA1 = CType(schema.SelectSingleNode("*[@Id='dA1']"), XmlElement)
        ' dA1 now points at a user file outside the templates and has its own guidance page.
        dA1.SetAttribute("Path", own) : dA1.SetAttribute("UserGuidance", "hilfe-dA1.html")
        schemas.Save(Path.Combine(AppData, "OPTi-P2V2", "xmlMySchemas.xml"))
        CreateAs("Alpha", 0, "Eigen")
        ' Delta is created with "Default" after the user schema was used. Its expected shipped
        ' file name and "*" UserURL show Alpha's values do not carry over.
        CreateAs("Delta", 0, "Default")
        For Each pair In {({"Alpha", "Eigener Nutzenplan.doc", "hilfe-dA1.html"}), ({"Delta", "Nutzenrevisionsplan.doc", "*"})}
            Dim folder = Path.Combine(ProjectRoot, pair(0))
            ' Baselines must hold exactly one matching file, named with the project prefix, " - "
            ' and the source document's file name.
            Assert.Equal({pair(0) & " - " & pair(1)}, Directory.GetFiles(Path.Combine(folder, "Projektdokumente", "Baselines"), "*Nutzen*").Select(AddressOf Path.GetFileName))
            Dim t = TopicOf(Path.Combine(folder, "Project Framework", pair(0) & " - Aktivitaet 15-4-1.mmap"), "Nutzenrevisionsplan")
            Assert.Equal(pair(2), t("http://www.olympic-limited.co.uk").GetAttributeValue("UserURL"))
        Next
    End Sub

    <Fact>
    Public Sub TypeStripStaysOnTheTopicThatCarriesTheType()
        NewHost()
        Dim template = Path.Combine(Support, "Aktivitaet 15-4-2.mmap")
        Dim map As New XmlDocument
        map.Load(template)
        Dim typed = map.SelectSingleNode("//Topic[@Text='Projektbeschreibung']")
        ' A bare sibling topic "Notiz", with only a Text attribute, is inserted right after the
        ' typed topic in the template itself.
        typed.ParentNode.InsertAfter(map.CreateElement("Topic"), typed).Attributes.Append(map.CreateAttribute("Text")).Value = "Notiz"
        map.Save(template)
        CreateProject("Alpha")
        Dim subMap = Path.Combine(ProjectRoot, "Alpha", "Project Framework", "Alpha - Aktivitaet 15-4-2.mmap")
        ' The typed topic keeps both its strips, while the plain neighbour gets none, so strips
        ' are not attached by position.
        Assert.Equal({"cs_DocURLx", "cs_Raise"}, TopicOf(subMap, "Projektbeschreibung").ControlStripTypes)
        Assert.Empty(TopicOf(subMap, "Notiz").ControlStripTypes)
    End Sub
End Class
