''' <summary>
''' The licence check run by Connect.OnConnection. Only a key in My.Settings.LicenceKey that
''' UserInfo.ValidateKey accepts lets the add-in register its panes, strips and ribbon.
''' </summary>
Public Class ClsOptions

    ''' <summary>
    ''' Returns True only for an accepted key, and then sets AppStatus to "Licensed". Without one it
    ''' sets AppStatus to "TrialExpired", the value Connect.cmdProjects_UpdateState tests, returns
    ''' False and, when showDialog is nonzero (-1 is True), shows the activation dialog modally. A
    ''' key entered there takes effect only at the next start, as the dialog tells the user.
    ''' </summary>
    Public Function License(ByVal showDialog As Integer) As Boolean
        Try
            If KeyIsValid() Then
                My.Settings.AppStatus = "Licensed"
                My.Settings.Save()
                Return True
            End If

            My.Settings.AppStatus = "TrialExpired"
            My.Settings.Save()

            If showDialog <> 0 Then
                Dim frmActivation As New UserInfo
                frmActivation.ShowDialog()
                frmActivation.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' True when the stored key passes UserInfo.ValidateKey. The form is only created to reach
    ''' the check and is never shown. An empty key is rejected here without calling it.
    ''' </summary>
    Friend Function KeyIsValid() As Boolean
        Dim key As String = My.Settings.LicenceKey
        If key = "" Then
            Return False
        End If

        Dim frmCheck As New UserInfo
        Try
            Return frmCheck.ValidateKey(key)
        Finally
            frmCheck.Dispose()
        End Try
    End Function

End Class
