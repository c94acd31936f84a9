''' <summary>
''' Stand-in payment window of the Cashlogy cash machine: see frmCashAutomatica.
''' </summary>
Public Class frmCashLogy
    Inherits frmCashAutomatica

    Public Sub New()
        m_CodicePagamento = "CASHLOGY"
    End Sub

    Public Sub cashlogyBackOffice()
        BackOffice()
    End Sub

End Class
