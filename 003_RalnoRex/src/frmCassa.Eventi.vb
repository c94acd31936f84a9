''' <summary>
''' The till's controls: keypad, categories and tiles, order rows, turns and seats, the document
''' buttons (their Tag names the routine: fxSconto, fxStampaScontrino, ...) and the menus.
''' </summary>
Partial Public Class frmCassa

#Region "Form"

    Private Sub frmCassa_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If cSerialPortBarcode.IsOpen Then cSerialPortBarcode.Close()
        If m_ID_Tavolo_Selezionato > 0 And dgArticoliOrdinati.Rows.Count > 0 Then setImportoTavolo(m_ID_Tavolo_Selezionato, CDec(lblTotale.Text), -1)
    End Sub

    Private Sub frmCassa_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : btnChiudi_Click(Nothing, Nothing)
            Case Keys.F2 : btnPagamenti.PerformClick()
            Case Keys.F3 : btnStampaScontrino.PerformClick()
        End Select
    End Sub

    Private Sub frmCassa_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If m_dtArticoli IsNot Nothing Then CompilaArticoli(m_PageCurrent)
    End Sub

    ''' <summary>
    ''' Closing drops the rows not yet sent: as ANNULLA COMANDA, only once the user confirms; the
    ''' table then keeps the total of the sent rows.
    ''' </summary>
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudiUp.Click, btnTavoli.Click
        ' Closing is attempted only through the confirmation of btnAnnullaComanda_Click. If the
        ' user declines, the unsent rows stay, RigheNonInviate is still true on the next line, and
        ' the form stays open. If the user confirms, only saved rows remain and the form closes.
        If RigheNonInviate() Then btnAnnullaComanda_Click(Nothing, Nothing)
        If Not RigheNonInviate() Then Me.Close()
    End Sub

    ''' <summary>
    ''' A row counts as unsent when its id_sys reads as zero. Val also gives 0 for an empty or
    ''' non-numeric cell, so such rows count as unsent too.
    ''' </summary>
    Private Function RigheNonInviate() As Boolean
        Return dgArticoliOrdinati.Rows.Cast(Of DataGridViewRow).Any(Function(r) Val(r.Cells("id_sys").Value) = 0)
    End Function

    ''' <summary>
    ''' The timer disables itself on its first tick, so it acts as a one-shot.
    ''' </summary>
    Private Sub tTimerFirstOpen_Tick(sender As Object, e As EventArgs) Handles tTimerFirstOpen.Tick
        tTimerFirstOpen.Enabled = False
    End Sub

#End Region

#Region "Tastiera e display"

    ''' <summary>
    ''' All eleven keypad buttons share this handler and use the button's caption as the key. The
    ''' "." key is replaced by the culture's decimal separator, so the display parses with CDec in
    ''' the current culture.
    ''' </summary>
    Private Sub btnNumero_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn01.Click, btn02.Click, btn03.Click, btn04.Click, btn05.Click, btn06.Click, btn07.Click, btn08.Click, btn09.Click, btnPunto.Click
        Dim sTasto As String = CType(sender, Button).Text
        If sTasto = "." Then sTasto = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The comma is turned into a point because Val reads only "." as a decimal mark. The
        ' display is emptied before the first key when it holds a zero value and has not been
        ' typed into (Tag is not "digit"). Example: "0,00" then 5 gives "5", not "0,005". After
        ' typing "0", a "," is appended, giving "0,".
        If Val(txtDisplay.Text.Replace(",", ".")) = 0 And Not txtDisplay.Text.Contains(sTasto) And Not txtDisplay.Tag Is "digit" Then txtDisplay.Text = String.Empty
        txtDisplay.Text &= sTasto
        txtDisplay.Tag = "digit"
    End Sub

    ''' <summary>
    ''' This is the common reset that the display-driven buttons call after acting. The display goes
    ''' back to a formatted zero, the Tag is cleared so the next digit replaces the zero, and the
    ''' multiplier m_PER and its highlight return to 1 and white.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        txtDisplay.Text = FormatNumber(0, 2)
        txtDisplay.Tag = Nothing
        m_PER = 1
        btnPer.BackColor = Color.FromArgb(255, 255, 255)
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' The number on the display multiplies the next article.
    ''' </summary>
    Private Sub btnPer_Click(sender As Object, e As EventArgs) Handles btnPer.Click
        ' Val stops at the first character it can't read, so with a comma separator only the
        ' integer part is used. For example, "3,00" gives a multiplier of 3. The multiplier lasts
        ' until an article uses it or btnCancel_Click clears it.
        If Val(txtDisplay.Text) > 0 Then
            m_PER = CInt(Val(txtDisplay.Text))
            btnPer.BackColor = Color.Orange
        End If
        txtDisplay.Tag = Nothing
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' The number on the display is a discount in per cent on the bill.
    ''' </summary>
    Private Sub btnPercentuale_Click(sender As Object, e As EventArgs) Handles btnPercentuale.Click
        ' The discount call is the same as in btnSconto_Click except for the third argument: True
        ' here, False there, where the same display value is an amount. Val tests the value, but
        ' CDec parses the text in the current culture.
        If Val(txtDisplay.Text) > 0 Then CalcolaSconto("SCONTO", CDec(txtDisplay.Text), True, -4, False)
        btnCancel_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The amount on the display goes in as a free article (VARIE).
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The row gets article id 0 and quantity m_PER. Example: 2 and ×, then 4,50 and OK, gives
        ' a VARIE row of 2 at 4,50. A negative display value also passes the test and gives a
        ' negative row.
        If Val(txtDisplay.Text) <> 0 Then AggiungiRiga(0, "VARIE", m_PER, CDec(txtDisplay.Text))
        btnCancel_Click(Nothing, Nothing)
    End Sub

    Private Sub btnTastieraShow_Click(sender As Object, e As EventArgs) Handles btnTastieraShow.Click
        ' The keypad panel toggles between 60 px and its full height, and the height it gives up
        ' or takes goes to the order grid. When collapsed, it always grows by a fixed 200.
        ' Example: a panel of 260 collapses to 60 (grid +200), then expands back to 260 (grid
        ' −200).
        Dim nDelta As Integer = If(pnlTastiera.Height > 60, pnlTastiera.Height - 60, 200)
        If pnlTastiera.Height > 60 Then
            pnlTastiera.Height = 60 : dgArticoliOrdinati.Height += nDelta
        Else
            pnlTastiera.Height += nDelta : dgArticoliOrdinati.Height -= nDelta
        End If
        ' The panel is realigned under the grid after either resize, so the two never overlap.
        pnlTastiera.Top = dgArticoliOrdinati.Top + dgArticoliOrdinati.Height
    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Only Enter triggers a lookup. SuppressKeyPress keeps the Enter from reaching the box,
        ' and the box is emptied after each lookup.
        e.SuppressKeyPress = True
        If txtBarcode.Text.Trim <> String.Empty Then CompilaArticolo(txtBarcode.Text.Trim)
        txtBarcode.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The box's text ("ATTESA BARCODE...", or the last code) is selected, so a code typed or read
    ''' replaces it.
    ''' </summary>
    Private Sub txtBarcode_Enter(sender As Object, e As EventArgs) Handles txtBarcode.Enter, txtBarcode.Click
        txtBarcode.BackColor = Color.LightYellow
        txtBarcode.SelectAll()
    End Sub

    Private Sub txtBarcode_Leave(sender As Object, e As EventArgs) Handles txtBarcode.Leave
        txtBarcode.BackColor = Color.White
    End Sub

    Private Sub txtDisplay_Enter(sender As Object, e As EventArgs) Handles txtDisplay.Enter
        ' The display never keeps focus: typed keys go to the barcode box, and the display changes
        ' only through the keypad buttons.
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' A code read by the serial scanner is taken as if typed in the barcode box.
    ''' </summary>
    Private Sub cSerialPortBarcode_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles cSerialPortBarcode.DataReceived
        ' SerialPort raises DataReceived on a secondary thread, so the text read is passed to
        ' CompilaArticolo on the UI thread through BeginInvoke. Each event's buffered text,
        ' trimmed, is looked up as one code.
        Dim sCodice As String = cSerialPortBarcode.ReadExisting.Trim
        If sCodice <> String.Empty Then Me.BeginInvoke(Sub() CompilaArticolo(sCodice))
    End Sub

    Private Sub lblTotale_Click(sender As Object, e As EventArgs) Handles lblTotale.Click
        ' Copying the total onto the display lets the display-driven buttons (OK, discount,
        ' deposit) work on it.
        txtDisplay.Text = lblTotale.Text
    End Sub

    ''' <summary>
    ''' The lottery (or tax) code of the next receipt, typed or read in frmScontrinoLotteria.
    ''' </summary>
    Private Sub lblCodiceLotteria_Click(sender As Object, e As EventArgs) Handles lblCodiceLotteria.Click
        Dim frm As New frmScontrinoLotteria
        ' Cancelling the dialog keeps the previous code. The label shows the code, or its default
        ' caption when the code is empty.
        If frm.ShowDialog() = DialogResult.OK Then m_CodiceLotteria = frm.m_barcode
        frm.Dispose()
        lblCodiceLotteria.Text = If(m_CodiceLotteria = String.Empty, "LOTTERIA DEGLI SCONTRINI", m_CodiceLotteria)
    End Sub

