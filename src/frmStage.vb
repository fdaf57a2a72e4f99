''' <summary>
''' Edits, adds or deletes a project stage for MasterTasks.stageCMD, which sets the mode and the
''' current values before it shows the form.
''' </summary>
Public Class frmStage

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Try
            ' A stage needs a name, because it also names the stage folder.
            btnCommit.Enabled = (TextBox3.Text.Trim <> "")
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the name and comments to MasterTasks, where createStage and editStage read them.
    ''' </summary>
    Private Sub btnCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommit.Click
        Try
            MasterTasks.stageName = TextBox3.Text
            MasterTasks.stageComments = TextBox1.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
