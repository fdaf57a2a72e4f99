''' <summary>
''' Edits, adds or deletes a task for MasterTasks.taskCMD, which sets the mode and, when editing,
''' the current values before it shows the form.
''' </summary>
Public Class frmTask

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' The priority items follow MmTaskPriority, so index 0 is mmTaskPriorityNone.
        cmbtaskPriority.SelectedIndex = 0
        cmbDuration.Text = "Tag(e)"
    End Sub

    ''' <summary>
    ''' When editing, also shows the task's resources: editTask writes the box back over them.
    ''' </summary>
    Private Sub frmTask_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If RadioButton1.Checked Then
                txtResources.Text = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Task.Resources
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            ' A task needs a name, because it becomes the topic text.
            btnCommit.Enabled = (TextBox1.Text.Trim <> "")
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the values to MasterTasks, where addTask and editTask read them.
    ''' </summary>
    Private Sub btnCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommit.Click
        Try
            MasterTasks.taskName = TextBox1.Text
            MasterTasks.taskPriority = CType(cmbtaskPriority.SelectedIndex, Mindjet.MindManager.Interop.MmTaskPriority)
            MasterTasks.taskStartDate = dtpStartDate.Value.Date
            MasterTasks.taskEndDate = dtpEndDate.Value.Date
            MasterTasks.TaskDuration = nudDuration.Value
            ' addTask and editTask map these labels to MmDurationUnit.
            MasterTasks.TaskDurType = cmbDuration.Text
            MasterTasks.taskNotes = txtNotes.Text
            MasterTasks.taskRes = txtResources.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
