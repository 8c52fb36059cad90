Partial Class frmRationReport
    Inherits System.Windows.Forms.Form

End Class
