Public Class UserInfo

    Private Sub UserInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Private Sub TXT1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT1.TextChanged
        If Len(TXT1.Text) = 2 Then
            TXT2.Focus()
        End If
    End Sub

    Private Sub TXT2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT2.TextChanged
        If Len(TXT2.Text) = 3 Then
            TXT3.Focus()
        End If
    End Sub

    Private Sub TXT3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT3.TextChanged
        If Len(TXT3.Text) = 5 Then
            TXT4.Focus()
        End If
    End Sub

    Private Sub TXT4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT4.TextChanged
        If Len(TXT4.Text) = 5 Then
            TXT5.Focus()
        End If
    End Sub

    Private Sub TXT5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXT5.TextChanged
        'We got somewhere close...
        If Len(TXT5.Text) = 5 Then
            Dim key As String = TXT1.Text & "-" & TXT2.Text & "-" & TXT3.Text & "-" & TXT4.Text & "-" & TXT5.Text
            If Len(TXT1.Text) = 2 And Len(TXT2.Text) = 3 And Len(TXT3.Text) = Len(TXT4.Text) And Len(TXT4.Text) = Len(TXT5.Text) Then
                'First word is in proper order, now check key
                If ValidateKey(key) Then
                    btnActivate.Enabled = True
                Else
                    MsgBox("Der von Ihnen eingegebene Produktschlüssel scheint inkorrekt zu sein!" & vbLf & "Bitte geben Sie den Schlüssel wie in Ihrer Lizenzerungsa-Mail erneut ein." & vbLf & _
                       "Anmerkung: Der Produktschlüssel ist NICHT case sensitive.", MsgBoxStyle.Critical, "Opti-Wordtm Ungültiger Lizenzschlüssel")
                    btnActivate.Enabled = False
                End If
            End If
        End If
    End Sub

    'perform the comparison
    Public Function ValidateKey(ByVal key As String) As Boolean
        Try
            'Build the OPTi-P2 key format
            Dim LID As String = "OP-M##-^^^^^-#%%#%-??%#?"

            'Step 1 - Build the necessary containers
            Dim colAverage As New List(Of Integer)

            Dim iAverage As Integer

            Dim [char] As String
            Dim chartest As String

            Dim i As Integer

            'Check if the length of the two keys is correct
            If Len(LID) <> Len(key) Then
                'Insufficient LID length - immediate reject
                Return False
            End If

            'Begin the key-checking process
            ' 1st, check the key follows the LID format
            For i = 1 To Len(LID)
                [char] = Mid(key, i, 1) '1st character of LID

                chartest = Mid(LID, i, 1)
                Select Case chartest
                    Case "^" ' Upper and Lowercase Alphabetic Character may be present here
                        [char] = LCase([char])
                        If [char] <> "a" And [char] <> "b" And [char] <> "c" And [char] <> "d" And [char] <> "e" _
                           And [char] <> "f" And [char] <> "g" And [char] <> "h" And [char] <> "i" And [char] <> "j" _
                           And [char] <> "k" And [char] <> "l" And [char] <> "m" And [char] <> "n" And [char] <> "o" _
                           And [char] <> "p" And [char] <> "q" And [char] <> "r" And [char] <> "s" And [char] <> "t" _
                           And [char] <> "u" And [char] <> "v" And [char] <> "w" And [char] <> "x" And [char] <> "y" _
                           And [char] <> "z" Then
                            'Not A to Z, reject LID not in correct format
                            Return False
                        End If
                    Case "%" ' A Whole Number will be present here
                        colAverage.Add(CInt([char]))
                    Case "#" ' Number or Digit 1 2 3 4 5 6 7 8 9 0 will be present here
                        If [char] <> "1" And [char] <> "2" And [char] <> "3" And [char] <> "4" _
                           And [char] <> "5" And [char] <> "6" And [char] <> "7" And [char] <> "8" _
                           And [char] <> "9" And [char] <> "0" Then
                            'Not 0 to 9, reject LID not in correct format
                            Return False
                        End If
                    Case "?" ' A Symbol will be present here, so confirm it's a Symbol
                        If [char] = " " Then
                            'Not Symbol, reject LID not in correct format
                            Return False
                        End If
                    Case Else
                        'Key follow LID?
                        If LCase([char]) <> LCase(chartest) Then
                            'Return NOT in correct format
                            Return False
                        End If
                End Select
            Next i

            'Step 2 - Sum the check digits
            iAverage = 0
            For Each i In colAverage
                iAverage += i
            Next i

            'Checknumbers:
            'a. All elements of all keys checknumber is divisible by 7
            If Int(iAverage / 7) <> (iAverage / 7) Then
                'Checknumber is not devisible by 7, so reject
                Return False
            End If

            Return True
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Try
            Dim key As String = TXT1.Text & "-" & TXT2.Text & "-" & TXT3.Text & "-" & TXT4.Text & "-" & TXT5.Text

            'Validate and activate
            If ValidateKey(key) Then
                'Save the license key :)
                My.Settings.LicenceKey = key
                My.Settings.Save()

                'Close the form
                Me.Close()

                'Inform the user
                MsgBox("Ihr Lizenzschlüssek wurde akzeptiert." & vbNewLine & "Bitte starten Sie Mindmanager neu, um OPTi-P2™ zu aktivieren", MsgBoxStyle.OkOnly, Title:=("OPTi-P2™-Lizenz akzeptiert"))
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor-shop.example")
            Me.Dispose()
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
