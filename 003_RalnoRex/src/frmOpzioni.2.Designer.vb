Partial Class frmOpzioni
    Inherits System.Windows.Forms.Form

End Class
