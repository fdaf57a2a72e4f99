' Licence activation, About with the update check, help, the error report and map tagging.
' No licence key that the check accepts is made here, and no request leaves this machine: every
' web request goes to a closed local port.
Imports System.Globalization
Imports System.Net
Imports System.Threading

Public Class LicenceAboutTests
    Implements IDisposable

    ''' <summary>
    ''' Saved so that Dispose can restore them. Each test runs on a fresh instance, which is
    ''' disposed afterwards.
    ''' </summary>
    Private ReadOnly OldProxy As IWebProxy = WebRequest.DefaultWebProxy
    Private ReadOnly OldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private Const Brimevia As String = "http://www.brimevia.co.uk"

    Public Sub New()
        ' Requests that use the default proxy go to port 9 on the local machine, so they fail
        ' without reaching any server.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = OldProxy
        ' Clears the key so that a later test does not start with an entered key.
        Settings.LicenceKey = ""
        Thread.CurrentThread.CurrentCulture = OldCulture
    End Sub

    ''' <summary>Types the five groups into the boxes, one after the other, as a user does.</summary>
    Private Shared Function TypeKey(ByVal f As UserInfo, ByVal ParamArray groups() As String) As List(Of Control)
        ' After each box is filled, the control holding focus is recorded, which shows where focus
        ' moves on its own. groups must hold at least five items.
        Dim boxes() As TextBox = {f.TXT1, f.TXT2, f.TXT3, f.TXT4, f.TXT5}
        Dim focused As New List(Of Control)
        For i As Integer = 0 To 4
            boxes(i).Text = groups(i)
            focused.Add(f.ActiveControl)
        Next
        Return focused
    End Function

    <Fact>
    Public Sub ActivationRefusesKeyWithWrongCheckSum()
        NewHost()
        Settings.LicenceKey = ""
        Dim focused As List(Of Control) = Nothing
        Dim activateEnabled As Boolean = True
        Dialogs.Expect(Of UserInfo)(Sub(f)
                                        ' A key whose format passes but whose check sum does not.
                                        focused = TypeKey(f, "OP", "M12", "abcde", "01101", "ab11c")
                                        activateEnabled = f.btnActivate.Enabled
                                        f.btnCancel.PerformClick()
                                    End Sub)
        Dialogs.ExpectMessage()
        Assert.False(New ClsOptions().License(-1))
        Assert.Equal(0, Dialogs.Pending)
        ' Index 1 because the UserInfo dialog itself is the first entry in Seen, and the refusal
        ' message follows it.
        Assert.Contains("inkorrekt", Dialogs.Seen(1))
        ' Focus moves to the next box after each of the first four groups and stays on TXT5 after
        ' the last.
        Assert.Equal(New String() {"TXT2", "TXT3", "TXT4", "TXT5", "TXT5"}, focused.Select(Function(c) c.Name).ToArray())
        Assert.False(activateEnabled)
        Assert.Equal("", Settings.LicenceKey)
        ' A refused activation with no stored key leaves the status at TrialExpired.
        Assert.Equal("TrialExpired", Settings.AppStatus)
    End Sub

    <Fact>
    Public Sub ActivationRefusesWrongFormatAndLetterInSummedPlace()
        NewHost()
        Settings.LicenceKey = ""
        Dim report As String = Nothing
        Dialogs.Expect(Of UserInfo)(Sub(f)
                                        ' A letter where a digit belongs: refused by the format check.
                                        TypeKey(f, "OP", "MX2", "abcde", "01101", "ab11c")
                                        ' A letter where a digit is summed: the error report, then the refusal.
                                        f.TXT5.Text = ""
                                        ' TXT5 was cleared just above because setting a TextBox to
                                        ' the text it already holds raises no change. The clear
                                        ' ensures that typing "ab11c" again triggers the check.
                                        TypeKey(f, "OP", "M12", "abcde", "0a101", "ab11c")
                                        Assert.False(f.btnActivate.Enabled)
                                        f.btnCancel.PerformClick()
                                    End Sub)
        ' Queued in the order the dialogs appear inside the UserInfo handler: the format refusal,
        ' the error report, then the second refusal.
        Dialogs.ExpectMessage()
        Dialogs.Expect(Of frmError)(Sub(f)
                                        report = f.txtBoxErrorMessage.Text
                                        f.btnOK.PerformClick()
                                    End Sub)
        Dialogs.ExpectMessage()
        Assert.False(New ClsOptions().License(-1))
        Assert.Equal(0, Dialogs.Pending)
        Assert.Contains("inkorrekt", Dialogs.Seen(1))
        ' The error report names the method that failed on the letter in the summed group.
        Assert.Contains("ValidateKey", report)
        Assert.Contains("inkorrekt", Dialogs.Seen(3))
        Assert.Equal("", Settings.LicenceKey)
    End Sub

    <Fact>
    Public Sub PurchaseHandsShopAddressToShell()
        NewHost()
        ' Purchase closes the dialog without activating, so License still returns False.
        Dialogs.Expect(Of UserInfo)(Sub(f) f.btnPurchase.PerformClick())
        Assert.False(New ClsOptions().License(-1))
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal({"http://www.vendor-shop.example"}, ShellOpened())
    End Sub

    ''' <summary>Opens About as the ribbon command does; returns its version and licence lines.</summary>
    Private Shared Function ShowAbout() As String()
        Dim lines() As String = Nothing
        Dialogs.Expect(Of frmSplash)(Sub(f)
                                         ' The version line and the licence line are read while
                                         ' the form is open, before it is closed.
                                         lines = {f.lblVersion.Text, f.lblLicence.Text}
                                         f.btnClose.PerformClick()
                                     End Sub)
        Call New Connect().cmdAboutOPTiP2_Click()
        Assert.Equal(0, Dialogs.Pending)
        ' Only the About form came up: no message box and no update dialog.
        Assert.Single(Dialogs.Seen)
        Return lines
    End Function

    <Fact>
    Public Sub AboutOnFirstUseOnlyStampsTheCheckUnderGermanCulture()
        NewHost()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        ' A key that the check does not accept, so the licence line reads as unlicensed.
        Settings.LicenceKey = "OP-M12-abcde-01101-ab11c"
        Settings.LastUpdateCheck = Date.MinValue
        Dim lines() As String = ShowAbout()
        Assert.Equal({"Version " & Connect.oP2Ver, "Nicht lizenziert – bitte aktivieren"}, lines)
        ' The failed update request still stamps the check time, as UTC, within the last minute.
        Assert.InRange(Settings.LastUpdateCheck, Date.UtcNow.AddMinutes(-1), Date.UtcNow)
    End Sub

    <Fact>
    Public Sub AboutAsksNothingWithinFourteenDays()
        NewHost()
        ' A stamp set fourteen days back is left as it was, and no request is made that would
        ' restamp it.
        Dim stamp As Date = Date.UtcNow.AddDays(-14)
        Settings.LastUpdateCheck = stamp
        ShowAbout()
        Assert.Equal(stamp, Settings.LastUpdateCheck)
    End Sub

    <Fact>
    Public Sub HelpHandsGuideAddressToShell()
        NewHost()
        Call New Connect().cmdHelp_Click()
        Assert.Equal({"http://support.brightfield-tools.example/help-guides/opti-p2/"}, ShellOpened())
    End Sub

    <Fact>
    Public Sub NewDocumentWithoutProjectReportsErrorWithSystemDetails()
        NewHost()
        Dim report As String = Nothing
        Dim stages As Object() = Nothing
        ' A folder that is never created, so creating the document there fails.
        Dim missing As String = Path.Combine(ProjectRoot, "Fehlt")
        Dialogs.Expect(Of frmCreateDocument)(Sub(f)
                                                 ' Without a project there is no phase folder: the stage choice is locked.
                                                 stages = {f.ComboBox1.Enabled, f.ComboBox1.Text}
                                                 f.ListBox1.SelectedItem = "Besprechungsprotokoll.doc"
                                                 f.RadioButton1.Checked = True
                                                 f.TextBox1.Text = missing
                                                 f.TextBox2.Text = "Sitzung"
                                                 ' Queued inside the dialog's handler, before the
                                                 ' click that raises the error report.
                                                 Dialogs.Expect(Of frmError)(Sub(e)
                                                                                 report = e.txtBoxErrorMessage.Text
                                                                                 e.btnOK.PerformClick()
                                                                             End Sub)
                                                 f.Button3.PerformClick()
                                                 f.Close()
                                             End Sub)
        Call New Connect().c_NewDoc_Click()
        Assert.Equal(0, Dialogs.Pending)
        ' Without a project, the stage combo box is disabled and shows that no stages exist.
        Assert.Equal(New Object() {False, "Es existieren keine Projektstages/-phasen"}, stages)
        Assert.StartsWith("Error: ", report)
        Assert.Contains("Fehlt", report)
        ' The report carries the operating system's major version and version string.
        Assert.Contains("Major Version= " & Environment.OSVersion.Version.Major, report)
        Assert.Contains("Platform String = " & Environment.OSVersion.VersionString, report)
    End Sub

    ''' <summary>Writes a map with a central topic and the given main topics and opens it.</summary>
    Private Shared Function OpenMap(ByVal name As String, ByVal ParamArray topics() As String) As Document
        Dim file As String = Path.Combine(ProjectRoot, name & ".mmap")
        ' Names and texts go unescaped into the XML, so they must not contain quotes or angle
        ' brackets.
        IO.File.WriteAllText(file, "<Map><Topic Text=""" & name & """>" &
                             String.Concat(topics.Select(Function(t) "<Topic Text=""" & t & """/>")) & "</Topic></Map>")
        Return Connect.o_MM.Documents.Open(file)
    End Function

    <Fact>
    Public Sub TagMapsTagsLabelledTopicsAndSavesAndClosesEachOfSeveralMaps()
        Dim host = NewHost()
        Dim first As Document = OpenMap("Plan", "Vorbereitung", "Notiz")
        Dim second As Document = OpenMap("Phase", "Aktivitaet")
        ' Only labelled topics are tagged. The unlabelled "Notiz" topic serves as the untagged
        ' case.
        first.CentralTopic.SubTopics(0).TopicLabel = "_a1"
        second.CentralTopic.SubTopics(0).TopicLabel = "_a4t1"
        Dialogs.ExpectMessage()
        MasterTasks.TagMaps()
        Assert.Equal(0, Dialogs.Pending)
        Assert.Contains("Tagging complete", Dialogs.Seen(0))
        ' Each map, the last one too, is saved and closed.
        Assert.Equal(0, host.Documents.Count)
        ' Reopened from disk, so the assertions read the attributes as they were saved.
        Dim active As Topic = host.Documents.Open(second.FullName).CentralTopic.SubTopics(0)
        Assert.Equal("15-4-1.html", active(Brimevia).GetAttributeValue("OGCURL"))
        Assert.Equal("Aktivitaet 15-4-1.mmap", active(Brimevia).GetAttributeValue("LinkedMap"))
        Assert.Equal("Previous Activity", active(Brimevia).GetAttributeValue("Type"))
        Dim saved As Document = host.Documents.Open(first.FullName)
        Assert.Equal("_a1", saved.CentralTopic.SubTopics(0)(Brimevia).GetAttributeValue("TopicId"))
        Assert.Equal("12.html", saved.CentralTopic.SubTopics(0)(Brimevia).GetAttributeValue("OGCURL"))
        ' A topic without a label gets no attributes in the namespace.
        Assert.False(saved.CentralTopic.SubTopics(1).HasAttributesNamespace(Brimevia))
    End Sub

    <Fact>
    Public Sub TagMapsLeavesSingleMapOpenUnsavedAndUnknownLabelsUntagged()
        Dim host = NewHost()
        Dim map As Document = OpenMap("Plan", "Vorbereitung", "Fremd")
        map.CentralTopic.SubTopics(0).TopicLabel = "_a2t3"
        ' A label that the tagging does not know leaves its topic untagged.
        map.CentralTopic.SubTopics(1).TopicLabel = "_kein"
        Dialogs.ExpectMessage()
        MasterTasks.TagMaps()
        Assert.Equal(0, Dialogs.Pending)
        ' With a single map, that map stays open and active.
        Assert.Same(map, host.ActiveDocument)
        Assert.Equal("13-4-3.html", map.CentralTopic.SubTopics(0)(Brimevia).GetAttributeValue("OGCURL"))
        Assert.False(map.CentralTopic.SubTopics(1).HasAttributesNamespace(Brimevia))
        ' The tags exist only in memory, because the file on disk holds nothing in the namespace.
        Assert.DoesNotContain(Brimevia, IO.File.ReadAllText(map.FullName))
    End Sub
End Class
