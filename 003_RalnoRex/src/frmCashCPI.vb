''' <summary>
''' Stand-in payment window of the CPI cash machine: see frmCashAutomatica.
''' </summary>
Public Class frmCashCPI
    Inherits frmCashAutomatica

    Public Sub New()
        m_CodicePagamento = "CPI"
    End Sub

End Class
