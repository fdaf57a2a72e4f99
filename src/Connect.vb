' Connects a MindManager add-in to its host through IDTExtensibility2. OnConnection keeps the host
' application and runs a license check. Only when that check passes does it register a hidden task
' pane, a set of topic control-strip types each bound to its own host Command, and a ribbon tab
' whose groups hold the project commands. Clicks arrive through WithEvents Handles clauses and are
' passed on to modules such as MasterTasks, ViewNavigation, ogcGuidance and m_MyProjects, while
' the UpdateState handlers decide enablement, mostly from the shared ProjectOpen flag.
' OnDisconnection undoes the registration only when conFlg shows that OnConnection reached its
' end, and a few shared functions read the assembly version and probe a web server for an update
' file.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports stdole
Imports System.xml
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.Net
Imports System.Reflection
Imports System.IO
Imports System.IO.File
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions

Imports Mindjet.MindManager
Imports Mindjet.MindManager.Interop

''' <summary>
''' The fixed Guid and ProgId make up the COM identity by which the host finds and loads this class.
''' The ProgId text is repeated in AddinProgIdAttr and passed to every Commands.Add call, so the
''' attribute and the constant must be changed together or the created commands will not belong to
''' this add-in.
''' </summary>
<Guid("45AD7411-31D7-4c65-B60E-D9A3B80A1B69"), ProgId("IxvaDex.Connect")> Public Class Connect
    Implements Extensibility.IDTExtensibility2

    ' Progid Root definitions for this add-in
    Public Const AddinProgIdBase As String = "IxvaDex"
    ''' <summary>
    ''' Passed as the first argument of each o_MM.Commands.Add call in OnConnection, which ties
    ''' every command and control-strip command to this add-in's ProgId. It must keep the exact text
    ''' of the ProgId attribute on the class.
    ''' </summary>
    Public Const AddinProgIdAttr As String = "IxvaDex.Connect"
    ' Suffix Definitions (.1)
    Public Const AddInProgIdSuffix As String = ".1"

    ''' <summary>
    ''' Built from the assembly's CodeBase, which is URI-formatted, whereas Version() reads
    ''' Assembly.Location. The two paths can therefore differ in form even when they point to the
    ''' same place.
    ''' </summary>
    Public Shared appPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase)
    ''' <summary>
    ''' Root folder for every icon file loaded in OnConnection, read from its CS-Icons and
    ''' Menu-Icons subfolders. It is built from the Program Files folder plus a fixed subfolder, not
    ''' from appPath, so icons resolve only when the files are installed under exactly that folder.
    ''' </summary>
    Public Shared tempAppPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Brightfield Tools\OPTi-P2 für MindManager"
    ''' <summary>
    ''' The per-user roaming application-data folder. strProjectTemplates below is derived from it
    ''' once, when the shared fields are first initialised.
    ''' </summary>
    Public Shared commonPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

    ''' <summary>
    ''' Ends with a backslash so that callers can append a file or folder name directly without
    ''' adding a separator.
    ''' </summary>
    Public Shared strProjectTemplates As String = commonPath & "\OPTi-P2V2\"

    ' Classic Add-In Model
    Private conFlg As Boolean = False
    ''' <summary>
    ''' Shared time and date state kept on the class, so other modules can read and write it without
    ''' an instance of Connect.
    ''' </summary>
    Public Shared tRemain As TimeSpan
    Public Shared installDate1, installDate2, currentDate As Date
    Public Shared iDays As Double
    ''' <summary>
    ''' Shared so that other modules see the same schema and planned dates while a project is being
    ''' worked on.
    ''' </summary>
    Public Shared ProjectSchema As String
    Public Shared PlannedStartDate, PlannedEndDate As Date
    ''' <summary>
    ''' This default stays only until OnConnection overwrites it with the result of Version().
    ''' checkUpdates builds its request file name from this value, so it must be set before an
    ''' update check runs.
    ''' </summary>
    Public Shared oP2Ver As String = "1.0"
    Public Shared updateAvailable As Boolean = False
    Public Shared aboutIndex As Integer = 0
    ''' <summary>
    ''' The host application reference, set at the start of OnConnection. Every registration call,
    ''' and the active-document checks in the cmdProjMem, cmdStage and cmdTask UpdateState handlers,
    ''' go through it. OnDisconnection sets it to Nothing just before forcing a garbage collection.
    ''' </summary>
    Public Shared o_MM As Mindjet.MindManager.Interop.Application
    ' Define new form for OGC Guidance pane
    Public Shared OGCTpaneOPV2 As Mindjet.MindManager.Interop.TaskPane
    ''' <summary>
    ''' Created when the shared fields are initialised, which is before OnConnection runs. That
    ''' order matters because OnConnection needs this form's window handle to add the task pane that
    ''' hosts it.
    ''' </summary>
    Public Shared OTPOPV2 As frmOGCTpane = New frmOGCTpane

    ' OPTi-P2V2 MM Project Variables
    Public Shared ProjectOpen As Boolean = False
    ''' <summary>
    ''' Project details kept as shared strings that start out empty. The reference, name and status
    ''' captions in the UpdateState handlers read their text from My.Settings rather than from these
    ''' fields.
    ''' </summary>
    Public Shared ProjectPrefixName As String = ""
    Public Shared ProjectManager As String = ""
    Public Shared ProjectSaveLocation As String = ""
    Public Shared ProjectType As String = ""
    Public Shared ProjectDescription As String = ""

    ' Ribbon Tab 
    Dim appRibbonTab As Mindjet.MindManager.Interop.ribbonTab

    ' Ribbon Groups
    Dim rgPreProject As RibbonGroup
    ''' <summary>
    ''' The group references are kept at class level so that OnDisconnection can delete each group
    ''' before it deletes the tab that holds them.
    ''' </summary>
    Dim rgControl As RibbonGroup
    Dim rgStatus As RibbonGroup
    Dim rgViewEdit As RibbonGroup
    Dim rgCreateAmend As RibbonGroup
    Dim rgResource As RibbonGroup

    ' Create commands -------- Project Menu Commands
    Public WithEvents cmdProjects As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' Each WithEvents command field lets the Handles clauses further down bind its Click and
    ''' UpdateState events. Those bindings take effect only once OnConnection assigns the field from
    ''' o_MM.Commands.Add.
    ''' </summary>
    Public WithEvents cmdProperties As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' The caption of this command is rewritten on every UpdateState so that it shows the project
    ''' manager name, or n/a when no project is open.
    ''' </summary>
    Public WithEvents cmdNameButton As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' The caption is rewritten on every UpdateState so that it shows the project prefix name, or
    ''' n/a when no project is open.
    ''' </summary>
    Public WithEvents cmdRefButton As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' The caption is rewritten on every UpdateState so that it shows the project status, or n/a
    ''' when no project is open.
    ''' </summary>
    Public WithEvents cmdStatusButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdHealthCheck As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdOrgChart As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdBreakdown As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' The click handler calls MasterTasks.CreateDocumentMap directly, unlike the other view
    ''' commands, which go through ViewNavigation.p_processURL.
    ''' </summary>
    Public WithEvents cmdDocumentMap As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdIssueButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdQualityButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdRiskButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdDailyButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdLessonButton As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdReportDoc As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdProjMem As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdProjRep As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdStage As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdTask As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdOgc As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' The click handler opens a fixed web address instead of calling into another module.
    ''' </summary>
    Public WithEvents cmdHelp As Mindjet.MindManager.Interop.Command
    Public WithEvents cmdAboutOPTiP2 As Mindjet.MindManager.Interop.Command
    ''' <summary>
    ''' This is the only command whose enablement is the inverse of ProjectOpen: it is usable only
    ''' while no project is open.
    ''' </summary>
    Public WithEvents cmdMySchemas As Mindjet.MindManager.Interop.Command

    ' Create Control Strip (CS) ------ Commands
    Public Shared cs_DocURLx As Mindjet.MindManager.Interop.ControlStripType
    ''' <summary>
    ''' Each control-strip type is a shared field, so the add_cs_* helpers and other modules can
    ''' reach it. Its paired Command is an instance WithEvents field, so this object receives the
    ''' Click that the strip raises.
    ''' </summary>
    Public WithEvents c_DocURLx As Mindjet.MindManager.Interop.Command
    Public Shared cs_Input As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Input As Mindjet.MindManager.Interop.Command
    Public Shared cs_Output As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Output As Mindjet.MindManager.Interop.Command
    Public Shared cs_FolderURL As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_FolderURL As Mindjet.MindManager.Interop.Command
    Public Shared cs_ActivityURL As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_ActivityURL As Mindjet.MindManager.Interop.Command
    Public Shared cs_NextActivity As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_NextActivity As Mindjet.MindManager.Interop.Command
    Public Shared cs_PreviousActivity As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_PreviousActivity As Mindjet.MindManager.Interop.Command
    Public Shared cs_Update As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Update As Mindjet.MindManager.Interop.Command
    Public Shared cs_Confirm As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Confirm As Mindjet.MindManager.Interop.Command
    Public Shared cs_Create As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Create As Mindjet.MindManager.Interop.Command
    Public Shared cs_Assemble As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Assemble As Mindjet.MindManager.Interop.Command
    Public Shared cs_Request As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Request As Mindjet.MindManager.Interop.Command
    Public Shared cs_Approve As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Approve As Mindjet.MindManager.Interop.Command
    Public Shared cs_Authorization As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Authorization As Mindjet.MindManager.Interop.Command
    Public Shared cs_Notification As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Notification As Mindjet.MindManager.Interop.Command
    Public Shared cs_Raise As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Raise As Mindjet.MindManager.Interop.Command
    Public Shared cs_Recommendation As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Recommendation As Mindjet.MindManager.Interop.Command
    Public Shared cs_Obtain As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Obtain As Mindjet.MindManager.Interop.Command
    Public Shared cs_Close As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_Close As Mindjet.MindManager.Interop.Command
    Public Shared cs_UserGuidance As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_UserGuidance As Mindjet.MindManager.Interop.Command
    Public Shared cs_NewDoc As Mindjet.MindManager.Interop.ControlStripType
    Public WithEvents c_NewDoc As Mindjet.MindManager.Interop.Command
    Public Shared cs_ProcessURL As Mindjet.MindManager.Interop.ControlStripType
    ''' <summary>
    ''' This is the last strip and command pair. OnDisconnection releases the pairs in the same
    ''' order in which they are declared here.
    ''' </summary>
    Public WithEvents c_ProcessURL As Mindjet.MindManager.Interop.Command

