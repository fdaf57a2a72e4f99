''' <summary>
''' Lets the user manage three template folders (system, user and core, each under the current
''' language) and create project documents by copying a chosen template under a new name. The
''' constructor fills ListBox1, ListBox2 and ListBox3 from those folders and the two phase combo
''' boxes from the phase folder, then disables the buttons that need a selection. Selection, text
''' and radio-button handlers then enable controls step by step, so a copy is only offered once a
''' template, a target and a name are given. Add and delete handlers change a folder on disk and
''' then call refreshLstBox or refreshLstBox2 to re-read it. Open handlers start the template file
''' and dispose the form.
''' </summary>
Public Class frmCreateDocument

    ''' <summary>
    ''' Each path ends in a backslash, so a file name taken from a list box is appended directly,
    ''' e.g. tPath &amp; "A.docx". All four are built from settings when the instance is created,
    ''' before the constructor body runs, so later setting changes reach only a new form.
    ''' </summary>
    Dim tPath As String = Connect.strProjectTemplates & "\" & My.Settings.Language & "\Document Templates\System Templates\"
    Dim uPath As String = Connect.strProjectTemplates & "\" & My.Settings.Language & "\Document Templates\User Templates\"
    Dim dPath As String = Connect.strProjectTemplates & "\" & My.Settings.Language & "\Document Templates\Core Templates\"
    ''' <summary>
    ''' Holds one subfolder per project phase; the subfolder names fill both combo boxes, and
    ''' Button3 and Button9 copy into stageDir &amp; name &amp; "\".
    ''' </summary>
    Dim stageDir As String = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\Phasenplaene\"

    ''' <summary>
    ''' Shared across all instances; Button1 and Button10 write the file picked in the open dialog
    ''' here before copying it.
    ''' </summary>
    Public Shared savePath As String

    Public Sub New()
        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzufügen.
        Try
            ' A missing phase folder counts as one without phases.
            Dim di As New IO.DirectoryInfo(stageDir)
            Dim aryDi() As IO.DirectoryInfo
            Dim diar2 As IO.DirectoryInfo
            ' Counts the phase folders added, so that zero can be told apart and both combo boxes
            ' replaced by a notice.
            Dim i As Integer = 0
            ' With no phase folder, an empty array is used, which leads to the i = 0 case below
            ' rather than to an exception.
            aryDi = If(di.Exists, di.GetDirectories(), New IO.DirectoryInfo() {})
            For Each diar2 In aryDi
                ComboBox1.Items.Add(diar2.Name)
                ComboBox2.Items.Add(diar2.Name)
                i = i + 1
            Next
            If i = 0 Then
                ComboBox1.Text = "Es existieren keine Projektstages/-phasen"
                ComboBox1.Enabled = False
                ComboBox2.Text = "Es existieren keine Projektstages/-phasen"
                ComboBox2.Enabled = False
            End If
            ' No template is selected yet, so the open and delete buttons of both lists start
            ' disabled; the list SelectedIndexChanged handlers turn them on.
            Button6.Enabled = False
            Button5.Enabled = False
            Button2.Enabled = False
            Button7.Enabled = False
            TextBox1.Visible = True
            Button4.Visible = True
            ComboBox1.Visible = False
            TextBox4.Visible = True
            Button8.Visible = True
            ComboBox2.Visible = False
            'Fill listboxes
            Dim tDir As IO.DirectoryInfo = New IO.DirectoryInfo(tPath)
            Dim tInfo As IO.FileSystemInfo
            For Each tInfo In tDir.GetFileSystemInfos()
                ListBox1.Items.Add(tInfo.Name)
            Next tInfo
            ListBox1.Sorted = True
            TextBox1.Enabled = True
            ' TextBox2 (the name) and Button3 (create) stay off until TextBox1_TextChanged or
            ' ComboBox1_SelectedIndexChanged enables the name, and TextBox2_TextChanged enables
            ' create.
            TextBox2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = True
            Dim uDir As IO.DirectoryInfo = New IO.DirectoryInfo(uPath)
            Dim uInfo As IO.FileSystemInfo
            For Each uInfo In uDir.GetFileSystemInfos()
                ListBox2.Items.Add(uInfo.Name)
            Next uInfo
            ListBox2.Sorted = True
            TextBox4.Enabled = True
            TextBox3.Enabled = False
            Button9.Enabled = False
            Button8.Enabled = True
            Dim dDir As IO.DirectoryInfo = New IO.DirectoryInfo(dPath)
            Dim dInfo As IO.FileSystemInfo
            For Each dInfo In dDir.GetFileSystemInfos()
                ListBox3.Items.Add(dInfo.Name)
            Next dInfo
            ListBox3.Sorted = True
            ' Enabled by ListBox3_SelectedIndexChanged.
            Button11.Enabled = False
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' Any selection change enables opening and deleting; the buttons are not turned off
            ' again when the list is refreshed.
            Button5.Enabled = True
            Button6.Enabled = True
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Try
            Button2.Enabled = True
            Button7.Enabled = True
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a file to the system templates. Cancel leaves through Exit Sub inside the Try, which
    ''' skips the refresh at the end; after OK the refresh runs whether the copy worked or raised an
    ''' exception.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim openFileDialog1 As New OpenFileDialog()
            openFileDialog1.Title = "Wählen Sie die Vorlage, welche Sie zum Vorlagenset von OPTI-P2 hinzufügen wollen."

            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                savePath = openFileDialog1.FileName
                openFileDialog1.Dispose()
            Else
                openFileDialog1.Dispose()
                Exit Sub
            End If

            Dim ss As New IO.FileInfo(savePath)
            ' Only the file name is kept, so "C:\x\Plan.docx" becomes tPath & "Plan.docx". An
            ' existing name is reported and never overwritten.
            If IO.File.Exists(tPath & ss.Name) Then
                MsgBox("Eine Vorlage mit diesem Dateinamen existiert bereits.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            Else
                IO.File.Copy(savePath, tPath & ss.Name)
                MsgBox("Ihre Vorlage wurde hinzugefügt.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        refreshLstBox()
    End Sub
    ''' <summary>
    ''' Same flow as Button1_Click, but into the user template folder with refreshLstBox2
    ''' afterwards.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            Dim openFileDialog1 As New OpenFileDialog()
            openFileDialog1.Title = "Wählen Sie die Vorlage, welche Sie zum Vorlagenset von OPTI-P2 hinzufügen wollen."

            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                savePath = openFileDialog1.FileName
                openFileDialog1.Dispose()
            Else
                openFileDialog1.Dispose()
                Exit Sub
            End If

            Dim ss As New IO.FileInfo(savePath)
            If IO.File.Exists(uPath & ss.Name) Then
                MsgBox("Eine Vorlage mit diesem Dateinamen existiert bereits.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            Else
                IO.File.Copy(savePath, uPath & ss.Name)
                MsgBox("Ihre Vorlage wurde hinzugefügt.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        refreshLstBox2()
    End Sub
    ''' <summary>
    ''' Deletes the selected system template after a Yes/No prompt. Answering No or a missing file
    ''' ends through Exit Sub without a refresh. With no selection, SelectedItem.ToString throws,
    ''' the Catch reports it, and the list is still refreshed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            ' dl is built but not read.
            Dim dl As New IO.FileInfo(tPath)
            Dim dcs As String = ListBox1.SelectedItem.ToString
            If IO.File.Exists(tPath & dcs) Then
                If MsgBox("Sind Sie sicher, diese Vorlage zu löschen?", MsgBoxStyle.YesNo, "OPTi-P2 Mitteilung") = MsgBoxResult.Yes Then
                    IO.File.Delete(tPath & dcs)
                Else
                    Exit Sub
                End If
            Else
                MsgBox("Vorlage nicht gefunden.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        refreshLstBox()
    End Sub
    ''' <summary>
    ''' Same delete flow as Button5_Click for the user template list and folder.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim udl As New IO.FileInfo(uPath)
            Dim udcs As String = ListBox2.SelectedItem.ToString
            If IO.File.Exists(uPath & udcs) Then
                If MsgBox("Sind Sie sicher, diese Vorlage zu löschen?", MsgBoxStyle.YesNo, "OPTi-P2 Mitteilung") = MsgBoxResult.Yes Then
                    IO.File.Delete(uPath & udcs)
                Else
                    Exit Sub
                End If
            Else
                MsgBox("Vorlage nicht gefunden.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        refreshLstBox2()
    End Sub
    ''' <summary>
    ''' Process.Start opens the file with the program Windows has associated with its extension. The
    ''' form is disposed in both branches, so it closes even when the file is gone.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Dim dl As New IO.FileInfo(tPath)
            Dim dcs As String = ListBox1.SelectedItem.ToString
            If IO.File.Exists(tPath & dcs) Then
                System.Diagnostics.Process.Start(tPath & dcs)
                Me.Dispose()
            Else
                MsgBox("Vorlage nicht gefunden.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Me.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same as Button6_Click for a user template.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim dl As New IO.FileInfo(uPath)
            Dim dcs As String = ListBox2.SelectedItem.ToString
            If IO.File.Exists(uPath & dcs) Then
                System.Diagnostics.Process.Start(uPath & dcs)
                Me.Dispose()
            Else
                MsgBox("Vorlage nicht gefunden.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Me.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a project document from the selected system template. The target is the folder typed
    ''' or browsed in TextBox1 when RadioButton1 is checked, otherwise the phase folder chosen in
    ''' ComboBox1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            If RadioButton1.Checked Then
                Dim s As String = TextBox2.Text
                Dim dl As New IO.FileInfo(tPath & ListBox1.SelectedItem.ToString)
                Dim templatePath As String = tPath & ListBox1.SelectedItem.ToString
                ' FileInfo derives Extension and the base name from the path string alone, so they
                ' exist even before the file check below.
                Dim templateExt As String = dl.Extension
                Dim templateBaseName As String = IO.Path.GetFileNameWithoutExtension(dl.Name)
                If IO.File.Exists(templatePath) Then
                    ' New name is prefix, template base name and TextBox2 joined by " - ". With
                    ' prefix "P1", template "Bericht.docx" and text "Entwurf" this gives
                    ' TextBox1.Text & "\P1 - Bericht - Entwurf.docx". File.Copy does not
                    ' overwrite, so an existing target raises an IOException that the Catch
                    ' reports.
                    IO.File.Copy(templatePath, TextBox1.Text & "\" & My.Settings.ProjectPrefixName & " - " & templateBaseName & " - " & s & templateExt)
                    MsgBox("Projektdokument ist erfolgreich angelegt.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Else
                    MsgBox("Auf die ausgewählte Vorlage kann nicht zugegriffen werden." & vbNewLine & "Bitte überprüfen Sie die Installation des Vorlagenverzeichnisses.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                    Exit Sub
                End If
            Else
                Dim s As String = TextBox2.Text
                Dim dl As New IO.FileInfo(tPath & ListBox1.SelectedItem.ToString)
                Dim templatePath As String = tPath & ListBox1.SelectedItem.ToString
                Dim templateExt As String = dl.Extension
                Dim templateBaseName As String = IO.Path.GetFileNameWithoutExtension(dl.Name)
                If IO.File.Exists(templatePath) Then
                    ' Same file name as above, but placed in the phase subfolder named by
                    ' ComboBox1. With no item selected, SelectedItem is Nothing and the call
                    ' throws into the Catch.
                    IO.File.Copy(templatePath, stageDir & ComboBox1.SelectedItem.ToString & "\" & My.Settings.ProjectPrefixName & " - " & templateBaseName & " - " & s & templateExt)
                    MsgBox("Projektdokument ist erfolgreich angelegt.", MsgBoxStyle.Information, "OPTi-P2 Notification")
                Else
                    MsgBox("Auf die ausgewählte Vorlage kann nicht zugegriffen werden." & vbNewLine & "Bitte überprüfen Sie die Installation des Vorlagenverzeichnisses.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                End If
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a project document from the selected user template, into TextBox4's folder when
    ''' RadioButton3 is checked, otherwise into the phase folder from ComboBox2.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            If RadioButton3.Checked Then
                Dim s As String = TextBox3.Text
                ' Only the name part of dl is used, for extension and base name; the copy below
                ' reads the file from uPath.
                Dim dl As New IO.FileInfo(tPath & ListBox2.SelectedItem.ToString)
                Dim templatePath As String = uPath & ListBox2.SelectedItem.ToString
                Dim templateExt As String = dl.Extension
                Dim templateBaseName As String = IO.Path.GetFileNameWithoutExtension(dl.Name)
                If IO.File.Exists(templatePath) Then
                    IO.File.Copy(templatePath, TextBox4.Text & "\" & My.Settings.ProjectPrefixName & " - " & templateBaseName & " - " & s & templateExt)
                    MsgBox("Project document created successfully.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Else
                    MsgBox("The selected template can not be accessed." & vbNewLine & "Please check the installation of the templates folder.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                    Exit Sub
                End If
            Else
                Dim s As String = TextBox3.Text
                Dim dl As New IO.FileInfo(tPath & ListBox2.SelectedItem.ToString)
                Dim templatePath As String = uPath & ListBox2.SelectedItem.ToString
                Dim templateExt As String = dl.Extension
                Dim templateBaseName As String = IO.Path.GetFileNameWithoutExtension(dl.Name)
                If IO.File.Exists(templatePath) Then
                    ' Built as in Button3_Click: prefix, base name and TextBox3 text joined by " -
                    ' ", inside the chosen phase subfolder.
                    IO.File.Copy(templatePath, stageDir & ComboBox2.SelectedItem.ToString & "\" & My.Settings.ProjectPrefixName & " - " & templateBaseName & " - " & s & templateExt)
                    MsgBox("Projektdokument ist erfolgreich angelegt.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Else
                    MsgBox("Auf die ausgewählte Vorlage kann nicht zugegriffen werden." & vbNewLine & "Bitte überprüfen Sie die Installation des Vorlagenverzeichnisses.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                End If
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads the system template folder into ListBox1 after an add or delete. Clearing first
    ''' keeps entries from being listed twice.
    ''' </summary>
    Public Sub refreshLstBox()
        Try
            ListBox1.Items.Clear()
            Dim tDir As IO.DirectoryInfo = New IO.DirectoryInfo(tPath)
            Dim tInfo As IO.FileSystemInfo
            For Each tInfo In tDir.GetFileSystemInfos()
                ListBox1.Items.Add(tInfo.Name)
            Next tInfo
            ListBox1.Sorted = True
            ' Disables the name box; its text and Button3's state stay as they were.
            TextBox2.Enabled = False
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same re-read as refreshLstBox for the user template folder and ListBox2, disabling TextBox3.
    ''' </summary>
    Public Sub refreshLstBox2()
        Try
            ListBox2.Items.Clear()
            Dim uDir As IO.DirectoryInfo = New IO.DirectoryInfo(uPath)
            Dim uInfo As IO.FileSystemInfo
            For Each uInfo In uDir.GetFileSystemInfos()
                ListBox2.Items.Add(uInfo.Name)
            Next uInfo
            ListBox2.Sorted = True
            TextBox3.Enabled = False
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The name box is usable only once TextBox1 holds something other than empty text or the
    ''' prompt that RadioButton1_CheckedChanged writes into it.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            ' Or evaluates both sides, which is harmless here since Text is never Nothing for a
            ' TextBox.
            If TextBox1.Text = "" Or TextBox1.Text.Contains("Tippen Sie den Pfad") Then
                TextBox2.Enabled = False
            Else
                TextBox2.Enabled = True
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as TextBox1_TextChanged, for TextBox4 and the user-template name box TextBox3.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Try
            If TextBox4.Text = "" Or TextBox4.Text.Contains("Tippen Sie den Pfad") Then
                TextBox3.Enabled = False
            Else
                TextBox3.Enabled = True
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Create is allowed only for a non-empty name made up of ASCII letters, digits, spaces and
    ''' underscores.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Try
            Dim validFilenameCharsRegex As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9 _]+$")
            If TextBox2.Text = "" Then
                Button3.Enabled = False
            Else
                Button3.Enabled = True
            End If
            ' Every character that does not pass is removed, with one message. Pasting "a/bc"
            ' leaves "abc".
            If Not validFilenameCharsRegex.IsMatch(TextBox2.Text) AndAlso TextBox2.Text.Length > 0 Then
                ' Setting Text here raises TextChanged again. That second pass matches the
                ' pattern, so no further message is shown, and if nothing is left it disables
                ' Button3.
                TextBox2.Text = System.Text.RegularExpressions.Regex.Replace(TextBox2.Text, "[^a-zA-Z0-9 _]", "")
                MsgBox("Das von Ihnen benutzte Zeichen ist für einen Dateinamen nicht gültig. Bitte versuchen Sie es erneut.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps TextBox3 to the same characters as TextBox2 and enables Button9 only for a non-empty
    ''' name.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Try
            Dim validFilenameCharsRegex As New System.Text.RegularExpressions.Regex("^[a-zA-Z0-9 _]+$")
            If TextBox3.Text = "" Then
                Button9.Enabled = False
            Else
                Button9.Enabled = True
            End If
            ' Same removal as for TextBox2.
            If Not validFilenameCharsRegex.IsMatch(TextBox3.Text) AndAlso TextBox3.Text.Length > 0 Then
                ' As with TextBox2, assigning Text re-runs this handler, which then finds a valid
                ' or empty name.
                TextBox3.Text = System.Text.RegularExpressions.Regex.Replace(TextBox3.Text, "[^a-zA-Z0-9 _]", "")
                MsgBox("Das von Ihnen benutzte Zeichen ist für einen Dateinamen nicht gültig. Bitte versuchen Sie es erneut.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The folder dialog opens at the project's documents folder. Only OK writes TextBox1, which
    ''' through TextBox1_TextChanged enables the name box. Cancel leaves TextBox1 unchanged.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim fd As New FolderBrowserDialog()
            fd.SelectedPath = My.Settings.ProjectSaveLocation & "\" & My.Settings.ProjectPrefixName & "\Projektdokumente\"
            fd.Description = "Wählen Sie das Speicherverzeichnis Ihrer Projektdokumente aus!."
            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = fd.SelectedPath
                fd.Dispose()
            Else
                fd.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Like Button4_Click, but for TextBox4; the dialog is rooted at the desktop instead of
    ''' starting in the project folder.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            Dim fd As New FolderBrowserDialog()
            fd.Description = "Wählen Sie das Speicherverzeichnis Ihrer Projektdokumente aus!."
            fd.RootFolder = Environment.SpecialFolder.Desktop
            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox4.Text = fd.SelectedPath
                fd.Dispose()
            Else
                fd.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the selected core template with its associated program and then disposes the form in
    ''' both branches. Core templates can only be opened here, not added, deleted or copied.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try
            Dim cPath As String = dPath
            If IO.File.Exists(cPath & ListBox3.SelectedItem.ToString) Then
                System.Diagnostics.Process.Start(cPath & ListBox3.SelectedItem.ToString)
                Me.Dispose()
            Else
                MsgBox("Vorlage nicht gefunden.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Me.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Turns Button11 on or off according to the selection in ListBox3.
    ''' </summary>
    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        Try
            If ListBox3.SelectedItem IsNot "" Then
                Button11.Enabled = True
            Else
                Button11.Enabled = False
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Checked shows the folder box and browse button and writes the prompt text into TextBox1.
    ''' Unchecked hides them and clears the text, which through TextBox1_TextChanged disables the
    ''' name box until a phase is chosen.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try
            If RadioButton1.Checked = True Then
                Button4.Visible = True
                Button4.Enabled = True
                TextBox1.Visible = True
                TextBox1.BringToFront()
                TextBox1.Enabled = True
                ' TextBox1_TextChanged keeps TextBox2 disabled while this prompt is shown.
                TextBox1.Text = "Tippen Sie den Pfad des Verzeichnisses ein oder zeigen Sie Ihn mit dem Browser"
            Else
                Button4.Visible = False
                Button4.Enabled = False
                TextBox1.Visible = False
                TextBox1.SendToBack()
                TextBox1.Enabled = True
                TextBox1.Text = ""
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Shows ComboBox1 only while the phase target is chosen. On leaving it, the selection is reset
    ''' to the first phase.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            If RadioButton2.Checked = True Then
                ComboBox1.Visible = True
                ComboBox1.BringToFront()
            Else
                ComboBox1.Visible = False
                ComboBox1.SendToBack()
                ' If no phase folders exist, the list is empty, so index 0 raises an exception
                ' that the Catch passes to HandleError.
                ComboBox1.SelectedIndex = 0
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Enables the name box once a phase entry is chosen, unless SelectedText holds the selection
    ''' prompt.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If ComboBox1.SelectedText.Contains("Wählen Sie den/die Projekt") Then
                TextBox2.Enabled = False
            Else
                TextBox2.Enabled = True
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same switch as RadioButton1_CheckedChanged for the user-template target: TextBox4 and
    ''' Button8 are shown with the prompt, or hidden with empty text, which disables TextBox3.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Try
            If RadioButton3.Checked = True Then
                Button8.Visible = True
                Button8.Enabled = True
                TextBox4.Visible = True
                TextBox4.BringToFront()
                TextBox4.Enabled = True
                TextBox4.Text = "Tippen Sie den Pfad des Verzeichnisses ein oder zeigen Sie Ihn mit dem Browser"
            Else
                Button8.Visible = False
                Button8.Enabled = False
                TextBox4.Visible = False
                TextBox4.SendToBack()
                TextBox4.Enabled = True
                TextBox4.Text = ""
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same as RadioButton2_CheckedChanged for ComboBox2, including the reset to index 0 that
    ''' raises an exception when no phases are listed.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Try
            If RadioButton4.Checked = True Then
                ComboBox2.Visible = True
                ComboBox2.BringToFront()
            Else
                ComboBox2.Visible = False
                ComboBox2.SendToBack()
                ComboBox2.SelectedIndex = 0
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as ComboBox1_SelectedIndexChanged, controlling TextBox3 for the user-template
    ''' list.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            If ComboBox2.SelectedText.Contains("Wählen Sie den/die Projekt") Then
                TextBox3.Enabled = False
            Else
                TextBox3.Enabled = True
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
End Class
