''' <summary>
''' Stand-in payment window of the Glory (first version) cash machine: see frmCashAutomatica.
''' </summary>
Public Class frmCashGlory
    Inherits frmCashAutomatica

    Public Sub New()
        m_CodicePagamento = "GLORY"
    End Sub

    Public Sub GloryBackOffice()
        BackOffice()
    End Sub

End Class
