Partial Class frmOGCTpane
    Inherits System.Windows.Forms.Form

End Class
