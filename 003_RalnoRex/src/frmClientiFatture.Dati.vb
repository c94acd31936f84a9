''' <summary>
''' The invoice of a till order or of a customer's receipts: its customer, totals, saving (header,
''' rows, references, discount item, payment), reading back and printing by the StampaFattura
''' setting. The order rows are mDataTableOrdine (id_art, articolo, quantita, prezzo, importo); each
''' row takes its article's rate, as the VAT summary (getDataTableIva) does; the header and the
''' discount carry the 10% that the other invoice code stores (Aliquota 10).
''' </summary>
Partial Public Class frmClientiFatture

    ''' <summary>
    ''' The rate written on the invoice header, on the SCONTO item and on any row without an article
    ''' (id_art 0).
    ''' </summary>
    Private Const ALIQUOTA_FATTURA As Decimal = 10

    ''' <summary>
    ''' Tag keeps the payment code and Text its description. SalvaFattura saves Tag as both
    ''' tipoPagamento and CodicePagamento, so the two must stay in step.
    ''' </summary>
    Private Sub setTextBoxPagamento(txt As TextBox, sCodice As String)
        txt.Tag = sCodice
        txt.Text = getPagamento(sCodice, False)
    End Sub

    Private Function getCodicePagamento(sDescrizione As String) As Integer
        Return getPagamentoByCodice(sDescrizione, False)
    End Function

    Private Function getTavolo(nIdTavolo As Long) As String
        ' sNome starts empty, so the returned name is empty unless getRecord sets it.
        Dim sNome As String = String.Empty
        getRecord("Tavoli", "id_sys", nIdTavolo, "nome", sNome)
        Return sNome
    End Function

    ''' <summary>
    ''' Total of the order rows less the discount, and the VAT of each rate (getDataTableIva) taken
    ''' out of it, the discount summed as its SCONTO row (no article, 10%) at the rate the invoice
    ''' type gives it, as the printed invoice does; the amount paid follows them as the Dati Fattura
    ''' group sets it.
    ''' </summary>
    Private Sub CalcolaTotali()
        Dim nTotale As Decimal = 0
        ' Rows are summed only when the table has an importo column. Otherwise the total is just
        ' minus the discount.
        For Each r As DataRow In mDataTableOrdine.Rows
            If mDataTableOrdine.Columns.Contains("importo") Then nTotale += DecimaleDB(r("importo"))
        Next
        ' Val reads only "." as a decimal separator, so the comma is replaced first. "5,50"
        ' becomes 5.5, and non-numeric text becomes 0.
        Dim nSconto As Decimal = DecimaleDB(Val(txtSconto.Text.Replace(",", ".")))
        nTotale -= nSconto
        ' The discount row is added to a copy, so it is used only for the VAT calculation and
        ' never reaches mDataTableOrdine, which is the table that gets saved and printed.
        Dim dtRighe As DataTable = mDataTableOrdine.Copy
        If nSconto <> 0 Then
            Dim rSconto As DataRow = dtRighe.NewRow
            rSconto("id_art") = 0
            ' A negative amount with id_art 0 lowers the base of the rate that getDataTableIva
            ' gives such a row.
            rSconto("importo") = -nSconto
            dtRighe.Rows.Add(rSconto)
        End If
        ' VAT is summed over all rates and the taxable is what remains. For example, a net total
        ' of 110 all at 10% gives VAT 10 and taxable 100.
        Dim nIva As Decimal = DecimaleDB(getDataTableIva(dtRighe, 0, True, cmbTipoFattura.SelectedIndex).Compute("SUM(Iva)", ""))
        txtImponibile.Text = FormatNumber(nTotale - nIva, 2)
        txtIva.Text = FormatNumber(nIva, 2)
        txtTotale.Text = FormatNumber(nTotale, 2)
        ' Called directly so the amount paid is recalculated from the new totals, as if the split
        ' payment choice had just changed.
        cmbSplitPayment_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Fills the customer's fields; with bolListino its price list becomes the invoice's.
    ''' </summary>
    Private Sub CompilaCliente(id_cli As Long, Optional bolListino As Boolean = False)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Clienti WHERE id_sys=@p0", id_cli)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' An unknown customer leaves every field as it was.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtIdCliente.Text = id_cli.ToString
        txtCognome.Text = r("Cognome").ToString
        txtNome.Text = r("Nome").ToString
        txtIndirizzo.Text = r("indirizzo").ToString
        txtCap.Text = r("cap").ToString
        txtCittà.Text = r("Citta").ToString
        txtProvincia.Text = r("Provincia").ToString
        txtPartitaIva.Text = r("PartitaIva").ToString
        txtCodFiscale.Text = r("CodFiscale").ToString
        txtEmailPec.Text = r("Email").ToString
        txtCodiceDestinatario.Text = r("CodiceUfficio").ToString
        txtNazione.Text = If(r("Nazione").ToString = String.Empty, "IT", r("Nazione").ToString)
        ' The price list changes only with bolListino and a value above 0. An empty or zero
        ' Listino keeps m_Listino.
        If bolListino AndAlso Val(r("Listino").ToString) > 0 Then m_Listino = CInt(Val(r("Listino").ToString))
    End Sub

    Private Sub CompilaClientePreferenze(id_cli As Long)
        ' Id 0 leaves the reference fields untouched.
        If id_cli = 0 Then Exit Sub
        Dim sNome As String = String.Empty
        ' ISNULL stops a missing surname or name from nulling the whole string. Trim then drops
        ' the space left when one part is empty.
        getRecord("Clienti", "id_sys", id_cli, "ISNULL(Cognome,'') + ' ' + ISNULL(Nome,'')", sNome)
        txtRiferimentoPreferenze.Tag = id_cli.ToString
        txtRiferimentoPreferenze.Text = sNome.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Reads back the invoice txtID: header, customer, payment and its rows into mDataTableOrdine.
    ''' </summary>
    Private Sub CompilaFattura()
        Dim dt As New DataTable("Table")
        Try
            ' The LEFT JOIN still finds an invoice that has no payment row. With several payments,
            ' only the first returned row is read.
            dt = getDataTableParametri("SELECT Documenti.*, Documenti_Pagamenti.CodicePagamento FROM Documenti LEFT JOIN Documenti_Pagamenti ON Documenti.id_sys=Documenti_Pagamenti.id_doc WHERE Documenti.id_sys=@p0", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtNumero.Text = r("Numero").ToString
        txtData.Value = CDate(r("Data"))
        cmbRegistro.Text = r("Registro").ToString
        CompilaCliente(CLng(Val(r("id_cli").ToString)))
        CompilaClientePreferenze(CLng(Val(r("id_pre").ToString)))
        setTextBoxPagamento(txtTipoPagamento, r("CodicePagamento").ToString)
        ' The flag is accepted as either the Boolean text "True" or the number 1.
        cmbPagato.Text = If(r("Pagato").ToString = "True" OrElse r("Pagato").ToString = "1", "SI", "NO")
        cmbSplitPayment.Text = If(r("SplitPayment").ToString = "True" OrElse r("SplitPayment").ToString = "1", "SI", "NO")
        ' The stored TipoFatturazione is used directly as the combo index, so it depends on the
        ' order of the combo's items.
        cmbTipoFattura.SelectedIndex = CInt(Val(r("TipoFatturazione").ToString))
        txtCIG.Text = r("CIG").ToString
        txtCUP.Text = r("CUP").ToString
        txtNote.Text = r("Note").ToString
        ' The discount is set before the rows are loaded so that CalcolaTotali subtracts it.
        txtSconto.Text = FormatNumber(DecimaleDB(r("Sconto")), 2)
        mDataTableOrdine = New DataTable("Table")
        Try
            ' The SCONTO item is excluded because the discount comes back through txtSconto.
            ' Loading both would subtract it twice. Variante and QntRichiesta are constant columns
            ' for the print routines, which read them on every row.
            mDataTableOrdine = getDataTableParametri("SELECT id_art, Articolo AS articolo, Quantita AS quantita, Prezzo AS prezzo, Importo AS importo, '' AS Variante, 0 AS QntRichiesta FROM Documenti_Item WHERE id_rif=@p0 AND Articolo<>'SCONTO' ORDER BY id_sys", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        CalcolaTotali()
        ' After recalculating, the stored Totale replaces the computed total, while taxable and
        ' VAT keep the recalculated values.
        txtTotale.Text = FormatNumber(DecimaleDB(r("Totale")), 2)
    End Sub

    Private Sub SalvaCliente()
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Clienti"
        oDB.sqlSetField("Cognome", txtCognome.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Nome", txtNome.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("indirizzo", txtIndirizzo.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("cap", txtCap.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Citta", txtCittà.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Provincia", txtProvincia.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("PartitaIva", txtPartitaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CodFiscale", txtCodFiscale.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Email", txtEmailPec.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CodiceUfficio", txtCodiceDestinatario.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Nazione", txtNazione.Text, clsSqlDB.sqlTipoDati.Testo)
        ' A new customer is inserted and its id written back, so SalvaFattura links the invoice to
        ' it through id_cli.
        If Val(txtIdCliente.Text) = 0 Then
            If oDB.sqlInsert(False) Then txtIdCliente.Text = oDB.sqlID.ToString
        Else
            oDB.sqlSetWhere("id_sys", txtIdCliente.Text, clsSqlDB.sqlTipoDati.Numerico)
            ' An existing customer is updated in place by id_sys.
            oDB.sqlUpdate(False)
        End If
    End Sub

    ''' <summary>
    ''' Inserts the invoice header with the next number of its register and year, and its payment.
    ''' </summary>
    Private Sub SalvaFattura()
        ' A number is assigned only when the field is empty, so a number that is already set is
        ' kept. The next number is taken within the year of txtData and the register.
        If txtNumero.Text = String.Empty Then txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(txtData.Value), "FAT", cmbRegistro.Text)
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti"
        oDB.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("tipoDocumento", "FAT", clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("TipoFatturazione", CStr(cmbTipoFattura.SelectedIndex), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Data", txtData.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        ' A reprint with a saved time keeps that time, and otherwise the current time is stored.
        oDB.sqlSetField("Ora", If(m_RistampaFattura AndAlso m_RistampaDataOra <> String.Empty, m_RistampaDataOra, TimeOfDay.ToString("HH:mm:ss")), clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Registro", cmbRegistro.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("id_cli", Val(txtIdCliente.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_pre", Val(txtRiferimentoPreferenze.Tag), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_tav", m_TavoloID, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("asporto", m_TavoloAsporto, clsSqlDB.sqlTipoDati.Booleano)
        oDB.sqlSetField("GuidRicevutaFiscale", m_RicevuteGUID, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("tipoPagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Aliquota", ALIQUOTA_FATTURA, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Pagato", cmbPagato.Text.ToUpper = "SI", clsSqlDB.sqlTipoDati.Booleano)
        oDB.sqlSetField("SplitPayment", cmbSplitPayment.Text = "SI", clsSqlDB.sqlTipoDati.Booleano)
        oDB.sqlSetField("CIG", txtCIG.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CUP", txtCUP.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Corrispettivo", txtCorrispettivo.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Imponibile", txtImponibile.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Iva", txtIva.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' The discount goes through the same comma-to-dot conversion as in CalcolaTotali, so the
        ' saved value matches the one subtracted there.
        oDB.sqlSetField("Sconto", Val(txtSconto.Text.Replace(",", ".")), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("IvaArticoli", True, clsSqlDB.sqlTipoDati.Booleano)
        ' If the header insert fails, the sub returns before txtID, m_ResultIDFattura and the
        ' payment are set.
        If Not oDB.sqlInsert(False) Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' txtID becomes the id_rif of every item row. SalvaFattura must therefore run before
        ' SalvaArticoli, SalvaRiferimenti or SalvaItemSconto.
        txtID.Text = oDB.sqlID.ToString
        m_ResultIDFattura = oDB.sqlID
        oDB = New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti_Pagamenti"
        oDB.sqlSetField("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("CodicePagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Testo)
        ' With split payment only the taxable is recorded as paid. For example, with a total of
        ' 110 and a taxable of 100, the payment is 100.
        oDB.sqlSetField("Importo", If(cmbSplitPayment.Text = "SI", txtImponibile.Text, txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlInsert(False)
    End Sub

    ''' <summary>
    ''' The order rows become invoice rows, each unloading its item's stock.
    ''' </summary>
    Private Sub SalvaArticoli()
        SalvaRighe(True)
    End Sub

    ''' <summary>
    ''' An invoice of receipts only refers to what they sold: its rows move no stock again.
    ''' </summary>
    Private Sub SalvaRiferimenti()
        SalvaRighe(False)
    End Sub

    Private Sub SalvaRighe(bolMagazzino As Boolean)
        For Each r As DataRow In mDataTableOrdine.Rows
            Dim oDB As New clsSqlDB
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Documenti_Item"
            oDB.sqlSetField("id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            ' An empty id_art becomes 0 through Val. Such a row takes ALIQUOTA_FATTURA and moves
            ' no stock.
            oDB.sqlSetField("id_art", Val(r("id_art").ToString), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("id_rep", 1, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Articolo", r("articolo").ToString, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Quantita", DecimaleDB(r("quantita")), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Prezzo", DecimaleDB(r("prezzo")), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Importo", DecimaleDB(r("importo")), clsSqlDB.sqlTipoDati.Numerico)
            ' A row with an article takes that article's own rate, as in the VAT summary, so rows
            ' of different rates keep them.
            oDB.sqlSetField("Iva", If(Val(r("id_art").ToString) > 0, getArticoloIva(CLng(Val(r("id_art").ToString))), ALIQUOTA_FATTURA), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlInsert(False)
            If bolMagazzino AndAlso Val(r("id_art").ToString) > 0 Then
                ' Only rows with a real article and bolMagazzino True write an "S" movement. That
                ' movement records the purchase price, the sale price and the quantity against
                ' this invoice.
                SalvaMovimentiArticoli("S", Now, Val(txtID.Text), "FATTURA", r("id_art").ToString, txtCognome.Text, getArticoloPrezzoAcquisto(r("id_art").ToString), DecimaleDB(r("prezzo")), DecimaleDB(r("quantita")), "", "", 0, "FAT", False, "", True, "", 0L)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The discount as a row of the invoice sId, with a negative amount.
    ''' </summary>
    Private Sub SalvaItemSconto(sId As String, sSconto As String)
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti_Item"
        oDB.sqlSetField("id_rif", sId, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_art", 0, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_rep", 1, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Articolo", "SCONTO", clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Quantita", 1, clsSqlDB.sqlTipoDati.Numerico)
        ' CDec reads sSconto in the current culture. Quantity 1 makes Prezzo and Importo the same
        ' negative value.
        oDB.sqlSetField("Prezzo", -CDec(sSconto), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Importo", -CDec(sSconto), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Iva", ALIQUOTA_FATTURA, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlInsert(False)
    End Sub

    ''' <summary>
    ''' Prints the invoice on the device that the StampaFattura setting names (PDF by default).
    ''' </summary>
    Private Function StampaFattura() As Boolean
        ' Any setting not listed here, including an empty one, falls through to PDF.
        Select Case My.Settings.StampaFattura
            Case "Driver Windows 80mm"
                Return StampaFatturaDRIVER80()
            Case "Driver Windows 57mm"
                Return StampaFatturaDRIVER57()
            Case "Driver Windows Prestampata"
                Return StampaFatturaPrestampataDRIVER()
            Case "Driver Windows A4"
                Return StampaFatturaA4DRIVER()
            Case "Epson FP"
                Return StampaFatturaEPSONFP(m_TavoloSelezionato)
            Case Else
                Return StampaFatturaPDFDRIVER()
        End Select
    End Function

    ' An invoice of receipts prints its reference rows (mDataTableOrdine) as the order's page does.
    Private Sub pStampaFatturaDaRicevute(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        pStampaFattura(sender, e)
    End Sub

    Private Sub pStampaFatturaPrestampataDaRicevute(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        pStampaFatturaPrestampata(sender, e)
    End Sub

    ' The A4 page takes the pre-printed layout, on a landscape sheet.
    Private Sub pStampaFatturaA4(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        pStampaFatturaPrestampata(sender, e)
    End Sub

End Class
