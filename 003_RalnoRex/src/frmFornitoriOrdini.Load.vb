''' <summary>
''' Purchase orders to a supplier: a Documenti row of type ODA with its rows in Documenti_Item.
''' New, search, save, duplicate and delete an order, its rows and totals, and the goods-in made
''' from it.
''' </summary>
Partial Public Class frmFornitoriOrdini

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the Static flag, kept per form
    ''' instance, makes uiFormatForm run only on the first activation.
    ''' </summary>
    Private Sub frmFornitoriOrdini_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bFormattato As Boolean = False
        If Not bFormattato Then
            uiFormatForm(Me, True, False)
            bFormattato = True
        End If
    End Sub

    Private Sub frmFornitoriOrdini_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The validator has to exist before btnNuovo_Click runs below, because that handler calls
        ' its clearError method.
        clsControllaCampi = New clsValidateDati
        clsControllaCampi.addControl(txtDestinatario, "Fornitore", clsValidateDati.tipoControlli.testo)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        ' The form is reset to a blank order first, because the reset clears the supplier fields.
        ' A supplier passed in through m_id_fornitore (any value above 0) is filled in afterwards
        ' so that it survives the reset.
        btnNuovo_Click(Nothing, Nothing)
        If m_id_fornitore > 0 Then CompilaFornitore(m_id_fornitore)
    End Sub

    ''' <summary>
    ''' The supplier's data in the order's header.
    ''' </summary>
    Private Sub CompilaFornitore(id_for As Long)
        Dim dt As New DataTable("Table")
        ' If the query throws, the message is shown and dt stays the empty table built above, so
        ' the row check below leaves the header untouched.
        Try
            dt = getDataTableParametri("SELECT * FROM Fornitori WHERE id_sys=@p0", id_for)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' The supplier id is kept as text in the Tag. btnSalva_Click writes it as id_for, and the
        ' order search and WhatsApp handlers read it back with Val(Tag & "").
        txtDestinatario.Tag = id_for.ToString
        txtDestinatario.Text = r("RagioneSociale").ToString
        txtPartitaIva.Text = r("PartitaIva").ToString
        txtCodFiscale.Text = r("CodFiscale").ToString
        txtCodiceDestinatario.Text = r("CodiceUfficio").ToString
        txtEmailPec.Text = r("Email").ToString
    End Sub

    ''' <summary>
    ''' Reads the order txtID back with its rows.
    ''' </summary>
    Private Sub CompilaOrdine()
        Dim dt As New DataTable("Table")
        Try
            ' Val turns an empty txtID into 0 rather than throwing.
            dt = getDataTableParametri("SELECT * FROM Documenti WHERE id_sys=@p0", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtNumero.Text = r("Numero").ToString
        dtData.Value = CDate(r("Data"))
        CompilaFornitore(Val(r("id_for").ToString))
        txtNomeOrdine.Text = r("nome_ordine").ToString
        txtNote.Text = r("Note").ToString
        ' The Tag holds the stored payment code and the box shows the description that
        ' getPagamento looks up for it. btnSalva_Click saves the Tag, not the text.
        txtTipoPagamento.Tag = r("NotePagamento").ToString
        txtTipoPagamento.Text = getPagamento(txtTipoPagamento.Tag)
        ' Only the text "True" selects index 1 (VAT included); any other value, including a null,
        ' selects 0. This must be set before the rows load, because the loop below reads
        ' SelectedIndex to decide how each price is shown.
        cmbIvaArticoli.SelectedIndex = If(r("IvaArticoli").ToString = "True", 1, 0)
        lblSendOrder.Visible = r("Stato_Ordine").ToString <> String.Empty
        ' The grid is emptied first so that the rows of the previously shown order don't mix with
        ' the ones being read.
        dgArticoli.Rows.Clear()
        Dim dtRighe As New DataTable("Table")
        Try
            dtRighe = getDataTableParametri("SELECT * FROM Documenti_Item WHERE id_doc=@p0 ORDER BY id_sys", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each rArt As DataRow In dtRighe.Rows
            ' The values are positional and follow the grid's column order: image, id_sys, id_art,
            ' Codice, Descrizione, Quantita, PrezzoA, Iva, Importo, Note. This is the same order
            ' btnLibero_Click uses. Stored prices hold their VAT, so with index 0 ScorporaIva
            ' takes it back out at 5 decimals, while with index 1 the stored price is shown as it
            ' is.
            dgArticoli.Rows.Add(Nothing, rArt("id_sys"), rArt("id_art"), rArt("CodiceFornitore"), rArt("Articolo"), DecimaleDB(rArt("Quantita")),
                                FormatNumber(If(cmbIvaArticoli.SelectedIndex = 0, ScorporaIva(DecimaleDB(rArt("prezzo")), DecimaleDB(rArt("iva")), 5), DecimaleDB(rArt("prezzo"))), 5), DecimaleDB(rArt("iva")), FormatNumber(DecimaleDB(rArt("importo")), 2), rArt("Note"))
        Next
        ' CalcolaTotali rewrites each row's Importo from price × quantity, so the stored importo
        ' shown above is replaced by the grid's own figure.
        CalcolaTotali()
        ' The flag is cleared last, because each Rows.Add above raised RowsAdded, which sets it to
        ' True.
        boolModifica = False
    End Sub

    ''' <summary>
    ''' Fills row nRow with the item id_art at its purchase price and VAT.
    ''' </summary>
    Public Sub SelezionaArticolo(nRow As Integer, id_art As Long, nQuantita As Decimal)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT barcode, CodiceFornitore, Articolo, Um, ivaA, PrezzoA FROM Articoli WHERE id_sys=@p0", id_art)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Callers add the grid row before calling, so an unknown id_art leaves that new row with
        ' no values filled in.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        With dgArticoli.Rows(nRow)
            .Cells("id_art").Value = id_art
            ' The supplier's code is preferred; the barcode is used only when CodiceFornitore is
            ' empty.
            .Cells("Codice").Value = If(r("CodiceFornitore").ToString <> String.Empty, r("CodiceFornitore"), r("barcode")).ToString
            ' For example, Articolo "Farina" with Um "kg" becomes "FARINA (KG)".
            .Cells("Descrizione").Value = (r("Articolo").ToString & " (" & r("Um").ToString & ")").ToUpper
            .Cells("Quantita").Value = nQuantita
            ' The item's purchase price and rate are copied as they are, whatever cmbIvaArticoli
            ' is set to.
            .Cells("PrezzoA").Value = FormatNumber(DecimaleDB(r("PrezzoA")), 5)
            .Cells("Iva").Value = DecimaleDB(r("ivaA"))
        End With
        CalcolaTotali()
        boolModifica = True
    End Sub

    ''' <summary>
    ''' Amount of each row (price × quantity) and the order's taxable, VAT and total; with the
    ''' items' VAT "Inclusa" the prices already hold it.
    ''' </summary>
    Private Sub CalcolaTotali()
        Dim nImponibile As Decimal = 0, nIva As Decimal = 0
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' The placeholder row at the bottom of the grid holds no values and is skipped.
            If oRow.IsNewRow Then Continue For
            ' The amount is rounded per row with Math.Round, which rounds midpoints to even. For
            ' example, 3 × 10.12345 = 30.37035 becomes 30.37. The totals are sums of these rounded
            ' row figures.
            Dim nImporto As Decimal = Math.Round(DecimaleDB(oRow.Cells("PrezzoA").Value) * DecimaleDB(oRow.Cells("Quantita").Value), 2)
            Dim nAliquota As Decimal = DecimaleDB(oRow.Cells("Iva").Value)
            oRow.Cells("Importo").Value = FormatNumber(nImporto, 2)
            ' With index 1 (VAT included) the net is split out of the gross amount. The VAT is
            ' then taken as the remainder, so net plus VAT gives back the gross exactly.
            Dim nNetto As Decimal = If(cmbIvaArticoli.SelectedIndex = 1, ScorporaIva(nImporto, nAliquota, 2), nImporto)
            nImponibile += nNetto
            ' With index 0 the VAT is the rate applied to the amount and rounded per row. For
            ' example, 30.37 at 22% gives 6.6814, which becomes 6.68.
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
        dtData.Value = Today
        ' TextBox.Clear empties only Text, so the supplier id in the Tag is reset separately, and
        ' the payment code likewise below.
        txtDestinatario.Tag = String.Empty
        For Each txt As TextBox In {txtDestinatario, txtPartitaIva, txtCodFiscale, txtCodiceDestinatario, txtEmailPec, txtNomeOrdine, txtNote, txtTipoPagamento, txtRicercaBarcode}
            txt.Clear()
        Next
        txtTipoPagamento.Tag = String.Empty
        ' Setting the index raises SelectedIndexChanged and recalculates on the old rows. The grid
        ' is cleared afterwards and totalled again, which gives zeros.
        cmbIvaArticoli.SelectedIndex = 0
        lblSendOrder.Visible = False
        dgArticoli.Rows.Clear()
        CalcolaTotali()
        boolModifica = False
    End Sub

    Private Sub btnRicerca_Click(sender As Object, e As EventArgs) Handles btnRicerca.Click, tsbApri.Click, txtNumero.DoubleClick
        ' These throwaway TextBoxes carry the picker's result back: txtScelto receives the chosen
        ' document id.
        Dim txtScelto As New TextBox, txtTesto As New TextBox
        ' The search is limited to ODA documents and to the current supplier id, which Val turns
        ' into 0 when no supplier is set.
        If SceltaFatturaAcquisto(Me, txtScelto, txtTesto, "ODA", Val(txtDestinatario.Tag & "")) Then
            txtID.Text = txtScelto.Text
            CompilaOrdine()
        End If
        txtScelto.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click, tsbSalva.Click
        If Not clsControllaCampi.controllaDati Then
            MsgAlert("Attenzione controllare i seguenti campi:" & vbCrLf & clsControllaCampi.getError, "info")
            Exit Sub
        End If
        ' All returns True both when the grid holds only the placeholder row and when it holds no
        ' rows at all.
        If dgArticoli.Rows.Cast(Of DataGridViewRow).All(Function(o) o.IsNewRow) Then
            MsgAlert("Attenzione, inserire almeno un'articolo nella lista.", "info")
            Exit Sub
        End If
        ' The totals are recomputed here because the header fields below are parsed back from the
        ' formatted total boxes.
        CalcolaTotali()
        ' A number is drawn only on the first save, for the year of dtData and type ODA. Changing
        ' the date later keeps the number already given.
        If txtNumero.Text = String.Empty Then txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "Numero", "Data", dtData.Value.Year, "ODA")
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti"
        oDB.sqlSetField("tipoDocumento", "ODA", clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Data", dtData.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("id_for", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("nome_ordine", txtNomeOrdine.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("NotePagamento", txtTipoPagamento.Tag & "", clsSqlDB.sqlTipoDati.Testo)
        ' The order stores True when item prices include VAT (index 1); CompilaOrdine reads this
        ' back to pick the index.
        oDB.sqlSetField("IvaArticoli", cmbIvaArticoli.SelectedIndex = 1, clsSqlDB.sqlTipoDati.Booleano)
        oDB.sqlSetField("Imponibile", DecimaleDB(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Iva", DecimaleDB(txtIva.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", DecimaleDB(txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        If txtID.Text = String.Empty Then
            ' The demo check applies only to new orders; updates of existing ones still go
            ' through.
            If getVersioneDimostrativa() Then Exit Sub
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        ' The rows are written only when the header save reported no error.
        If Val(oDB.sqlErrorNumber) <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' After an insert, this is where the new order's id comes from; all the rows below are
        ' keyed on it.
        txtID.Text = oDB.sqlID
        ' The rows are replaced as a whole: all stored rows are deleted and the grid is written
        ' again. Rows removed from the grid therefore disappear, and every row gets a new id_sys.
        ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_doc=@p0", Val(txtID.Text))
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            If oRow.IsNewRow Then Continue For
            Dim oItem As New clsSqlDB
            oItem.sqlConnection = connDB
            oItem.sqlTable = "Documenti_Item"
            oItem.sqlSetField("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            ' id_rif is given the same value as id_doc.
            oItem.sqlSetField("id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oItem.sqlSetField("id_art", Val(oRow.Cells("id_art").Value & ""), clsSqlDB.sqlTipoDati.Numerico)
            oItem.sqlSetField("CodiceFornitore", oRow.Cells("Codice").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlSetField("Articolo", oRow.Cells("Descrizione").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlSetField("Quantita", DecimaleDB(oRow.Cells("Quantita").Value), clsSqlDB.sqlTipoDati.Numerico)
            ' Prices are stored with their VAT, as a supplier invoice stores them.
            Dim nAliquota As Decimal = If(cmbIvaArticoli.SelectedIndex = 0, DecimaleDB(oRow.Cells("Iva").Value), 0)
            ' nAliquota is the row's rate only when prices exclude VAT. With VAT included 0 is
            ' passed, since the grid price already holds it.
            oItem.sqlSetField("prezzo", PrezzoIvato(DecimaleDB(oRow.Cells("PrezzoA").Value), nAliquota, 5), clsSqlDB.sqlTipoDati.Numerico)
            ' The rate is always stored, even when prices include VAT, so that CompilaOrdine can
            ' strip it back out.
            oItem.sqlSetField("iva", DecimaleDB(oRow.Cells("Iva").Value), clsSqlDB.sqlTipoDati.Numerico)
            oItem.sqlSetField("importo", PrezzoIvato(DecimaleDB(oRow.Cells("Importo").Value), nAliquota, 2), clsSqlDB.sqlTipoDati.Numerico)
            oItem.sqlSetField("Note", oRow.Cells("Note").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oItem.sqlInsert(False)
            ' The new row id is copied back so that the grid matches the stored rows.
            oRow.Cells("id_sys").Value = oItem.sqlID
        Next
        boolModifica = False
        MsgAlert("Salvataggio effettuato con successo", "info")
    End Sub

    Private Sub btnDuplica_Click(sender As Object, e As EventArgs) Handles btnDuplica.Click
        ' The supplier, header fields and rows are kept, but the id, number and date are dropped.
        ' The next save therefore inserts a new order with a freshly drawn number.
        txtID.Clear()
        txtNumero.Clear()
        dtData.Value = Today
        lblSendOrder.Visible = False
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' The row ids are cleared too, so no grid row still points at the source order's rows.
            If Not oRow.IsNewRow Then oRow.Cells("id_sys").Value = Nothing
        Next
        ' Marking the order as modified makes the goods-in button save the copy before using it.
        boolModifica = True
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click, tsbDelete.Click
        ' An order that was never saved has nothing to delete.
        If txtID.Text = String.Empty Then Exit Sub
        If Not getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then Exit Sub
        If recordDelete(connDB, "Documenti", "id_sys", Val(txtID.Text).ToString, True) Then
            ' The rows are deleted only when recordDelete reports that the header was removed.
            ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_doc=@p0", Val(txtID.Text))
            btnNuovo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The goods-in of the saved order: the stock screen opens with the order's rows.
    ''' </summary>
    Private Sub btnCaricoMagazzino_Click(sender As Object, e As EventArgs) Handles btnCaricoMagazzino.Click
        ' The goods-in screen works from the stored order, so a new or modified order is saved
        ' first. If that save stops (validation, demo version, database error) on a new order,
        ' txtID stays empty and the next line exits.
        If txtID.Text = String.Empty Or boolModifica Then btnSalva_Click(sender, e)
        If txtID.Text = String.Empty Then Exit Sub
        Dim frm As New frmArticoliCaricoScarico
        frm.m_TIPO = "C"
        frm.m_ODA = CLng(txtID.Text)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnRicercaFornitore_Click(sender As Object, e As EventArgs) Handles btnRicercaFornitore.Click
        Dim txtId As New TextBox
        ' The picker writes the chosen id into txtId and the name into txtDestinatario;
        ' CompilaFornitore then fills in the rest of the header.
        If SceltaFornitore(Me, txtId, txtDestinatario) Then
            CompilaFornitore(Val(txtId.Text))
            boolModifica = True
        End If
        txtId.Dispose()
    End Sub

    Private Sub btnCercaPagamento_Click(sender As Object, e As EventArgs) Handles btnCercaPagamento.Click
        Dim txtId As New TextBox
        ' The picker shows the description in txtTipoPagamento, and the id goes into the Tag that
        ' is saved.
        If SceltaPagamenti(Me, txtId, txtTipoPagamento, String.Empty) Then
            txtTipoPagamento.Tag = txtId.Text
            boolModifica = True
        End If
        txtId.Dispose()
    End Sub

    Private Sub btnCercaArticolo_Click(sender As Object, e As EventArgs) Handles btnCercaArticolo.Click, btnArticoli.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' Rows.Add() returns the index of the new row, which SelezionaArticolo fills with quantity
        ' 1.
        If SceltaArticolo(Me, txtId, txtTesto, "", False, False, False, False) Then SelezionaArticolo(dgArticoli.Rows.Add(), Val(txtId.Text), 1)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' A free row, with no item behind it, to be written by hand.
    ''' </summary>
    Private Sub btnLibero_Click(sender As Object, e As EventArgs) Handles btnLibero.Click
        ' A free row has no id_sys (so it is saved as a new row), id_art 0, quantity 1, price 0
        ' and a 22% rate, all positional in grid column order.
        Dim nRow As Integer = dgArticoli.Rows.Add(Nothing, Nothing, 0, "", "", 1, FormatNumber(0, 5), 22, FormatNumber(0, 2), "")
        ' The cursor is placed on the description, the first field to type.
        dgArticoli.CurrentCell = dgArticoli.Rows(nRow).Cells("Descrizione")
        boolModifica = True
    End Sub

    Private Sub txtRicercaBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRicercaBarcode.KeyDown
        ' Only Enter with some text starts a lookup.
        If e.KeyCode <> Keys.Enter OrElse txtRicercaBarcode.Text = String.Empty Then Exit Sub
        Dim id_art As Long = getArticoloByBarcode(txtRicercaBarcode.Text)
        ' An id of 0 or less adds no row; the box is cleared in either case, ready for the next
        ' scan.
        If id_art > 0 Then SelezionaArticolo(dgArticoli.Rows.Add(), id_art, 1)
        txtRicercaBarcode.Clear()
    End Sub

    Private Sub dgArticoli_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellClick
        ' Only a click on the imgScelta column of a real row removes it. Header clicks (row index
        ' -1) and the placeholder row are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dgArticoli.Columns("imgScelta").Index OrElse dgArticoli.Rows(e.RowIndex).IsNewRow Then Exit Sub
        dgArticoli.Rows.RemoveAt(e.RowIndex)
        CalcolaTotali()
        boolModifica = True
    End Sub

    Private Sub dgArticoli_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgArticoli.CellValidating
        Select Case dgArticoli.Columns(e.ColumnIndex).Name
            Case "Quantita", "PrezzoA", "Iva"
                ' An empty value is accepted; non-numeric text cancels validation and keeps the
                ' user in the cell.
                If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End Select
    End Sub

    Private Sub dgArticoli_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellEndEdit
        CalcolaTotali()
        boolModifica = True
    End Sub

    Private Sub dgArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles dgArticoli.KeyDown
        ' F2 in the grid opens the same item picker as the buttons.
        If e.KeyCode = Keys.F2 Then btnCercaArticolo_Click(sender, e)
    End Sub

    Private Sub dgArticoli_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgArticoli.RowsAdded
        ' RowsAdded also fires for rows added by code, which is why CompilaOrdine clears the flag
        ' after loading.
        boolModifica = True
    End Sub

    Private Sub dgArticoli_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgArticoli.UserDeletingRow
        boolModifica = True
    End Sub

    Private Sub dgArticoli_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles dgArticoli.UserDeletedRow
        ' The totals are recalculated after the row is gone, so they no longer count it.
        CalcolaTotali()
    End Sub

    Private Sub cmbIvaArticoli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIvaArticoli.SelectedIndexChanged
        ' The grid prices are not converted; only the way net and VAT are derived from them
        ' changes.
        CalcolaTotali()
    End Sub

    Private Sub txtTotali_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtImponibile.Validating, txtIva.Validating, txtTotale.Validating, txtNumero.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    Private Sub txtPartitaIva_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtPartitaIva.Validating
        ' An invalid VAT number keeps the focus in the box.
        e.Cancel = Not CheckPartitaIVA(txtPartitaIva.Text, False, True)
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The export file is named after the order number, for example "ordine_15".
        ExportGridToExcel(Me, dgArticoli, "ordine_" & txtNumero.Text, True, True)
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click, tsbStampa.Click
        ' Printing works from a stored order id, so an order that was never saved can't be
        ' printed.
        If txtID.Text = String.Empty Then
            MsgAlert("Attenzione, selezionare o salvare l'ordine.", "info")
            Exit Sub
        End If
        StampaFatturaAcquistoPDF(CLng(txtID.Text), "", True, True)
    End Sub

    Private Sub btnAnagraficaFornitori_Click(sender As Object, e As EventArgs) Handles btnAnagraficaFornitori.Click
        ' The default instance of frmRicercaForm is opened on the TAB_FOR key and disposed when it
        ' closes.
        frmRicercaForm.m_key = "TAB_FOR"
        frmRicercaForm.ShowDialog()
        frmRicercaForm.Dispose()
    End Sub

    ''' <summary>
    ''' The order, one line an item, sent to the supplier's phone through WhatsApp.
    ''' </summary>
    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        Dim sTelefono As String = String.Empty
        ' The phone number is read from Fornitori for the supplier id held in the Tag.
        getRecord("Fornitori", "id_sys", Val(txtDestinatario.Tag & ""), "Telefono", sTelefono)
        frmMarketingWhatsApp.w_cliente = txtDestinatario.Text
        frmMarketingWhatsApp.w_numero = FormatTelefonoText(sTelefono)
        ' The message has one header line and then one line per real row, for example "ORDINE
        ' N.15" followed by "3 x FARINA (KG)".
        frmMarketingWhatsApp.w_messaggio = "ORDINE N." & txtNumero.Text & vbCrLf & String.Join(vbCrLf, dgArticoli.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow).Select(Function(o) o.Cells("Quantita").Value & " x " & o.Cells("Descrizione").Value))
        frmMarketingWhatsApp.ShowDialog()
        frmMarketingWhatsApp.Dispose()
    End Sub

    Private Sub btnCaricoMagazzino_MouseMove(sender As Object, e As MouseEventArgs) Handles btnCaricoMagazzino.MouseMove
        btnCaricoMagazzino.Cursor = Cursors.Hand
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
