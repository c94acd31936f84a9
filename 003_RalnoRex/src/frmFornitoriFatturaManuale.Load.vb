''' <summary>
''' A received supplier invoice (m_Tipo F) or credit note (N), self-invoices included: load, read
''' back, rows and totals, and the searches of its supplier, items and payment.
''' </summary>
Partial Public Class frmFornitoriFatturaManuale

    Private Sub frmFornitoriFatturaManuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        uiFormatForm(Me, True, False)
        ' The supplier, number and payment boxes are registered with the validator under their
        ' display names.
        clsControllaCampi = New clsValidateDati
        clsControllaCampi.addControl(txtFornitore, "Fornitore", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtNumero, "Numero", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtTipoPagamento, "Tipo Pagamento", clsValidateDati.tipoControlli.testo)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        ' m_Decimal sets the decimals used to display row quantities and prices.
        m_Decimal = 2
        ' Any value other than "N" is treated as a purchase invoice.
        If m_Tipo <> "N" Then m_Tipo = "F"
        lblTitolo.Text = If(m_Tipo = "N", "NOTA DI CREDITO ACQUISTO", "FATTURA ACQUISTO")
        ' The caller's supplier id is kept in a local before btnNuovo_Click runs, so whatever the
        ' reset clears, the id survives.
        Dim nIdFornitore As Long = m_id_fornitore
        btnNuovo_Click(Nothing, Nothing)
        ' For an existing document, the rows are loaded with their ids. CalcolaTotali(True) then
        ' refreshes only the row amounts and leaves the stored totals as they are.
        If m_Id_DOC > 0 Then
            txtID.Text = m_Id_DOC.ToString
            CompilaFattura(False)
            CalcolaTotali(True)
        ElseIf nIdFornitore > 0 Then
            ' For a new document with a preset supplier, only the supplier block is filled in.
            CompilaFornitore(nIdFornitore)
        End If
    End Sub

    Private Sub CompilaFornitore(id_for As Long)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Fornitori WHERE id_sys=@p0", id_for)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' When the query fails or finds nothing, dt is empty and the form is left unchanged.
        If dt.Rows.Count = 0 Then Exit Sub
        m_id_fornitore = id_for
        ' The Tag holds the supplier id as text. The cost-centre button reads it back with CLng.
        txtFornitore.Tag = id_for.ToString
        txtFornitore.Text = dt.Rows(0)("RagioneSociale").ToString.ToUpper
        txtPartitaIva.Text = dt.Rows(0)("PartitaIva").ToString
        txtCodFiscale.Text = dt.Rows(0)("CodFiscale").ToString
        txtEmailPec.Text = dt.Rows(0)("Email").ToString
    End Sub

    ''' <summary>
    ''' Reads back the document txtID with its supplier, payment and rows; with bolNewDocument it
    ''' becomes a new document (no id on the header or the rows).
    ''' </summary>
    Private Sub CompilaFattura(Optional ByVal bolNewDocument As Boolean = False)
        Dim dt As New DataTable("Table")
        Try
            ' The LEFT JOINs let a document without a payment row still load, with an empty
            ' payment. Only the first returned row is used.
            dt = getDataTableParametri("SELECT Documenti.*, Documenti_Pagamenti.CodicePagamento, Tipo_Pagamenti.Descrizione AS Pagamento FROM Documenti " &
                                           "LEFT JOIN Documenti_Pagamenti ON Documenti.id_sys=Documenti_Pagamenti.id_doc " &
                                           "LEFT JOIN Tipo_Pagamenti ON Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice WHERE Documenti.id_sys=@p0", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' "NCA" makes this a credit note; any other type is handled as an invoice.
        m_Tipo = If(r("tipoDocumento").ToString = "NCA", "N", "F")
        dtData.Value = CDate(r("Data"))
        ' The autofattura value selects the combo index. Index 0 means an ordinary supplier
        ' invoice.
        cmbAutofattura.SelectedIndex = CInt(Val(r("autofattura").ToString))
        ' For a self-invoice, Numero is its own number, and the supplier's number and date are
        ' read from Note and DataPagamento.
        If cmbAutofattura.SelectedIndex > 0 Then
            txtNumero.Text = r("Numero").ToString
            txtAFNumero.Text = r("Note").ToString
            If Not IsDBNull(r("DataPagamento")) Then txtAFData.Text = CDate(r("DataPagamento")).ToShortDateString
        Else
            ' For an ordinary supplier invoice, the number typed in is stored in Note.
            txtNumero.Text = r("Note").ToString
        End If
        CompilaFornitore(CLng(Val(r("id_for").ToString)))
        txtTipoPagamento.Tag = r("CodicePagamento").ToString
        txtTipoPagamento.Text = r("Pagamento").ToString
        ' Both "True" and "1" are accepted, so the flag reads correctly whether the column
        ' converts to a Boolean or to a number.
        cmbIvaArticoli.SelectedIndex = If(r("IvaArticoli").ToString = "True" OrElse r("IvaArticoli").ToString = "1", 1, 0)
        cmbPagato.SelectedIndex = If(r("Pagato").ToString = "True" OrElse r("Pagato").ToString = "1", 1, 0)
        cmbNaturaIva.Text = r("natura_iva").ToString
        txtAcconto.Text = FormatNumber(DecimaleDB(r("Acconto")), 2)
        txtImponibile.Text = FormatNumber(DecimaleDB(r("Imponibile")), 2)
        txtIva.Text = FormatNumber(DecimaleDB(r("iva")), 2)
        txtTotale.Text = FormatNumber(DecimaleDB(r("Totale")), 2)
        MC_GUID = r("MC_Guid").ToString
        m_protocollo_fattura = CLng(Val(r("protocollo").ToString))
        txtCentroDescrizione.Tag = r("IdCentroCosto").ToString
        ' The grid is emptied before the rows are added, so a reload does not duplicate them.
        dgArticoli.Rows.Clear()
        Dim dtRighe As New DataTable("Table")
        Try
            dtRighe = getDataTableParametri("SELECT Documenti_Item.*, Articoli.Codice, Articoli.barcode FROM Documenti_Item LEFT JOIN Articoli ON Documenti_Item.id_art=Articoli.id_sys WHERE Documenti_Item.id_rif=@p0 ORDER BY Documenti_Item.id_sys", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each rArt As DataRow In dtRighe.Rows
            ' A row with no item gets a blank code. An item row gets its Codice, or its id when
            ' Codice is empty. Example: id_art 15 with an empty Codice shows "15".
            Dim sCodice As String = If(Val(rArt("id_art").ToString) > 0, If(rArt("Codice").ToString <> String.Empty, rArt("Codice").ToString, rArt("id_art").ToString), String.Empty)
            ' Column order: an empty first cell, row id (0 when copying into a new document), item
            ' id, code, supplier code, description, quantity, price, VAT rate, amount. With index
            ' 0 (VAT excluded), the stored price goes through ScorporaIva before it is shown;
            ' otherwise it is shown as stored.
            Dim nRiga As Integer = dgArticoli.Rows.Add(Nothing, If(bolNewDocument, 0, rArt("id_sys")), rArt("id_art").ToString, sCodice, rArt("CodiceFornitore").ToString, rArt("Articolo").ToString,
                                                       FormatNumber(DecimaleDB(rArt("Quantita")), m_Decimal), FormatNumber(If(cmbIvaArticoli.SelectedIndex = 0, ScorporaIva(DecimaleDB(rArt("Prezzo")), DecimaleDB(rArt("Iva")), m_Decimal), DecimaleDB(rArt("Prezzo"))), m_Decimal), DecimaleDB(rArt("Iva")), FormatNumber(DecimaleDB(rArt("Importo")), 2))
            ' Rows tied to an item are shown in light green.
            If sCodice <> String.Empty Then dgArticoli.Rows(nRiga).DefaultCellStyle.BackColor = Color.LightGreen
        Next
        ' The ids are cleared only after the rows are filled, so the copy keeps all its data but
        ' is saved as a new document.
        If bolNewDocument Then
            txtID.Text = String.Empty
            MC_GUID = String.Empty
        End If
        BoolModifica = True
    End Sub

    ''' <summary>
    ''' Each row's amount (quantity × price) and, unless bolEscludiTotali keeps the stored ones,
    ''' the taxable, VAT and total: with "Esclusa" the VAT goes on top of the prices, with
    ''' "Inclusa" it is taken out of them. Credit-note prices are negative, and so are its totals.
    ''' </summary>
    Private Sub CalcolaTotali(Optional ByVal bolEscludiTotali As Boolean = False)
        Dim nImponibile As Decimal = 0, nIva As Decimal = 0, nTotale As Decimal = 0
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' The grid's empty new-entry row is not counted.
            If oRow.IsNewRow Then Continue For
            ' Example: quantity 3 at 12.50 gives an amount of 37.50.
            Dim nImporto As Decimal = DecimaleDB(oRow.Cells("Quantita").Value) * DecimaleDB(oRow.Cells("PrezzoA").Value)
            Dim nAliquota As Decimal = DecimaleDB(oRow.Cells("Iva").Value)
            oRow.Cells("Importo").Value = FormatNumber(nImporto, 2)
            ' With index 0 the prices are net. VAT is rounded to 2 decimals on each row, so 100 at
            ' 22 adds 22.00 and the total becomes 122.00.
            If cmbIvaArticoli.SelectedIndex = 0 Then
                nImponibile += nImporto
                nIva += Math.Round(nImporto * nAliquota / 100, 2)
            Else
                ' With VAT included, each amount is gross, and its VAT is the gross minus
                ' ScorporaIva's result for that row.
                nTotale += nImporto
                nIva += nImporto - ScorporaIva(nImporto, nAliquota, 2)
            End If
        Next
        ' With bolEscludiTotali, the row amounts have already been written, but the taxable, VAT
        ' and total boxes keep the values loaded from the document.
        If bolEscludiTotali Then Exit Sub
        If cmbIvaArticoli.SelectedIndex = 0 Then
            nTotale = nImponibile + nIva
        Else
            nImponibile = nTotale - nIva
        End If
        txtImponibile.Text = FormatNumber(nImponibile, 2)
        txtIva.Text = FormatNumber(nIva, 2)
        txtTotale.Text = FormatNumber(nTotale, 2)
    End Sub

    Private Sub btnRicercaFornitore_Click(sender As Object, e As EventArgs) Handles btnRicercaFornitore.Click
        Dim txtId As New TextBox
        ' The temporary box only receives the chosen id, and is disposed whether or not a supplier
        ' was picked.
        If SceltaFornitore(Me, txtId, txtFornitore) Then CompilaFornitore(CLng(Val(txtId.Text)))
        txtId.Dispose()
    End Sub

    Private Sub btnCercaArticolo_Click(sender As Object, e As EventArgs) Handles btnCercaArticolo.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaArticolo(Me, txtId, txtTesto, "", False, False, False, False) Then
            Dim dt As New DataTable("Table")
            Try
                dt = getDataTableParametri("SELECT * FROM Articoli WHERE id_sys=@p0", Val(txtId.Text))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                ' A credit note negates the item's purchase price, so 10.00 becomes -10.00 and the
                ' totals come out negative.
                Dim nPrezzo As Decimal = DecimaleDB(r("PrezzoA")) * If(m_Tipo = "N", -1, 1)
                ' Row id 0 marks a row that is not saved yet. The amount cell starts empty, and
                ' CalcolaTotali fills it in right after.
                dgArticoli.Rows.Add(Nothing, 0, r("id_sys").ToString, If(r("Codice").ToString <> String.Empty, r("Codice").ToString, r("id_sys").ToString), r("CodiceFornitore").ToString,
                                    r("Articolo").ToString.ToUpper, FormatNumber(1, m_Decimal), FormatNumber(nPrezzo, m_Decimal), DecimaleDB(r("iva")), Nothing)
                CalcolaTotali(False)
            End If
        End If
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' A free row, with no item behind it: its text comes from the keyboard.
    ''' </summary>
    Private Sub btnLibero_Click(sender As Object, e As EventArgs) Handles btnLibero.Click
        Dim sTesto As String = InputBox("Descrizione", "Riga Libera")
        ' An empty answer, which is also what cancelling the InputBox returns, adds no row.
        If sTesto = String.Empty Then Exit Sub
        ' A free row has no row id and no item, a price of 0 and a default VAT rate of 22.
        dgArticoli.Rows.Add(Nothing, 0, 0, String.Empty, String.Empty, sTesto.ToUpper, FormatNumber(1, m_Decimal), FormatNumber(0, m_Decimal), 22D, Nothing)
        CalcolaTotali(False)
    End Sub

    Private Sub btnCercaPagamento_Click(sender As Object, e As EventArgs) Handles btnCercaPagamento.Click
        Dim txtId As New TextBox
        ' The payment code goes into the Tag only when a payment was actually chosen. The text box
        ' is filled in by SceltaPagamenti.
        If SceltaPagamenti(Me, txtId, txtTipoPagamento, "") Then txtTipoPagamento.Tag = txtId.Text
        txtId.Dispose()
    End Sub

    Private Sub btnAnagraficaFornitore_Click(sender As Object, e As EventArgs) Handles btnAnagraficaFornitore.Click
        ' The search form is opened on its default instance, with the key set before ShowDialog.
        frmRicercaForm.m_key = "TAB_FOR"
        frmRicercaForm.ShowDialog()
        frmRicercaForm.Dispose()
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        ' Printing needs a saved document id, which CLng then reads from txtID.
        If txtID.Text = String.Empty Then
            MsgBoxExt("Attenzione, selezionare o salvare la fattura.", True, True, False, Nothing, "")
            Exit Sub
        End If
        StampaFatturaAcquistoPDF(CLng(txtID.Text), "", True, False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub

    ''' <summary>
    ''' Switching between VAT excluded and included recalculates every row and all the totals.
    ''' </summary>
    Private Sub cmbIvaArticoli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIvaArticoli.SelectedIndexChanged
        CalcolaTotali(False)
    End Sub

    Private Sub dgArticoli_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellEndEdit
        CalcolaTotali(False)
    End Sub

    Private Sub txtTotali_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtImponibile.Validating, txtIva.Validating, txtTotale.Validating, txtAcconto.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.tipo_numero, CType(sender, TextBox), 2)
    End Sub

    Private Sub txtPartitaIva_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPartitaIva.Validating
        ' An empty VAT number is allowed; only a non-blank one is validated.
        e.Cancel = txtPartitaIva.Text.Trim <> String.Empty AndAlso ValidateControl(ValidateTipoDati.PartitaIva, txtPartitaIva, 0)
    End Sub

    Private Sub txtCodFiscale_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCodFiscale.Validating
        ' The tax code is trimmed and uppercased before it is checked, so spaces or lower case do
        ' not fail it.
        txtCodFiscale.Text = txtCodFiscale.Text.Trim.ToUpper
        e.Cancel = ValidateControl(ValidateTipoDati.CoficeFiscale, txtCodFiscale, 0)
    End Sub

    Private Sub dgArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles dgArticoli.KeyDown
        If e.KeyCode = Keys.Delete AndAlso dgArticoli.CurrentRow IsNot Nothing Then
            ' deleteRow removes the row and the totals are recalculated. Handled keeps the grid
            ' from acting on the Delete key itself.
            deleteRow(dgArticoli.CurrentRow.Index)
            CalcolaTotali(False)
            e.Handled = True
        End If
    End Sub

    Private Sub dgArticoli_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgArticoli.RowsAdded
        ' Every added row, including those loaded by CompilaFattura, marks the document as
        ' modified.
        BoolModifica = True
    End Sub

    ' A self-invoice takes the next number of its own series; a supplier's invoice keeps the one typed.
    Private Sub txtNumero_DoubleClick(sender As Object, e As EventArgs) Handles txtNumero.DoubleClick
        ' The number comes from the document date's year, in the NCA or FAC series with the "/AUT"
        ' suffix.
        If cmbAutofattura.SelectedIndex > 0 Then txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", dtData.Value.Year, If(m_Tipo = "N", "NCA", "FAC"), "/AUT")
    End Sub

    Private Sub dgArticoli_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgArticoli.CellValidating
        Dim sColonna As String = dgArticoli.Columns(e.ColumnIndex).Name
        ' Only quantity, price and VAT must be numeric. A rejected value keeps the cell in edit
        ' mode.
        If sColonna = "Quantita" OrElse sColonna = "PrezzoA" OrElse sColonna = "Iva" Then e.Cancel = Not IsNumeric(e.FormattedValue)
    End Sub

End Class
