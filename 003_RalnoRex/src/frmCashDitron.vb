''' <summary>
''' Stand-in payment window of the Ditron cash machine: see frmCashAutomatica.
''' </summary>
Public Class frmCashDitron
    Inherits frmCashAutomatica

    Public Sub New()
        m_CodicePagamento = "DITRON"
    End Sub

End Class
