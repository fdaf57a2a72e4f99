' "Meine Schematas": view, edit, add and delete project schemas in xmlMySchemas.xml.
Imports System.Reflection

Public Class SchemaTests
    ''' <summary>
    ''' Instance field read by SchemaNames and Entry after the dialog has closed, so the asserts see
    ''' what the form wrote to disk.
    ''' </summary>
    Private ReadOnly SchemaFile As String = Path.Combine(AppData, "OPTi-P2V2", "xmlMySchemas.xml")

    ''' <summary>Opens the dialog through the ribbon command; work runs on the open form, which is closed after.
    ''' thenExpect queues the dialogs work opens; a failure in work is raised once the command has returned.</summary>
    Private Shared Sub WithSchemaDialog(ByVal work As Action(Of frmSchema), Optional ByVal thenExpect As Action = Nothing)
        ' The handler catches instead of letting work throw, so that Button2 in Finally still
        ' closes the form and the command can return.
        Dim failure As Exception = Nothing
        Dialogs.Expect(Of frmSchema)(Sub(f)
                                         Try
                                             work(f)
                                         Catch ex As Exception
                                             failure = ex
                                         Finally
                                             f.Button2.PerformClick()
                                         End Try
                                     End Sub)
        ' Handlers from thenExpect are queued behind the frmSchema one, in the order work will
        ' open those dialogs.
        If thenExpect IsNot Nothing Then thenExpect()
        Call New Connect().cmdMySchemas_Click()
        ' The new exception keeps the original as its inner exception. The failure is checked
        ' before the pending count, so a failed step is reported rather than the leftover handlers
        ' it caused.
        If failure IsNot Nothing Then Throw New Exception("Im Dialog: " & failure.Message, failure)
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    ''' <summary>A click on a tree node as the TreeView raises it: the node is selected, then NodeMouseClick.</summary>
    Private Shared Sub ClickNode(ByVal f As frmSchema, ByVal text As String)
        ' The node is selected before the event is raised, the order a real click gives, so
        ' SelectedNode and the event's node agree when the form handles the click.
        Dim node As TreeNode = FindNode(f.TreeView1.Nodes, text)
        f.TreeView1.SelectedNode = node
        Raise(f.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
    End Sub

    Private Shared Sub DoubleClickTree(ByVal f As frmSchema)
        ' The double click names no node, so it acts on whatever ClickNode selected last.
        Raise(f.TreeView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
    End Sub

    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The protected On method is looked up on TreeView and invoked by reflection, which raises
        ' the event to the form's handlers. A misspelled name makes GetMethod return Nothing and
        ' the call fail.
        GetType(TreeView).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Under Mono, InputBox is a plain Form with one TextBox, OK as AcceptButton and Cancel as CancelButton.</summary>
    Private Shared Sub ExpectInputBox(ByVal answer As String, Optional ByVal ok As Boolean = True)
        ' The predicate matches only a plain Form and not a subclass, so the add-in's own named
        ' forms are never taken here. Single fails unless the form has exactly one TextBox.
        Dialogs.Expect(Function(f) f.GetType() Is GetType(Form),
                       Sub(f)
                           f.Controls.OfType(Of TextBox)().Single().Text = answer
                           CType(If(ok, f.AcceptButton, f.CancelButton), Button).PerformClick()
                       End Sub)
    End Sub

    Private Function SchemaNames() As String()
        Dim xd As New XmlDocument
        xd.Load(SchemaFile)
        ' Returns each schema's Name in file order, one for each child element of the MySchemas
        ' root.
        Return xd.SelectNodes("MySchemas/*/@Name").Cast(Of XmlNode).Select(Function(a) a.Value).ToArray()
    End Function

    Private Function Entry(ByVal schema As String, ByVal id As String) As XmlElement
        Dim xd As New XmlDocument
        xd.Load(SchemaFile)
        ' Finds the element with the given Id inside the schema with the given Name, or Nothing
        ' when either is absent.
        Return CType(xd.SelectSingleNode("MySchemas/*[@Name='" & schema & "']/*[@Id='" & id & "']"), XmlElement)
    End Function

    <Fact>
    Public Sub ViewListsSchemasAndShowsClickedEntry()
        NewHost()
        Dim items As String() = Nothing, caption As String = Nothing, counts As Integer() = Nothing
        Dim boxes As String() = Nothing, locked As Boolean, pathBoxes As String() = Nothing
        WithSchemaDialog(Sub(f)
                             items = f.cboSelectSchema.Items.Cast(Of String).ToArray()
                             f.cboSelectSchema.SelectedIndex = 0
                             caption = f.TreeView1.Nodes(0).Text
                             ' Counts the children of each top-level branch of the schema tree,
                             ' asserted below as 40, 19, 7 and 3.
                             counts = f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Nodes.Count).ToArray()
                             ClickNode(f, "Business Case")
                             boxes = {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.TextBox4.Text}
                             ' Without a double click the entry is only shown, so the text box and
                             ' Apply stay disabled.
                             locked = Not f.TextBox1.Enabled AndAlso Not f.Apply.Enabled
                             ' Another node is clicked in between, so the path node is shown right
                             ' after a different node.
                             ClickNode(f, "Vorbereiten eines Projekts")
                             ClickNode(f, "Cockpit der Ausführung")
                             pathBoxes = {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text, f.TextBox4.Text}
                         End Sub)
        ' A fresh host has only the shipped schema.
        Assert.Equal({"Default"}, items)
        Assert.Equal("Aktuelles Schema - Default", caption)
        Assert.Equal({40, 19, 7, 3}, counts)
        Assert.Equal({"Business Case", "*", "*", "*"}, boxes)
        Assert.True(locked)
        ' A path node has no guidance of its own and shows none from the node clicked before.
        Assert.Equal({"Cockpit der Ausführung", "*", "n/a", "n/a"}, pathBoxes)
    End Sub

    <Fact>
    Public Sub SaveAsThenEditAndApplyReachesTheFileAndANewProject()
        NewHost()
        Const Guide As String = "C:\Leitfaden\Nutzen.html"
        ' An own execution cockpit, told apart from the shipped one by an extra topic.
        Dim cockpit As String = Path.Combine(ProjectRoot, "Eigene Karten", "Eigenes Cockpit der Ausführung.mmap")
        Directory.CreateDirectory(Path.GetDirectoryName(cockpit))
        File.WriteAllText(cockpit, "<Map><Topic Text=""Cockpit der Ausführung""><Topic Text=""Eigener Zweig"" /></Topic></Map>")
        Dim items As String() = Nothing, shown As String = Nothing, unlocked As Boolean, cockpitShown As String() = Nothing
        WithSchemaDialog(Sub(f)
                             f.cboSelectSchema.SelectedIndex = 0
                             ' Save As takes its name from the input box queued in thenExpect and
                             ' switches the form to the new copy, as the tree caption asserted
                             ' below shows.
                             f.btnSaveAs.PerformClick()
                             items = f.cboSelectSchema.Items.Cast(Of String).ToArray()
                             shown = f.TreeView1.Nodes(0).Text
                             ClickNode(f, "Nutzenrevisionsplan")
                             ' On a schema other than Default, the double click unlocks the edit
                             ' boxes, Button3 and Apply.
                             DoubleClickTree(f)
                             unlocked = f.TextBox1.Enabled AndAlso f.TextBox4.Enabled AndAlso f.Button3.Enabled AndAlso f.Apply.Enabled
                             f.TextBox1.Text = "Nutzenplan"
                             f.TextBox4.Text = Guide
                             f.Apply.PerformClick()
                             ClickNode(f, "Cockpit der Ausführung")
                             cockpitShown = {f.TextBox1.Text, f.TextBox2.Text}
                             DoubleClickTree(f)
                             ' Button3 opens the file dialog queued second in thenExpect, and
                             ' Apply then stores the picked map in the path entry.
                             f.Button3.PerformClick()
                             f.Apply.PerformClick()
                         End Sub, Sub()
                                      ' The input box comes first, from Save As, and the file
                                      ' dialog second, from Button3.
                                      ExpectInputBox("Mein Schema")
                                      ' Under Mono the OpenFileDialog is a DialogForm whose editable combo box takes the file name.
                                      Dialogs.Expect(Function(d) d.GetType().Name = "DialogForm",
                                                     Sub(d)
                                                         ' The first drop-down combo box is used as the file
                                                         ' name field, and AcceptButton confirms it as OK
                                                         ' would.
                                                         d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = cockpit
                                                         CType(d.AcceptButton, Button).PerformClick()
                                                     End Sub)
                                  End Sub)
        Assert.Equal({"Default", "Mein Schema"}, items)
        Assert.Equal("Aktuelles Schema - Mein Schema", shown)
        Assert.True(unlocked)
        ' dA1 is the Id of the entry edited above. Its Default copy keeps "*", and an untouched
        ' entry such as activity40 is identical in both schemas, so Save As copies everything and
        ' Apply changes only the new schema.
        Dim edited As XmlElement = Entry("Mein Schema", "dA1")
        Assert.Equal({"Nutzenplan", Guide}, {edited.GetAttribute("Name"), edited.GetAttribute("UserGuidance")})
        Assert.Equal("*", Entry("Default", "dA1").GetAttribute("UserGuidance"))
        Assert.Equal(Entry("Default", "activity40").OuterXml, Entry("Mein Schema", "activity40").OuterXml)
        Assert.Equal({"Cockpit der Ausführung", "*"}, cockpitShown)
        ' path1 is the execution cockpit's path entry, which now points at the own map file.
        Assert.Equal(cockpit, Entry("Mein Schema", "path1").GetAttribute("Path"))

        ' The new-project dialog offers the schema, and a project made with it carries the guidance and the own cockpit.
        Dim offered As String() = Nothing
        ' The new-project form opens from btnNew while frmMyProjects is still shown; frmMyProjects
        ' is closed only after that inner form has finished.
        Dialogs.Expect(Of frmMyProjects)(Sub(f)
                                             f.btnNew.PerformClick()
                                             f.Close()
                                         End Sub)
        Dialogs.Expect(Of frmNewProject)(Sub(f)
                                             offered = f.cboProjectSchema.Items.Cast(Of String).ToArray()
                                             f.cboProjectSchema.SelectedItem = "Mein Schema"
                                             f.txtProjectPrefixName.Text = "Schemaprojekt"
                                             f.txtProjectManager.Text = "Erika Muster"
                                             f.txtProjectSaveLocation.Text = ProjectRoot
                                             f.cboProjectType.SelectedIndex = 0
                                             f.btnCreateProject.PerformClick()
                                         End Sub)
        ' The queued handlers run in the order the forms open: the project list first, then the
        ' new-project form.
        Call New Connect().cmdProjects_Click()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal({"Default", "Mein Schema"}, offered)
        Assert.Equal("Mein Schema", Connect.ProjectSchema)
        Dim maps = Directory.GetFiles(Path.Combine(ProjectRoot, "Schemaprojekt"), "*.mmap", SearchOption.AllDirectories)
        ' The guidance set through Apply must appear as text in at least one map of the new
        ' project.
        Assert.Contains(maps, Function(m) File.ReadAllText(m).Contains(Guide))
        ' The own cockpit keeps its file name behind the prefix, and the build runs through it.
        Dim own As Topic = TopicOf(Path.Combine(ProjectRoot, "Schemaprojekt", "Schemaprojekt - Eigenes Cockpit der Ausführung.mmap"), "Cockpit der Ausführung" & vbCrLf & "Schemaprojekt")
        Assert.Equal({"True", "Eigener Zweig"}, {own.IsCentralTopic.ToString, own.SubTopics(0).Text})
        Dim project As String = Path.Combine(ProjectRoot, "Schemaprojekt", "Schemaprojekt - Cockpit des Projekts.mmap")
        ' The project cockpit links to the own map by a path that starts with a backslash and
        ' holds only the file name.
        Assert.Equal("\Schemaprojekt - Eigenes Cockpit der Ausführung.mmap", TopicOf(project, "Cockpit des Projekts" & vbCrLf & "Schemaprojekt").Hyperlink.Address)
        Assert.Equal({"cs_ProcessURL"}, TopicOf(project, "Vorbereiten eines Projekts").ControlStripTypes)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheSchema()
        NewHost()
        Dim afterNo As String() = Nothing, afterYes As String() = Nothing, shown As String = Nothing
        WithSchemaDialog(Sub(f)
                             f.cboSelectSchema.SelectedIndex = 0
                             f.btnSaveAs.PerformClick()
                             ' The first Delete is answered No, so the schema is still in the file
                             ' when it is read. The second, answered Yes, removes it, and the form
                             ' returns to Default.
                             f.btnDelete.PerformClick()
                             afterNo = SchemaNames()
                             f.btnDelete.PerformClick()
                             afterYes = f.cboSelectSchema.Items.Cast(Of String).ToArray()
                             shown = f.TreeView1.Nodes(0).Text
                         End Sub, Sub()
                                      ExpectInputBox("Zu löschen")
                                      Dialogs.ExpectMessage(DialogResult.No)
                                      Dialogs.ExpectMessage(DialogResult.Yes)
                                  End Sub)
        Assert.Equal({"Default", "Zu löschen"}, afterNo)
        ' Seen(0) is the schema form and Seen(1) the input box, so Seen(2) is the first
        ' confirmation, which names the schema in quotes.
        Assert.Contains("""Zu löschen""", Dialogs.Seen(2))
        Assert.Equal({"Default"}, afterYes)
        Assert.Equal({"Default"}, SchemaNames())
        Assert.Equal("Aktuelles Schema - Default", shown)
    End Sub

    <Fact>
    Public Sub BuiltInSchemaIsNeitherEditedNorDeleted()
        NewHost()
        Dim unlocked As Boolean
        WithSchemaDialog(Sub(f)
                             f.cboSelectSchema.SelectedIndex = 0
                             ' Plan is an entry of the shipped Default schema.
                             ClickNode(f, "Plan")
                             DoubleClickTree(f)
                             unlocked = f.TextBox1.Enabled OrElse f.Apply.Enabled
                             f.btnDelete.PerformClick()
                         End Sub, Sub()
                                      Dialogs.ExpectMessage()
                                      Dialogs.ExpectMessage()
                                  End Sub)
        Assert.False(unlocked)
        ' The double click on Default shows a refusal instead of unlocking, and Delete shows a
        ' second refusal naming the schema. They come right after the schema form, as Seen(1) and
        ' Seen(2).
        Assert.Contains("nicht bearbeitet", Dialogs.Seen(1))
        Assert.Contains("Default"" kann nicht gelöscht", Dialogs.Seen(2))
        Assert.Equal({"Default"}, SchemaNames())
    End Sub

    <Fact>
    Public Sub SaveAsRefusesATakenNameAndCancelChangesNothing()
        NewHost()
        Dim items As String() = Nothing
        WithSchemaDialog(Sub(f)
                             f.cboSelectSchema.SelectedIndex = 0
                             ' The first Save As is given Default, a taken name, and gets a
                             ' message; the second is cancelled.
                             f.btnSaveAs.PerformClick()
                             f.btnSaveAs.PerformClick()
                             items = f.cboSelectSchema.Items.Cast(Of String).ToArray()
                         End Sub, Sub()
                                      ExpectInputBox("Default")
                                      Dialogs.ExpectMessage()
                                      ExpectInputBox("Ohne Namen", ok:=False)
                                  End Sub)
        Assert.Contains("existiert bereits", Dialogs.Seen(2))
        ' Four forms in all: the schema form, two input boxes and one message. A taken name
        ' therefore brings up no new input box by itself.
        Assert.Equal(4, Dialogs.Seen.Count)
        ' Neither attempt adds a schema, either to the combo box or to the file.
        Assert.Equal({"Default"}, items)
        Assert.Equal({"Default"}, SchemaNames())
    End Sub

    <Fact>
    Public Sub CommandIsEnabledOnlyWithoutAnOpenProject()
        NewHost()
        Dim enabled As Boolean, checkedState As Boolean
        ' The call fills enabled and checkedState. Only enabled is asserted, and it turns off once
        ' a project is open.
        Call New Connect().cmdMySchemas_UpdateState(enabled, checkedState)
        Assert.True(enabled)
        CreateProject("Offen")
        OpenProject("Offen")
        Call New Connect().cmdMySchemas_UpdateState(enabled, checkedState)
        Assert.False(enabled)
    End Sub
End Class
