''' <summary>
''' The error report shown by m_HandleError.HandleError. It fills txtBoxErrorMessage and shows the
''' form modally; OK closes it.
''' </summary>
Public Class frmError

End Class
