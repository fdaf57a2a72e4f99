''' <summary>
''' Edits, adds or deletes a role in the organisation map for MasterTasks.ProjectMember, which
''' fills the three boxes before it shows the form and reads them and the mode after OK.
''' </summary>
Public Class frmProjectMember

End Class
