''' <summary>
''' Manual sales invoice (m_Tipo F), debit note (D) or credit note (N): new, search, save, delete,
''' the recipient and the rows.
''' </summary>
Partial Public Class frmClientiFatturaManuale

    ''' <summary>
    ''' Sets up the form, normalises m_Tipo, clears everything through btnNuovo_Click, and only then
    ''' loads data, so loaded values are never wiped by the reset.
    ''' </summary>
    Private Sub frmClientiFatturaManuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        uiFormatForm(Me, True, False)
        ' Only the recipient is registered, so controllaDati in btnSalva_Click checks that single
        ' field as text.
        clsControllaCampi = New clsValidateDati
        clsControllaCampi.addControl(txtDestinatario, "Destinatario", clsValidateDati.tipoControlli.testo)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        CompilaComboPagamenti(cmbTipoPagamento)
        ' The setting is a port number: 3 opens "COM3", while 0 or less leaves the reader closed.
        ' If opening fails, the form still loads without the reader.
        If My.Settings.LettoreBarcodeSeriale > 0 Then
            Try
                cSerialPortBarcode.PortName = "COM" & My.Settings.LettoreBarcodeSeriale
                cSerialPortBarcode.Open()
            Catch ex As Exception
            End Try
        End If
        ' Any value other than N or D becomes F, so SalvaFattura and ConfermaConti only ever see
        ' these three letters.
        If m_Tipo = "N" Then
            lblTitolo.Text = "NOTA DI CREDITO"
        ElseIf m_Tipo = "D" Then
            lblTitolo.Text = "NOTA DI DEBITO"
        Else
            m_Tipo = "F"
            lblTitolo.Text = "FATTURA"
        End If
        btnNuovo_Click(Nothing, Nothing)
        ' Only one source is loaded, in this precedence: the credit-note source id, then the
        ' document id, then a bare customer.
        If m_id_fatt_nota_credito > 0 Then
            txtID.Text = m_id_fatt_nota_credito.ToString
            CompilaFattura(True)
            CalcolaTotali()
        ElseIf m_Id_DOC > 0 Then
            txtID.Text = m_Id_DOC.ToString
            CompilaFattura()
            CalcolaTotali(True)
        ElseIf m_id_cliente > 0 Then
            CompilaCliente(m_id_cliente, True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to a new, unsaved document. An empty txtID makes the next save insert
    ''' rather than update.
    ''' </summary>
    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        txtID.Text = String.Empty
        txtNumero.Text = String.Empty
        dtData.Value = Today
        cmbRegistro.Text = m_Attivita_RegistroVendite
        ' The Tag holds the customer id. Nothing here makes SalvaCliente insert a new customer
        ' instead of updating one.
        txtDestinatario.Tag = Nothing
        For Each oText As TextBox In {txtDestinatario, txtPartitaIva, txtCodFiscale, txtCodiceDestinatario, txtEmailPec, txtNazione, txtNote, txtCIG, txtCUP}
            oText.Text = String.Empty
        Next
        ' Index 1 makes SalvaFattura store grid prices as entered; index 0 would pass them through
        ' PrezzoIvato.
        cmbIvaArticoli.SelectedIndex = 1
        cmbPagato.SelectedIndex = 0
        cmbTipoFattura.SelectedIndex = 0
        dgArticoli.Rows.Clear()
        ' Clearing the GUID and the accounts table keeps the next document from touching the
        ' previous one's ledger rows.
        MC_GUID = String.Empty
        oTableContabilita = Nothing
        ' Every row added before a customer is chosen takes price list 1.
        m_listino_cliente = 1
        CalcolaTotali()
        ' This is set after the clearing steps, so the reset itself is not left marked as a
        ' change.
        BoolModifica = False
    End Sub

    Private Sub btnRicercaDestinatario_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        ' A throwaway TextBox receives the id chosen in the search dialog and is disposed once
        ' read.
        Dim txtId As New TextBox
        If SceltaCliente(Me, txtId, txtDestinatario, False, False) Then CompilaCliente(txtId.Text, True)
        txtId.Dispose()
    End Sub

    Private Sub btnCercaArticolo_Click(sender As Object, e As EventArgs) Handles btnCercaArticolo.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' Val and CLng turn an empty or non-numeric id into 0.
        If SceltaArticolo(Me, txtId, txtTesto, "", False, False, False, False) Then AggiungiArticolo(CLng(Val(txtId.Text)), 1D)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' A row for the item id_art at the customer's price list.
    ''' </summary>
    Public Sub AggiungiArticolo(id_art As Long, nQuantita As Decimal)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Articoli WHERE id_sys=@p0", id_art)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' A failed query or an unknown id leaves dt with no rows, and no row is added.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' The price-list number is clamped to 1–5: m_listino_cliente 7 reads "Listino5", and 0
        ' reads "Listino1".
        Dim sListino As String = "Listino" & Math.Min(5, Math.Max(1, m_listino_cliente))
        ' Cells are added in grid-column order; quantity and price are formatted to two decimals.
        dgArticoli.Rows.Add(Nothing, Nothing, id_art, r("Barcode").ToString, r("Articolo").ToString.ToUpper, FormatNumber(nQuantita, 2), r("UM").ToString, FormatNumber(DecimaleDB(r(sListino)), 2), DecimaleDB(r("Iva")), Nothing)
        CalcolaTotali()
        BoolModifica = True
    End Sub

    ''' <summary>
    ''' A free row, with no item behind it: its text comes from the keyboard.
    ''' </summary>
    Private Sub btnLibero_Click(sender As Object, e As EventArgs) Handles btnLibero.Click
        ' InputBox returns an empty string on Cancel, so cancelling adds nothing.
        Dim sTesto As String = InputBox("Descrizione", "Riga Libera")
        If sTesto = String.Empty Then Exit Sub
        ' A free row has id_art 0, quantity 1, price 0 and a VAT rate of 22.
        dgArticoli.Rows.Add(Nothing, Nothing, 0, "", sTesto.ToUpper, FormatNumber(1, 2), "", FormatNumber(0, 2), 22D, Nothing)
        CalcolaTotali()
        BoolModifica = True
    End Sub

    Private Sub dgArticoli_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgArticoli.CellValidating
        Dim sColonna As String = dgArticoli.Columns(e.ColumnIndex).Name
        ' Only these three columns are checked. A non-numeric entry cancels validation and keeps
        ' the user in the cell.
        If sColonna = "Quantita" OrElse sColonna = "PrezzoV" OrElse sColonna = "Iva" Then e.Cancel = Not IsNumeric(e.FormattedValue)
    End Sub

    Private Sub dgArticoli_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellEndEdit
        CalcolaTotali()
        BoolModifica = True
    End Sub

    Private Sub dgArticoli_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgArticoli.UserDeletingRow
        ' A row that already has a stored id is deleted from Documenti_Item at once, not at save
        ' time. Rows never saved have no id and need no query.
        If Val(e.Row.Cells("id_sys").Value & "") > 0 Then ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_sys=@p0", Val(e.Row.Cells("id_sys").Value & ""))
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' The checks run in order: recipient, then at least one row. Totals are recalculated
        ' before ConfermaConti reads the total boxes.
        If Not clsControllaCampi.controllaDati Then
            MsgBoxExt(clsControllaCampi.getError, True, True, False, Nothing, "")
            Exit Sub
        End If
        If dgArticoli.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, inserire almeno un articolo!", True, True, False, Nothing, "")
            Exit Sub
        End If
        CalcolaTotali()
        If m_modulo_contabilita AndAlso Not ConfermaConti() Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' SalvaCliente runs first because it may insert the customer and put its new id in the
        ' Tag, which SalvaFattura writes as id_cli.
        SalvaCliente()
        SalvaFattura()
        Me.Cursor = Cursors.Default
        BoolModifica = False
    End Sub

    ''' <summary>
    ''' With accounting on, the accounts dialog must be confirmed before an invoice is saved.
    ''' </summary>
    Private Function ConfermaConti() As Boolean
        ' Maps N to NCV, D to NDV and anything else to FAT. These are the same codes used for
        ' numbering and tipoDocumento.
        frmClientiFatturaManualeConti.m_tipo_fattura = If(m_Tipo = "N", "NCV", If(m_Tipo = "D", "NDV", "FAT"))
        frmClientiFatturaManualeConti.n_totale_imponibile = CDec(txtImponibile.Text)
        frmClientiFatturaManualeConti.n_totale_iva = CDec(txtIva.Text)
        frmClientiFatturaManualeConti.n_totale_totale = CDec(txtTotale.Text)
        frmClientiFatturaManualeConti.nIdCliente = CLng(Val(txtDestinatario.Tag & ""))
        frmClientiFatturaManualeConti.MC_GUID = MC_GUID
        ConfermaConti = (frmClientiFatturaManualeConti.ShowDialog(Me) = DialogResult.OK)
        ' The dialog's accounts table is copied only on OK, before Dispose.
        If ConfermaConti Then oTableContabilita = frmClientiFatturaManualeConti.oTableContabilita
        frmClientiFatturaManualeConti.Dispose()
        ' On cancel the function returns False, so btnSalva_Click stops before saving anything.
        If Not ConfermaConti Then MsgBoxExt("Attenzione, confermare i conti per salvare la fattura!", False, False, False, Nothing, "")
    End Function

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If txtID.Text = String.Empty Then Exit Sub
        If MsgBoxExt("Eliminare il documento?", False, False, True, Nothing, "") = DialogResult.No Then Exit Sub
        ' txtID still holds the document id through every delete below; btnNuovo_Click clears it
        ' only at the end.
        EliminaMC()
        DeletePagamenti()
        ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_rif=@p0", Val(txtID.Text))
        ExecuteQueryParametri("DELETE FROM Documenti WHERE id_sys=@p0", Val(txtID.Text))
        ' The stock movements its save wrote go too, and their items' stock is counted again.
        Dim aArticoli As DataTable = getDataTableParametri("SELECT DISTINCT id_art FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif='FATTURA'", Val(txtID.Text))
        ExecuteQueryParametri("DELETE FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif='FATTURA'", Val(txtID.Text))
        For Each r As DataRow In aArticoli.Rows
            AggiornaQntArticoli(CLng(r("id_art")))
        Next
        btnNuovo_Click(Nothing, Nothing)
    End Sub

    Private Sub btnAnagraficaClienti_Click(sender As Object, e As EventArgs) Handles btnAnagraficaClienti.Click
        ' Does nothing until a customer has been chosen or saved.
        If Val(txtDestinatario.Tag & "") = 0 Then Exit Sub
        frmClienti.m_id_cliente = CLng(Val(txtDestinatario.Tag & ""))
        frmClienti.ShowDialog()
        frmClienti.Dispose()
        ' The customer is reloaded without bolListino, so the price list used for new rows stays
        ' as it was.
        CompilaCliente(txtDestinatario.Tag)
    End Sub
    ''' <summary>
    ''' Fills the recipient and its e-invoicing fields from the customer id_cli; with bolListino
    ''' the customer's price list becomes the one the rows take.
    ''' </summary>
    Private Sub CompilaCliente(ByVal id_cli As Object, Optional ByVal bolListino As Boolean = False)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Clienti WHERE id_sys=@p0", Val(id_cli & ""))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtDestinatario.Tag = r("id_sys").ToString
        ' Surname comes first; Trim drops the joining space when one part is empty, so "ROSSI"
        ' with no name stays "ROSSI".
        txtDestinatario.Text = (r("Cognome").ToString & " " & r("Nome").ToString).Trim.ToUpper
        txtPartitaIva.Text = r("PartitaIva").ToString
        txtCodFiscale.Text = r("CodFiscale").ToString
        txtCodiceDestinatario.Text = r("CodiceUfficio").ToString
        txtEmailPec.Text = r("Email").ToString
        txtNazione.Text = r("Nazione").ToString
        ' A Listino of 0, a negative one or non-numeric text becomes 1; AggiungiArticolo caps the
        ' upper end at 5.
        If bolListino Then m_listino_cliente = CInt(Math.Max(1, Val(r("Listino").ToString)))
    End Sub

    Private Sub txtPartitaIva_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPartitaIva.Validating
        e.Cancel = txtPartitaIva.Text.Trim <> String.Empty AndAlso ValidateControl(ValidateTipoDati.PartitaIva, txtPartitaIva, 0)
    End Sub

    Private Sub txtCodFiscale_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCodFiscale.Validating
        ' The code is trimmed and upper-cased before it is validated, so the stored value matches
        ' what was checked.
        txtCodFiscale.Text = txtCodFiscale.Text.Trim.ToUpper
        e.Cancel = ValidateControl(ValidateTipoDati.CoficeFiscale, txtCodFiscale, 0)
    End Sub

    Private Sub txtCodiceDestinatario_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCodiceDestinatario.Validating
        txtCodiceDestinatario.Text = txtCodiceDestinatario.Text.Trim.ToUpper
    End Sub

    Private Sub txtNumero_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNumero.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, txtNumero, 0)
    End Sub

    Private Sub dgArticoli_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellClick
        ' A header click has RowIndex -1 and is ignored. Only the image column removes a row.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dgArticoli.Columns("imgScelta").Index Then Exit Sub
        ' The delete handler is reused, so a stored row leaves the database before it leaves the
        ' grid.
        dgArticoli_UserDeletingRow(dgArticoli, New DataGridViewRowCancelEventArgs(dgArticoli.Rows(e.RowIndex)))
        dgArticoli.Rows.RemoveAt(e.RowIndex)
        CalcolaTotali()
        BoolModifica = True
    End Sub

    Private Sub dgArticoli_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgArticoli.RowsAdded
        BoolModifica = True
    End Sub

    ' The number is given on saving; a double click unlocks it, with the next free one to change.
    Private Sub txtNumero_DoubleClick(sender As Object, e As EventArgs) Handles txtNumero.DoubleClick
        ' Only an empty box gets the next free number, using the year of the chosen date and the
        ' current register.
        txtNumero.ReadOnly = False
        txtNumero.BackColor = Color.LightYellow
        If txtNumero.Text = String.Empty Then txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", dtData.Value.Year, If(m_Tipo = "N", "NCV", If(m_Tipo = "D", "NDV", "FAT")), cmbRegistro.Text)
    End Sub

    ' A code read by the serial barcode reader adds its item as a row.
    Private Sub cSerialPortBarcode_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles cSerialPortBarcode.DataReceived
        ' DataReceived runs off the UI thread, so BeginInvoke queues the grid update onto the
        ' form's thread.
        Dim sBarcode As String = cSerialPortBarcode.ReadExisting.Trim
        If sBarcode <> String.Empty Then Me.BeginInvoke(Sub() AggiungiArticolo(getArticoloByBarcode(sBarcode), 1D))
    End Sub

    Private Sub dgArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles dgArticoli.KeyDown
        ' The Delete key does the same as the image click. Handled stops the grid's own delete
        ' from removing a second row.
        If e.KeyCode = Keys.Delete AndAlso dgArticoli.CurrentRow IsNot Nothing Then
            dgArticoli_UserDeletingRow(dgArticoli, New DataGridViewRowCancelEventArgs(dgArticoli.CurrentRow))
            dgArticoli.Rows.Remove(dgArticoli.CurrentRow)
            CalcolaTotali()
            BoolModifica = True
            e.Handled = True
        End If
    End Sub

End Class
