' Test helpers: a fresh application data folder with the shipped data, a fresh stand-in host, and
' answers for the modal dialogs a command opens.
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Diagnostics

Friend Module Support
    Friend ReadOnly Property Settings As IxvaDex.My.MySettings = IxvaDex.My.MySettings.Default
    Public ReadOnly Property AppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Public Property ProjectRoot As String

    ''' <summary>Each test starts on the shipped data, no project open, and a new stand-in host.</summary>
    Public Function NewHost() As Mindjet.MindManager.Interop.Application
        Dim target As String = Path.Combine(AppData, "OPTi-P2V2")
        If Directory.Exists(target) Then Directory.Delete(target, True)
        My.Computer.FileSystem.CopyDirectory(Environment.GetEnvironmentVariable("IXVADEX_DATA"), target)
        ProjectRoot = Path.Combine(AppData, "Projekte" & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(ProjectRoot)
        MasterTasks.ClearUserSettings()
        Connect.ProjectOpen = False
        Connect.o_MM = New Mindjet.MindManager.Interop.Application
        Dialogs.Clear()
        CatchShellStarts()
        Opened.Clear()
        Return Connect.o_MM
    End Function

    ''' <summary>Creates a project through "Meine Projekte" > "Neu", as a user does.</summary>
    Public Function CreateProject(ByVal name As String, Optional ByVal manager As String = "Erika Muster", Optional ByVal schema As String = Nothing) As String
        Dialogs.Expect(Of frmMyProjects)(Sub(f)
                                             f.btnNew.PerformClick()
                                             f.Close()
                                         End Sub)
        Dialogs.Expect(Of frmNewProject)(Sub(f)
                                             f.txtProjectPrefixName.Text = name
                                             f.txtProjectManager.Text = manager
                                             f.txtProjectSaveLocation.Text = ProjectRoot
                                             f.cboProjectType.SelectedIndex = 0
                                             If schema IsNot Nothing Then f.cboProjectSchema.Text = schema
                                             f.txtProjectDescription.Text = "Beschreibung von " & name
                                             f.btnCreateProject.PerformClick()
                                         End Sub)
        Call New Connect().cmdProjects_Click()
        Assert.Equal(0, Dialogs.Pending)
        Return Path.Combine(ProjectRoot, name)
    End Function

    ''' <summary>Opens a registered project through "Meine Projekte" > "Öffnen".</summary>
    Public Sub OpenProject(ByVal name As String)
        Dialogs.Expect(Of frmMyProjects)(Sub(f)
                                             f.TreeView1.SelectedNode = FindNode(f.TreeView1.Nodes, name)
                                             f.btnOpen.PerformClick()
                                         End Sub)
        Call New Connect().cmdProjects_Click()
        Assert.Equal(0, Dialogs.Pending)
    End Sub

    ''' <summary>A topic of a map file, read through a host of its own.</summary>
    Public Function TopicOf(ByVal map As String, ByVal text As String) As Topic
        Dim doc = New Mindjet.MindManager.Interop.Application().Documents.Open(map, "", False)
        Return doc.Range(MmRange.mmRangeAllTopics).First(Function(t) t.Text = text)
    End Function

    Public Function FindNode(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim found As TreeNode = FindNode(n.Nodes, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private ReadOnly Opened As New List(Of String)
    Private Patched As Boolean

    ''' <summary>The files and addresses handed to the shell (Process.Start) since the last call;
    ''' the calls are caught here instead of reaching the desktop's opener.</summary>
    Public Function ShellOpened() As List(Of String)
        Dim result As New List(Of String)(Opened)
        Opened.Clear()
        Return result
    End Function

    Private Sub CatchShellStarts()
        If Patched Then Return
        Patched = True
        Dim harmony As New HarmonyLib.Harmony("IxvaDex.Tests")
        Dim prefix As New HarmonyLib.HarmonyMethod(GetType(Support).GetMethod(NameOf(StartPrefix), BindingFlags.Static Or BindingFlags.NonPublic))
        harmony.Patch(GetType(Process).GetMethod("Start", New Type() {GetType(String)}), prefix)
        harmony.Patch(GetType(Process).GetMethod("Start", New Type() {GetType(ProcessStartInfo)}), prefix)
    End Sub

    Private Function StartPrefix(ByVal __args As Object(), ByRef __result As Process) As Boolean
        Dim info = TryCast(__args(0), ProcessStartInfo)
        Opened.Add(If(info Is Nothing, CStr(__args(0)), info.FileName))
        __result = Nothing
        Return False
    End Function
End Module

''' <summary>Answers the dialogs a command opens, in the order they are expected.</summary>
Public Module Dialogs
    Private ReadOnly Expected As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents Ticker As Timer

    Public Sub Clear()
        Expected.Clear()
        Seen.Clear()
    End Sub

    ''' <summary>The next form of type T is handed to answer.</summary>
    Public Sub Expect(Of T As Form)(ByVal answer As Action(Of T))
        Expect(Function(f) TypeOf f Is T, Sub(f) answer(CType(f, T)))
    End Sub

    ''' <summary>The next message box is closed with result; its text is kept in Seen.</summary>
    Public Sub ExpectMessage(Optional ByVal result As DialogResult = DialogResult.OK)
        Expect(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) f.DialogResult = result)
    End Sub

    Public Sub Expect(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Expected.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, answer))
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 100}
        End If
        Ticker.Start()
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return Expected.Count
        End Get
    End Property

    Public Function MessageText(ByVal f As Form) As String
        Dim text As String = f.Text
        For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) Then text &= " | " & CStr(fi.GetValue(f))
        Next
        Return text
    End Function

    Private Candidate As Form

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If Expected.Count = 0 Then Ticker.Stop() : Return
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If Expected.Peek().Key(f) Then
                ' A dialog is answered on the tick after it is first seen, once it is laid out.
                If f IsNot Candidate Then Candidate = f : Return
                Candidate = Nothing
                Seen.Add(MessageText(f))
                Dim answer = Expected.Dequeue().Value
                f.BeginInvoke(New MethodInvoker(Sub() answer(f)))
                Return
            End If
        Next
    End Sub
End Module
