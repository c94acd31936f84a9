Partial Module mdlApplication

    ' Tipi di pagamento (tabella Tipo_Pagamenti), caricati da OpenConnection.
    Public dtTipoPagamenti As DataTable

End Module
