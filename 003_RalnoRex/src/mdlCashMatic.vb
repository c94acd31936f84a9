''' <summary>
''' Payments through the Cashmatic cash machine: the machine's own address (CASHMATIC) or the
''' address of the payment type (CASHMATICAPI), both through frmCashMaticV2.
''' </summary>
Partial Module mdlCashMatic

    Public Function cashmaticInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, Optional ByVal bolRunDriver As Boolean = False) As Boolean
        Return cashmaticInitPagamentoApi(sValue, m_dtPagamenti, String.Empty)
    End Function

    ''' <summary>
    ''' Takes sValue through the machine of the payment type sCodicePagamento; True when paid. The
    ''' window's payment rows replace the caller's when these are fewer than two, as for MisterUp.
    ''' </summary>
    Public Function cashmaticInitPagamentoApi(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, ByVal sCodicePagamento As String) As Boolean
        Dim frmCash As New frmCashMaticV2
        frmCash.m_Pagamento = sCodicePagamento
        frmCash.m_ValoreDaPagare = sValue
        Dim bolPagato As Boolean = (frmCash.ShowDialog() = DialogResult.OK)
        If bolPagato AndAlso (m_dtPagamenti Is Nothing OrElse m_dtPagamenti.Rows.Count < 2) Then m_dtPagamenti = frmCash.m_dtPagamenti
        frmCash.Dispose()
        Return bolPagato
    End Function

End Module
