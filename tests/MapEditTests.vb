''' <summary>Stages, tasks and project members edited through their ribbon commands.</summary>
Public Class MapEditTests
    ''' <summary>
    ''' Folder of the project that OpenMap creates, which StageDir builds on.
    ''' </summary>
    Private Root As String

    ''' <summary>A new project, opened, with one of its maps shown through its ribbon command.</summary>
    Private Function OpenMap(ByVal show As Action) As Document
        NewHost()
        ' Each call builds and opens a new project named P1 on a new host.
        Root = CreateProject("P1")
        OpenProject("P1")
        show()
        ' Cleared so that later counts and Last checks see only the dialogs of the command under
        ' test.
        Dialogs.Seen.Clear()
        Return Connect.o_MM.ActiveDocument
    End Function

    Private Function StageDir(ByVal name As String) As String
        Return Path.Combine(Root, "Projektdokumente", "Phasenplaene", name)
    End Function

    Private Shared Function Child(ByVal parent As Topic, ByVal text As String) As Topic
        ' Returns Nothing when no child has the text, which
        ' MembersAreEditedGivenSubRolesAndDeleted uses to test that a role is gone.
        Return parent.SubTopics.FirstOrDefault(Function(t) t.Text = text)
    End Function

    ''' <summary>What a dialog showed when it came up, kept by its answer and checked after the command.</summary>
    Private Shown As String = ""

    ''' <summary>Runs a command whose dialogs are queued, and checks that each came.</summary>
    Private Sub Run(ByVal command As Action)
        ' Reset before each command, so a stale value from an earlier dialog cannot pass the
        ' check.
        Shown = ""
        command()
        ' Every queued dialog and message was consumed by the command.
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    ''' <summary>Adds a stage through the stage dialog, which must come up in add mode.</summary>
    Private Sub AddStage(ByVal name As String, Optional ByVal refused As Boolean = False)
        Dialogs.Expect(Of frmStage)(Sub(f)
                                        ' "True|False" means the add option is checked and the
                                        ' edit option is disabled.
                                        Shown = f.RadioButton2.Checked & "|" & f.RadioButton1.Enabled
                                        f.TextBox3.Text = name
                                        f.TextBox1.Text = "Ziele " & name
                                        f.btnCommit.PerformClick()
                                    End Sub)
        ' The refusal message is queued after the stage form, in the order they appear.
        If refused Then Dialogs.ExpectMessage()
        Run(AddressOf New Connect().cmdStage_Click)
        Assert.Equal("True|False", Shown)
    End Sub

    <Fact>
    Public Sub StagesAreAddedEditedAndDeletedWithTheirFolders()
        Dim doc = OpenMap(AddressOf New Connect().cmdBreakdown_Click)
        AddStage("Initiierung")
        ' A stage added with the central topic selected also becomes a child of the central topic.
        doc.Selection.Set(doc.CentralTopic)
        AddStage("Umsetzung")
        Assert.Equal({"Initiierung", "Umsetzung"}, doc.CentralTopic.SubTopics.Select(Function(t) t.Text))
        Assert.Equal("Ziele Umsetzung", Child(doc.CentralTopic, "Umsetzung").Notes.Text)
        Assert.True(Directory.Exists(StageDir("Initiierung")) AndAlso Directory.Exists(StageDir("Umsetzung")))

        doc.Selection.Set(Child(doc.CentralTopic, "Initiierung"))
        Dialogs.Expect(Of frmStage)(Sub(f)
                                        ' Edit mode comes up with the selected stage's name and
                                        ' notes filled in and the add option disabled.
                                        Shown = String.Join("|", f.RadioButton1.Checked, f.RadioButton2.Enabled, f.TextBox3.Text, f.TextBox1.Text)
                                        f.TextBox3.Text = "Planung"
                                        f.TextBox1.Text = "Neue Ziele"
                                        f.btnCommit.PerformClick()
                                    End Sub)
        Run(AddressOf New Connect().cmdStage_Click)
        ' The rename moves the folder: Planung exists and Initiierung is gone.
        Assert.Equal("True|False|Initiierung|Ziele Initiierung", Shown)
        Assert.Equal("Neue Ziele", Child(doc.CentralTopic, "Planung").Notes.Text)
        Assert.True(Directory.Exists(StageDir("Planung")))
        Assert.False(Directory.Exists(StageDir("Initiierung")))

        ' The selected stage's folder goes with it, whatever name the box holds.
        doc.Selection.Set(Child(doc.CentralTopic, "Umsetzung"))
        Dialogs.Expect(Of frmStage)(Sub(f)
                                        ' RadioButton3 deletes. The name box is changed to an
                                        ' existing stage's name to show that it is ignored.
                                        f.RadioButton3.Checked = True
                                        f.TextBox3.Text = "Planung"
                                        f.btnCommit.PerformClick()
                                    End Sub)
        Run(AddressOf New Connect().cmdStage_Click)
        Assert.Equal({"Planung"}, doc.CentralTopic.SubTopics.Select(Function(t) t.Text))
        Assert.False(Directory.Exists(StageDir("Umsetzung")))
        Assert.True(Directory.Exists(StageDir("Planung")))

        ' A stage whose folder exists is refused.
        doc.Selection.Set(Nothing)
        ' Planung's folder exists from the rename, so the add is refused and no topic is added.
        AddStage("Planung", refused:=True)
        Assert.Contains("existiert bereits", Dialogs.Seen.Last())
        Assert.Single(doc.CentralTopic.SubTopics)
    End Sub

    <Fact>
    Public Sub TasksAreAddedEditedAndDeletedAndReadBackFromTheSavedMap()
        Dim doc = OpenMap(AddressOf New Connect().cmdBreakdown_Click)
        ' With nothing selected, the task command only shows a message. The same happens with the
        ' central topic selected.
        Dialogs.ExpectMessage()
        Run(AddressOf New Connect().cmdTask_Click)
        doc.Selection.Set(doc.CentralTopic)
        Dialogs.ExpectMessage()
        Run(AddressOf New Connect().cmdTask_Click)
        ' One message per command.
        Assert.Equal(2, Dialogs.Seen.Count)
        Assert.All(Dialogs.Seen, Sub(m) Assert.Contains("Bitte wählen Sie ein(e) Projektstage/-phase", m))

        AddStage("Planung")
        Dim stage As Topic = Child(doc.CentralTopic, "Planung")
        ' Task n gets priority index n, a start date of n March, an end date of n April and a
        ' duration of 1.5 times n hours, so Task 2 has priority 2 and a duration of 3 hours.
        For Each n In {1, 2}
            doc.Selection.Set(stage)
            Dialogs.Expect(Of frmTask)(Sub(f)
                                           Shown = f.RadioButton2.Checked & "|" & f.RadioButton3.Enabled
                                           f.TextBox1.Text = "Task " & n
                                           f.cmbtaskPriority.SelectedIndex = n
                                           f.dtpStartDate.Value = New Date(2024, 3, n)
                                           f.dtpEndDate.Value = New Date(2024, 4, n)
                                           f.nudDuration.Value = 1.5D * n
                                           f.cmbDuration.Text = "Stunde(n)"
                                           f.txtResources.Text = "Team " & n
                                           f.txtNotes.Text = "Notiz " & n
                                           f.btnCommit.PerformClick()
                                       End Sub)
            Run(AddressOf New Connect().cmdTask_Click)
            Assert.Equal("True|False", Shown)
        Next

        ' The user marks Task 2 done in the host; editing it keeps it done.
        Child(stage, "Task 2").Task.Complete = 100
        doc.Selection.Set(Child(stage, "Task 2"))
        Dialogs.Expect(Of frmTask)(Sub(f)
                                       ' The form's state when editing Task 2 is recorded for the
                                       ' assertion below, with the duration formatted invariantly.
                                       Shown = String.Join("|", f.RadioButton1.Checked, f.RadioButton2.Enabled, f.TextBox1.Text, f.cmbtaskPriority.Text,
                                                           f.dtpStartDate.Value.ToString("yyyy-MM-dd"), f.dtpEndDate.Value.ToString("yyyy-MM-dd"),
                                                           f.nudDuration.Value.ToString("0.##", Globalization.CultureInfo.InvariantCulture),
                                                           f.cmbDuration.Text, f.txtResources.Text)
                                       f.TextBox1.Text = "Task 2b"
                                       f.cmbtaskPriority.SelectedIndex = 9
                                       f.dtpStartDate.Value = New Date(2024, 5, 6)
                                       f.dtpEndDate.Value = New Date(2024, 6, 7)
                                       f.nudDuration.Value = 4
                                       f.cmbDuration.Text = "Woche(n)"
                                       f.txtResources.Text = "Team X"
                                       ' The notes box adds to the topic's notes. The read-back
                                       ' below shows "Notiz 2" becoming "Notiz 2 ergänzt".
                                       f.txtNotes.Text = " ergänzt"
                                       f.btnCommit.PerformClick()
                                   End Sub)
        Run(AddressOf New Connect().cmdTask_Click)
        ' The values Task 2 was created with: priority 2, dates 2 March and 2 April, and 1.5 times
        ' 2 gives 3 hours.
        Assert.Equal("True|False|Task 2|2|2024-03-02|2024-04-02|3|Stunde(n)|Team 2", Shown)

        Dim file As String = doc.FullName
        ' Saved, closed and reopened, so the task values are read from the file rather than from
        ' memory.
        doc.Save()
        doc.Close()
        doc = Connect.o_MM.Documents.Open(file)
        stage = Child(doc.CentralTopic, "Planung")
        Dim read = Function(t As Topic) String.Join("|", t.Text, t.Task.Complete, t.Task.Priority, t.Task.StartDate.ToString("yyyy-MM-dd"),
                                                     t.Task.DueDate.ToString("yyyy-MM-dd"), t.Task.GetDuration(t.Task.DurationUnit),
                                                     t.Task.DurationUnit, t.Task.Resources, t.Notes.Text)
        ' Index 1 maps to mmTaskPriority1 and index 9 to mmTaskPriority9. Task 2b keeps Complete
        ' at 100 while taking its new values.
        Assert.Equal({"Task 1|0|mmTaskPriority1|2024-03-01|2024-04-01|1.5|mmDurationUnitHour|Team 1|Notiz 1",
                      "Task 2b|100|mmTaskPriority9|2024-05-06|2024-06-07|4|mmDurationUnitWeek|Team X|Notiz 2 ergänzt"},
                     stage.SubTopics.Select(read))

        ' RadioButton3 deletes the selected task and leaves its sibling.
        doc.Selection.Set(Child(stage, "Task 1"))
        Dialogs.Expect(Of frmTask)(Sub(f)
                                       f.RadioButton3.Checked = True
                                       f.btnCommit.PerformClick()
                                   End Sub)
        Run(AddressOf New Connect().cmdTask_Click)
        Assert.Equal({"Task 2b"}, stage.SubTopics.Select(Function(t) t.Text))
    End Sub

    <Fact>
    Public Sub MembersAreEditedGivenSubRolesAndDeleted()
        Dim doc = OpenMap(AddressOf New Connect().cmdOrgChart_Click)
        ' Without a selected role, the member command only shows a message.
        Dialogs.ExpectMessage()
        Run(AddressOf New Connect().cmdProjMem_Click)
        Assert.Contains("Bitte wählen Sie eine Rolle/Position aus.", Dialogs.Seen.Single())

        Dim role As Topic = Child(doc.CentralTopic, "Projektmanager")
        doc.Selection.Set(role)
        Dialogs.Expect(Of frmProjectMember)(Sub(f)
                                                ' A role without a member shows "T.B.A." as the name
                                                ' and an empty e-mail address.
                                                Shown = String.Join("|", f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text)
                                                f.TextBox1.Text = "Projektleitung"
                                                f.TextBox2.Text = "Erika Muster"
                                                f.TextBox3.Text = "erika@example.org"
                                                f.btnOK.PerformClick()
                                            End Sub)
        Run(AddressOf New Connect().cmdProjMem_Click)
        ' The address is stored as a hyperlink with "mailto:" added. The member name becomes the
        ' role's single text label.
        Assert.Equal("Projektmanager|T.B.A.|", Shown)
        Assert.Equal("Projektleitung|Erika Muster|mailto:erika@example.org",
                     String.Join("|", role.Text, role.TextLabels.Single().Name, role.Hyperlink.Address))

        Dialogs.Expect(Of frmProjectMember)(Sub(f)
                                                Shown = String.Join("|", f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text)
                                                ' RadioButton2 adds a sub-role under the selected
                                                ' role. The form shows the address without the
                                                ' "mailto:" prefix.
                                                f.RadioButton2.Checked = True
                                                f.TextBox1.Text = "Assistenz"
                                                f.TextBox2.Text = "Max Muster"
                                                f.TextBox3.Text = ""
                                                f.btnOK.PerformClick()
                                            End Sub)
        ' This command shows three message boxes, each answered with the default.
        For i As Integer = 1 To 3
            Dialogs.ExpectMessage()
        Next
        Run(AddressOf New Connect().cmdProjMem_Click)
        Assert.Equal("Projektleitung|Erika Muster|erika@example.org", Shown)
        Dim subRole As Topic = Child(role, "Assistenz")
        Assert.Equal("Max Muster", subRole.TextLabels.Single().Name)
        ' An empty address gives the sub-role no hyperlink, and its notes start with the contact
        ' details heading.
        Assert.False(subRole.HasHyperlink)
        Assert.StartsWith("KontaktdetailsTel:", subRole.Notes.Text.Replace(vbCrLf, ""))

        ' Deleting asks first; only Yes removes the role with its sub-roles.
        For Each answer In {DialogResult.No, DialogResult.Yes}
            doc.Selection.Set(role)
            Dialogs.Expect(Of frmProjectMember)(Sub(f)
                                                    f.RadioButton3.Checked = True
                                                    f.btnOK.PerformClick()
                                                End Sub)
            Dialogs.ExpectMessage(answer)
            Run(AddressOf New Connect().cmdProjMem_Click)
            ' After No the role is still there, and after Yes it is gone.
            Assert.Equal(answer = DialogResult.No, Child(doc.CentralTopic, "Projektleitung") IsNot Nothing)
        Next

        ' A role without a name shows "T.B.A.", not the name of the role looked at before.
        doc.Selection.Set(Child(doc.CentralTopic, "Lenkungsausschuss"))
        Dialogs.Expect(Of frmProjectMember)(Sub(f)
                                                ' The name box is read as the form opens, then the
                                                ' form is cancelled.
                                                Shown = f.TextBox2.Text
                                                f.btnCancel.PerformClick()
                                            End Sub)
        Run(AddressOf New Connect().cmdProjMem_Click)
        Assert.Equal("T.B.A.", Shown)
    End Sub

    <Fact>
    Public Sub StageNotesAloneAreEditedAndAStageWithoutItsFolderIsLeftAlone()
        Dim doc = OpenMap(AddressOf New Connect().cmdBreakdown_Click)
        AddStage("Abschluss")
        Dim stage As Topic = Child(doc.CentralTopic, "Abschluss")
        doc.Selection.Set(stage)
        Dialogs.Expect(Of frmStage)(Sub(f)
                                        ' Only the notes change, so the stage keeps its name and
                                        ' its folder.
                                        f.TextBox1.Text = "Nur Notizen"
                                        f.btnCommit.PerformClick()
                                    End Sub)
        Run(AddressOf New Connect().cmdStage_Click)
        Assert.Equal("Nur Notizen", stage.Notes.Text)
        Assert.True(Directory.Exists(StageDir("Abschluss")))

        ' Without its folder, the stage is neither edited nor deleted.
        Directory.Delete(StageDir("Abschluss"))
        For Each delete In {False, True}
            doc.Selection.Set(stage)
            Dialogs.Expect(Of frmStage)(Sub(f)
                                            ' The first pass tries a rename and the second a
                                            ' delete. Each is refused with the same message.
                                            f.RadioButton3.Checked = delete
                                            If Not delete Then f.TextBox3.Text = "Anders"
                                            f.btnCommit.PerformClick()
                                        End Sub)
            Dialogs.ExpectMessage()
            Run(AddressOf New Connect().cmdStage_Click)
            Assert.Contains("existiert nicht im Projektsystem", Dialogs.Seen.Last())
        Next
        ' After both refusals the stage is still the only child, with its name unchanged.
        Assert.Equal("Abschluss", doc.CentralTopic.SubTopics.Single().Text)
    End Sub
End Class
