''' <summary>
''' Production cockpit: the customer orders (Documenti of type ODL) by delivery date, platform,
''' customer and number; list print and export; the menu opens the back-office screens.
''' </summary>
Partial Class frmProduzione

    Private Sub frmProduzione_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not bolFirstOpen Then
            uiFormatForm(Me, True, False)
            bolFirstOpen = True
        End If
    End Sub

    Private Sub frmProduzione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        lblAnno.Text = Today.Year.ToString
        dtData1.Value = Today
        dtData2.Value = Today.AddDays(7)
        cmbPiattaforma.SelectedIndex = 0
    End Sub

    Private Sub frmProduzione_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then Compila()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The orders whose delivery date falls between the two dates, with the filters applied.
    ''' </summary>
    Private Sub Compila()
        Dim sSQL As String = "SELECT Documenti.id_sys, Documenti.Numero, Documenti.nome_ordine, Documenti.Data, (ISNULL(Clienti.Cognome,'') + ' ' + ISNULL(Clienti.Nome,'')) AS Cliente, " &
                             "Clienti.Citta, Documenti.Stato_Ordine, Documenti.Canale, Documenti.data_consegna, Documenti.Imponibile, Documenti.Totale, Documenti.Pagato " &
                             "FROM Documenti LEFT JOIN Clienti ON Documenti.id_cli = Clienti.id_sys " &
                             "WHERE Documenti.tipoDocumento = 'ODL' AND Documenti.data_consegna BETWEEN @p0 AND @p1"
        If txtFiltroCliente.Text <> String.Empty Then sSQL &= " AND (ISNULL(Clienti.Cognome,'') + ' ' + ISNULL(Clienti.Nome,'')) LIKE @p2"
        If txtNumeroOrdine.Text <> String.Empty Then sSQL &= " AND Documenti.Numero = @p3"
        If cmbPiattaforma.SelectedIndex > 0 Then sSQL &= " AND Documenti.Canale = @p4"
        Dim dt As DataTable = getDataTableParametri(sSQL & " ORDER BY Documenti.data_consegna, Documenti.Numero", dtData1.Value.Date, dtData2.Value.Date.AddDays(1).AddSeconds(-1),
                                             "%" & txtFiltroCliente.Text & "%", CLng(Val(txtNumeroOrdine.Text)), cmbPiattaforma.SelectedIndex.ToString)
        dgDati.Rows.Clear()
        For Each r As DataRow In dt.Rows
            Dim nCanale As Integer = CInt(Val(r("Canale").ToString))
            dgDati.Rows.Add(r("id_sys"), r("Numero"), r("nome_ordine"), CDate(r("Data")).ToShortDateString, r("Cliente").ToString.Trim.ToUpper, r("Citta"), r("Stato_Ordine"),
                            If(nCanale > 0 And nCanale < cmbPiattaforma.Items.Count, cmbPiattaforma.Items(nCanale), ""),
                            If(IsDBNull(r("data_consegna")), "", CDate(r("data_consegna")).ToShortDateString),
                            FormatCurrency(DecimaleDB(r("Imponibile")), 2), FormatCurrency(DecimaleDB(r("Totale")), 2), r("Pagato").ToString = "True", Nothing)
        Next
        lblCount.Text = dt.Rows.Count & " ordini"
        lblOrdiniCorso.Visible = dt.Rows.Count = 0
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        tTimer.Enabled = False
        Compila()
        picProgress.Visible = False
    End Sub

    Private Sub btnAggiorna_Click(sender As Object, e As EventArgs) Handles btnAggiorna.Click
        Compila()
    End Sub

    Private Sub dtData_ValueChanged(sender As Object, e As EventArgs) Handles dtData1.ValueChanged, dtData2.ValueChanged
        If Not tTimer.Enabled Then Compila()
    End Sub

    Private Sub dtData_KeyDown(sender As Object, e As KeyEventArgs) Handles dtData1.KeyDown, dtData2.KeyDown
        If e.KeyCode = Keys.Enter Then Compila()
    End Sub

    Private Sub Filtri_Changed(sender As Object, e As EventArgs) Handles cmbPiattaforma.SelectedIndexChanged, txtFiltroCliente.TextChanged, txtNumeroOrdine.TextChanged
        If Not tTimer.Enabled Then Compila()
    End Sub

    ''' <summary>
    ''' The day before or after: both dates move by one day.
    ''' </summary>
    Private Sub btnPrecedente_Click(sender As Object, e As EventArgs) Handles btnPrecedente.Click
        SpostaDate(-1)
    End Sub

    Private Sub btnSuccessivo_Click(sender As Object, e As EventArgs) Handles btnSuccessivo.Click
        SpostaDate(1)
    End Sub

    Private Sub SpostaDate(nGiorni As Integer)
        tTimer.Enabled = True
        dtData1.Value = dtData1.Value.AddDays(nGiorni)
        dtData2.Value = dtData2.Value.AddDays(nGiorni)
        tTimer.Enabled = False
        Compila()
    End Sub

    Private Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click
        Dim txtId As New TextBox
        SceltaCliente(Me, txtId, txtFiltroCliente, False, False)
        txtId.Dispose()
    End Sub

    Private Sub btnStampaOrdine_Click(sender As Object, e As EventArgs) Handles btnStampaOrdine.Click
        StampaGrid(dgDati, "ELENCO ORDINI CLIENTI", "CONSEGNA DAL " & dtData1.Value.ToShortDateString & " AL " & dtData2.Value.ToShortDateString & " - " & lblCount.Text.ToUpper)
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ExportGridToExcel(Me, dgDati, "ordini", True, True)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

