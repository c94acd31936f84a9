''' <summary>
''' The payments window: banknotes and coins make up the amount given on the display, a payment
''' button takes it (rows of dgPagamenti: Gruppo, Codice, Quantita, Tipo, Importo, CodiceRientro,
''' GuidPagamento), meal vouchers go in with their face value; CONFERMA hands the payments back
''' (m_dtPagamenti: Codice, Totale, Resto; m_dtTicket: Codice, Quantita, Importo, CodiceRientro),
''' with the discount and the change. SALVA keeps them on the table (tavoli_pagamenti).
''' </summary>
Partial Public Class frmCassaPagamenti

    Private Function Valore(sTesto As String) As Decimal
        Return If(IsNumeric(sTesto), CDec(sTesto), 0)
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
        Dim nCodice As Integer = getPagamentoByCodice(btn.Text, False)
        dgPagamenti.Rows.Add("PAGAMENTO", If(nCodice > 0, nCodice.ToString, btn.Tag.ToString), 1, btn.Text.ToUpper, FormatCurrency(Valore(txtDisplay.Text), 2), String.Empty, Guid.NewGuid.ToString)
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
        Dim nCodice As Integer = getPagamentoByCodice("TICKET", False)
        dgPagamenti.Rows.Add("TICKET", If(nCodice > 0, nCodice.ToString, btnPagamentoTicket.Tag.ToString), 1, "TICKET " & FormatNumber(nValore, 2), FormatCurrency(nValore, 2), String.Empty, Guid.NewGuid.ToString)
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Paid by the fidelity card's credit (its top-ups less its payments).
    ''' </summary>
    Private Sub btnFidelityCard_Click(sender As Object, e As EventArgs) Handles btnFidelityCard.Click
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT TOP 1 id_sys FROM Clienti WHERE NTessera=@p0", txtFidelityCard.Text.Trim)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then
            lblFidelityCardInfo.Text = "CARD NON TROVATA"
            Exit Sub
        End If
        Dim nCredito As Decimal = Valore(getDataTableParametri("SELECT ISNULL(SUM(Importo),0) FROM Clienti_Movimenti WHERE id_cli=@p0", dt.Rows(0)(0)).Rows(0)(0).ToString)
        Dim nImporto As Decimal = Math.Min(nCredito, Math.Max(0, Valore(txtTotale.Text) - Math.Abs(Valore(txtSconto.Text)) - Valore(txtIncassato.Text)))
        lblFidelityCardInfo.Text = "CREDITO " & FormatCurrency(nCredito, 2)
        If nImporto <= 0 Then Exit Sub
        Dim nCodice As Integer = getPagamentoByCodice("FIDELITY CARD", False)
        dgPagamenti.Rows.Add("FIDELITY", nCodice.ToString, 1, "FIDELITY CARD", FormatCurrency(nImporto, 2), txtFidelityCard.Text.Trim, Guid.NewGuid.ToString)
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
        Dim nResto As Decimal = m_Resto
        For Each oRiga As DataGridViewRow In dgPagamenti.Rows
            Dim nImporto As Decimal = Valore(oRiga.Cells("Importo").Value.ToString.Replace("€", "").Trim)
            If oRiga.Cells("Gruppo").Value.ToString = "TICKET" Then
                m_dtTicket.Rows.Add(oRiga.Cells("Codice").Value, oRiga.Cells("Quantita").Value, nImporto, oRiga.Cells("CodiceRientro").Value)
            Else
                Dim nRestoRiga As Decimal = If(oRiga.Cells("Tipo").Value.ToString.Contains("CONTANT"), Math.Min(nResto, nImporto), 0)
                nResto -= nRestoRiga
                m_dtPagamenti.Rows.Add(oRiga.Cells("Codice").Value.ToString, nImporto, nRestoRiga)
            End If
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
