Imports System.Windows.Forms
Imports System.Net

Namespace Commands
Module MCheckForUpdates
   '---- This code is used to check if an OPTi-P2 update is available ----'


    Public Sub CheckForOptiP2Update()
        Dim LastCheck As DateTime = My.Settings.LastUpdateCheck
        Dim dDifference As TimeSpan = Nothing

        ' **************************************************************
        ' * First run check always returns 01/01/0001 00:00:00         *
        ' **************************************************************
        If LastCheck = Date.MinValue Then
            ' On first run the stamp is set to now, so the first online check happens only after
            ' the interval has passed.
            LastCheck = Date.UtcNow
            My.Settings.LastUpdateCheck = LastCheck
            My.Settings.Save()
        End If

        dDifference = Date.UtcNow - LastCheck

        ' Days counts whole days only, so 14 days and 23 hours still skips the check. The stamp
        ' changes only after a Yes, so once the check is due it runs on every call.
        If dDifference.Days > 14 Then
            If CheckUpdates() Then
                Dim result As Integer = MsgBox("There is an OPTi-P2 update available!" + vbCrLf + vbCrLf + "Do you want to download it now?",
                                                MsgBoxStyle.YesNo, "Map Tracker Update")
                If result = MsgBoxResult.Yes Then
                    Try
                        Process.Start("http://support.vendor.example/updates/opti-p2/")

                    Catch ex As Exception
                        MsgBox(ex.Message)

                    End Try

                    ' Reset the control date for the next check
                    My.Settings.LastUpdateCheck = Date.UtcNow
                    My.Settings.Save()
                End If
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------'

    'For obtaining the assemblies version
    Public Function Version() As String
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Return fvi.FileMajorPart & "." & fvi.FileMinorPart

    End Function
    '-----------------------------------------------------------------------'

    'Checking for updates
    Public Function CheckUpdates() As Boolean
        Dim updateAvailable As Boolean
        Dim updateCheckUrl As String = "http://support.vendor.example/Add-inUpdateChecks/OP.DE." & Version() & ".txt"

        ' An update is offered only when the main site answers but no file exists for this
        ' version. A file for this version means it is current, and an unreachable site means no
        ' update.
        If UrlIsValid("http://www.vendor.example") Then
            If UrlIsValid(updateCheckUrl) Then
                updateAvailable = False
            Else
                updateAvailable = True
            End If
        Else
            updateAvailable = False
        End If
        Return updateAvailable
    End Function
    '------------------------------------------------------------------------'
    '*******************************************************************
    '*******************************************************************
    '** Function:     UrlIsValid
    '** Arguments:    string - 1
    '**           -URL string to test if its valid.
    '** Return:       bool   - 1
    '**               True - Valid WebRequest is made, thus url is valid.
    '**               False- Invalid argument/ WebRequest is denied, thus
    '**               url is invalid.
    '**
    '*******************************************************************
    '*******************************************************************
    Public Function UrlIsValid(ByVal url As String) As Boolean
        If url.ToLower.StartsWith("www.") Then
            url = "http://" & url
        End If

        Dim request As HttpWebRequest = Nothing
        Dim response As HttpWebResponse = Nothing
        Try
            request = WebRequest.Create(url)
            ' GetResponse throws on error statuses such as 404 and on network failures, so these
            ' all return False.
            response = request.GetResponse
            Return True
        Catch ex As WebException
            ' An error status carries its own response, which holds the connection as well.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return False
        Catch ex As Exception
            Return False
        Finally
            ' Closing releases the connection; left open, later requests to the same host can
            ' hang.
            If Not (response Is Nothing) Then
                response.Close()
            End If
        End Try
    End Function
    '******************************************************************************
End Module
End Namespace
