''' <summary>
''' The "please wait" window NewProject.BuildFramework shows (not modal) while it builds the
''' project cockpit. It raises ProgressBar1.Value by one per topic of the cockpit map.
''' </summary>
Public Class frmCreateProgress

End Class
