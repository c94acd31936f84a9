Partial Class frmFornitoriFatturaManuale
    Inherits System.Windows.Forms.Form

End Class