#Region "Class Methods and Event Handlers"
    ''' <summary>
    ''' Left empty on purpose, because all teardown work happens in OnDisconnection.
    ''' </summary>
    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
    End Sub

    ''' <summary>
    ''' Does nothing when other add-ins are loaded or unloaded in the host.
    ''' </summary>
    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
    End Sub

    ''' <summary>
    ''' Does nothing after host startup completes, because all setup is done earlier in
    ''' OnConnection.
    ''' </summary>
    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
    End Sub

    ''' <summary>
    ''' Tears down what OnConnection registered, but only when conFlg is True. That flag is set only
    ''' when OnConnection reached its final step, so a failed license check or an exception during
    ''' setup skips this whole block. The order is: clear user settings, release the control strips
    ''' and their commands, release the ribbon commands and the task pane, delete the groups, delete
    ''' the tab, drop the host reference, and finally collect.
    ''' </summary>
    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        'Fire off some removal tasks
        If conFlg = True Then
            ' A single Try wraps the whole teardown. An exception from any release or delete
            ' therefore skips every later step, including group and tab deletion and the forced
            ' collection, and is reported only in a message box.
            Try

                ' Clear OPTi-P2 variables 
                Call MasterTasks.ClearUserSettings()

                ' Release ControlStripType Commands
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_DocURLx)
                ' ReleaseComObject drops this runtime wrapper's reference to the host object. Each
                ' strip type is released just before its command, in the same order in which
                ' OnConnection registered the pairs.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_DocURLx)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Input)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Input)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Output)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Output)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_FolderURL)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_FolderURL)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_ActivityURL)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_ActivityURL)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_NextActivity)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_NextActivity)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_PreviousActivity)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_PreviousActivity)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Update)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Update)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Confirm)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Confirm)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Create)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Create)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Assemble)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Assemble)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Request)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Request)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Approve)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Approve)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Authorization)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Authorization)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Notification)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Notification)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Raise)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Raise)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Recommendation)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Recommendation)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Obtain)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Obtain)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_Close)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_Close)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_UserGuidance)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_UserGuidance)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_NewDoc)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_NewDoc)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cs_ProcessURL)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(c_ProcessURL)

                ' Release Command Properties used
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdProjects)
                ' The ribbon commands are released after the control strips, even though some of
                ' them were added to groups that are deleted further down; the groups and the tab
                ' are still removed afterwards through their own references.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdProperties)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdHealthCheck)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdDocumentMap)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdBreakdown)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdHelp)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdAboutOPTiP2)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdOrgChart)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdNameButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdRefButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdStatusButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdIssueButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdQualityButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdRiskButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdDailyButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdLessonButton)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdReportDoc)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdProjMem)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdProjRep)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdStage)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdTask)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdOgc)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(cmdMySchemas)
                ' The task pane wrapper is released and then set to Nothing, so a later reference
                ' to the shared field finds Nothing rather than a released wrapper.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(OGCTpaneOPV2)
                OGCTpaneOPV2 = Nothing

                ' Delete Ribbon Groups
                rgStatus.Delete()
                ' Every group is deleted before the tab that contains it. The order among the
                ' groups differs from their creation order, which the host does not appear to rely
                ' on here.
                rgViewEdit.Delete()
                rgCreateAmend.Delete()
                rgControl.Delete()
                rgResource.Delete()

                ' Delete Ribbons
                appRibbonTab.Delete()

                'Null the application object reference 
                o_MM = Nothing

                'Force garbage collection of the interop reference
                System.GC.Collect()
            Catch ex As Exception
                ' Teardown errors are shown to the user together with the stack trace and are not
                ' rethrown to the host.
                MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
            End Try
        End If
    End Sub

    '------------------------------------   ADD-IN STARTUP MODULE  --------------------------------------
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        ' Startup order matters here: read the version, store the host, create the options object,
        ' show the splash, and then run the license gate. Only after the license passes are the
        ' task pane, control strips, ribbon tab, groups and buttons created, and conFlg set True
        ' last.
        Try
            ' OPTi-P2 Version Change History:
            ' **************************************************************************************************************************
            ' 1.-begin : first release
            ' 2.0 : Path and file settings included by adding a multi page options panel.
            ' Several fixes to document management (eMail, filing and retrieving documents)
            ' Several fixes to project resource commitment and closure
            ' **************************************************************************************************************************

            oP2Ver = Version()
            ' Stored before anything else touches the host, because the task pane, control-strip
            ' and command registrations below all go through o_MM.
            o_MM = application
            ' OOptions must exist before the OOptions.License call that follows, which decides
            ' whether any UI is registered.
            OOptions = New ClsOptions
            ' The splash is shown with both flags False, before the license check; the About
            ' command calls the same routine with True, False. Then the License(-1) result gates
            ' everything: when it returns False, conFlg stays False, nothing below is created, and
            ' OnDisconnection later does no teardown.
            Call p_ModalSplash(False, False)
            ' --- Licensing maintenance
            ' 1.01 Licensing process: this checks the consents given and the corresponding licencing flow
            If OOptions.License(-1) Then

                '-----------------OGC-Guidance Pane
                OGCTpaneOPV2 = o_MM.TaskPanes.Add(OTPOPV2.Handle.ToInt32, "", "OGC Beratung", "OGC MSP")
                ' The pane is added with its tab hidden and then made invisible, so it stays out
                ' of view until some other code sets Visible. Its content is the shared
                ' frmOGCTpane instance, passed by its window handle as Int32.
                OGCTpaneOPV2.TabVisible = False
                OGCTpaneOPV2.Visible = False

                '-----------------Register Control Strip Icons and assign commands
                cs_DocURLx = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_DocURLx", tempAppPath & "\CS-Icons\Project-Document-32.png", False)
                ' Registers the strip type under the name cs_DocURLx with its icon. add_cs_DocURLx
                ' passes that same string to Topic.AddControlStripType, so renaming one without
                ' the other leaves topics pointing at a type name that was never registered.
                cs_DocURLx.FriendlyName = "Öffnen des dazugehörenden Dokuments"
                ' Each strip gets its own Command, created under the add-in ProgId. Assigning it
                ' to the WithEvents field is what wires c_DocURLx_Click to it.
                c_DocURLx = o_MM.Commands.Add(AddinProgIdAttr, "c_DocURLx")
                ' Linking the command to the strip type is what makes a click on the strip icon in
                ' a topic raise that command's Click event.
                cs_DocURLx.Command = c_DocURLx

                ' Same three-step pattern as above: register, name, create the command and link
                ' it. The third argument to RegisterControlStripType is True here, but False for
                ' the document, folder, next-activity, previous-activity and new-document strips.
                cs_Input = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Input", tempAppPath & "\CS-Icons\Project-Input-32.png", True)
                cs_Input.FriendlyName = "Öffnen der dazugehörenden OGC-Richtlinie"
                c_Input = o_MM.Commands.Add(AddinProgIdAttr, "c_Input")
                cs_Input.Command = c_Input

                cs_Output = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Output", tempAppPath & "\CS-Icons\Project-Output-32.png", True)
                cs_Output.FriendlyName = "Öffnen der dazugehörenden OGC-Richtlinie"
                c_Output = o_MM.Commands.Add(AddinProgIdAttr, "c_Output")
                cs_Output.Command = c_Output

                ' The folder strip is registered with False as the third argument, like the
                ' document strip above it.
                cs_FolderURL = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_FolderURL", tempAppPath & "\CS-Icons\Project-Folder-32.png", False)
                cs_FolderURL.FriendlyName = "Öffnen des Speicherverzeichnisses"
                c_FolderURL = o_MM.Commands.Add(AddinProgIdAttr, "c_FolderURL")
                cs_FolderURL.Command = c_FolderURL

                cs_ActivityURL = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_ActivityURL", tempAppPath & "\CS-Icons\Project-Task-32.png", True)
                cs_ActivityURL.FriendlyName = "Projektaktivität"
                c_ActivityURL = o_MM.Commands.Add(AddinProgIdAttr, "c_ActivityURL")
                cs_ActivityURL.Command = c_ActivityURL

                ' The next and previous activity strips are both registered with False and follow
                ' the same name, command and link pattern.
                cs_NextActivity = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_NextActivity", tempAppPath & "\CS-Icons\Project-Next-Activity-32.png", False)
                cs_NextActivity.FriendlyName = "Nächste Aktivität im aktuellen Prozess"
                c_NextActivity = o_MM.Commands.Add(AddinProgIdAttr, "c_NextActivity")
                cs_NextActivity.Command = c_NextActivity

                ' The icon path must match the installed file name exactly, because registration
                ' takes the literal path string as given.
                cs_PreviousActivity = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_PreviousActivity", tempAppPath & "\CS-Icons\Project-Previous-Activity-3.png", False)
                cs_PreviousActivity.FriendlyName = "Vorhergehende Aktivität im aktuellen Prozess"
                c_PreviousActivity = o_MM.Commands.Add(AddinProgIdAttr, "c_PreviousActivity")
                cs_PreviousActivity.Command = c_PreviousActivity

                ' Takes its icon from Menu-Icons instead of CS-Icons, as cs_Close does further
                ' down, so both folders must be present under tempAppPath.
                cs_Update = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Update", tempAppPath & "\Menu-Icons\Project-Update-32.png", True)
                cs_Update.FriendlyName = "Aktualisieren der Projektdokumente/-datensätze"
                c_Update = o_MM.Commands.Add(AddinProgIdAttr, "c_Update")
                cs_Update.Command = c_Update

                cs_Confirm = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Confirm", tempAppPath & "\CS-Icons\Project-Confirm-32.png", True)
                cs_Confirm.FriendlyName = "Bestätigen der Vollständigkeit des Tasks"
                c_Confirm = o_MM.Commands.Add(AddinProgIdAttr, "c_Confirm")
                cs_Confirm.Command = c_Confirm

                ' cs_Create and cs_NewDoc are separate strip types with separate commands, even
                ' though their friendly names differ only in the text in parentheses.
                cs_Create = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Create", tempAppPath & "\CS-Icons\Project-Document-New-32.png", True)
                cs_Create.FriendlyName = "Neues Dokument anlegen (sofern benötigt)"
                c_Create = o_MM.Commands.Add(AddinProgIdAttr, "c_Create")
                cs_Create.Command = c_Create

                cs_Assemble = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Assemble", tempAppPath & "\CS-Icons\Project-Assemble-32.png", True)
                cs_Assemble.FriendlyName = "Sammeln der erforderlichen Dokumente"
                c_Assemble = o_MM.Commands.Add(AddinProgIdAttr, "c_Assemble")
                cs_Assemble.Command = c_Assemble

                cs_Request = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Request", tempAppPath & "\CS-Icons\Project-Request-32.png", True)
                cs_Request.FriendlyName = "Antrag auf Freigabe für Fortsetzung"
                c_Request = o_MM.Commands.Add(AddinProgIdAttr, "c_Request")
                cs_Request.Command = c_Request

                ' The approve, authorization and notification strips each get their own command
                ' and registry name, following the same pattern as the strips above.
                cs_Approve = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Approve", tempAppPath & "\CS-Icons\Project-Approve-32.png", True)
                cs_Approve.FriendlyName = "Abnahme beantragen"
                c_Approve = o_MM.Commands.Add(AddinProgIdAttr, "c_Approve")
                cs_Approve.Command = c_Approve

                cs_Authorization = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Authorization", tempAppPath & "\CS-Icons\Project-Authority-32.png", True)
                cs_Authorization.FriendlyName = "Bewilligung erlangen"
                c_Authorization = o_MM.Commands.Add(AddinProgIdAttr, "c_Authorization")
                cs_Authorization.Command = c_Authorization

                cs_Notification = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Notification", tempAppPath & "\CS-Icons\Project-Notification-32.png", True)
                cs_Notification.FriendlyName = "Anmerken"
                c_Notification = o_MM.Commands.Add(AddinProgIdAttr, "c_Notification")
                cs_Notification.Command = c_Notification

                cs_Raise = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Raise", tempAppPath & "\CS-Icons\Project-Raise-32.png", True)
                cs_Raise.FriendlyName = "Dokument zur Verfügung stellen"
                c_Raise = o_MM.Commands.Add(AddinProgIdAttr, "c_Raise")
                cs_Raise.Command = c_Raise

                cs_Recommendation = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Recommendation", tempAppPath & "\CS-Icons\Project-Advice-32.png", True)
                cs_Recommendation.FriendlyName = "Projektabschluss empfehlen"
                c_Recommendation = o_MM.Commands.Add(AddinProgIdAttr, "c_Recommendation")
                cs_Recommendation.Command = c_Recommendation

                cs_Obtain = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Obtain", tempAppPath & "\CS-Icons\Project-Obtain-32.png", True)
                cs_Obtain.FriendlyName = "Abnahme erhalten"
                c_Obtain = o_MM.Commands.Add(AddinProgIdAttr, "c_Obtain")
                cs_Obtain.Command = c_Obtain

                ' Reuses the My-Projects icon from Menu-Icons that the cmdProjects ribbon button
                ' also uses.
                cs_Close = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_Close", tempAppPath & "\Menu-Icons\My-Projects-32.png", True)
                cs_Close.FriendlyName = "Schliessen"
                c_Close = o_MM.Commands.Add(AddinProgIdAttr, "c_Close")
                cs_Close.Command = c_Close

                cs_UserGuidance = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_UserGuidance", tempAppPath & "\CS-Icons\Information.png", True)
                cs_UserGuidance.FriendlyName = "Benutzerrichtlinie"
                c_UserGuidance = o_MM.Commands.Add(AddinProgIdAttr, "c_UserGuidance")
                cs_UserGuidance.Command = c_UserGuidance

                ' Registered with False as the third argument, like cs_DocURLx, cs_FolderURL and
                ' the two activity strips.
                cs_NewDoc = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_NewDoc", tempAppPath & "\CS-Icons\Project-New-Document-Button.png", False)
                cs_NewDoc.FriendlyName = "Neues Dokument anlegen (sofern angefordert)"
                c_NewDoc = o_MM.Commands.Add(AddinProgIdAttr, "c_NewDoc")
                cs_NewDoc.Command = c_NewDoc

                ' This is the last strip registered. After it, the ribbon tab is created with a
                ' label built from text plus a character appended with Chr, and a unique urn
                ' identifier.
                cs_ProcessURL = o_MM.ControlStripTypeRegistry.RegisterControlStripType("cs_ProcessURL", tempAppPath & "\CS-Icons\Project-Process-32.png", True)
                cs_ProcessURL.FriendlyName = "Projektprozess"
                c_ProcessURL = o_MM.Commands.Add(AddinProgIdAttr, "c_ProcessURL")
                cs_ProcessURL.Command = c_ProcessURL

                '-----------------OPTi-P2 Ribbon
                appRibbonTab = CreateRibbon(o_MM, "OPTi-P2" & Chr(153), "urn:app.opti-p2v2.main.ribbon")

                '------------------OPTi-P2 Ribbon Groups
                rgResource = CreateGroupTab(appRibbonTab, "Ressourcen", "urn:OP2V2.Group.rgResource")
                ' The groups are created on the tab in this order, resource first. CreateGroupTab
                ' takes the tab, the visible German label and a urn identifier, and each group's
                ' identifier differs from the others.
                rgControl = CreateGroupTab(appRibbonTab, "Steuerung", "urn:OP2V2.Group.rgControl")
                rgStatus = CreateGroupTab(appRibbonTab, "Status", "urn:OP2V2.Group.rgStatus")
                rgViewEdit = CreateGroupTab(appRibbonTab, "Zeige/Bearbeite", "urn:OP2V2.Group.ViewEdit")
                rgCreateAmend = CreateGroupTab(appRibbonTab, "Anlegen/Bearbeiten", "urn:OP2V2.Group.CreateAmend")

                'Create a command to add to the Menu and the Toolbar
                cmdProperties = o_MM.Commands.Add(AddinProgIdAttr, "cmdProperties")
                ' A command appears only once it is added to a group. Some commands set ImagePath
                ' and others set LargeImagePath; both point into Menu-Icons under tempAppPath.
                cmdProperties.ImagePath = tempAppPath & "\Menu-Icons\Project-Properties-16.png"
                cmdProperties.BasicCommand = True
                ' Tooltip and caption are fixed German text. Only the reference, name and status
                ' buttons later change their caption at run time, inside their UpdateState
                ' handlers.
                cmdProperties.ToolTip = "Zeige die Projekteigenschaften einschliesslich Fortschritt und Status. Dies erlaubt auch das Hinzufügen von Anmerkungen." & vbLf & "Öffne Projekteigenschaften"
                cmdProperties.Caption = "Eigenschaften"

                ' Add a button to the toolbar
                rgStatus.GroupControls.AddButton(cmdProperties, 0)

                ' Added to the status group right after the properties button. Like that button,
                ' it is enabled only while ProjectOpen is True.
                cmdHealthCheck = o_MM.Commands.Add(AddinProgIdAttr, "cmdHealthCheck")
                cmdHealthCheck.ImagePath = tempAppPath & "\Menu-Icons\Health-Check-32.png"
                cmdHealthCheck.BasicCommand = True
                cmdHealthCheck.ToolTip = "Der Vollständigkeitsgrad des Health Checks wird automatisch während des Öffnens berechnet." & vbCr & vbCr & "Der Vollständigkeitsgrad des Health Checks wird automatisch während des Öffnens berechnet." & vbLf & "Projekt Health Check"
                cmdHealthCheck.Caption = "Health Check"

                ' Add a button to the toolbar
                rgStatus.GroupControls.AddButton(cmdHealthCheck, 0)

                ' Add a button to the toolbar
                cmdProjRep = o_MM.Commands.Add(AddinProgIdAttr, "cmdProjRep")
                ' Placed in the status group, but unlike its neighbours its UpdateState always
                ' enables it, so project reports are reachable with no project open.
                cmdProjRep.ImagePath = tempAppPath & "\Menu-Icons\Project-Report-16.png"
                cmdProjRep.BasicCommand = True
                cmdProjRep.ToolTip = "Ein Projektebericht zeigt Details zu den gewählten Projekten auf oberster Ebene." & vbLf & "Projekteübersichtsbericht"
                cmdProjRep.Caption = "Projektebericht"
                rgStatus.GroupControls.AddButton(cmdProjRep, 0)

                ' The separator divides the three action buttons from the three caption-only
                ' display buttons that follow it.
                rgStatus.GroupControls.AddSeparator(0)

                ' The reference, name and status buttons share one icon. Their initial captions
                ' are placeholders that the UpdateState handlers soon replace with the project
                ' value or n/a.
                cmdRefButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdRefButton")
                cmdRefButton.ImagePath = tempAppPath & "\Menu-Icons\Project-Attribute-32.png"
                cmdRefButton.BasicCommand = True
                cmdRefButton.ToolTip = "Der Projektverweis wird geladen." & vbLf & "Projektverweis"
                cmdRefButton.Caption = "Verweis: "

                ' Add a button to the toolbar
                rgStatus.GroupControls.AddButton(cmdRefButton, 0)

                cmdNameButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdNameButton")
                cmdNameButton.ImagePath = tempAppPath & "\Menu-Icons\Project-Attribute-32.png"
                cmdNameButton.BasicCommand = True
                cmdNameButton.ToolTip = "Der Name des verantwortlichen Projektmanagers für das aktuelle geladene Projekt lautet" & vbLf & "Projektmanager"
                cmdNameButton.Caption = "Name: "

                ' Add a button to the toolbar
                rgStatus.GroupControls.AddButton(cmdNameButton, 0)

                '' Add a button to the toolbar
                cmdStatusButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdStatusButton")
                cmdStatusButton.ImagePath = tempAppPath & "\Menu-Icons\Project-Attribute-32.png"
                cmdStatusButton.BasicCommand = True
                cmdStatusButton.ToolTip = "Der Projektstatus für das aktuelle geladene Projekt ist." & vbLf & "Projektstatus"
                cmdStatusButton.Caption = "Status: "

                rgStatus.GroupControls.AddButton(cmdStatusButton, 0)

                ' Add a button to the toolbar
                cmdBreakdown = o_MM.Commands.Add(AddinProgIdAttr, "cmdBreakdown")
                ' Uses a large image. Its click handler opens the execution desktop view through
                ' ViewNavigation.
                cmdBreakdown.LargeImagePath = tempAppPath & "\Menu-Icons\Project-Plan-32.png"
                cmdBreakdown.BasicCommand = True
                cmdBreakdown.ToolTip = "Öffnet das Steuerungsockpit mit den Projekt-Phasen, und Tasks." & vbCr & vbCr & "Der Desktop der Projektausführung erlaubt das Hinzufügen, Ergänzen, Abändern und Löschen von Phasen sowie Tasks." & vbLf & "Cockpit des Projektausführung"
                cmdBreakdown.Caption = "Projekt Ausführung"
                rgViewEdit.GroupControls.AddButton(cmdBreakdown, 0)

                ' Its click handler builds the document map through MasterTasks rather than
                ' opening a stored map, which matches what the tooltip describes.
                cmdDocumentMap = o_MM.Commands.Add(AddinProgIdAttr, "cmdDocumentMap")
                cmdDocumentMap.LargeImagePath = tempAppPath & "\Menu-Icons\Project-Doc-Desktop-32.png"
                cmdDocumentMap.BasicCommand = True
                cmdDocumentMap.ToolTip = "Öffnet das Cockpit des Projektdokumente für das aktuelle geladene Projekt. Der Desktop wird dynamisch generiert, wodurch die Speicherung nicht erforderlich ist." & vbCr & vbCr & "Der Desktop erlaubt den schnellen Zugriff zu jeglichen Projektdokumenten." & vbLf & "Cockpit des Projektdokumente"
                cmdDocumentMap.Caption = "Projekt Dokumente"
                rgViewEdit.GroupControls.AddButton(cmdDocumentMap, 0)

                ' The separator divides the two large cockpit buttons from the organisation and
                ' register buttons.
                rgViewEdit.GroupControls.AddSeparator(0)

                ' Add a button to the toolbar
                cmdOrgChart = o_MM.Commands.Add(AddinProgIdAttr, "cmdOrgChart")
                ' Opens the organisation view through ViewNavigation.p_processURL and is enabled
                ' only while a project is open.
                cmdOrgChart.ImagePath = tempAppPath & "\Menu-Icons\Project-Org-32.png"
                cmdOrgChart.BasicCommand = True
                cmdOrgChart.ToolTip = "Zeigen/Bearbeiten des Cockpitsder Projektorganisation für das aktuelle Projekt." & vbLf & "Cockpit des Projektorganisation"
                cmdOrgChart.Caption = "Projektorganisation"
                rgViewEdit.GroupControls.AddButton(cmdOrgChart, 0)

                ' CMD's for Logs and Registers within group rgQuality, rgDaily, rgRisks

                ' Add a button to the toolbar
                cmdIssueButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdIssueButton")
                ' The issue, quality, risk, daily and lessons buttons all go to rgViewEdit,
                ' despite the earlier comment naming other groups.
                cmdIssueButton.ImagePath = tempAppPath & "\Menu-Icons\Menu-Issue-Log-32.png"
                cmdIssueButton.BasicCommand = True
                cmdIssueButton.ToolTip = "Zeigen/Bearbeiten des Registers offene Punkte." & vbLf & "Zeigen des Registers offene Punkte"
                cmdIssueButton.Caption = "Register offene Punkte"
                rgViewEdit.GroupControls.AddButton(cmdIssueButton, 0)

                ' Add a button to the toolbar
                cmdQualityButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdQualityButton")
                ' Its click handler passes 5 to p_processURL, while the issue and risk buttons
                ' pass 3.
                cmdQualityButton.ImagePath = tempAppPath & "\Menu-Icons\Menu-Quality-Register-32.png"
                cmdQualityButton.BasicCommand = True
                cmdQualityButton.ToolTip = "Zeigen/Bearbeiten des Qualitätsregister." & vbLf & "Zeigen des Qualitätsregister"
                cmdQualityButton.Caption = "Qualitätsregister"
                rgViewEdit.GroupControls.AddButton(cmdQualityButton, 0)

                ' Add a button to the toolbar
                cmdRiskButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdRiskButton")
                cmdRiskButton.ImagePath = tempAppPath & "\Menu-Icons\Menu-Risk-Log-32.png"
                cmdRiskButton.BasicCommand = True
                cmdRiskButton.ToolTip = "Zeigen/Bearbeiten des Risikoregisters." & vbLf & "Zeigen des Risikoregisters"
                cmdRiskButton.Caption = "Risikoregister"
                rgViewEdit.GroupControls.AddButton(cmdRiskButton, 0)

                ' Add a button to the toolbar
                cmdDailyButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdDailyButton")
                ' Its click handler passes 2 to p_processURL, the lowest value among the view
                ' commands.
                cmdDailyButton.ImagePath = tempAppPath & "\Menu-Icons\Menu-Daily-Log-32.png"
                cmdDailyButton.BasicCommand = True
                cmdDailyButton.ToolTip = "Zeigen/Bearbeiten des Projekttagebuchs." & vbLf & "Zeigen des Projekttagebuchs"
                cmdDailyButton.Caption = "Projekttagebuch"
                rgViewEdit.GroupControls.AddButton(cmdDailyButton, 0)

                ' Add a button to the toolbar
                cmdLessonButton = o_MM.Commands.Add(AddinProgIdAttr, "cmdLessonButton")
                cmdLessonButton.ImagePath = tempAppPath & "\Menu-Icons\Menu-Lessons-Log-32.png"
                cmdLessonButton.BasicCommand = True
                cmdLessonButton.ToolTip = "Zeigen/Bearbeiten des Erfahrungsprotokolls" & vbLf & "Zeigen des Erfahrungsprotokolls"
                cmdLessonButton.Caption = "Erfahrungsprotokoll"
                rgViewEdit.GroupControls.AddButton(cmdLessonButton, 0)

                ' Add a new document button
                cmdReportDoc = o_MM.Commands.Add(AddinProgIdAttr, "cmdReportDoc")
                ' The new-document button uses a large image and starts the create-and-amend
                ' group.
                cmdReportDoc.LargeImagePath = tempAppPath & "\Menu-Icons\Project-Document-New-32.png"
                cmdReportDoc.BasicCommand = True
                cmdReportDoc.ToolTip = "Hinzufügen eines neuen Dokuments zum Projekt wie einen Ausnahmebericht, Offener-Punkt-Bericht, Erfahrungsbericht o.ä." & vbLf & "Hinzufügen eines neuen Dokuments zum Projekt"
                cmdReportDoc.Caption = "Projektdokument"
                rgCreateAmend.GroupControls.AddButton(cmdReportDoc, 0)

                ' The separator divides document creation from the member, phase and task
                ' commands.
                rgCreateAmend.GroupControls.AddSeparator(0)

                ' Add a new project member button
                cmdProjMem = o_MM.Commands.Add(AddinProgIdAttr, "cmdProjMem")
                ' Enabled only while a project is open and the active map's central topic contains
                ' the organisation-cockpit phrase.
                cmdProjMem.ImagePath = tempAppPath & "\Menu-Icons\Project-Member-32.png"
                cmdProjMem.BasicCommand = True
                cmdProjMem.ToolTip = "Anlegen, Ergämzen oder Abändern eines neuen Projektteammitglieds." & vbLf & "Zeigen(/Ergänzen/Abändern von Projektteammitgliedern."
                cmdProjMem.Caption = "Projektteammitglied"
                rgCreateAmend.GroupControls.AddButton(cmdProjMem, 0)

                ' Add a phase button to the toolbar
                cmdStage = o_MM.Commands.Add(AddinProgIdAttr, "cmdStage")
                ' Enabled only while the active map's central topic contains the execution-cockpit
                ' phrase, the same condition used for cmdTask.
                cmdStage.ImagePath = tempAppPath & "\Menu-Icons\Project-Stage-32.png"
                cmdStage.BasicCommand = True
                cmdStage.ToolTip = "Anlegen/Bearbeiten/Löschen Projektphase." & vbLf & "Anlegen/Bearbeiten/Löschen Projektphase."
                cmdStage.Caption = "Projektphase"
                rgCreateAmend.GroupControls.AddButton(cmdStage, 0)

                ' Add a Task button to the toolbar
                cmdTask = o_MM.Commands.Add(AddinProgIdAttr, "cmdTask")
                ' Shares its enablement rule with cmdStage, so both commands become available
                ' together on the execution cockpit map.
                cmdTask.ImagePath = tempAppPath & "\Menu-Icons\Project-Task-32.png"
                cmdTask.BasicCommand = True
                cmdTask.ToolTip = "Erzeugen/Bearbeiten/Löschen Projekttask/-aktivität" & vbLf & "Erzeugen/Bearbeiten/Löschen Projekttask/-aktivität"
                cmdTask.Caption = "Projekttask/-aktivität"
                rgCreateAmend.GroupControls.AddButton(cmdTask, 0)

                ' --------------------- add Resource Group
                ' Add a button to the toolbar
                cmdOgc = o_MM.Commands.Add(AddinProgIdAttr, "cmdOgc")
                ' Its click handler calls ogcGuidance.General. It is enabled only while a project
                ' is open.
                cmdOgc.LargeImagePath = tempAppPath & "\Menu-Icons\Menu-OGC-Guidance-32.png"
                cmdOgc.BasicCommand = True
                cmdOgc.ToolTip = "Bitte lesen Sie die Benutzerinformationen im Handbuch Erfolgreiche Projekte managen mit PRINCE2." & vbLf & "OGC-Richtline Erfolgreiche Projekte managen mit PRINCE2"
                cmdOgc.Caption = "OGC-Richtlinie"
                rgResource.GroupControls.AddButton(cmdOgc, 0)

                ' Add a button to the toolbar
                cmdHelp = o_MM.Commands.Add(AddinProgIdAttr, "cmdHelp")
                ' Always enabled. A click opens a fixed web address in the system's default
                ' handler.
                cmdHelp.LargeImagePath = tempAppPath & "\Menu-Icons\Menu-OGC-Guidance-32-x.png"
                cmdHelp.BasicCommand = True
                cmdHelp.ToolTip = "Bitte lesen Sie die Benutzeranleitung!." & vbLf & "OPTi-P2 Benutzeranleitung im pdf-Format"
                cmdHelp.Caption = "OPTi-P2™ Benutzeranleitung"
                rgResource.GroupControls.AddButton(cmdHelp, 0)

                ' The separator divides the guidance and help buttons from the About button.
                rgResource.GroupControls.AddSeparator(0)

                ' Add a button to the toolbar
                cmdAboutOPTiP2 = o_MM.Commands.Add(AddinProgIdAttr, "cmdAboutOPTiP2")
                ' Always enabled, and it has no Try in its UpdateState handler. Click errors go to
                ' HandleError instead of a message box.
                cmdAboutOPTiP2.LargeImagePath = tempAppPath & "\Menu-Icons\About-Red.png"
                cmdAboutOPTiP2.BasicCommand = True
                cmdAboutOPTiP2.ToolTip = "Information about OPTi-P2 such as licence details, website, support and settings" & vbLf & "Product Information and Settings"
                cmdAboutOPTiP2.Caption = "About"
                rgResource.GroupControls.AddButton(cmdAboutOPTiP2, 0)

                ' Add a button to the toolbar
                cmdProjects = o_MM.Commands.Add(AddinProgIdAttr, "cmdProjects")
                ' The projects button uses the same icon as cs_Close. It is disabled only while
                ' My.Settings.AppStatus holds the trial-expired value.
                cmdProjects.LargeImagePath = tempAppPath & "\Menu-Icons\My-Projects-32.png"
                cmdProjects.BasicCommand = True
                cmdProjects.ToolTip = "Öffne den Dialog Meine Projekte zum Öffnen, Importieren, Verschieben, Löschen und Backup von Projekten" & vbLf & "Öffne meine Projekte"
                cmdProjects.Caption = "Meine Projekte"
                cmdProjects.AutomaticCallbackContext = False
                rgControl.GroupControls.AddButton(cmdProjects, 0)
                rgControl.GroupControls.AddSeparator(0)

                ' Add a button to the toolbar
                cmdMySchemas = o_MM.Commands.Add(AddinProgIdAttr, "cmdMySchemas")
                ' The last button created. Right after it, conFlg is set True, and reaching that
                ' point is the only way for OnDisconnection to run its teardown; an exception
                ' anywhere above leaves conFlg False.
                cmdMySchemas.LargeImagePath = tempAppPath & "\Menu-Icons\Project-Schema-32.png"
                cmdMySchemas.BasicCommand = True
                cmdMySchemas.ToolTip = "Öffne den Dialog Meine Schematas zum Betrachten, Ergänzen, Abändern von Projektschematas" & vbLf & "Öffne meine Schematas"
                cmdMySchemas.Caption = "Meine Schematas"
                rgControl.GroupControls.AddButton(cmdMySchemas, 0)

                ' Ensure proper disconnection (see OnDisconnection)
                conFlg = True

            Else
                ' Don't connect and load components so add in is disabled
                conFlg = False
            End If
        Catch ex As Exception
            ' Setup errors are shown to the user with the stack trace, and the host still sees
            ' OnConnection return normally.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' ---------------------------------------------- Control Strip Topic Activity Definition Subs ----------------------------------

    Public Shared Sub add_cs_DocURLx(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_DocURLx")
    End Sub

    ''' <summary>
    ''' Each add_cs_* helper attaches one registered strip type to a topic by its registry name. The
    ''' string must match a name registered in OnConnection, and these helpers do nothing else.
    ''' </summary>
    Public Shared Sub add_cs_Input(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Input")
    End Sub

    Public Shared Sub add_cs_Output(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Output")
    End Sub

    Public Shared Sub add_cs_FolderURL(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_FolderURL")
    End Sub

    ''' <summary>
    ''' Adds the next-activity strip by name. Its paired command's Click calls
    ''' ogcGuidance.cs_NextActivity_Fire.
    ''' </summary>
    Public Shared Sub add_cs_NextActivity(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_NextActivity")
    End Sub

    Public Shared Sub add_cs_PreviousActivity(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_PreviousActivity")
    End Sub

    ''' <summary>
    ''' Declared after the previous-activity helper, but it attaches the activity strip registered
    ''' earlier in OnConnection. The order of the helpers here has no effect.
    ''' </summary>
    Public Shared Sub add_cs_ActivityURL(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_ActivityURL")
    End Sub

    Public Shared Sub add_cs_Update(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Update")
    End Sub

    Public Shared Sub add_cs_Confirm(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Confirm")
    End Sub

    Public Shared Sub add_cs_Assemble(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Assemble")
    End Sub

    Public Shared Sub add_cs_Request(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Request")
    End Sub

    ''' <summary>
    ''' Adds cs_Create, which is a different registry name from cs_NewDoc, whose helper comes
    ''' further down.
    ''' </summary>
    Public Shared Sub add_cs_Create(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Create")
    End Sub

    Public Shared Sub add_cs_Approve(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Approve")
    End Sub

    Public Shared Sub add_cs_Authorization(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Authorization")
    End Sub

    Public Shared Sub add_cs_Raise(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Raise")
    End Sub

    Public Shared Sub add_cs_Recommendation(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Recommendation")
    End Sub

    Public Shared Sub add_cs_Notification(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Notification")
    End Sub

    Public Shared Sub add_cs_Obtain(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Obtain")
    End Sub

    ''' <summary>
    ''' Adds the close strip, whose icon comes from Menu-Icons rather than CS-Icons.
    ''' </summary>
    Public Shared Sub add_cs_Close(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_Close")
    End Sub

    Public Shared Sub add_cs_UserGuidance(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_UserGuidance")
    End Sub

    Public Shared Sub add_cs_NewDoc(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_NewDoc")
    End Sub

    ''' <summary>
    ''' The last helper. Every strip type registered in OnConnection has exactly one matching
    ''' add_cs_* helper in this group.
    ''' </summary>
    Public Shared Sub add_cs_ProcessURL(ByVal Topic As Mindjet.MindManager.Interop.Topic)
        ' Called when a Topic is created to add the desired control strip for a new topic
        Topic.AddControlStripType("cs_ProcessURL")
    End Sub

    ' --------------------------------------- Control Strip Topic Activity Update State Subs ---------------------------------
    Public Sub c_DocURLx_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        ' Sets Enabled to True unconditionally and leaves pChecked untouched, so the strip command
        ' is never greyed out whenever this routine runs. Every strip UpdateState sub in this
        ' group has the same body.
        Enabled = True
    End Sub

    Public Sub c_Input_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Output_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_FolderURL_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_ActivityURL_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_NextActivity_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_PreviousActivity_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    ''' <summary>
    ''' Same unconditional enablement as the other strip state routines. No project state is
    ''' consulted here.
    ''' </summary>
    Public Sub c_Update_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Confirm_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Create_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Assemble_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Request_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Approve_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub
    Public Sub c_Authorization_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Notification_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Raise_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Recommendation_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_Obtain_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub


    ''' <summary>
    ''' Same unconditional enablement. No check of ProjectOpen is made, unlike most of the ribbon
    ''' commands.
    ''' </summary>
    Public Sub c_Close_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_UserGuidance_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_NewDoc_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    Public Sub c_ProcessURL_UpdateState(ByRef Enabled As Boolean, ByRef pChecked As Boolean)
        Enabled = True
    End Sub

    ' -------------------------------------------- Control Strip Topic Activity Click Handler Subs ---------------------------- 
    Public Sub c_DocURLx_Click() Handles c_DocURLx.Click
        ' The Click event carries no arguments, so nothing about the clicked topic is passed to
        ' ogcGuidance from here.
        Call ogcGuidance.cs_DocURLx_Fire()
    End Sub

    Public Sub c_Input_Click() Handles c_Input.Click
        Call ogcGuidance.cs_Input_Fire()
    End Sub

    Public Sub c_Output_Click() Handles c_Output.Click
        Call ogcGuidance.cs_Output_Fire()
    End Sub

    Public Sub c_FolderURL_Click() Handles c_FolderURL.Click
        ' Opens the folder through ogcGuidance. Like every strip click, it has no Try, so an
        ' exception raised inside goes straight back to the host event.
        Call ogcGuidance.cs_FolderURL_Fire()
    End Sub

    Public Sub c_ActivityURL_Click() Handles c_ActivityURL.Click
        Call ogcGuidance.cs_ActivityURL_Fire()
    End Sub

    Public Sub c_NextActivity_Click() Handles c_NextActivity.Click
        Call ogcGuidance.cs_NextActivity_Fire()
    End Sub

    Public Sub c_PreviousActivity_Click() Handles c_PreviousActivity.Click
        Call ogcGuidance.cs_PreviousActivity_Fire()
    End Sub

    Public Sub c_Update_Click() Handles c_Update.Click
        ' Each strip click calls one ogcGuidance routine and does no other work.
        Call ogcGuidance.cs_Update_Fire()
    End Sub

    Public Sub c_Confirm_Click() Handles c_Confirm.Click
        Call ogcGuidance.cs_Confirm_Fire()
    End Sub

    Public Sub c_Create_Click() Handles c_Create.Click
        Call ogcGuidance.cs_Create_Fire()
    End Sub

    Public Sub c_Assemble_Click() Handles c_Assemble.Click
        Call ogcGuidance.cs_Assemble_Fire()
    End Sub

    Public Sub c_Request_Click() Handles c_Request.Click
        Call ogcGuidance.cs_Request_Fire()
    End Sub

    Public Sub c_Approve_Click() Handles c_Approve.Click
        Call ogcGuidance.cs_Request_Fire()
    End Sub

    Public Sub c_Authorization_Click() Handles c_Authorization.Click
        Call ogcGuidance.cs_Request_Fire()
    End Sub

    Public Sub c_Notification_Click() Handles c_Notification.Click
        Call ogcGuidance.cs_Request_Fire()
    End Sub

    Public Sub c_Raise_Click() Handles c_Raise.Click
        Call ogcGuidance.cs_Raise_Fire()
    End Sub

    Public Sub c_Recommendation_Click() Handles c_Recommendation.Click
        Call ogcGuidance.cs_Recommendation_Fire()
    End Sub

    Public Sub c_Obtain_Click() Handles c_Obtain.Click
        Call ogcGuidance.cs_Obtain_Fire()
    End Sub

    Public Sub c_Close_Click() Handles c_Close.Click
        Call ogcGuidance.cs_Close_Fire()
    End Sub

    Public Sub c_UserGuidance_Click() Handles c_UserGuidance.Click
        Call ogcGuidance.cs_UserGuidance_Fire()
    End Sub

    Public Sub c_NewDoc_Click() Handles c_NewDoc.Click
        ' The new-document strip calls cs_NewDoc_Fire, separately from the cs_Create_Fire routine
        ' used by the create strip.
        Call ogcGuidance.cs_NewDoc_Fire()
    End Sub

    Public Sub c_ProcessURL_Click() Handles c_ProcessURL.Click
        ' The last strip click handler. Its command was registered last in OnConnection and is
        ' released last among the strips in OnDisconnection.
        Call ogcGuidance.cs_ProcessURL_Fire()
    End Sub

    ' -------------------------------------------- Menu Bar Top Level (Project) Click Handler Subs ------------------------------

    Public Sub cmdMySchemas_Click() Handles cmdMySchemas.Click
        ' Opens the schema dialog modally. The UpdateState handler allows this only while no
        ' project is open.
        Try
            ' Provide forms with empty variables
            Dim form = New frmSchema()
            ' Show form
            If form.ShowDialog() = DialogResult.OK Then
                ' The form is disposed whichever button closes the dialog, so no schema form stays
                ' alive after the click.
                form.Dispose()
            Else
                form.Dispose()
            End If
        Catch ex As Exception
            ' Dialog creation or display errors are shown with the stack trace.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdProjects_Click() Handles cmdProjects.Click
        Try
            ' m_MyProjects.displayForm shows the projects dialog. This command stays enabled
            ' unless the trial-expired status is set.
            Call m_MyProjects.displayForm()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdProperties_Click() Handles cmdProperties.Click
        Try
            ' Passes the work to MasterTasks, which this class does not otherwise touch except in
            ' OnDisconnection and the document, member, report, phase and task commands.
            Call MasterTasks.pPropertiesCommand()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdHealthCheck_Click() Handles cmdHealthCheck.Click
        Try
            ' The health check runs in MasterTasks. The command is reachable only while
            ' ProjectOpen is True.
            Call MasterTasks.pHealthCheckCommand()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdOrgChart_Click() Handles cmdOrgChart.Click
        Try
            ' The view commands pass a settings key name and an integer to
            ' ViewNavigation.p_processURL. The integer differs per command: 4 here, 3 for the
            ' execution desktop, issue, risk and lessons views, 5 for quality, and 2 for the daily
            ' log.
            Call ViewNavigation.p_processURL("PathOrgChart", 4)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdBreakdown_Click() Handles cmdBreakdown.Click
        Try
            Call ViewNavigation.p_processURL("PathExecutionDesktop", 3)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdDocumentMap_Click() Handles cmdDocumentMap.Click
        Try
            ' The only view command that builds its map through MasterTasks rather than through
            ' p_processURL.
            Call MasterTasks.CreateDocumentMap()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdIssueButton_Click() Handles cmdIssueButton.Click
        Try
            ' Key PathIssueRegister with 3, the same integer as the risk and lessons commands.
            Call ViewNavigation.p_processURL("PathIssueRegister", 3)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdQualityButton_Click() Handles cmdQualityButton.Click
        Try
            ' Key PathQualityRegister with 5, the only view command that passes that value.
            Call ViewNavigation.p_processURL("PathQualityRegister", 5)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdRiskButton_Click() Handles cmdRiskButton.Click
        Try
            ' Key PathRiskRegister with 3.
            Call ViewNavigation.p_processURL("PathRiskRegister", 3)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdDailyButton_Click() Handles cmdDailyButton.Click
        Try
            ' Key PathDailyLog with 2.
            Call ViewNavigation.p_processURL("PathDailyLog", 2)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    Public Sub cmdLessonButton_Click() Handles cmdLessonButton.Click
        Try
            ' Key PathLessonsLog with 3.
            Call ViewNavigation.p_processURL("PathLessonsLog", 3)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdReportDoc_Click() Handles cmdReportDoc.Click
        Try
            'Create new document
            Call MasterTasks.CreateNewDocument()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdProjMem_Click() Handles cmdProjMem.Click
        Try
            ' Member editing is in MasterTasks. The command is enabled only on the organisation
            ' cockpit map.
            Call MasterTasks.ProjectMember()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' Project reports
    Public Sub cmdProjRep_Click() Handles cmdProjRep.Click
        Try
            ' Runs project reports through MasterTasks. Its UpdateState always enables it, so this
            ' can be called with no project open.
            Call MasterTasks.ProjectReports()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdStage_Click() Handles cmdStage.Click
        ' Phase editing is in MasterTasks.stageCMD. It is enabled only on the execution cockpit
        ' map.
        Try
            ' Phases
            Call MasterTasks.stageCMD()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdTask_Click() Handles cmdTask.Click
        ' Task editing is in MasterTasks.taskCMD and shares cmdStage's enablement rule.
        Try
            ' Tasks
            Call MasterTasks.taskCMD()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    '--------------------------------
    ' Launches OGC Pane
    Public Sub cmdOgc_Click() Handles cmdOgc.Click
        Try
            ' Calls ogcGuidance.General. Any exception raised there is reported here with the
            ' stack trace.
            Call ogcGuidance.General()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    '-------------------------
    ' Launches OPTi-P2 online help
    Public Sub cmdHelp_Click() Handles cmdHelp.Click
        Try
            ' Process.Start with a web address hands it to the system's default handler. If no
            ' handler can open it, the exception is shown in a message box.
            Call System.Diagnostics.Process.Start("http://support.brightfield-tools.example/help-guides/opti-p2/")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    '------------------------
    ' Launches OPTi-P2 configuration and addin update modules
    Public Sub cmdAboutOPTiP2_Click() Handles cmdAboutOPTiP2.Click
        Try
            ' Calls the same splash routine that OnConnection calls, but with the first flag True.
            Call Commons.p_ModalSplash(True, False)
        Catch ex As Exception
            ' Unlike the other handlers, errors here go to HandleError with an "Error: " prefix
            ' instead of a message box.
            HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' -------------------------------------------- Menu Bar Top Level (Project) Update State Subs ------------------------------
    Public Sub cmdProjects_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdProjects.UpdateState
        Try
            ' Disabled only when AppStatus equals this exact text. String = is case-sensitive
            ' under the default binary comparison, so any other value, including an empty one,
            ' enables the command.
            If My.Settings.AppStatus = "TrialExpired" Then
                pEnabled = False
            Else
                pEnabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdProperties_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdProperties.UpdateState
        Try
            ' ProjectOpen is the shared flag that gates most ribbon commands. It is not set
            ' anywhere in this class, so other modules must set it when a project opens or closes.
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdRefButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdRefButton.UpdateState
        Try
            ' Does a project with profile exist? then change state to enabled
            If ProjectOpen Then
                pEnabled = True
                ' The caption is rebuilt on every state query from My.Settings.ProjectPrefixName,
                ' not from the shared ProjectPrefixName field, so the button shows whatever the
                ' settings hold at that moment.
                cmdRefButton.Caption = "Projekt: " & My.Settings.ProjectPrefixName.ToString
            Else
                pEnabled = False
                ' With no project open, the caption falls back to a fixed n/a text and the button
                ' is disabled.
                cmdRefButton.Caption = "Projekt: n/a"
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdNameButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdNameButton.UpdateState
        Try
            ' Does a project with profile exist? then change state to enabled
            If ProjectOpen Then
                pEnabled = True
                ' Reads My.Settings.ProjectManager each time, so a change in settings shows on the
                ' next state query.
                cmdNameButton.Caption = "Projektmanager: " & My.Settings.ProjectManager.ToString
            Else
                pEnabled = False
                ' This fallback caption ends with a trailing space, unlike the reference and
                ' status fallbacks.
                cmdNameButton.Caption = "Projektmanager: n/a "
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdStatusButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdStatusButton.UpdateState
        Try
            ' Does a project with profile exist? then change state to enabled
            If ProjectOpen Then
                pEnabled = True
                ' Reads My.Settings.ProjectStatus each time the host asks for the button's state.
                cmdStatusButton.Caption = "Projektstatus: " & My.Settings.ProjectStatus.ToString
            Else
                pEnabled = False
                cmdStatusButton.Caption = "Projektstatus: n/a"
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdHealthCheck_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdHealthCheck.UpdateState
        Try
            ' Same ProjectOpen gate as the properties command.
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdOrgChart_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdOrgChart.UpdateState
        Try
            ' Same ProjectOpen gate. The organisation view has no check on the active map, unlike
            ' cmdProjMem.
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdBreakdown_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdBreakdown.UpdateState

        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdDocumentMap_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdDocumentMap.UpdateState
        Try
            ' Enabled whenever a project is open. The document map is generated on each click, so
            ' there is no stored map to check.
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdDailyButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdDailyButton.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdIssueButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdIssueButton.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdQualityButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdQualityButton.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdRiskButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdRiskButton.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Sub cmdLessonButton_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdLessonButton.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is active just if a project is open
    Public Sub cmdReportDoc_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdReportDoc.UpdateState
        Try
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is active just if a project is open
    Public Sub cmdProjMem_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdProjMem.UpdateState
        Try
            ' AndAlso means the host is queried only when a project is open. The count check on
            ' o_MM(False) must pass before ActiveDocument is read.
            If (ProjectOpen) AndAlso (o_MM(False).Count > 0) Then
                ' Enabled only while the active map's central topic text contains this exact
                ' German phrase. Contains is case-sensitive, so a renamed or differently cased
                ' central topic disables the command.
                If o_MM.ActiveDocument.CentralTopic.Text.Contains("Steuerungscockpit der Projektorganisation") Then
                    pEnabled = True
                Else
                    pEnabled = False
                End If
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is always active
    Public Sub cmdProjRep_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdProjRep.UpdateState
        Try
            ' Always enabled, so project reports do not depend on ProjectOpen.
            pEnabled = True
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is active just if a project is open
    Public Sub cmdStage_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdStage.UpdateState
        Try
            If (ProjectOpen) AndAlso (o_MM(False).Count > 0) Then
                ' Checks for a different phrase than cmdProjMem, so member commands and phase or
                ' task commands are never enabled on the same map unless its central topic
                ' contains both phrases.
                If o_MM.ActiveDocument.CentralTopic.Text.Contains("Cockpit der Ausführung") Then
                    pEnabled = True
                Else
                    pEnabled = False
                End If
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is active just if a project is open
    Public Sub cmdTask_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdTask.UpdateState
        Try
            If (ProjectOpen) AndAlso (o_MM(False).Count > 0) Then
                ' Identical test to cmdStage, so the two commands always share one enablement
                ' state.
                If o_MM.ActiveDocument.CentralTopic.Text.Contains("Cockpit der Ausführung") Then
                    pEnabled = True
                Else
                    pEnabled = False
                End If
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is active just if a project is open
    Public Sub cmdOgc_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdOgc.UpdateState
        Try
            ' The guidance command depends only on ProjectOpen and does not look at the active
            ' map.
            If ProjectOpen Then
                pEnabled = True
            Else
                pEnabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ' This command is always active
    Public Sub cmdHelp_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdHelp.UpdateState
        Try
            ' Always enabled. The Try only wraps an assignment.
            pEnabled = True
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ' This command is always active
    Public Sub cmdAboutOPTiP2_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdAboutOPTiP2.UpdateState
        ' Always enabled, and it is the only UpdateState handler without a Try.
        pEnabled = True
    End Sub

    ' This command is active just if no project is open
    Public Sub cmdMySchemas_UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean) Handles cmdMySchemas.UpdateState
        Try
            If ProjectOpen Then
                ' This is the inverse of the usual rule: schemas are editable only while no
                ' project is open.
                pEnabled = False
            Else
                pEnabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

#End Region

    ' Update routines

    Public Shared Function Version() As String
        ' http://support.microsoft.com/kb/555040
        ' Retrieve the version of the addin, as specified in the resource file.  
        ' This is the same filename in Project's Properties, Versions tab. 
        Try
            ' Reads the file-version resource from the assembly's Location, not from its CodeBase
            ' as appPath does.
            Dim myFileVersionInfo As FileVersionInfo = _
                FileVersionInfo.GetVersionInfo( _
                    Assembly.GetExecutingAssembly.Location)
            Version = myFileVersionInfo.FileMajorPart & "." & _
                myFileVersionInfo.FileMinorPart

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Decides whether an update is offered by probing the server twice. The host is probed first,
    ''' then a text file named after the current oP2Ver.
    ''' </summary>
    Public Shared Function checkUpdates() As Boolean
        Try
            ' With oP2Ver set to "2.0", the request targets a file named 2.0.txt in the
            ' version-specific DE folder on the update server.
            Dim urlUpdate As String = "http://www.brightfield-tools.example/updates/OPTi-P2V2/DE/" & oP2Ver & ".txt"
            ' The host probe comes first, so an unreachable server gives False instead of being
            ' read as a missing version file.
            If UrlIsValid("http://www.brightfield-tools.example") Then
                If UrlIsValid(urlUpdate) Then
                    ' Host reachable and version file found: the result is False.
                    checkUpdates = False
                Else
                    ' Host reachable but the version file request fails: the result is True.
                    checkUpdates = True
                End If
            Else
                ' Host unreachable: the result is False without trying the version file.
                checkUpdates = False
            End If
        Catch ex As Exception
            ' If an unexpected exception is caught here, the function returns its default value,
            ' False.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when a request to the address gets a response. Any failure in creating the
    ''' request or getting the response gives False.
    ''' </summary>
    Public Shared Function UrlIsValid(ByVal url As String) As Boolean
        Try
            If url.ToLower().StartsWith("www.") Then url = "http://" & url
            Dim request As Net.HttpWebRequest
            Dim response As Net.HttpWebResponse = Nothing
            Try
                ' The CType cast assumes an http or https address. Other schemes make Create
                ' return a different request type, the cast throws, and the inner Catch turns that
                ' into False.
                request = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
                ' GetResponse throws both for unreachable hosts and for HTTP error statuses. Both
                ' cases land in the inner Catch, so a 404 counts as invalid.
                response = CType(request.GetResponse(), Net.HttpWebResponse)
                Return True
            Catch
                ' The exception is discarded, so the caller cannot tell a missing file apart from
                ' a network failure.
                Return False
            Finally
                ' Finally also runs after Return True, closing the response so the connection is
                ' released for reuse.
                If response IsNot Nothing Then response.Close()
            End Try
        Catch ex As Exception
            ' This outer handler is reached only by exceptions raised outside the inner Try, such
            ' as calling ToLower on a Nothing url. The function then returns False.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Function

End Class
