' Enables editing of the selected schema. Double-clicking the tree view turns on the edit controls
' and Apply, but only for a schema above index zero. The path button copies a file chosen in the
' open-file dialog into TextBox2. Each handler shows any exception's message and stack trace.
Imports System.Xml.Serialization


Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    Private Sub TreeView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.MouseDoubleClick
        Try
            ' Index 0 counts as the empty schema, so it and no selection (-1) both get the message
            ' instead of edit access.
            If Me.cboSelectSchema.SelectedIndex > 0 Then
                EnableTextBoxes()
                Me.Apply.Enabled = True
            Else
                MsgBox("Das leere Schema kann nicht bearbeitet werden. Bitte legen Sie ein neues Schema an! Dieses kann bearbeitet werden.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + vbNewLine + ". Stack: " + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' DisableTextBoxes toggles the same three controls, so a control added here belongs there as
    ''' well.
    ''' </summary>
    Private Sub EnableTextBoxes()
        Try
            'Enable the text boxes.
            TextBox1.Enabled = True
            TextBox4.Enabled = True
            Button3.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + vbNewLine + ". Stack: " + ex.StackTrace)
        End Try
    End Sub

    Private Sub DisableTextBoxes()
        Try

            'Disable the text boxes.
            TextBox1.Enabled = False
            TextBox4.Enabled = False
            Button3.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + vbNewLine + ". Stack: " + ex.StackTrace)
        End Try
    End Sub

    Private Sub ChangeFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' TextBox2 changes only on OK, so a cancelled dialog keeps the previous path.
            If ofdPath.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox2.Text = ofdPath.FileName
                ofdPath.Dispose()
            Else
                ofdPath.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + vbNewLine + ". Stack: " + ex.StackTrace)
        End Try
    End Sub

End Class
