' Prints sales documents on networked cash registers: a non-fiscal reprint of a stored sale, a
' non-fiscal invoice copy, a fiscal receipt with payments, and a pre-bill. Each routine creates
' its own register object on the LAN port constant, opens a fiscal or non-fiscal session, sends
' sale rows and then trailer rows, and closes the session, so every print call must fall between
' the open and close calls. Sale rows come from a DataTable or from a query on Documenti and
' Documenti_Item. In most cases, rows with a negative price are summed into one discount line
' printed after the items. Three of the four routines run under On Error Resume Next, and the two
' functions return True only when Err.Number is still zero at the end.
Imports RalnoRex.mdlApplication
Imports RalnoRex.mdlGenerale

Partial Module mdlRegCassa

    '**********************************************************************************************
    'SDOPPIAMENTO DI SCONTRINO
    '**********************************************************************************************
    Public Sub EPSON_ETHRistampaScontrino(ByVal id_document As Long)
        ' All output goes through this register object, bound to the LAN fiscal port constant;
        ' nothing reaches the printer before NoFiscalOpen is called below.
        Dim oRegistratore As New clsRegEpsonPos(ENUM_PORTE_FISCALI.m_LAN_PTD800F)
        Dim sSQL As String = String.Empty
        Dim sQuery As String = String.Empty
        Dim nPrezzoDettaglio As Decimal = 0
        Dim nQuantita As Decimal = 0
        Dim nPrezzoImporto As Decimal = 0
        Dim dttShowCassa As New DataTable
        Dim dttShow As DataTable
        Dim nRowsCassa As Integer = 0
        Dim m_RowsCassa As DataRow
        Dim m_NumeroDocumento As String = String.Empty
        Dim m_data_ora_documento As String = String.Empty
        Dim m_totale_documento As String = String.Empty
        Dim m_totale_fiscale As Decimal = 0
        ' Holds the sum of the absolute amounts of negative-price rows, so they are printed as one
        ' discount line instead of one line each.
        Dim m_sconto_fiscale As Decimal = 0
        Dim n_id_tavolo As Long = 0

        Dim n_totale_fiscale As Decimal = 0

        Dim nDisplayRow As Integer = 1
        Dim n_Quantita_Pagamento As Decimal = 0
        Dim n_prezzo_pagamento As Decimal = 0
        Dim n_importo_pagamento As Decimal = 0
        Dim id_art_da_loggare As Long = 0

        ' From here on, a failing call or conversion does not stop the routine: execution moves to
        ' the next statement, so a slip can come out with some rows missing.
        On Error Resume Next
        'PROVO A STAMPARE LO SCONTRINO
        sQuery = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.id_tav, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo, Documenti_Item.Quantita, " _
             & " Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep " _
             & " FROM Documenti, Documenti_Item WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"
        ' Each returned row pairs one item with the header columns (Data, Ora, Numero, Totale,
        ' id_tav), which are repeated on every row of the same document.
        dttShowCassa = getDataTable(sQuery, "Table", Nothing, True)
        ' No rows means the document is missing or has no items; only the message is shown and no
        ' session is opened.
        If dttShowCassa.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!", False, False, False, Nothing, "")
        Else
            oRegistratore.NoFiscalOpen()
            For Each m_RowsCassa In dttShowCassa.Rows
                ' In this loop nPrezzoDettaglio holds the quantity; resetting it to 1 makes a
                ' non-numeric quantity count as one unit.
                nPrezzoDettaglio = 1
                nPrezzoImporto = 0
                nRowsCassa = nRowsCassa + 1
                ' The header fields are the same on every row, so they are read from the first row
                ' only.
                If nRowsCassa = 1 Then
                    m_NumeroDocumento = m_RowsCassa.Item("numero").ToString
                    ' The date column is reduced to its short date form and followed by the stored
                    ' time text unchanged.
                    m_data_ora_documento = FormatDateTime(CDate(m_RowsCassa.Item("data").ToString), DateFormat.ShortDate) & " " & m_RowsCassa.Item("ora").ToString
                    m_totale_documento = FormatNumber(m_RowsCassa.Item("totale").ToString, 2)
                    n_id_tavolo = m_RowsCassa.Item("id_tav").ToString
                End If
                If IsNumeric(m_RowsCassa.Item("quantita").ToString) Then nPrezzoDettaglio = CDec(m_RowsCassa.Item("quantita").ToString)
                ' sQuery is reused to hold the printable description; the SQL text is no longer
                ' needed at this point.
                sQuery = CUSTOMgetDescrizioneArticolo(m_RowsCassa.Item("articolo").ToString, 32, True)
                nQuantita = Math.Abs(CDec(m_RowsCassa.Item("prezzo").ToString))
                nPrezzoImporto = Math.Abs(CDec(m_RowsCassa.Item("importo").ToString))
                ' CInt rounds half to even, so a quantity of 0.4 or 0.5 becomes 0 and the row is
                ' skipped, while 1.5 becomes 2; rows with a zero price are skipped too.
                If CInt(nPrezzoDettaglio) > 0 And CDec(m_RowsCassa.Item("prezzo").ToString) <> 0 Then
                    If CDec(m_RowsCassa.Item("prezzo").ToString) > 0 Then
                        ' This 25 ms pause comes before every printed item, so a 40-item document
                        ' adds about one second.
                        Threading.Thread.Sleep(25)
                        ' The line amount (importo) is printed, not the unit price, together with
                        ' the rounded quantity.
                        oRegistratore.NoFiscalPrintRowSell(CInt(nPrezzoDettaglio), sQuery, nPrezzoImporto, True, 1)
                    Else
                        ' Discount rows are not printed one by one: for example, rows of -2.00 and
                        ' -3.50 give one SCONTO line of -5.50 after the items.
                        m_sconto_fiscale = m_sconto_fiscale + Math.Abs(CDec(m_RowsCassa.Item("importo").ToString))
                    End If
                End If
                'TOTALE FISCALE
                n_totale_fiscale = n_totale_fiscale + m_RowsCassa.Item("importo")
            Next
            If m_sconto_fiscale > 0 Then
                oRegistratore.NoFiscalPrintRowSell(0, "    SCONTO", CDec(FormatNumber(-m_sconto_fiscale, 2)), True, 1)
            End If
            ' The table name is printed only when the document has a positive table id.
            If n_id_tavolo > 0 Then
                oRegistratore.NoFiscalPrintRow("", 0, 1)
                oRegistratore.NoFiscalPrintRow(getNomeTavolo(n_id_tavolo).ToUpper, 0, 1)
            End If
            oRegistratore.NoFiscalPrintRow("", 0, 1)
            ' The name printed is the one held in m_Login_User at reprint time.
            oRegistratore.NoFiscalPrintRow("OPERATORE " & m_Login_User.ToUpper, 0, 1)
            Dim m_cliente_documento As String = getClienteByDocument(id_document)
            If m_cliente_documento <> String.Empty Then
                oRegistratore.NoFiscalPrintRow("", 0, 1)
                oRegistratore.NoFiscalPrintRow("CLIENTE " & m_cliente_documento.ToUpper, 0, 1)
            End If

            oRegistratore.NoFiscalPrintRow("", 0, 1)
            ' The printed total is the stored Totale from the header, not a sum of the printed
            ' rows.
            oRegistratore.NoFiscalPrintRowSell(0, "TOT DOCUMENTO", FormatNumber(m_totale_documento, 2), True, 1)
            oRegistratore.NoFiscalPrintRow("", 0, 1)

            'VERIFICO SE SONO STATI PAGATI
            Dim nRowsPagamenti As Integer = 0
            ' Only payment types marked 'P' are listed, ordered by amount and then by id, so the
            ' smallest payment prints first.
            sSQL = "SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti" _
                    & " WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice" _
                    & " AND Tipo_Pagamenti.Tipo='P' " _
                    & " AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys"
            dttShow = getDataTable(sSQL, "Table", Nothing, True)
            For Each mRowsPagamenti As DataRow In dttShow.Rows
                oRegistratore.NoFiscalPrintRowSell(0, mRowsPagamenti("Descrizione").ToString.ToUpper, CDec(mRowsPagamenti("Importo")), True, 1)
            Next

            oRegistratore.NoFiscalPrintRow("", 0, 1)
            ' The trailer marks the slip as a reprint, using the number and date taken from the
            ' first row.
            oRegistratore.NoFiscalPrintRow("RISTAMPA N. " & m_NumeroDocumento & " DEL " & m_data_ora_documento, 0, 1)
            oRegistratore.NoFiscalClose()
        End If

    End Sub
    '**********************************************************************************************
    'STAMPA FATTURA
    '**********************************************************************************************
    Public Function EPSON_ETHFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal sClienteCodiceSDI As String, dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean
        ' Builds a non-fiscal copy of an invoice: customer block, invoice number and date, sale
        ' rows, the total supplied by the caller, table, notes and payments, then a closing
        ' notice.
        Dim oRegistratore As New clsRegEpsonPos(ENUM_PORTE_FISCALI.m_LAN_PTD800F)
        Dim sSQL As String = String.Empty
        Dim nPrezzoDettaglio As Decimal = 0
        Dim nQuantita As Decimal = 0
        Dim nPrezzoImporto As Decimal = 0
        Dim m_Reparto As String = "1T"
        Dim n As Integer = 0
        Dim n_reparto As Integer = 0
        Dim m_sconto_fiscale As Decimal = 0
        Dim m_scontrino_fiscale As String = String.Empty
        Dim nPagato As Decimal = 0
        On Error Resume Next
        'PROVO A STAMPARE LO SCONTRINO
        oRegistratore.NoFiscalOpen()
        oRegistratore.NoFiscalPrintRow(sClienteRagione, 2, 2)
        oRegistratore.NoFiscalPrintRow(sClienteIndirizzo1, 2, 1)
        oRegistratore.NoFiscalPrintRow(sClienteIndirizzo2, 2, 1)
        oRegistratore.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva, 2, 1)
        ' The tax code line is printed only when it is present and differs from the VAT number, so
        ' the same code is not printed twice.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            oRegistratore.NoFiscalPrintRow("C.FIS: " & sClienteCodiceFiscale, 2, 1)
        End If
        oRegistratore.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI, 2, 2)

        oRegistratore.NoFiscalPrintRow("", 0, 1)
        oRegistratore.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura, 0, 2)
        oRegistratore.NoFiscalPrintRow("", 0, 1)

        For n = 0 To dtScontrino.Rows.Count - 1
            ' The loop ends at the first row with an empty id_art, and any rows after it are
            ' ignored.
            If dtScontrino.Rows(n).Item("id_art").ToString = String.Empty Then Exit For
            If IsNumeric(dtScontrino.Rows(n).Item("quantita").ToString) Then
                nPrezzoDettaglio = CDec(dtScontrino.Rows(n).Item("quantita").ToString)
            Else
                nPrezzoDettaglio = 1
            End If
            ' The same filter as the reprint applies: the quantity must round to at least 1 and
            ' the price must be non-zero.
            If CInt(nPrezzoDettaglio) > 0 And CDec(dtScontrino.Rows(n).Item("prezzo").ToString) <> 0 Then
                'RILEVO IL REPARTO DA UTILIZZARE
                n_reparto = Val(dtScontrino.Rows(n).Item("RepartoFiscale").ToString)
                If n_reparto > 0 Then

                    If CDec(dtScontrino.Rows(n).Item("prezzo").ToString) > 0 Then
                        oRegistratore.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(n).Item("quantita").ToString), dtScontrino.Rows(n).Item("articolo").ToString, CDec(dtScontrino.Rows(n).Item("importo").ToString), True, 1)
                    Else
                        ' Discount amounts are summed, and the description of the last discount
                        ' row becomes the label of the combined line.
                        m_sconto_fiscale = m_sconto_fiscale + Math.Abs(CDec(dtScontrino.Rows(n).Item("importo").ToString))
                        m_scontrino_fiscale = dtScontrino.Rows(n).Item("articolo").ToString
                    End If

                End If
            End If
        Next
        If m_sconto_fiscale > 0 Then
            ' The combined discount prints as one negative line; for example, -2.00 and -3.00 give
            ' -5.00 under the last discount description.
            oRegistratore.NoFiscalPrintRowSell("1", m_scontrino_fiscale, CDec(-m_sconto_fiscale), True, 1)
        End If


        oRegistratore.NoFiscalPrintRow("", 0, 1)
        ' The total comes from sTotaleFattura as passed by the caller and is not recomputed from
        ' the rows.
        oRegistratore.NoFiscalPrintRowSell(0, "TOTALE EURO", sTotaleFattura, True, 3)

        If sTavolo <> String.Empty Then
            oRegistratore.NoFiscalPrintRow("", 0, 1)
            ' Text that already contains TAV is printed unchanged, so "Tav 5" prints as "TAV 5",
            ' while "5" prints as "TAVOLO 5".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                oRegistratore.NoFiscalPrintRow(sTavolo.ToUpper, 0, 1)
            Else
                oRegistratore.NoFiscalPrintRow("TAVOLO " & sTavolo.ToUpper, 0, 1)
            End If
        End If
        If sNote <> String.Empty Then
            oRegistratore.NoFiscalPrintRow("", 0, 1)
            oRegistratore.NoFiscalPrintRow(sNote, 0, 1)
        End If

        ' With no payment table, one line shows the description looked up from nIdPagamento;
        ' otherwise each payment row prints its description and its total as currency.
        If dtPagamenti Is Nothing OrElse dtPagamenti.Rows.Count = 0 Then
            m_Reparto = nIdPagamento
            oRegistratore.NoFiscalPrintRow("", 0, 1)
            oRegistratore.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(m_Reparto, True), 0, 1)
        Else
            For Each rowsPagamento As DataRow In dtPagamenti.Rows
                oRegistratore.NoFiscalPrintRow("", 0, 1)
                oRegistratore.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(rowsPagamento("Codice").ToString, True) & " " & FormatCurrency(rowsPagamento("Totale").ToString, 2), 0, 1)
            Next
        End If
        oRegistratore.NoFiscalPrintRow("", 0, 1)
        oRegistratore.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1, 2)
        oRegistratore.NoFiscalClose()
        ' An error passed over by On Error Resume Next leaves Err.Number non-zero, so the function
        ' returns False even though part of the slip may already be printed.
        If Err.Number = 0 Then
            EPSON_ETHFattura = True
        Else
            EPSON_ETHFattura = False
        End If
    End Function
    '**********************************************************************************************
    'SCONTRINO CON PAGAMENTO
    '**********************************************************************************************
    Public Function MICRELEC_ETHScontrino(ByRef dtScontrino As DataTable, ByRef nIDPagamento As Long, ByVal nIncassato As Decimal, ByVal sTavolo As String, Optional ByVal nProgressivoGiornaliero As Long = 0, Optional ByVal dtPagamenti As DataTable = Nothing, Optional ByVal sFidelityCardSaldoPrint As String = "", Optional ByVal oResultDocumento As oDocumento = Nothing, Optional ByVal nIDClienteSospeso As Long = 0, Optional ByVal sCodiceLotteria As String = "", Optional ByVal nCodiceAzienda As Integer = 1) As Boolean
        ' A fiscal receipt is printed through this register object; its address can be changed
        ' below before the session opens.
        Dim oRegistratore As New clsRegMicrelec(ENUM_PORTE_FISCALI.m_LAN_PTD800F, 0)
        Dim nPrezzoDettaglio As Decimal = 0
        Dim sPrezzoDettaglio As String = String.Empty
        Dim nQuantita As Decimal = 0
        Dim sDescrizione As String = String.Empty
        Dim n As Integer = 0
        Dim n_reparto As Integer = 0
        Dim s_articoli_non_fiscali As String = String.Empty
        Dim m_sconto_fiscale As Decimal = 0
        Dim m_scontrino_fiscale As String = String.Empty
        On Error Resume Next
        'PROVO A STAMPARE LO SCONTRINO
        If Not ExistAricoliFiscali(dtScontrino) Then
            oRegistratore.CashOpen()
            Return True
        End If
        ' For company code 2, the register's address and port are replaced with the second
        ' register's settings; this must happen before FiscalOpen.
        If nCodiceAzienda = 2 Then
            oRegistratore.m_ip = m_RegCassa2Com
            oRegistratore.m_ip_port = m_RegBaund2Rate
        End If
        ' If the fiscal session cannot be opened, False is returned before any row is sent.
        If Not oRegistratore.FiscalOpen() Then
            Return False
        End If
        For n = 0 To dtScontrino.Rows.Count - 1
            ' For the four listed m_Attivita_Piva values, 18 is passed as the description length
            ' instead of 36.
            If m_Attivita_Piva = "01234567890" Or m_Attivita_Piva = "01234567891" _
                Or m_Attivita_Piva = "01234567892" Or m_Attivita_Piva = "01234567893" Then
                sDescrizione = MICRELECDescrizioneArticolo(dtScontrino.Rows(n).Item("articolo").ToString, 18, False)
            Else
                sDescrizione = MICRELECDescrizioneArticolo(dtScontrino.Rows(n).Item("articolo").ToString, 36, False)
            End If

            If IsNumeric(dtScontrino.Rows(n).Item("quantita").ToString) Then
                nPrezzoDettaglio = CDec(dtScontrino.Rows(n).Item("quantita").ToString)
            Else
                nPrezzoDettaglio = 1
            End If
            'INSERITO ABSOLUTO IN DATA 03/09/2023
            sPrezzoDettaglio = Math.Abs(CDec(dtScontrino.Rows(n).Item("prezzo").ToString))
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If nPrezzoDettaglio <> Math.Truncate(nPrezzoDettaglio) Then nPrezzoDettaglio = 1 : sPrezzoDettaglio = Math.Abs(CDec(dtScontrino.Rows(n).Item("importo").ToString))
            ' Because fractional quantities were set to 1 above (for example, 0.5 kg with importo
            ' 6.00 prints as 1 at 6.00), only zero or negative quantities and zero prices take the
            ' Else branch.
            If CInt(nPrezzoDettaglio) > 0 And CDec(dtScontrino.Rows(n).Item("prezzo").ToString) <> 0 Then
                'RILEVO IL REPARTO DA UTILIZZARE
                n_reparto = Val(dtScontrino.Rows(n).Item("RepartoFiscale").ToString)
                If n_reparto > 0 Then

                    ' A positive price prints a sale row in the department read from
                    ' RepartoFiscale.
                    If CDec(dtScontrino.Rows(n).Item("prezzo").ToString) > 0 Then
                        oRegistratore.FiscalPrintRowSell(CInt(nPrezzoDettaglio), sDescrizione, sPrezzoDettaglio, 0, n_reparto, False, True)
                    ElseIf dtScontrino.Rows(n).Item("id_art").ToString = -1 Then
                        oRegistratore.FiscalPrintRowSell(CInt(nPrezzoDettaglio), sDescrizione, -sPrezzoDettaglio, 0, n_reparto, False, True)
                    Else
                        ' The description kept here labels the combined discount and is also
                        ' checked for "%" in the customer block below.
                        m_sconto_fiscale = m_sconto_fiscale + Math.Abs(CDec(dtScontrino.Rows(n).Item("importo").ToString))
                        m_scontrino_fiscale = sDescrizione
                    End If


                End If
            Else
                ' Rows not printed as sales whose description contains # or @ are joined into one
                ' line, with # removed and each entry followed by a space: "#CAFFE" and "@MENU"
                ' give "CAFFE @MENU ".
                If sDescrizione.Contains("#") Or sDescrizione.Contains("@") Then
                    s_articoli_non_fiscali = s_articoli_non_fiscali & sDescrizione.Replace("#", "").ToUpper & " "
                End If
            End If
        Next

        If m_sconto_fiscale > 0 Then
            ' The combined discount is sent after a 100 ms pause and is always posted to
            ' department 1, whatever the departments of the items.
            Threading.Thread.Sleep(100)
            oRegistratore.FiscalPrintRowSell(1, m_scontrino_fiscale, -Math.Abs(m_sconto_fiscale), "0", 1, False, True)
        End If

        If s_articoli_non_fiscali <> String.Empty Then
            ' These lines are printed inside the fiscal receipt as non-fiscal text.
            oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
            oRegistratore.FiscalPrintRowNoFiscal(s_articoli_non_fiscali.ToUpper, True, 0)
        End If

        If sTavolo <> String.Empty Then

            ' Reservation data is looked up for m_ID_Tavolo_Selezionato, not for sTavolo; when any
            ' is found, it is printed instead of the table text.
            Dim sPrenotazione As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato, False)
            If sPrenotazione = String.Empty Then
                oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
                oRegistratore.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            Else
                Dim nDatiPrenotazione() As String
                'SEPARO I DATI PER RIGA
                nDatiPrenotazione = Split(sPrenotazione, vbCrLf)
                If nDatiPrenotazione.Length = 0 Then
                    oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
                    oRegistratore.FiscalPrintRowNoFiscal(sPrenotazione.ToUpper, True, 0)
                Else
                    Dim index As Integer = 0
                    oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
                    For index = 0 To nDatiPrenotazione.Length - 1
                        oRegistratore.FiscalPrintRowNoFiscal(nDatiPrenotazione(index).ToString.ToUpper, True, 0)
                    Next
                    oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
                End If
            End If
        End If

        'AGGIUNGO L'INDIRIZZO DI CONSEGNA IN ESPORTO DAL MODULO REGCASSA FUNCTION IN CLASSE
        If nIDClienteSospeso > 0 Then
            oRegistratore.FiscalPrintRowNoFiscal("", True, 0)
            ' A positive customer id adds that customer's data and, when the discount label
            ' contains "%", repeats that label.
            oRegistratore.FiscalPrintRowNoFiscal(getCliente(CInt(nIDClienteSospeso), False), True, 0)
            If InStr(m_scontrino_fiscale, "%") <> 0 Then
                oRegistratore.FiscalPrintRowNoFiscal(m_scontrino_fiscale, True, 0)
            End If
        End If
        'AGGIUNGO I DARTI FIDELITY
        If sFidelityCardSaldoPrint <> String.Empty Then
            oRegistratore.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True, 0)
        End If


        ' The daily progressive number is printed only when it is positive.
        If nProgressivoGiornaliero > 0 Then
            'AGGIUNGO IL NUMERO di PROGRESSIVO GIORNALIERO
            oRegistratore.FiscalPrintRowNoFiscal("PROGRESSIVO #" & nProgressivoGiornaliero, True, 0)
        End If

        'AGGIUNGO IL RINTRACCIO DI TICKET ACCUMULO ED ALTRI RIFERIMENTI ESTERI
        If oResultDocumento.tRientroCodice <> String.Empty Then
            ' The ticket credit block shows the credit amount and the uppercased code between two
            ' rows of asterisks.
            oRegistratore.FiscalPrintRowNoFiscal("********************", True, 0)
            oRegistratore.FiscalPrintRowNoFiscal("CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2), True, 0)
            oRegistratore.FiscalPrintRowNoFiscal(oResultDocumento.tRientroCodice.ToUpper, True, 0)
            oRegistratore.FiscalPrintRowNoFiscal("********************", True, 0)
        End If
        'AGGIUNGO LA CODIFICA DELL'ORDINE PER LA LOTTERIA NAZIONALE
        If sCodiceLotteria <> String.Empty Then
            ' The lottery code is sent through its own register call before the receipt is closed.
            oRegistratore.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If
        ' Closing the receipt passes the payment table, the payment id and the amount collected.
        oRegistratore.FiscalClose(dtPagamenti, CInt(nIDPagamento), nIncassato)

        ' The fiscal key the register reports is saved against the document id.
        UpdateEcrResult(oResultDocumento.tId_Documento, oRegistratore.m_result_fiscal_key)

        ' True is returned only if no error was passed over anywhere in the routine.
        If Err.Number = 0 Then
            MICRELEC_ETHScontrino = True
        Else
            MICRELEC_ETHScontrino = False
        End If

    End Function
    '**********************************************************************************************
    'STAMPA PRECONTO
    '**********************************************************************************************
    Public Sub MICRELEC_ETHPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P", Optional ByVal m_FidelityCardSaldoPrint As String = "", Optional ByVal m_FidelityCreditoPrecedente As String = "")
        ' This routine has no On Error handler, so a failing conversion, such as a non-numeric
        ' quantity in CInt, ends it and raises the error to the caller.
        Dim oRegistratore As New clsRegMicrelec(ENUM_PORTE_FISCALI.m_LAN_PTD800F, 0)
        Dim n_conti_serviti As Integer = 0
        Dim i As Integer = 0
        oRegistratore.NoFiscalOpen()
        ' The company header is printed first, before any rows.
        oRegistratore.NoFiscalPrintIntestazioneAzienda()
        For i = 0 To dtScontrino.Rows.Count - 1
            ' Rows whose description contains COPERT add their quantity to the cover count used
            ' for the per-person total.
            If dtScontrino.Rows(i).Item("articolo").ToString.ToUpper.Contains("COPERT") Then
                n_conti_serviti = n_conti_serviti + Val(dtScontrino.Rows(i).Item("quantita").ToString)
            End If
            ' Items with a positive id_art print with their quantity; other rows print indented
            ' with quantity 0, and only when their amount is non-zero.
            If Val(dtScontrino.Rows(i).Item("id_art").ToString) > 0 Then
                oRegistratore.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(i).Item("quantita").ToString), dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
            Else
                If CDec(dtScontrino.Rows(i).Item("importo").ToString) <> 0 Then
                    oRegistratore.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
                End If
            End If
        Next
        oRegistratore.NoFiscalPrintRow(" ", 0)
        ' Print type "T" changes only the label of the total line.
        If sTipoStampa = "T" Then
            oRegistratore.NoFiscalPrintRowSell(0, "TOT EURO TR", CDec(FormatNumber(sTotale, 2)), True)
        Else
            oRegistratore.NoFiscalPrintRowSell(0, "TOT EURO", CDec(FormatNumber(sTotale, 2)), True)
        End If


        If sTavolo <> String.Empty Then
            ' The reservation is looked up for nTavoloID when it is positive, otherwise for the
            ' currently selected table.
            Dim sPrenotazione As String = getDatiPrenotazione(If(nTavoloID > 0, nTavoloID, m_ID_Tavolo_Selezionato), False)
            If sPrenotazione = String.Empty Then
                oRegistratore.NoFiscalPrintRow("", 0)
                oRegistratore.NoFiscalPrintRow(sTavolo.ToUpper, 0)
            Else
                Dim nDatiPrenotazione() As String
                'SEPARO I DATI PER RIGA
                nDatiPrenotazione = Split(sPrenotazione, vbCrLf)
                If nDatiPrenotazione.Length = 0 Then
                    oRegistratore.NoFiscalPrintRow("", 0)
                    oRegistratore.NoFiscalPrintRow(sPrenotazione.ToUpper, 0)
                Else
                    Dim index As Integer = 0
                    oRegistratore.NoFiscalPrintRow("", 0)
                    For index = 0 To nDatiPrenotazione.Length - 1
                        oRegistratore.NoFiscalPrintRow(nDatiPrenotazione(index).ToString.ToUpper, 0)
                    Next
                    oRegistratore.NoFiscalPrintRow("", 0)
                End If
            End If
        End If

        'AGGIUNGO I DARTI FIDELITY
        If m_FidelityCardSaldoPrint <> String.Empty Then
            'AGGIUNGO I DARTI FIDELITY
            If m_FidelityCreditoPrecedente <> String.Empty Then
                oRegistratore.NoFiscalPrintRow(" ", 0)
                oRegistratore.NoFiscalPrintRow("SALDO INIZIALE " & m_FidelityCreditoPrecedente, 1)
            End If
            oRegistratore.NoFiscalPrintRow(" ", 0)
            oRegistratore.NoFiscalPrintRow(m_FidelityCardSaldoPrint, 1)
            oRegistratore.NoFiscalPrintRow(" ", 0)
        End If
        If n_conti_serviti > 0 Then
            oRegistratore.NoFiscalPrintRow(" ", 0)
            ' Example: a total of 90.00 with 3 covers prints "TOT A PERSONA 30.00".
            oRegistratore.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / n_conti_serviti, 2), 0)
        End If
        ' GestionePreconti setting 5 adds a notice to collect the fiscal document, and setting 6
        ' adds signature lines.
        If My.Settings.GestionePreconti = 5 Then
            oRegistratore.NoFiscalPrintRow(" ", 0)
            oRegistratore.NoFiscalPrintRow("*RITIRARE DOCUMENTO FISCALE ALLA CASSA*", 1)
        End If
        If My.Settings.GestionePreconti = 6 Then
            oRegistratore.NoFiscalPrintRow("", 0)
            oRegistratore.NoFiscalPrintRow("FIRMA_________________________", 0)
            oRegistratore.NoFiscalPrintRow("", 0)
            oRegistratore.NoFiscalPrintRow("______________________________", 0)
            oRegistratore.NoFiscalPrintRow(String.Empty, 0)
        End If
        oRegistratore.NoFiscalClose()
        ' After the session closes, the customer display shows the pre-bill label and the total.
        oRegistratore.setDiplay("STAMPA PRECONTO", "EURO " & sTotale, True)
    End Sub


End Module
