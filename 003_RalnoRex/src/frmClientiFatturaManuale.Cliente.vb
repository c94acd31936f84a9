Partial Public Class frmClientiFatturaManuale

    ''' <summary>
    ''' Fills the recipient and its e-invoicing fields from the customer id_cli; with bolListino
    ''' the customer's price list becomes the one the rows take.
    ''' </summary>
    Private Sub CompilaCliente(ByVal id_cli As Object, Optional ByVal bolListino As Boolean = False)
        Dim dt As DataTable = getDataTable("SELECT * FROM Clienti WHERE id_sys=" & Val(id_cli & ""), "Table", Nothing, True)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtDestinatario.Tag = r("id_sys").ToString
        txtDestinatario.Text = (r("Cognome").ToString & " " & r("Nome").ToString).Trim.ToUpper
        txtPartitaIva.Text = r("PartitaIva").ToString
        txtCodFiscale.Text = r("CodFiscale").ToString
        txtCodiceDestinatario.Text = r("CodiceUfficio").ToString
        txtEmailPec.Text = r("Email").ToString
        txtNazione.Text = r("Nazione").ToString
        If bolListino Then m_listino_cliente = CInt(Math.Max(1, Val(r("Listino").ToString)))
    End Sub

End Class
