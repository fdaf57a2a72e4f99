''' <summary>
''' Shows an error dialog whose text box holds the given message followed by the operating system's
''' major, minor, revision and build numbers, platform and version string, then disposes the form
''' once the modal dialog closes, whatever button closed it.
''' </summary>
Module m_HandleError
    Public Sub HandleError(ByVal msg As String)
        Dim ErrorFrm As New frmError
        ErrorFrm.txtBoxErrorMessage.Text = msg

        Dim myOSVersion As OperatingSystem = Environment.OSVersion
        Dim myOSVersionInfo As Version = myOSVersion.Version
        ErrorFrm.txtBoxErrorMessage.AppendText(vbCrLf &
        "Major Version= " & myOSVersionInfo.Major & vbCrLf &
        "Minor Version= " & myOSVersionInfo.Minor & vbCrLf &
        "Revision= " & myOSVersionInfo.Revision & vbCrLf &
        "Build= " & myOSVersionInfo.Build & vbCrLf &
        "Platform= " & myOSVersion.Platform & vbCrLf &
        "Platform String = " & myOSVersion.VersionString)

        If ErrorFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ErrorFrm.Dispose()

        Else
            ErrorFrm.Dispose()
        End If
    End Sub
End Module
