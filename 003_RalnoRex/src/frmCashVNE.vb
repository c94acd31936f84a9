''' <summary>
''' Stand-in payment window of the VNE cash machine: see frmCashAutomatica.
''' </summary>
Public Class frmCashVNE
    Inherits frmCashAutomatica

    Public Sub New()
        m_CodicePagamento = "VNE"
    End Sub

End Class