#End Region

#Region "Categorie, articoli e righe"

    Private Sub dgCategorie_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgCategorie.CellClick
        ' Clicks on the header row (index −1) are ignored. The "PREFERITI" row loads the
        ' favourites page by name; every other row loads its category and subcategory ids.
        If e.RowIndex < 0 Then Exit Sub
        Dim sDescrizione As String = dgCategorie.Item("Descrizione", e.RowIndex).Value.ToString
        If sDescrizione.ToUpper = "PREFERITI" Then
            CompilaPage(0, 0, "", "Preferiti", False)
        Else
            CompilaPage(Val(dgCategorie.Item("id_cat", e.RowIndex).Value), Val(dgCategorie.Item("id_sca", e.RowIndex).Value), "", "", False)
        End If
        txtBarcode.Focus()
    End Sub

    ' Mono raises CellClick before the selection moves: the clicked cell is made current and
    ' selected first.
    Private Sub dgArticoli_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        dgArticoli.CurrentCell = dgArticoli(e.ColumnIndex, e.RowIndex)
        dgArticoli.CurrentCell.Selected = True
        GridCellClick()
    End Sub

    Private Sub dgArticoliOrdinati_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoliOrdinati.CellClick
        ' The setting bolCassaDoppioClick chooses the gesture. When it is set, a single click is
        ' ignored and the double-click handler below calls ClickCellaArticoli; otherwise the
        ' single click does.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Or bolCassaDoppioClick Then Exit Sub
        dgArticoliOrdinati.CurrentCell = dgArticoliOrdinati(e.ColumnIndex, e.RowIndex)
        dgArticoliOrdinati.CurrentRow.Selected = True
        ClickCellaArticoli(e)
    End Sub

    Private Sub dgArticoliOrdinati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoliOrdinati.CellDoubleClick
        If e.RowIndex >= 0 And bolCassaDoppioClick Then ClickCellaArticoli(e)
    End Sub

    Private Sub btnCatUp_Click(sender As Object, e As EventArgs) Handles btnCatUp.Click, btnCatDown.Click
        If dgCategorie.RowCount = 0 Then Exit Sub
        ' The grid scrolls by one screenful of fully shown rows, at least one. The result is
        ' clamped to the first and last row. Example: 20 rows with 8 shown and the top at 16
        ' scrolls down to 24, clamped to 19.
        Dim nPasso As Integer = If(sender Is btnCatUp, -1, 1) * Math.Max(1, dgCategorie.DisplayedRowCount(False))
        dgCategorie.FirstDisplayedScrollingRowIndex = Math.Min(dgCategorie.RowCount - 1, Math.Max(0, dgCategorie.FirstDisplayedScrollingRowIndex + nPasso))
    End Sub

    Private Sub btnRowUp_Click(sender As Object, e As EventArgs) Handles btnRowUp.Click, btnRowDown.Click
        If dgArticoliOrdinati.RowCount = 0 Then Exit Sub
        ' With nothing selected, the move starts from row 0, so Up lands on row 0 after clamping.
        ' The new row is selected alone and scrolled to the top.
        Dim nRow As Integer = If(dgArticoliOrdinati.SelectedRows.Count > 0, dgArticoliOrdinati.SelectedRows(0).Index, 0) + If(sender Is btnRowUp, -1, 1)
        nRow = Math.Min(dgArticoliOrdinati.RowCount - 1, Math.Max(0, nRow))
        dgArticoliOrdinati.ClearSelection()
        dgArticoliOrdinati.Rows(nRow).Selected = True
        dgArticoliOrdinati.FirstDisplayedScrollingRowIndex = nRow
    End Sub

    ''' <summary>
    ''' One more or one less of the selected row not yet sent; at zero the row goes.
    ''' </summary>
    Private Sub btnQuantita_Click(sender As Object, e As EventArgs) Handles btnQuantitàPiù.Click, btnQuatitaMeno.Click
        If dgArticoliOrdinati.SelectedRows.Count = 0 Then Exit Sub
        Dim nRow As Integer = dgArticoliOrdinati.SelectedRows(0).Index
        ' Only rows not yet sent (id_sys 0) can change quantity; saved rows are left as they are.
        If Val(dgArticoliOrdinati.Item("id_sys", nRow).Value) <> 0 Then Exit Sub
        ' Example: a quantity of 1 with minus gives 0, so the row is removed. A quantity of 2 at
        ' 3,00 with plus gives 3, and Importo becomes 9,00. CheckVariantiQuantita then gets the
        ' row and its new quantity.
        Dim nQuantita As Decimal = Val(dgArticoliOrdinati.Item("Quantita", nRow).Value) + If(sender Is btnQuantitàPiù, 1, -1)
        If nQuantita <= 0 Then
            dgArticoliOrdinati.Rows.RemoveAt(nRow)
        Else
            dgArticoliOrdinati.Item("Quantita", nRow).Value = nQuantita
            dgArticoliOrdinati.Item("Importo", nRow).Value = FormatNumber(nQuantita * CDec(dgArticoliOrdinati.Item("Prezzo", nRow).Value), 2)
            CheckVariantiQuantita(nRow, nQuantita)
        End If
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Half portion: the selected row at the percentage of the setting.
    ''' </summary>
    Private Sub btnMezzaPorzione_Click(sender As Object, e As EventArgs) Handles btnMezzaPorzione.Click
        If dgArticoliOrdinati.SelectedRows.Count = 0 Then Exit Sub
        Dim oRiga As DataGridViewRow = dgArticoliOrdinati.SelectedRows(0)
        ' The " 1/2" suffix guards against halving twice. This applies to any selected row, sent
        ' or not.
        If oRiga.Cells("Articolo").Value.ToString.EndsWith("1/2") Then Exit Sub
        oRiga.Cells("Articolo").Value = oRiga.Cells("Articolo").Value & " 1/2"
        ' Example: with the price at 10,00 and PercentualiMezzePorzioni at 60, the price becomes
        ' 6,00, and a quantity of 2 gives 12,00.
        oRiga.Cells("Prezzo").Value = FormatNumber(CDec(oRiga.Cells("Prezzo").Value) * My.Settings.PercentualiMezzePorzioni / 100, 2)
        oRiga.Cells("Importo").Value = FormatNumber(Val(oRiga.Cells("Quantita").Value) * CDec(oRiga.Cells("Prezzo").Value), 2)
        CalcolaTotale()
    End Sub

    Private Sub btnNotaLibera_Click(sender As Object, e As EventArgs) Handles btnNotaLibera.Click
        fxVarianteNote()
    End Sub

    Private Sub btnVariantiNote_Click(sender As Object, e As EventArgs) Handles btnVariantiNote.Click
        fxVarianteNote()
    End Sub

    ''' <summary>
    ''' The tiles show the variants of the selected row's category (Categorie_Varianti, type +/-
    ''' with + or -), at the price V+ or V-: a tile picked goes under the row as GridCellClick adds
    ''' a variant (id -1, or minus the article it unloads). A category click brings back the articles.
    ''' </summary>
    Private Sub btnVarianti_Click(sender As Object, e As EventArgs) Handles btnVariantiPiu.Click, btnVariantiMeno.Click
        If dgArticoliOrdinati.RowCount = 0 Or m_dtArticoli Is Nothing Then Exit Sub
        Dim nRow As Integer = getPosizioneVariante()
        Dim bolPiu As Boolean = (sender Is btnVariantiPiu)
        ' Clone copies only the columns. The tiles are rebuilt from the variants alone, and
        ' m_dtArticoli is replaced until a category click reloads it.
        Dim dtVarianti As DataTable = m_dtArticoli.Clone
        ' The query returns variants of the row's article category or subcategory whose type is
        ' 'A' or matches the pressed sign.
        For Each v As DataRow In getDataTableParametri("SELECT v.* FROM Categorie_Varianti v, Articoli a WHERE a.id_sys=@p0 AND v.id_cat>0 AND (v.id_cat=a.id_sca OR v.id_cat=a.id_cat) AND (v.tipo='A' OR v.tipo=@p1) ORDER BY v.posizione, v.descrizione",
                                                       CLng(Val(dgArticoliOrdinati.Item("id_art", nRow).Value)), If(bolPiu, "+", "-")).Rows
            Dim r As DataRow = dtVarianti.NewRow
            ' When id_dis is above 4, the tile's id is its negative; otherwise it is −1. Example:
            ' id_dis 12 gives −12, and id_dis 3 gives −1.
            r("id_sys") = If(Val(v("id_dis").ToString) > 4, -CLng(v("id_dis")), -1)
            r("Articolo") = If(bolPiu, "+ ", "- ") & v("descrizione").ToString
            ' All five price lists get the same variant price, so the tile's price does not depend
            ' on the active list.
            For i As Integer = 1 To 5
                r("Listino" & i) = DecimaleDB(v(If(bolPiu, "prezzo", "prezzo_meno")))
            Next
            ' The variant takes the department and fiscal department of the row it goes under.
            r("StampanteReparto") = Val(dgArticoliOrdinati.Item("id_rep", nRow).Value)
            r("reparto_fiscale") = Val(dgArticoliOrdinati.Item("RepartoFiscale", nRow).Value)
            dtVarianti.Rows.Add(r)
        Next
        ' When the category has no variants of that sign, the tiles are left unchanged.
        If dtVarianti.Rows.Count = 0 Then Exit Sub
        m_dtArticoli = dtVarianti
        m_PageCurrent = 1 : m_PageCount = 1
        CompilaArticoli(1)
        txtBarcode.Focus()
    End Sub

    Private Sub btnTurno_Click(sender As Object, e As EventArgs) Handles btnTurno1.Click, btnTurno2.Click, btnTurno3.Click, btnTurno4.Click, btnTurno5.Click, btnTurno6.Click
        ' The button's caption becomes the turn given to new rows, and only that button is
        ' highlighted.
        m_current_turno = CType(sender, Button).Text
        For Each b As Button In {btnTurno1, btnTurno2, btnTurno3, btnTurno4, btnTurno5, btnTurno6}
            b.BackColor = If(b Is sender, Color.Orange, Color.White)
        Next
        txtBarcode.Focus()
    End Sub

    Private Sub btnPostazione_Click(sender As Object, e As EventArgs) Handles btnPostazione1.Click, btnPostazione2.Click, btnPostazione3.Click, btnPostazione4.Click, btnPostazione5.Click, btnPostazione6.Click
        ' The same applies to seats: the caption becomes the current seat and only the pressed
        ' button is highlighted.
        m_current_posto = CType(sender, Button).Text
        For Each b As Button In {btnPostazione1, btnPostazione2, btnPostazione3, btnPostazione4, btnPostazione5, btnPostazione6}
            b.BackColor = If(b Is sender, Color.Orange, Color.White)
        Next
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' A right click moves the selected row to that turn or seat.
    ''' </summary>
    Private Sub btnTurnoPosto_MouseDown(sender As Object, e As MouseEventArgs) Handles btnTurno6.MouseDown, btnPostazione5.MouseDown, btnPostazione6.MouseDown
        ' This handler is wired only to btnTurno6, btnPostazione5 and btnPostazione6. A caption
        ' ending in "T" sets the Turno cell; any other sets Posto.
        If e.Button <> MouseButtons.Right Or dgArticoliOrdinati.SelectedRows.Count = 0 Then Exit Sub
        Dim sValore As String = CType(sender, Button).Text
        dgArticoliOrdinati.SelectedRows(0).Cells(If(sValore.EndsWith("T"), "Turno", "Posto")).Value = sValore
    End Sub

