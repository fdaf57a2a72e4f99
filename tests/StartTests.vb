Public Class StartTests
    <Fact>
    Public Sub StartWithoutKeyRefusesAndRegistersNothing()
        Dim host = NewHost()
        Settings.LicenceKey = ""
        Dialogs.Expect(Of UserInfo)(Sub(f) f.btnCancel.PerformClick())
        Dim addIn As New Connect
        addIn.OnConnection(host, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, New Object() {})
        Assert.Equal(0, Dialogs.Pending)
        Assert.Empty(host.Commands)
        Assert.Empty(host.TaskPanes)
        Assert.Empty(host.Ribbon.Tabs)
        Assert.Equal("TrialExpired", Settings.AppStatus)
        addIn.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, New Object() {})
    End Sub
End Class