#Region "Menu"
    Private Sub ApriForm(frm As Form)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuAnaClienti_Click(sender As Object, e As EventArgs) Handles mnuAnaClienti.Click
        ApriForm(New frmClienti)
    End Sub

    Private Sub mnuPreventivi_Click(sender As Object, e As EventArgs) Handles mnuPreventivi.Click
        ApriForm(New frmClientiPreventivi)
    End Sub

    Private Sub mnuCliDDT_Click(sender As Object, e As EventArgs) Handles mnuCliDDT.Click, mnuProSpedizione.Click
        ApriForm(New frmProduzioneDDT)
    End Sub

    ''' <summary>
    ''' Sales invoice (F), credit note (N) or debit note (D).
    ''' </summary>
    Private Sub ApriFatturaVendita(sTipo As String)
        Dim frm As New frmClientiFatturaManuale
        frm.m_Tipo = sTipo
        ApriForm(frm)
    End Sub

    Private Sub mnuFattureVendita_Click(sender As Object, e As EventArgs) Handles mnuFattureVendita.Click, mnuDocFatturaVendita.Click, mnuProFatturazione.Click
        ApriFatturaVendita("F")
    End Sub

    Private Sub mnuNotaDiCredito_Click(sender As Object, e As EventArgs) Handles mnuNotaDiCredito.Click
        ApriFatturaVendita("N")
    End Sub

    Private Sub mnuNotaDiDebito_Click(sender As Object, e As EventArgs) Handles mnuNotaDiDebito.Click
        ApriFatturaVendita("D")
    End Sub

    Private Sub mnuScadenziarioClienti_Click(sender As Object, e As EventArgs) Handles mnuScadenziarioClienti.Click, mnuScadenziarioFornitori.Click
        Dim frm As New frmContabilitaScadenziario
        frm.m_Tipo = If(sender Is mnuScadenziarioFornitori, "F", "C")
        ApriForm(frm)
    End Sub

    Private Sub mnuOrdineAcquisti_Click(sender As Object, e As EventArgs) Handles mnuOrdineAcquisti.Click
        ApriForm(New frmFornitoriOrdini)
    End Sub

    Private Sub mnuFattureAcquisti_Click(sender As Object, e As EventArgs) Handles mnuFattureAcquisti.Click, mnuDocFatturaAcquisti.Click
        Dim frm As New frmFornitoriFatturaManuale
        frm.m_Tipo = "F"
        ApriForm(frm)
    End Sub

    Private Sub mnuProCategorie_Click(sender As Object, e As EventArgs) Handles mnuProCategorie.Click
        ApriForm(New frmCategorieEdit)
    End Sub

    Private Sub mnuProMagazzino_Click(sender As Object, e As EventArgs) Handles mnuProMagazzino.Click
        If Not getAutorizzazioneUtente(m_Key_Frm_Carico, True, True) Then Exit Sub
        Dim frm As New frmArticoliCaricoScarico
        frm.m_TIPO = "C"
        ApriForm(frm)
    End Sub

    Private Sub mnuRepProdotti_Click(sender As Object, e As EventArgs) Handles mnuRepProdotti.Click
        ApriForm(New frmReportArticoli)
    End Sub

    Private Sub mnuPianoDeiConti_Click(sender As Object, e As EventArgs) Handles mnuPianoDeiConti.Click, mnuCentriDiCosto.Click
        ApriForm(New frmContabilitaPDC)
    End Sub

    Private Sub mnuDocPrimaNota_Click(sender As Object, e As EventArgs) Handles mnuDocPrimaNota.Click
        ApriForm(New frmContabilitaPrimaNota)
    End Sub

    Private Sub mnuFatturazioneElettronica_Click(sender As Object, e As EventArgs) Handles mnuFatturazioneElettronica.Click
        ApriForm(New frmReportFatturePA)
    End Sub

    Private Sub mnuRegistroCorrispettivi_Click(sender As Object, e As EventArgs) Handles mnuRegistroCorrispettivi.Click
        ApriForm(New frmReportIncassiGiornalieri)
    End Sub

    Private Sub mnuRalveRix_Click(sender As Object, e As EventArgs) Handles mnuRalveRix.Click
        ApriForm(New frmExportRalveRix)
    End Sub

    Private Sub mnuAnaFornitori_Click(sender As Object, e As EventArgs) Handles mnuAnaFornitori.Click
        If Not getAutorizzazioneUtente(m_Key_Frm_Fornitori, True, True) Then Exit Sub
        Dim frm As New frmRicercaForm
        frm.m_key = "TAB_FOR"
        ApriForm(frm)
    End Sub

    Private Sub mnuProProdotti_Click(sender As Object, e As EventArgs) Handles mnuProProdotti.Click
        If getAutorizzazioneUtente(m_Key_Frm_Prodotti, True, True) Then ApriForm(New frmArticoli)
    End Sub

    ''' <summary>
    ''' The orders of a customer, as the production report opens them on the customer's id: the
    ''' customer picked, or the one of the order double-clicked in the list.
    ''' </summary>
    Private Sub ApriOrdiniCliente(sIdCliente As String)
        Dim frm As New frmClientiOrdine
        frm.txtID.Text = sIdCliente
        ApriForm(frm)
    End Sub

    Private Sub mnuCliOrdini_Click(sender As Object, e As EventArgs) Handles mnuCliOrdini.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaCliente(Me, txtId, txtTesto, False, False) Then ApriOrdiniCliente(txtId.Text)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim sIdCliente As String = String.Empty
        getRecord("Documenti", "id_sys", dgDati.Item("ID", e.RowIndex).Value.ToString, "id_cli", sIdCliente)
        ApriOrdiniCliente(sIdCliente)
    End Sub

    ''' <summary>
    ''' STAMPA DETTAGLIO: the chosen order's sheet with its rows (ODL).
    ''' </summary>
    Private Sub btnProduzione_Click(sender As Object, e As EventArgs) Handles btnProduzione.Click
        If dgDati.CurrentRow IsNot Nothing Then StampaOrdineProduzionePDF(CLng(dgDati.CurrentRow.Cells("ID").Value), "", True, True)
    End Sub

    Private Sub mnuRepProduzioneDaOrdini_Click(sender As Object, e As EventArgs) Handles mnuRepProduzioneDaOrdini.Click, mnuProGestioneOrdini.Click
        ApriForm(New frmProduzioneRepOrdini)
    End Sub

    Private Sub mnuProGestioneProduzione_Click(sender As Object, e As EventArgs) Handles mnuProGestioneProduzione.Click
        ApriForm(New frmProduzioneRepProduzione)
    End Sub

    Private Sub mnuReportClienti_Click(sender As Object, e As EventArgs) Handles mnuReportClienti.Click
        ApriForm(New frmReportClienti)
    End Sub

    Private Sub mnuBilancioAziendale_Click(sender As Object, e As EventArgs) Handles mnuBilancioAziendale.Click, mnuAnalisiConti.Click
        ApriForm(New frmReportControlloGestione)
    End Sub

    ''' <summary>
    ''' The VAT registers of the year, sales (FAT, NCV) then purchases (FAC, NCA), each closed by its
    ''' TOTALE REGISTRO row, through the register print: one row per invoice and rate, or, for the
    ''' liquidation, one per rate that adds up those rows. A row is its invoice's rate line to the
    ''' cent, as the invoice prints it (getDataTableIva): its rows, the discount's too, at the rate
    ''' that its type forces (TipoFatturazione 2, 3 and 5: 0%, 4: 22%), else at their own; the VAT
    ''' inside its amounts, with the VAT of the rows that hold their taxable amount (amount less
    ''' taxable amount), rounded once, half to even; the taxable amount is the rest. Purchases store
    ''' no type. A credit note's rows count negative. A received invoice shows its supplier's number
    ''' (Note, while Numero is 0). The last row stands where the print expects a grid's new row:
    ''' empty, or, for the liquidation, the VAT due (sales VAT less purchase VAT).
    ''' </summary>
    Private Sub mnuStampaRegistroIva_Click(sender As Object, e As EventArgs) Handles mnuStampaRegistroIva.Click, mnuStampaLiquidazioneIva.Click
        Dim bolDettaglio As Boolean = sender Is mnuStampaRegistroIva
        Dim sSegno As String = "(CASE WHEN Documenti.tipoDocumento = @p2 THEN -1 ELSE 1 END) * "
        ' Imponibile reads the amounts, Imposta the VAT of the rows that hold their taxable amount,
        ' Scorporo the amounts of the others, whose VAT is worked out below. The rate is the one
        ' that the invoice's type forces (@p5 to @p10), else the row's.
        Dim sIva As String = "(CASE WHEN Documenti.TipoFatturazione IN (@p5, @p6, @p7) THEN @p8 WHEN Documenti.TipoFatturazione = @p9 THEN @p10 ELSE Documenti_Item.iva END)"
        Dim sSQL As String = "SELECT " & If(bolDettaglio, "Documenti.Data, ISNULL(CAST(NULLIF(Documenti.Numero, 0) AS nvarchar(20)), Documenti.Note) AS Numero, ISNULL(Fornitori.RagioneSociale, ISNULL(Clienti.Cognome,'') + ' ' + ISNULL(Clienti.Nome,''))", "@p0") &
            " AS Destinatario, CAST(" & sIva & " AS INT) AS CodIva, SUM(" & sSegno & "Documenti_Item.importo) AS Imponibile, SUM(" & sSegno & "(Documenti_Item.importo - Documenti_Item.imponibile)) AS Imposta," &
            " SUM(" & sSegno & "CASE WHEN Documenti_Item.imponibile IS NULL THEN Documenti_Item.importo ELSE 0 END) AS Scorporo" &
            " FROM Documenti INNER JOIN Documenti_Item ON Documenti_Item.id_rif = Documenti.id_sys LEFT JOIN Clienti ON Documenti.id_cli = Clienti.id_sys LEFT JOIN Fornitori ON Documenti.id_for = Fornitori.id_sys" &
            " WHERE Documenti.tipoDocumento IN (@p1, @p2) AND Documenti.Data BETWEEN @p3 AND @p4 GROUP BY Documenti.id_sys, " &
            If(bolDettaglio, "Documenti.Data, Documenti.Numero, Documenti.Note, Documenti.tipoDocumento, Fornitori.RagioneSociale, Clienti.Cognome, Clienti.Nome, ", "") & sIva & " ORDER BY " & If(bolDettaglio, "Documenti.Data, Documenti.Numero, ", "") & sIva
        Dim nAnno As Integer = CInt(Val(lblAnno.Text))
        Dim nIvaDovuta As Decimal = 0
        Dim dg As New DataGridView With {.AllowUserToAddRows = False}
        For Each aRegistro As String() In {New String() {"VENDITE", "FAT", "NCV"}, New String() {"ACQUISTI", "FAC", "NCA"}}
            Dim dt As DataTable = getDataTableParametri(sSQL, aRegistro(0), aRegistro(1), aRegistro(2), New Date(nAnno, 1, 1), New Date(nAnno, 12, 31, 23, 59, 59), 2, 3, 5, 0, 4, 22)
            If dg.ColumnCount = 0 Then
                For Each c As DataColumn In dt.Columns
                    dg.Columns.Add(c.ColumnName, c.ColumnName)
                Next
            End If
            For Each r As DataRow In dt.Rows
                Dim nImposta As Decimal = Math.Round(DecimaleDB(r("Imposta")) + getIvaDaPrezzo(DecimaleDB(r("Scorporo")), DecimaleDB(r("CodIva"))), 2, MidpointRounding.ToEven)
                ' The liquidation adds each invoice's line to the line of its rate.
                Dim nRiga As Integer = dg.RowCount - 1
                If bolDettaglio OrElse nRiga < 0 OrElse Not Equals(dg.Item("CodIva", nRiga).Value, r("CodIva")) Then
                    nRiga = dg.Rows.Add(r.ItemArray)
                    dg.Item("Imponibile", nRiga).Value = 0D
                    dg.Item("Imposta", nRiga).Value = 0D
                End If
                dg.Item("Imponibile", nRiga).Value += DecimaleDB(r("Imponibile")) - nImposta
                dg.Item("Imposta", nRiga).Value += nImposta
                nIvaDovuta += If(aRegistro(1) = "FAT", 1, -1) * nImposta
            Next
            dg.Rows(dg.Rows.Add()).Cells("Destinatario").Value = "TOTALE REGISTRO " & aRegistro(0)
        Next
        If bolDettaglio Then dg.Rows.Add() Else dg.Rows.Add(If(nIvaDovuta >= 0, "IVA DA VERSARE", "IVA A CREDITO"), "", "", Math.Abs(nIvaDovuta))
        dg.Columns("Scorporo").Visible = False
        dg.Columns("Imponibile").DefaultCellStyle.Format = "N2"
        dg.Columns("Imposta").DefaultCellStyle.Format = "N2"
        StampaContabRegistriIva(dg, If(bolDettaglio, "REGISTRO IVA ", "LIQUIDAZIONE IVA ") & nAnno, "", Nothing, True)
        dg.Dispose()
    End Sub
#End Region

End Class
