''' <summary>
''' Starts the add-in in a fresh host with an empty or a refused licence key and cancels the user
''' information form. It then checks that the trial is reported expired and that nothing was
''' registered in the host.
''' </summary>
Public Class StartTests
    Private Function Start(ByVal key As String) As Mindjet.MindManager.Interop.Application
        Dim host = NewHost()
        Settings.LicenceKey = key
        Dialogs.Expect(Of UserInfo)(Sub(f) f.btnCancel.PerformClick())
        Dim addIn As New Connect
        ' The UserInfo form is shown and cancelled within these two calls, as zero pending shows.
        addIn.OnConnection(host, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, New Object() {})
        addIn.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, New Object() {})
        Assert.Equal(0, Dialogs.Pending)
        Assert.Equal("TrialExpired", Settings.AppStatus)
        Return host
    End Function

    <Fact>
    Public Sub StartWithoutKeyRefusesAndRegistersNothing()
        Dim host = Start("")
        Assert.Empty(host.Commands)
        Assert.Empty(host.ControlStripTypeRegistry)
        Assert.Empty(host.TaskPanes)
        Assert.Empty(host.Ribbon.Tabs)
    End Sub

    <Fact>
    Public Sub StartWithRejectedKeyRefusesToo()
        Dim host = Start("XX-Q00-KEINE-00000-SCHLUESSEL")
        Assert.Empty(host.Commands)
        Assert.Empty(host.Ribbon.Tabs)
    End Sub
End Class
