Imports System.IO

''' <summary>
''' Opens the project files whose paths frmMyProjects.btnOpen stores in the Path* settings.
''' </summary>
Public Module ViewNavigation

    ''' <summary>
    ''' Opens the file named by the setting settingName: a map (.mmap) visibly in the host, any
    ''' other file (registers, logs) through the shell. number is not used.
    ''' </summary>
    Public Sub p_processURL(ByVal settingName As String, ByVal number As Integer)
        Try
            Dim sPath As String = CStr(My.Settings.Item(settingName))

            If sPath = "" OrElse Not File.Exists(sPath) Then
                MsgBox("Die Datei """ & sPath & """ wurde nicht gefunden." & vbCrLf & vbCrLf & _
                       "Bitte öffnen Sie das Projekt erneut über Meine Projekte und versuchen Sie es dann noch einmal.", MsgBoxStyle.Information, "OPTi-P2 Mitteilung")
                Exit Sub
            End If

            If Path.GetExtension(sPath).ToLower = ".mmap" Then
                Connect.o_MM.Documents.Open(sPath).Activate()
            Else
                Process.Start(sPath)
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Module
