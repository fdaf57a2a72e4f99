' The host's part, played by a short program: it creates the stand-in host application, creates
' the add-in through CreateObject("IxvaDex.Connect"), connects it, reports what it registered and
' disconnects it.
Imports Mindjet.MindManager.Interop

Module Program
    <STAThread>
    Sub Main()
        ' The add-in's assembly is loaded by name before CreateObject asks for it by its ProgID.
        System.Reflection.Assembly.Load("IxvaDex")
        Dim host As New Mindjet.MindManager.Interop.Application
        ' The add-in is driven only through IDTExtensibility2, so the created object must
        ' implement that interface or the cast throws.
        Dim addIn As Extensibility.IDTExtensibility2 = CType(Microsoft.VisualBasic.CreateObject("IxvaDex.Connect"), Extensibility.IDTExtensibility2)
        ' The same empty custom array is passed to both OnConnection and OnDisconnection.
        Dim custom As System.Array = New Object() {}
        addIn.OnConnection(host, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, custom)

        For Each tab As ribbonTab In host.Ribbon.Tabs
            Console.WriteLine("Ribbon: " & tab.Caption)
            For Each group As RibbonGroup In tab.Groups
                Console.WriteLine("  Group: " & group.Caption & " (" & group.GroupControls.Count & " controls)")
            Next
        Next
        Console.WriteLine("Commands: " & String.Join(", ", host.Commands.Select(Function(c) c.Name)))
        Console.WriteLine("Control strip types: " & String.Join(", ", host.ControlStripTypeRegistry.Select(Function(t) t.Name)))
        For Each pane As TaskPane In host.TaskPanes
            Console.WriteLine("Task pane: " & pane.Caption)
        Next
        ' Only a host with no commands, no task panes and no ribbon tabs prints the licence
        ' message; a partial registration prints nothing extra.
        If host.Commands.Count = 0 AndAlso host.TaskPanes.Count = 0 AndAlso host.Ribbon.Tabs.Count = 0 Then
            Console.WriteLine("Nothing was registered: the add-in has no valid licence key.")
        End If

        addIn.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, custom)
        Console.WriteLine("Disconnected.")
    End Sub
End Module
