''' <summary>
''' The payments window: banknotes and coins make up the amount given on the display, a payment
''' button takes it (rows of dgPagamenti: Gruppo, Codice, Quantita, Tipo, Importo, CodiceRientro,
''' GuidPagamento), meal vouchers go in with their face value; CONFERMA hands the payments back
''' (m_dtPagamenti: Codice, Totale, Resto; m_dtTicket: Codice, Quantita, Importo, CodiceRientro),
''' with the discount and the change. SALVA keeps them on the table (tavoli_pagamenti).
''' </summary>
Partial Public Class frmCassaPagamenti

    Private m_FidelityCliente As Long = 0
    Private m_FidelityPunti As Decimal = 0

    Private Function Valore(sTesto As String) As Decimal
        Return If(IsNumeric(sTesto), CDec(sTesto), 0)
    End Function

    ''' <summary>
    ''' The code of the payment type of that description (or driver), as Tipo_Pagamenti holds it;
    ''' the button's own code when there is none.
    ''' </summary>
    Private Function CodicePagamento(sNome As String, oCodice As Object) As String
        Dim dt As DataTable = getDataTableParametri("SELECT TOP 1 Codice FROM Tipo_Pagamenti WHERE UPPER(Descrizione)=@p0 OR UPPER(Driver)=@p0", sNome.ToUpper)
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString, oCodice.ToString)
    End Function

    Private Sub frmCassaPagamenti_Load(sender As Object, e As EventArgs) Handles Me.Load
        KeyPreview = True
        If m_dtPagamenti Is Nothing Then m_dtPagamenti = New DataTable
        If m_dtTicket Is Nothing Then m_dtTicket = New DataTable
        txtIncassato.Text = FormatNumber(0, 2)
        txtResto.Text = FormatNumber(0, 2)
        txtSconto.Enabled = m_ScontoEnabled
        If txtDisplay.Text = String.Empty Then txtDisplay.Text = txtTotale.Text
        getPagamentiSalvati()
        CalcolaTotali()
    End Sub

    Private Sub frmCassaPagamenti_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then btnChiudi.PerformClick()
        If e.KeyCode = Keys.Enter And Not txtDisplay.Focused Then btnConferma.PerformClick()
    End Sub

    ''' <summary>
    ''' The first banknote after a payment starts a new amount; the next ones add to it.
    ''' </summary>
    Private Sub btnEuro_Click(sender As Object, e As EventArgs) Handles btnEuro1C.Click, btnEuro2C.Click, btnEuro5C.Click, btnEuro10C.Click, btnEuro20C.Click, btnEuro50C.Click,
                                                                       btnEuro1E.Click, btnEuro2E.Click, btnEuro5E.Click, btnEuro10E.Click, btnEuro20E.Click, btnEuro50E.Click,
                                                                       btnEuro100E.Click, btnEuro200E.Click, btnEuro500E.Click
        Dim nTaglio As Decimal = CDec(CType(sender, Button).Tag)
        If m_AzzeraTagli Then txtDisplay.Text = FormatNumber(0, 2)
        m_AzzeraTagli = False
        txtDisplay.Text = FormatNumber(Valore(txtDisplay.Text) + nTaglio, 2)
    End Sub

    ''' <summary>
    ''' The display's amount as a payment of the button's type (its code by the description).
    ''' </summary>
    Private Sub btnPagamento_Click(sender As Object, e As EventArgs) Handles btnPagamento1.Click, btnPagamento2.Click, btnPagamento3.Click, btnPagamento4.Click
        Dim btn As Button = CType(sender, Button)
        If Valore(txtDisplay.Text) <= 0 OrElse Not checkPagamentoAdd(btn.Text) Then Exit Sub
        dgPagamenti.Rows.Add("PAGAMENTO", CodicePagamento(btn.Text, btn.Tag), 1, btn.Text.ToUpper, FormatCurrency(Valore(txtDisplay.Text), 2), String.Empty, Guid.NewGuid.ToString)
        m_AzzeraTagli = True
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' A meal voucher of the button's face value (the generic one takes the display's amount).
    ''' </summary>
    Private Sub btnTicket_Click(sender As Object, e As EventArgs) Handles btnPagamentoTicket.Click, btnTicket01.Click, btnTicket02.Click, btnTicket03.Click, btnTicket04.Click, btnTicket05.Click,
                                                                         btnTicket06.Click, btnTicket07.Click, btnTicket08.Click, btnTicket09.Click, btnTicket10.Click, btnTicket11.Click,
                                                                         btnTicket13.Click, btnTicket14.Click, btnTicket15.Click, btnTicket16.Click
        Dim btn As Button = CType(sender, Button)
        Dim nValore As Decimal = If(btn Is btnPagamentoTicket, Valore(txtDisplay.Text), Valore(btn.Tag.ToString))
        If nValore <= 0 Then Exit Sub
        dgPagamenti.Rows.Add("TICKET", CodicePagamento("TICKET", btnPagamentoTicket.Tag), 1, "TICKET " & FormatNumber(nValore, 2), FormatCurrency(nValore, 2), String.Empty, Guid.NewGuid.ToString)
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' The amount due, paid by the till's fidelity card (txtFidelityCard): frmClientiFidelityCard
    ''' refuses a card without enough credit and gives the points and the cash-back, which becomes
    ''' a discount. CONFERMA spends the card (a movement of the customer).
    ''' </summary>
    Private Sub btnFidelityCard_Click(sender As Object, e As EventArgs) Handles btnFidelityCard.Click
        Dim nDovuto As Decimal = Valore(txtTotale.Text) - Math.Abs(Valore(txtSconto.Text)) - Valore(txtIncassato.Text)
        m_FidelityCliente = If(txtFidelityCard.Text.Trim = String.Empty, 0, getClienteByFidelityCard(txtFidelityCard.Text.Trim))
        If m_FidelityCliente = 0 Then
            lblFidelityCardInfo.Text = "CARD NON TROVATA"
            Exit Sub
        End If
        If nDovuto <= 0 Then Exit Sub
        Using frm As New frmClientiFidelityCard With {.m_id_cliente = m_FidelityCliente, .m_totale_documento = nDovuto}
            If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
            m_FidelityPunti = frm.m_result_fidelity_punti - frm.m_result_fidelity_scarico_punti
            txtSconto.Text = FormatNumber(Math.Abs(Valore(txtSconto.Text)) + frm.m_result_fidelity_credito_euro, 2)
            lblFidelityCardInfo.Text = frm.txtCliente.Text
            dgPagamenti.Rows.Add("FIDELITY", CodicePagamento("FIDELITY CARD", btnFidelityCard.Tag), 1, "FIDELITY CARD", FormatCurrency(nDovuto - frm.m_result_fidelity_credito_euro, 2), txtFidelityCard.Text.Trim, Guid.NewGuid.ToString)
        End Using
        CalcolaTotali()
    End Sub

    Private Sub btnAzzera_Click(sender As Object, e As EventArgs) Handles btnAzzera.Click
        dgPagamenti.Rows.Clear()
        txtDisplay.Text = FormatNumber(Valore(txtTotale.Text) - Math.Abs(Valore(txtSconto.Text)), 2)
        m_AzzeraTagli = True
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Collected so far, and the change over the total less the discount.
    ''' </summary>
    Private Sub CalcolaTotali()
        Dim nIncassato As Decimal = 0
        For Each oRiga As DataGridViewRow In dgPagamenti.Rows
            nIncassato += Valore(oRiga.Cells("Importo").Value.ToString.Replace("€", "").Trim)
        Next
        txtIncassato.Text = FormatNumber(nIncassato, 2)
        Dim nDovuto As Decimal = Valore(txtTotale.Text) - Math.Abs(Valore(txtSconto.Text))
        m_Resto = Math.Max(0, nIncassato - nDovuto)
        txtResto.Text = FormatNumber(m_Resto, 2)
        If nIncassato < nDovuto And m_AzzeraTagli Then txtDisplay.Text = FormatNumber(nDovuto - nIncassato, 2)
    End Sub

    Private Sub btnConferma_Click(sender As Object, e As EventArgs) Handles btnConferma.Click
        If dgPagamenti.Rows.Count = 0 And Valore(txtDisplay.Text) > 0 Then btnPagamento_Click(btnPagamento1, Nothing)
        CalcolaTotali()
        If Valore(txtIncassato.Text) < Valore(txtTotale.Text) - Math.Abs(Valore(txtSconto.Text)) Then
            MsgBoxExt("Attenzione, l'importo incassato non copre il totale!", False, False, False, Nothing, "")
            Exit Sub
        End If
        m_dtPagamenti = New DataTable
        m_dtPagamenti.Columns.Add("Codice", GetType(String))
        m_dtPagamenti.Columns.Add("Totale", GetType(Decimal))
        m_dtPagamenti.Columns.Add("Resto", GetType(Decimal))
        m_dtTicket = New DataTable
        For Each sColonna As String In {"Codice", "Quantita", "Importo", "CodiceRientro"}
            m_dtTicket.Columns.Add(sColonna)
        Next
        ' The change comes off the cash, then off the meal vouchers, the last taken first; the
        ' fidelity card is spent.
        Dim nResto As Decimal = m_Resto
        For Each oRiga As DataGridViewRow In dgPagamenti.Rows.Cast(Of DataGridViewRow).Reverse.OrderBy(Function(r) r.Cells("Gruppo").Value.ToString = "TICKET")
            Dim nImporto As Decimal = Valore(oRiga.Cells("Importo").Value.ToString.Replace("€", "").Trim)
            Dim bolTicket As Boolean = oRiga.Cells("Gruppo").Value.ToString = "TICKET"
            Dim nRestoRiga As Decimal = If(bolTicket Or oRiga.Cells("Tipo").Value.ToString.Contains("CONTANT"), Math.Min(nResto, nImporto), 0)
            nResto -= nRestoRiga
            If bolTicket And nImporto > nRestoRiga Then
                m_dtTicket.Rows.Add(oRiga.Cells("Codice").Value, oRiga.Cells("Quantita").Value, nImporto - nRestoRiga, oRiga.Cells("CodiceRientro").Value)
            ElseIf Not bolTicket Then
                m_dtPagamenti.Rows.Add(oRiga.Cells("Codice").Value.ToString, nImporto, nRestoRiga)
            End If
            If oRiga.Cells("Gruppo").Value.ToString = "FIDELITY" AndAlso setClienteFidelityCardRicarica(m_FidelityCliente, -nImporto, 0, 0) AndAlso m_FidelityPunti <> 0 Then setClienteFidelityCardRicarica(m_FidelityCliente, 0, m_FidelityPunti, 0)
        Next
        m_Sconto = Math.Abs(Valore(txtSconto.Text))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Keeps the payments taken so far on the table, to go on later.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ExecuteQueryParametri("DELETE FROM tavoli_pagamenti WHERE id_tav=@p0", m_ID_Tavolo_Selezionato)
        For Each oRiga As DataGridViewRow In dgPagamenti.Rows
            Using cmd As New SqlClient.SqlCommand("INSERT INTO tavoli_pagamenti (id_tav, gruppo, codice, quantita, tipo_pagamento, importo, codice_rientro, guid_pagamento) VALUES (@t, @g, @c, @q, @tp, @i, @r, @gu)", connDB)
                cmd.Parameters.AddWithValue("@t", m_ID_Tavolo_Selezionato)
                cmd.Parameters.AddWithValue("@g", oRiga.Cells("Gruppo").Value.ToString)
                cmd.Parameters.AddWithValue("@c", oRiga.Cells("Codice").Value.ToString)
                cmd.Parameters.AddWithValue("@q", Valore(oRiga.Cells("Quantita").Value.ToString))
                cmd.Parameters.AddWithValue("@tp", oRiga.Cells("Tipo").Value.ToString)
                cmd.Parameters.AddWithValue("@i", Valore(oRiga.Cells("Importo").Value.ToString.Replace("€", "").Trim))
                cmd.Parameters.AddWithValue("@r", oRiga.Cells("CodiceRientro").Value.ToString)
                cmd.Parameters.AddWithValue("@gu", oRiga.Cells("GuidPagamento").Value.ToString)
                cmd.ExecuteNonQuery()
            End Using
        Next
        DialogResult = DialogResult.Cancel
    End Sub

End Class