#End Region

#Region "Documenti"

    Private Sub btnStampaScontrino_Click(sender As Object, e As EventArgs) Handles btnStampaScontrino.Click
        ' A Tag of "R" on the button sends the bill to the receipt flow instead of the fiscal
        ' receipt.
        If btnStampaScontrino.Tag = "R" Then
            InitStampaRicevuta()
        Else
            InitStampaScontrino()
        End If
    End Sub

    Private Sub btnPagamenti_Click(sender As Object, e As EventArgs) Handles btnPagamenti.Click
        If dgArticoliOrdinati.RowCount = 0 Then Exit Sub
        ' The dialog title shows the total of the selected articles.
        ViewPagamenti(True, "PAGAMENTO DI " & FormatCurrency(getTotaleArticoliSelezionati(), 2), 0)
    End Sub

    Private Sub btnStampaTraining_Click(sender As Object, e As EventArgs) Handles btnStampaTraining.Click
        fxStampaTraining()
    End Sub

    ''' <summary>
    ''' The order goes to the invoice screen; once it has saved the invoice, the order is closed.
    ''' </summary>
    Private Sub btnStampaFattura_Click(sender As Object, e As EventArgs) Handles btnStampaFattura.Click
        If dgArticoliOrdinati.RowCount = 0 Or Not CheckTotaleDocumento() Then Exit Sub
        ' The invoice screen gets the grouped rows, the table, the takeaway flag, the customer,
        ' the payment type and the split payments.
        Dim frm As New frmClientiFatture With {.mDataTableOrdine = RaggruppaArticoliStampa(dgArticoliOrdinati), .m_TavoloID = m_ID_Tavolo_Selezionato, .m_TavoloAsporto = m_SalaAsporto,
                                               .m_FidelityIDCliente = m_FidelityClienteID, .m_TipoPagamento = CInt(Val(cmbTipoPagamento.SelectedValue)), .m_dtPagamenti = m_dtPagamenti}
        frm.ShowDialog()
        ' A saved invoice (id > 0) frees the table and deactivates its order against the invoice
        ' id. These are the same closing steps SalvaDocumentoNonFiscale takes.
        If frm.m_ResultIDFattura > 0 Then
            setStatoTavolo(m_ID_Tavolo_Selezionato, "L")
            setStatoOrdineDisattiva(m_ID_Tavolo_Selezionato, frm.m_ResultIDFattura, m_TAG_SottoTavolo)
            m_TavoloStato = "L"
            ValoriDeafult()
        End If
        frm.Dispose()
    End Sub

    Private Sub btnStampaPreconto_Click(sender As Object, e As EventArgs) Handles btnStampaPreconto.Click
        ' StampaPreConto with its defaults prints the whole order and puts a selected table in
        ' pre-bill state "C".
        If getAutorizzazioneUtente(m_Key_Fun_Preconto, True, True) Then StampaPreConto()
    End Sub

    Private Sub mnuPrecontoAnnulla_Click(sender As Object, e As EventArgs) Handles mnuPrecontoAnnulla.Click
        ' This undoes the pre-bill by setting state "O". m_TavoloStato is set even when no table
        ' is selected.
        If m_ID_Tavolo_Selezionato > 0 Then setStatoTavolo(m_ID_Tavolo_Selezionato, "O", False, False)
        m_TavoloStato = "O"
    End Sub

    Private Sub btnDivisioneConti_Click(sender As Object, e As EventArgs) Handles btnDivisioneConti.Click
        ' The Tag chooses the routine. The zero-price unload runs without the authorization check
        ' that guards the split bill.
        If btnDivisioneConti.Tag = "fxScaricaPrezzoZero" Then
            fxScaricaPrezzoZero()
        ElseIf getAutorizzazioneUtente(m_Key_Fun_DivisioneConti, True, True) Then
            fxDivisioneConti()
        End If
    End Sub

    Private Sub btnMovimenti_Click(sender As Object, e As EventArgs) Handles btnMovimenti.Click
        ' PrelieviCassa = 1 makes the button open cash movements; any other value runs the
        ' zero-price unload.
        If My.Settings.PrelieviCassa = 1 Then
            fxMovimenti()
        Else
            fxScaricaPrezzoZero()
        End If
    End Sub

    ''' <summary>
    ''' The display's amount as a discount on the bill.
    ''' </summary>
    Private Sub btnSconto_Click(sender As Object, e As EventArgs) Handles btnSconto.Click
        ' False marks the value as an amount rather than a percentage. Example: 5 on the display
        ' takes 5,00 off the bill.
        If Val(txtDisplay.Text) > 0 Then CalcolaSconto("SCONTO", CDec(txtDisplay.Text), False, -4, True)
        btnCancel_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Tag C: a deposit (or the table's credit) of the display's amount; S: the discount of the
    ''' setting; R: the selected row as a return; otherwise the service surcharge.
    ''' </summary>
    Private Sub btnMaggiorazione_Click(sender As Object, e As EventArgs) Handles btnMaggiorazione.Click
        Select Case btnMaggiorazione.Tag.ToString
            ' A deposit row has id −7, quantity 1 and a negative price. Example: 20 on the display
            ' gives a row of −20,00.
            Case "C" : If Val(txtDisplay.Text) > 0 Then AggiungiRiga(-7, btnMaggiorazione.Text, 1, -CDec(txtDisplay.Text))
            ' The setting is taken as a positive percentage whatever its sign.
            Case "S" : CalcolaSconto("SCONTO", Math.Abs(My.Settings.ScontrinoMaggiorazione), True, -4, False)
            Case "R"
                If dgArticoliOrdinati.SelectedRows.Count > 0 Then
                    Dim oRiga As DataGridViewRow = dgArticoliOrdinati.SelectedRows(0)
                    ' Math.Abs keeps a second press from turning the return back into a sale.
                    ' Example: a quantity of 2 at 3,00 becomes −2 and −6,00.
                    oRiga.Cells("Quantita").Value = -Math.Abs(Val(oRiga.Cells("Quantita").Value))
                    oRiga.Cells("Importo").Value = FormatNumber(Val(oRiga.Cells("Quantita").Value) * CDec(oRiga.Cells("Prezzo").Value), 2)
                End If
            Case Else : CalcolaMaggiorazione()
        End Select
        ' Every case ends by resetting the display and multiplier and recalculating the total.
        btnCancel_Click(Nothing, Nothing)
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Sends the order to the kitchen: to the table, or without one to the first free takeaway
    ''' table; the till then empties (or closes, when a table opened it).
    ''' </summary>
    Private Sub btnInviaComanda_Click(sender As Object, e As EventArgs) Handles btnInviaComanda.Click, btnInviraTurnoSingolo.Click
        If dgArticoliOrdinati.RowCount = 0 Then Exit Sub
        Dim nTavolo As Long = m_ID_Tavolo_Selezionato
        If nTavolo = 0 Then nTavolo = getPrimoTavoloAsportoLibero(True)
        ' Without a selected table and with no free takeaway table, nothing is sent.
        If nTavolo = 0 Then Exit Sub
        bolAddArticolo = True
        AddOrdineTavolo(nTavolo, True)
        ' When the till was opened for a table, it closes with OK. Otherwise only its state is
        ' reset, so a takeaway order can follow.
        If m_ID_Tavolo_Selezionato > 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ValoriDeafult()
        End If
    End Sub

    ''' <summary>
    ''' Clears the order rows not yet sent, after confirmation.
    ''' </summary>
    Private Sub btnAnnullaComanda_Click(sender As Object, e As EventArgs) Handles btnAnnullaComanda.Click
        If dgArticoliOrdinati.RowCount = 0 Then Exit Sub
        If MsgBoxExt("Annullare la comanda in corso?", False, False, False, Nothing, "") <> DialogResult.OK Then Exit Sub
        ' The loop walks backwards so each removal does not shift the rows still to visit. Saved
        ' rows (id_sys > 0) stay.
        For i As Integer = dgArticoliOrdinati.RowCount - 1 To 0 Step -1
            If Val(dgArticoliOrdinati.Item("id_sys", i).Value) = 0 Then dgArticoliOrdinati.Rows.RemoveAt(i)
        Next
        ' When nothing is left, the till resets; otherwise only the total is recalculated.
        If dgArticoliOrdinati.RowCount = 0 Then ValoriDeafult() Else CalcolaTotale()
    End Sub

    ''' <summary>
    ''' The table's bill becomes payable from the customers' devices (pre-bill state).
    ''' </summary>
    Private Sub btnAttivaPagamento_Click(sender As Object, e As EventArgs) Handles btnAttivaPagamento.Click
        If m_ID_Tavolo_Selezionato = 0 Then Exit Sub
        ' This is the same "C" state as a printed pre-bill; mnuPrecontoAnnulla_Click sets it back
        ' to "O".
        setStatoTavolo(m_ID_Tavolo_Selezionato, "C", False, False)
        btnAttivaPagamento.BackColor = Color.GreenYellow
    End Sub

    Private Sub btnRistampaReparti_Click(sender As Object, e As EventArgs) Handles btnRistampaReparti.Click
        ' The rows are marked unprinted before printing so the departments print them again. With
        ' no table, RistampaReparti marks nothing, and StampaReparti is still called with 0.
        RistampaReparti(-1, True, False)
        StampaReparti(m_ID_Tavolo_Selezionato)
    End Sub

    Private Sub btnUltimaScontrino_Click(sender As Object, e As EventArgs) Handles btnUltimaScontrino.Click, lblUltimoScontrino.Click
        VisualizzaScontrino()
    End Sub

    Private Sub btnNuovaCassa_Click(sender As Object, e As EventArgs) Handles btnNuovaCassa.Click
        ' While the second till is open, m_RegCassaCountDoppia counts it. ShowDialog blocks, so
        ' the count drops back only after that till closes.
        Dim frm As New frmCassa With {.bolDoppiaCassa = True}
        m_RegCassaCountDoppia += 1
        frm.ShowDialog()
        frm.Dispose()
        m_RegCassaCountDoppia -= 1
    End Sub

    Private Sub btnViewOrder_Click(sender As Object, e As EventArgs) Handles btnViewOrder.Click, lblTavolo.Click
        ' The table's order is reloaded from the database, so any unsent rows in the grid are
        ' replaced.
        If m_ID_Tavolo_Selezionato > 0 Then getOrdineTavolo(m_ID_Tavolo_Selezionato)
    End Sub

    Private Sub btnRicercaArticoli_Click(sender As Object, e As EventArgs) Handles btnRicercaArticoli.Click
        frmNotaLibera.m_Titolo = "RICERCA ARTICOLO"
        frmNotaLibera.m_Nota_Libera = String.Empty
        ' The typed text goes to CompilaPage as a search; an empty text or cancel leaves the tiles
        ' as they are.
        If frmNotaLibera.ShowDialog = DialogResult.OK AndAlso frmNotaLibera.m_Nota_Libera.Trim <> String.Empty Then CompilaPage(0, 0, frmNotaLibera.m_Nota_Libera.Trim, "", False)
        frmNotaLibera.Dispose()
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' A fidelity card makes its customer the bill's; a right click takes it off.
    ''' </summary>
    Private Sub btnFidelityCard_Click(sender As Object, e As EventArgs) Handles btnFidelityCard.Click
        Dim frm As New frmFidelityCardScelta
        If frm.ShowDialog() = DialogResult.OK Then
            m_FidelityClienteID = frm.m_id_cliente
            m_FidelityCardNumero = frm.m_card
            btnFidelityCard.BackColor = Color.GreenYellow
            ' The customer's name takes the place of the last-receipt text on its label.
            lblUltimoScontrino.Text = getCliente(m_FidelityClienteID, False)
        End If
        frm.Dispose()
    End Sub

    Private Sub btnFidelityCard_MouseDown(sender As Object, e As MouseEventArgs) Handles btnFidelityCard.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        m_FidelityClienteID = 0 : m_FidelityCardNumero = String.Empty
        btnFidelityCard.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' E-mail or phone for the digital receipt of the next document; a right click clears them.
    ''' </summary>
    Private Sub btnVoucherDigitale_Click(sender As Object, e As EventArgs) Handles btnVoucherDigitale.Click
        ' The dialog's default instance is filled with the current values, so it edits rather than
        ' replaces them.
        frmScontrinoDigitale.m_email = m_ScontrinoDigitaleEmail
        frmScontrinoDigitale.m_phone = m_ScontrinoDigitaleCellulare
        frmScontrinoDigitale.m_id_tavolo = m_ID_Tavolo_Selezionato
        If frmScontrinoDigitale.ShowDialog = DialogResult.OK Then
            m_ScontrinoDigitaleEmail = frmScontrinoDigitale.m_email
            m_ScontrinoDigitaleCellulare = frmScontrinoDigitale.m_phone
            btnVoucherDigitale.BackColor = Color.GreenYellow
        End If
        frmScontrinoDigitale.Dispose()
    End Sub

    Private Sub btnVoucherDigitale_MouseDown(sender As Object, e As MouseEventArgs) Handles btnVoucherDigitale.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        m_ScontrinoDigitaleEmail = String.Empty : m_ScontrinoDigitaleCellulare = String.Empty
        btnVoucherDigitale.BackColor = Color.White
    End Sub

    Private Sub cmbTipoPagamento_Click(sender As Object, e As EventArgs) Handles cmbTipoPagamento.Click
        ' A click opens the drop-down list at once.
        cmbTipoPagamento.DroppedDown = True
    End Sub

#End Region

#Region "Menu"

    Private Function ArticoloMenu() As Long
        If dgArticoli.SelectedCells.Count = 0 OrElse dgArticoli.SelectedCells(0).Tag Is Nothing Then Return 0
        ' A tile's Tag holds fields separated by "|", and the first one is the article id. The
        ' function returns 0 when no cell is selected or the cell has no Tag.
        Return CLng(Val(Split(dgArticoli.SelectedCells(0).Tag, "|")(0)))
    End Function

    Private Sub mnuGrid_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuGrid.Opening
        ' The menu opens on a tile that has an article, or anywhere when the new-article item is
        ' available.
        e.Cancel = (ArticoloMenu() = 0 And Not mnuNuovoArticolo.Available)
    End Sub

    Private Sub mnuGridOrder_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuGridOrder.Opening
        e.Cancel = (dgArticoliOrdinati.SelectedRows.Count = 0)
    End Sub

    Private Sub mnuChiudiMenu_Click(sender As Object, e As EventArgs) Handles mnuChiudiMenu.Click
        mnuGrid.Close()
    End Sub

    Private Sub mnuVisibile_Click(sender As Object, e As EventArgs) Handles mnuAbilitaArticolo.Click, mnuDisabilitaArticolo.Click, mnuAbilitaOrdineCliente.Click, mnuDisabilitaOrdineCliente.Click
        Dim nIdArt As Long = ArticoloMenu()
        If nIdArt = 0 Then Exit Sub
        ' The column name comes only from these two fixed strings. The Articolo items set
        ' "visibile" and the OrdineCliente items set "visibile_cliente"; the Abilita items write 1
        ' and the Disabilita items write 0.
        Dim sCampo As String = If(sender Is mnuAbilitaArticolo Or sender Is mnuDisabilitaArticolo, "visibile", "visibile_cliente")
        Dim nValore As Integer = If(sender Is mnuAbilitaArticolo Or sender Is mnuAbilitaOrdineCliente, 1, 0)
        ExecuteQueryParametri("UPDATE Articoli SET " & sCampo & "=@p0 WHERE id_sys=@p1", nValore, nIdArt)
        CompilaPage(m_id_cat, m_id_sca, "", "", True)
    End Sub

    Private Sub mnuImpostaSfondo_Click(sender As Object, e As EventArgs) Handles mnuImpostaSfondo.Click
        Dim nIdArt As Long = ArticoloMenu()
        If nIdArt = 0 Then Exit Sub
        Using dlg As New ColorDialog
            If dlg.ShowDialog() = DialogResult.OK Then
                ' The colour is stored as its ARGB integer.
                ExecuteQueryParametri("UPDATE Articoli SET CellBackColor=@p0 WHERE id_sys=@p1", dlg.Color.ToArgb, nIdArt)
                CompilaArticoli(m_PageCurrent)
            End If
        End Using
    End Sub

    Private Sub mnuInfoArticolo_Click(sender As Object, e As EventArgs) Handles mnuInfoArticolo.Click
        Dim nIdArt As Long = ArticoloMenu()
        If nIdArt = 0 Then Exit Sub
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, descrizione, allergeni, Disponibilita FROM Articoli WHERE id_sys=@p0", nIdArt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' The message shows name, description, allergens and availability, one per line.
        If dt.Rows.Count > 0 Then MsgBoxExt(dt.Rows(0)("Articolo") & vbCrLf & dt.Rows(0)("descrizione") & vbCrLf & dt.Rows(0)("allergeni") & vbCrLf & "DISPONIBILITA': " & dt.Rows(0)("Disponibilita").ToString, False, False, False, Nothing, "")
    End Sub

    Private Sub mnuModificaArticolo_Click(sender As Object, e As EventArgs) Handles mnuModificaArticolo.Click, mnuNuovoArticolo.Click
        ' Without authorization nothing opens.
        If getAutorizzazioneUtente(m_Key_Frm_Prodotti, True, True) = False Then Exit Sub
        Dim frm As New frmArticoliEdit
        ' Editing passes the tile's id to the form; a new article leaves it blank. The page is
        ' reloaded in either case.
        If sender Is mnuModificaArticolo Then frm.txtIdArt.Text = ArticoloMenu()
        frm.ShowDialog()
        frm.Dispose()
        CompilaPage(m_id_cat, m_id_sca, "", "", True)
    End Sub

    ''' <summary>
    ''' The selected tile takes the position typed on the display, among articles or favourites.
    ''' </summary>
    Private Sub mnuPosiziona_Click(sender As Object, e As EventArgs) Handles mnuPosizionaArticoli.Click, mnuPosizionaPreferiti.Click
        Dim nIdArt As Long = ArticoloMenu()
        If nIdArt = 0 Then Exit Sub
        ' The favourites item only sets Preferiti = 1. The articles item writes the integer on the
        ' display as the position, for example 5 for "5".
        If sender Is mnuPosizionaPreferiti Then
            ExecuteQueryParametri("UPDATE Articoli SET Preferiti=1 WHERE id_sys=@p0", nIdArt)
        Else
            ExecuteQueryParametri("UPDATE Articoli SET posizione=@p0 WHERE id_sys=@p1", CInt(Val(txtDisplay.Text)), nIdArt)
        End If
        CompilaPage(m_id_cat, m_id_sca, "", "", True)
    End Sub

    Private Sub mnuSincronizza_Click(sender As Object, e As EventArgs) Handles mnuSincronizza.Click
        ' The categories are rebuilt before the current page is reloaded.
        CompilaCategorie()
        CompilaPage(m_id_cat, m_id_sca, "", "", True)
    End Sub

    Private Sub mnuEliminaArticoli_Click(sender As Object, e As EventArgs) Handles mnuEliminaArticoli.Click
        If dgArticoliOrdinati.SelectedRows.Count = 0 Then Exit Sub
        Dim nRow As Integer = dgArticoliOrdinati.SelectedRows(0).Index
        ' A saved row is deleted from the order in the database first; an unsent row is only
        ' removed from the grid.
        If Val(dgArticoliOrdinati.Item("id_sys", nRow).Value) > 0 Then EliminaOrdineArticolo(Val(dgArticoliOrdinati.Item("id_sys", nRow).Value))
        dgArticoliOrdinati.Rows.RemoveAt(nRow)
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Moves the table's order to another table (frmSpostaTavolo).
    ''' </summary>
    Private Sub mnuSpostaArticoli_Click(sender As Object, e As EventArgs) Handles mnuSpostaArticoli.Click
        If m_ID_Tavolo_Selezionato = 0 Then Exit Sub
        Dim frm As New frmSpostaTavolo With {.m_id_tavolo_1 = m_ID_Tavolo_Selezionato}
        ' Once the order has moved, this till closes.
        If frm.ShowDialog() = DialogResult.OK Then Me.Close()
        frm.Dispose()
    End Sub

    Private Sub mnuMenuGiornoStampa_Click(sender As Object, e As EventArgs) Handles mnuMenuGiornoStampa.Click, mnuMenuGiornoNewsletter.Click
        ' Both menu items print the same list: visible articles with MenuGiorno > 0, by name. No
        ' printer name is set here, unlike StampaTicketConsumazioni, which sets StampantePreconto.
        Dim oStampa As New clsPrint80mm
        oStampa.PrintRow("MENU DEL GIORNO", 1, 12, True)
        For Each r As DataRow In getDataTable("SELECT Articolo, Listino1 FROM Articoli WHERE MenuGiorno>0 AND (visibile IS NULL OR visibile=1) ORDER BY Articolo", "Table", Nothing, True).Rows
            oStampa.PrintRow(r("Articolo").ToString & "  " & FormatCurrency(Val(r("Listino1").ToString.Replace(",", ".")), 2), 0, 9)
        Next
        oStampa.Print()
    End Sub

#End Region

End Class
