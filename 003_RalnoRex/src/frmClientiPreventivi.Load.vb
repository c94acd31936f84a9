''' <summary>
''' Customer quotes (Preventivi, rows in Preventivi_Item): new, search, save, duplicate and delete
''' a quote, its rows, discount and totals, and the analysis of its costs and of the stock it needs.
''' </summary>
Partial Public Class frmClientiPreventivi

    ''' <summary>
    ''' A Static local in an instance handler belongs to each form instance, so uiFormatForm runs on
    ''' the first activation only and later focus changes leave the layout alone.
    ''' </summary>
    Private Sub frmClientiPreventivi_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bFormattato As Boolean = False
        If Not bFormattato Then
            uiFormatForm(Me, True, False)
            bFormattato = True
        End If
    End Sub

    Private Sub frmClientiPreventivi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The validator must exist before btnNuovo_Click runs, because that method calls
        ' clearError. Its only rule is that txtCliente must not be empty when the quote is saved.
        clsControllaCampi = New clsValidateDati
        clsControllaCampi.addControl(txtCliente, "Cliente", clsValidateDati.tipoControlli.testo)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        ' The form is reset first and then filled. A caller sets m_id_preventivo or m_id_cliente
        ' before showing the form; when both are set, the quote wins and its own customer is used.
        btnNuovo_Click(Nothing, Nothing)
        If m_id_preventivo > 0 Then
            txtID.Text = m_id_preventivo.ToString
            CompilaPreventivo()
        ElseIf m_id_cliente > 0 Then
            CompilaCliente(m_id_cliente)
        End If
    End Sub

    Private Sub CompilaCliente(id_cli As Long)
        Dim sNome As String = String.Empty
        getRecord("Clienti", "id_sys", id_cli, "ISNULL(Cognome,'') + ' ' + ISNULL(Nome,'')", sNome)
        ' The Tag keeps the customer id as text. btnSalva_Click saves it as id_cli, and
        ' btnRicerca_Click and btnAnagraficaClienti_Click use it to filter the search or open the
        ' customer record.
        txtCliente.Tag = id_cli.ToString
        txtCliente.Text = sNome.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Reads the quote txtID back with its rows.
    ''' </summary>
    Private Sub CompilaPreventivo()
        Dim dt As New DataTable("Table")
        ' If the query throws, dt stays the empty table created above, so the check below leaves
        ' the form untouched.
        Try
            dt = getDataTableParametri("SELECT * FROM Preventivi WHERE id_sys=@p0", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtNumero.Text = r("Numero").ToString
        dtData.Value = CDate(r("Data"))
        CompilaCliente(Val(r("id_cli").ToString))
        txtOggetto.Text = r("Oggetto").ToString
        txtNote.Text = r("Note").ToString
        txtTipoPagamento.Text = r("ModalitaPagamento").ToString
        txtAcconto.Text = FormatNumber(DecimaleDB(r("Acconto")), 2)
        ' A state that is not in the combo list gives IndexOf -1, and Math.Max turns that into 0,
        ' the first state.
        cmbStato.SelectedIndex = Math.Max(0, cmbStato.Items.IndexOf(r("Stato").ToString))
        dgPreventivo.Rows.Clear()
        Dim dtRighe As New DataTable("Table")
        Try
            dtRighe = getDataTableParametri("SELECT * FROM Preventivi_Item WHERE id_pre=@p0 ORDER BY Posizione, id_sys", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each rArt As DataRow In dtRighe.Rows
            ' The cells follow the column order: the delete icon, id_sys, id_art, Codice,
            ' Descrizione, Quantita, UM, PrezzoA, PrezzoV, Iva, Sconto, Importo. Importo is left
            ' as Nothing because CalcolaTotali fills it in.
            dgPreventivo.Rows.Add(Nothing, rArt("id_sys"), rArt("id_art"), rArt("Codice"), rArt("Descrizione"), DecimaleDB(rArt("Quantita")), rArt("UM"),
                                  FormatNumber(DecimaleDB(rArt("PrezzoA")), 2), FormatNumber(DecimaleDB(rArt("PrezzoV")), 2), DecimaleDB(rArt("Iva")), DecimaleDB(rArt("Sconto")), Nothing)
        Next
        CalcolaTotali()
        ' Each Rows.Add raised RowsAdded, which set BoolModifica to True. It is reset here because
        ' a quote just read back has no unsaved changes.
        BoolModifica = False
    End Sub

    ''' <summary>
    ''' Fills row nRow with the item id_art at its first price list.
    ''' </summary>
    Public Sub SelezionaArticolo(nRow As Integer, id_art As Long, nQuantita As Decimal)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT barcode, Articolo, Um, iva, PrezzoA, Listino1 FROM Articoli WHERE id_sys=@p0", id_art)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' The caller has already added the row, so an item that is not found leaves a blank row in
        ' the grid.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        With dgPreventivo.Rows(nRow)
            .Cells("id_art").Value = id_art
            .Cells("Codice").Value = r("barcode").ToString
            .Cells("Descrizione").Value = r("Articolo").ToString.ToUpper
            .Cells("Quantita").Value = nQuantita
            .Cells("UM").Value = r("Um").ToString
            ' PrezzoA is the item's purchase price and is used only by the cost analysis. The sale
            ' price comes from Listino1, and the discount starts at 0.
            .Cells("PrezzoA").Value = FormatNumber(DecimaleDB(r("PrezzoA")), 2)
            .Cells("PrezzoV").Value = FormatNumber(DecimaleDB(r("Listino1")), 2)
            .Cells("Iva").Value = DecimaleDB(r("iva"))
            .Cells("Sconto").Value = 0D
        End With
        CalcolaTotali()
        BoolModifica = True
    End Sub

    ''' <summary>
    ''' Amount of each row (price × quantity less its discount per cent) and the quote's taxable,
    ''' VAT and total; with the items' VAT "Inclusa" the prices already hold it.
    ''' </summary>
    Private Sub CalcolaTotali()
        Dim nImponibile As Decimal = 0, nIva As Decimal = 0
        For Each oRow As DataGridViewRow In dgPreventivo.Rows
            ' The grid's empty new-row placeholder is skipped here, as in every loop over
            ' dgPreventivo.
            If oRow.IsNewRow Then Continue For
            ' Each row is rounded to cents before it is added up, so the totals are sums of
            ' rounded rows. For example, PrezzoV 10.00, Quantita 3 and Sconto 10 give 10 × 3 × 90
            ' / 100 = 27.00.
            Dim nImporto As Decimal = Math.Round(DecimaleDB(oRow.Cells("PrezzoV").Value) * DecimaleDB(oRow.Cells("Quantita").Value) * (100 - DecimaleDB(oRow.Cells("Sconto").Value)) / 100, 2)
            Dim nAliquota As Decimal = DecimaleDB(oRow.Cells("Iva").Value)
            oRow.Cells("Importo").Value = FormatNumber(nImporto, 2)
            ' Index 1, the default set by btnNuovo_Click, means prices include VAT. The VAT is
            ' then the amount minus what ScorporaIva leaves, so taxable plus VAT adds back exactly
            ' to the amount. Otherwise the amount is taxable and VAT is added on top: 100.00 at 22
            ' gives 22.00, for a total of 122.00.
            Dim nNetto As Decimal = If(cmbIvaArticoli.SelectedIndex = 1, ScorporaIva(nImporto, nAliquota, 2), nImporto)
            nImponibile += nNetto
            nIva += If(cmbIvaArticoli.SelectedIndex = 1, nImporto - nNetto, Math.Round(nImporto * nAliquota / 100, 2))
        Next
        txtImponibile.Text = FormatNumber(nImponibile, 2)
        txtIva.Text = FormatNumber(nIva, 2)
        txtTotale.Text = FormatNumber(nImponibile + nIva, 2)
    End Sub

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click, tsbNuovo.Click
        clsControllaCampi.clearError()
        txtID.Clear()
        txtNumero.Clear()
        ' The date set here is also the year that getNumeroDocumento numbers within when the quote
        ' is saved.
        dtData.Value = Today
        txtCliente.Tag = String.Empty
        For Each txt As TextBox In {txtCliente, txtOggetto, txtNote, txtTipoPagamento}
            txt.Clear()
        Next
        txtAcconto.Text = FormatNumber(0, 2)
        cmbStato.SelectedIndex = 0
        ' Setting the index raises SelectedIndexChanged, and so a recalculation, only when the
        ' index actually changes.
        cmbIvaArticoli.SelectedIndex = 1
        dgPreventivo.Rows.Clear()
        CalcolaTotali()
        tabPreventivo.SelectedIndex = 0
        ' The reset steps above can raise grid and combo events that mark the form as modified, so
        ' the flag is cleared last.
        BoolModifica = False
    End Sub

    Private Sub btnRicerca_Click(sender As Object, e As EventArgs) Handles btnRicerca.Click, tsbApri.Click, txtNumero.DoubleClick
        Dim txtScelto As New TextBox, txtTesto As New TextBox
        ' The search is limited to the current customer's id; an empty Tag gives 0. The two
        ' throwaway text boxes only carry the chosen id and text back from the picker.
        If SceltaPreventivo(Me, txtScelto, txtTesto, Val(txtCliente.Tag & "")) Then
            txtID.Text = txtScelto.Text
            CompilaPreventivo()
        End If
        txtScelto.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click, tsbSalva.Click
        If Not clsControllaCampi.controllaDati Then
            MsgAlert("Attenzione controllare i seguenti campi:" & vbCrLf & clsControllaCampi.getError, "info")
            Exit Sub
        End If
        ' A grid holding only the new-row placeholder counts as empty.
        If dgPreventivo.Rows.Cast(Of DataGridViewRow).All(Function(o) o.IsNewRow) Then
            MsgAlert("Attenzione, inserire almeno un'articolo nella lista.", "info")
            Exit Sub
        End If
        ' Recalculating first makes the stored header totals and each row's Importo match the grid
        ' as it is now.
        CalcolaTotali()
        ' A number is assigned only when the field is empty, so a quote read back or duplicated
        ' with a number keeps it.
        If txtNumero.Text = String.Empty Then txtNumero.Text = getNumeroDocumento(connDB, "Preventivi", "Numero", "Data", dtData.Value.Year)
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Preventivi"
        oDB.sqlSetField("Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Data", dtData.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("id_cli", txtCliente.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Oggetto", txtOggetto.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("ModalitaPagamento", txtTipoPagamento.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Stato", cmbStato.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Acconto", DecimaleDB(txtAcconto.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Imponibile", DecimaleDB(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Iva", DecimaleDB(txtIva.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", DecimaleDB(txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' No id means a new quote. In the demonstration version an insert stops silently here,
        ' while an update of an existing quote still goes ahead.
        If txtID.Text = String.Empty Then
            If getVersioneDimostrativa() Then Exit Sub
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        ' Only an error on the header stops the save; errors on the row inserts below are not
        ' checked.
        If Val(oDB.sqlErrorNumber) <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        txtID.Text = oDB.sqlID
        ' The rows are replaced as a whole: every stored row is deleted and the grid is written
        ' again in its current order. This makes deletions and reordering in the grid take effect.
        ExecuteQueryParametri("DELETE FROM Preventivi_Item WHERE id_pre=@p0", Val(txtID.Text))
        For Each oRow As DataGridViewRow In dgPreventivo.Rows
            If oRow.IsNewRow Then Continue For
            Dim oItem As New clsSqlDB
            oItem.sqlConnection = connDB
            oItem.sqlTable = "Preventivi_Item"
            oItem.sqlSetField("id_pre", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oItem.sqlSetField("id_art", Val(oRow.Cells("id_art").Value & ""), clsSqlDB.sqlTipoDati.Numerico)
            ' Posizione is the grid position as three zero-padded digits, so the third row gets
            ' "003". Sorting this text by Posizione on reload then keeps the grid order.
            oItem.sqlSetField("Posizione", (oRow.Index + 1).ToString("000"), clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlSetField("Codice", oRow.Cells("Codice").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlSetField("Descrizione", oRow.Cells("Descrizione").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlSetField("UM", oRow.Cells("UM").Value & "", clsSqlDB.sqlTipoDati.Testo)
            For Each sCampo As String In {"Quantita", "PrezzoA", "PrezzoV", "Iva", "Sconto", "Importo"}
                ' Importo is read back from the formatted text that CalcolaTotali wrote into the
                ' cell.
                oItem.sqlSetField(sCampo, DecimaleDB(oRow.Cells(sCampo).Value), clsSqlDB.sqlTipoDati.Numerico)
            Next
            oItem.sqlInsert(False)
            ' Writing the new row id back into the grid keeps the grid in step with the stored
            ' rows.
            oRow.Cells("id_sys").Value = oItem.sqlID
        Next
        BoolModifica = False
        MsgAlert("Salvataggio effettuato con successo", "info")
    End Sub

    Private Sub btnDuplica_Click(sender As Object, e As EventArgs) Handles btnDuplica.Click
        ' With no id and no number, the next save inserts a new quote with a new number. The rows,
        ' customer and texts are kept from the current quote.
        txtID.Clear()
        txtNumero.Clear()
        dtData.Value = Today
        cmbStato.SelectedIndex = 0
        BoolModifica = True
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click, tsbDelete.Click
        If txtID.Text = String.Empty Then Exit Sub
        If Not getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then Exit Sub
        ' The rows are deleted only when recordDelete reports that the header row was removed, and
        ' the form is then reset.
        If recordDelete(connDB, "Preventivi", "id_sys", Val(txtID.Text).ToString, True) Then
            ExecuteQueryParametri("DELETE FROM Preventivi_Item WHERE id_pre=@p0", Val(txtID.Text))
            btnNuovo_Click(sender, e)
        End If
    End Sub

    Private Sub btnRicercaDestinatario_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        Dim txtId As New TextBox
        If SceltaCliente(Me, txtId, txtCliente, False, False) Then
            CompilaCliente(Val(txtId.Text))
            BoolModifica = True
        End If
        txtId.Dispose()
    End Sub

    Private Sub btnAnagraficaClienti_Click(sender As Object, e As EventArgs) Handles btnAnagraficaClienti.Click
        Dim frm As New frmClienti
        frm.m_id_cliente = Val(txtCliente.Tag & "")
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnCercaPagamento_Click(sender As Object, e As EventArgs) Handles btnCercaPagamento.Click
        Dim txtId As New TextBox
        If SceltaPagamenti(Me, txtId, txtTipoPagamento, String.Empty) Then BoolModifica = True
        txtId.Dispose()
    End Sub

    Private Sub btnCercaArticolo_Click(sender As Object, e As EventArgs) Handles btnCercaArticolo.Click, btnArticoli.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' Rows.Add() returns the index of the new empty row, which is then filled with the chosen
        ' item at quantity 1.
        If SceltaArticolo(Me, txtId, txtTesto, "", False, False, False, False) Then SelezionaArticolo(dgPreventivo.Rows.Add(), Val(txtId.Text), 1)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' A free row, with no item behind it: its text comes from the keyboard.
    ''' </summary>
    Private Sub btnLibero_Click(sender As Object, e As EventArgs) Handles btnLibero.Click
        Dim sTesto As String = InputBox("Descrizione", "Riga Libera")
        If sTesto = String.Empty Then Exit Sub
        ' A free row has id_art 0, so the cost tab lists it but the stock analysis skips it. It
        ' starts at quantity 1, zero prices and a VAT rate of 22.
        dgPreventivo.Rows.Add(Nothing, Nothing, 0, "", sTesto.ToUpper, 1D, "", FormatNumber(0, 2), FormatNumber(0, 2), 22D, 0D, Nothing)
        CalcolaTotali()
        BoolModifica = True
    End Sub

    ''' <summary>
    ''' The discount per cent typed on the keypad goes on every row.
    ''' </summary>
    Private Sub btnSconto_Click(sender As Object, e As EventArgs) Handles btnSconto.Click
        Dim nSconto As Decimal
        If Not ChiediValore("SCONTO %", 0D, nSconto) Then Exit Sub
        For Each oRow As DataGridViewRow In dgPreventivo.Rows
            ' The same discount replaces any discount already set on each row.
            If Not oRow.IsNewRow Then oRow.Cells("Sconto").Value = nSconto
        Next
        CalcolaTotali()
        BoolModifica = True
    End Sub

    Private Function ChiediValore(sTitolo As String, nValore As Decimal, ByRef nRisultato As Decimal) As Boolean
        Dim frm As New frmTastieraNumerica
        frm.m_Title = sTitolo
        frm.m_Value = nValore
        ' nRisultato is always set from the keypad's value, even when the keypad is cancelled, so
        ' callers must check the Boolean result.
        Dim bOk As Boolean = frm.ShowDialog() = DialogResult.OK
        nRisultato = frm.m_Value
        frm.Dispose()
        Return bOk
    End Function

    ''' <summary>
    ''' The delete icon takes the row away; a quantity, price or discount cell is typed on the keypad.
    ''' </summary>
    Private Sub dgPreventivo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPreventivo.CellClick
        ' Clicks on the column headers (RowIndex -1) and on the new-row placeholder do nothing.
        If e.RowIndex < 0 OrElse dgPreventivo.Rows(e.RowIndex).IsNewRow Then Exit Sub
        Dim sColonna As String = dgPreventivo.Columns(e.ColumnIndex).Name
        If sColonna = "imgScelta" Then
            ' Removing a row in code does not raise UserDeletingRow, so the steps after this
            ' branch recalculate the totals and mark the form as modified.
            dgPreventivo.Rows.RemoveAt(e.RowIndex)
        ElseIf {"Quantita", "PrezzoV", "Sconto"}.Contains(sColonna) Then
            Dim nValore As Decimal
            If Not ChiediValore(dgPreventivo.Columns(e.ColumnIndex).HeaderText.ToUpper, DecimaleDB(dgPreventivo.Rows(e.RowIndex).Cells(sColonna).Value), nValore) Then Exit Sub
            dgPreventivo.Rows(e.RowIndex).Cells(sColonna).Value = nValore
        Else
            Exit Sub
        End If
        CalcolaTotali()
        BoolModifica = True
    End Sub

    Private Sub dgPreventivo_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgPreventivo.CellValidating
        Select Case dgPreventivo.Columns(e.ColumnIndex).Name
            Case "Quantita", "PrezzoA", "PrezzoV", "Iva", "Sconto"
                ' Only a non-empty value that is not numeric keeps the user in the cell; an empty
                ' value is accepted, and DecimaleDB later reads it as a number.
                If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End Select
    End Sub

    Private Sub dgPreventivo_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPreventivo.KeyDown
        ' F2 on the grid opens the item search, just like the button.
        If e.KeyCode = Keys.F2 Then btnCercaArticolo_Click(sender, e)
    End Sub

    Private Sub dgPreventivo_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgPreventivo.RowsAdded
        BoolModifica = True
    End Sub

    Private Sub dgPreventivo_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgPreventivo.UserDeletingRow
        BoolModifica = True
    End Sub

    Private Sub cmbIvaArticoli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIvaArticoli.SelectedIndexChanged
        CalcolaTotali()
    End Sub

    Private Sub cmbStato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStato.SelectedIndexChanged
        ' Only a change made by the user, with the combo focused, marks the form as modified. The
        ' index set in code by btnNuovo_Click, CompilaPreventivo and btnDuplica_Click does not.
        If cmbStato.Focused Then BoolModifica = True
    End Sub

    ''' <summary>
    ''' The analysis tabs: cost and revenue of each row, and the stock each item (or, for an item
    ''' with a bill of materials, each component) needs.
    ''' </summary>
    Private Sub tabPreventivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabPreventivo.SelectedIndexChanged
        ' Both analysis grids are rebuilt from the current rows on every tab change, including the
        ' switch back to the first tab. Each item and each component costs one query.
        dgCosti.Rows.Clear()
        dgMagazzino.Rows.Clear()
        For Each oRow As DataGridViewRow In dgPreventivo.Rows
            If oRow.IsNewRow Then Continue For
            Dim nQnt As Decimal = DecimaleDB(oRow.Cells("Quantita").Value)
            Dim nPrezzoA As Decimal = DecimaleDB(oRow.Cells("PrezzoA").Value), nPrezzoV As Decimal = DecimaleDB(oRow.Cells("PrezzoV").Value)
            ' The cost line is PrezzoA × quantity and the revenue line is PrezzoV × quantity; the
            ' row discount is not applied here.
            dgCosti.Rows.Add(oRow.Cells("Descrizione").Value, nQnt, oRow.Cells("UM").Value, FormatNumber(nPrezzoA, 2), FormatNumber(nPrezzoV, 2), FormatNumber(nPrezzoA * nQnt, 2), FormatNumber(nPrezzoV * nQnt, 2))
            Dim id_art As Long = CLng(Val(oRow.Cells("id_art").Value & ""))
            If id_art = 0 Then Continue For
            Dim dtDistinta As DataTable = getDistintaBaseTable(id_art)
            ' An item with no bill of materials counts for its own stock. Otherwise each component
            ' counts, at the row quantity times the component quantity: 5 pieces at 2 per piece
            ' gives 10.
            If dtDistinta.Rows.Count = 0 Then
                AggiungiMagazzino(id_art, nQnt)
            Else
                For Each rComp As DataRow In dtDistinta.Rows
                    AggiungiMagazzino(CLng(rComp("id_art")), nQnt * DecimaleDB(rComp("Quantita")))
                Next
            End If
        Next
    End Sub

    Private Sub AggiungiMagazzino(id_art As Long, nQuantita As Decimal)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, Disponibilita, Um, PrezzoA FROM Articoli WHERE id_sys=@p0", id_art)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' The same item used by several rows or components gets one stock line for each use, with
        ' no merging. The value shown is the needed quantity at the purchase price.
        dgMagazzino.Rows.Add(r("Articolo").ToString.ToUpper, DecimaleDB(r("Disponibilita")), nQuantita, r("Um"), FormatNumber(DecimaleDB(r("PrezzoA")) * nQuantita, 2))
    End Sub

    Private Sub txtImporti_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtAcconto.Validating, txtImponibile.Validating, txtIva.Validating, txtTotale.Validating, txtNumero.Validating
        ' Focus stays in the box whenever ValidateControl returns True, which checks the value as
        ' a number with 2 decimals.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click, tsbStampa.Click
        ' Printing starts from the stored id, so a quote must have been saved at least once.
        If txtID.Text = String.Empty Then
            MsgAlert("Attenzione, selezionare o salvare il preventivo.", "info")
            Exit Sub
        End If
        StampaPreventivoClientePDF(CLng(txtID.Text), "", True)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
