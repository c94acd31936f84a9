' Sends sales documents to networked cash registers through the driver classes clsRegXonXoff and
' clsRegRCH, and prints non-fiscal pre-bills and reprints on the RCH device. Each routine builds
' one driver object, opens a fiscal or non-fiscal session, and walks a detail DataTable row by row
' to emit sale lines. It then prints trailing text such as customer, table, notes or payments, and
' finally closes the session. The fiscal routines add up rows with a negative price and print them
' as one negative line after the loop. The Thread import lets Sleep be called unqualified to pause
' between device commands, and three of the four routines run under On Error Resume Next.
Imports System.Threading.Thread
Imports System.Globalization.CultureInfo

Partial Module mdlRegCassa


    ''' <summary>
    ''' Prints a fiscal invoice on the XON/XOFF register from the detail rows and customer data,
    ''' then closes it with the given payments. It returns True only if no statement raised an error
    ''' between On Error Resume Next and the final check.
    ''' </summary>
    Public Function XONXOFF_ETHFattura_Fiscale(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, _
                                             ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal sClienteCodiceSDI As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean

        Dim objRegCassa As New clsRegXonXoff(1)

        Dim sResultBuffer As String = String.Empty
        Dim sArticolo As String = String.Empty
        Dim nQuantita As Decimal
        nQuantita = 0
        Dim sPrezzo As String = String.Empty

        Dim nRow As Integer = 0
        Dim nRepartoFiscale As Integer = 0

        Dim nTotaleFree As Decimal
        nTotaleFree = 0
        Dim sArticoloFree As String
        sArticoloFree = String.Empty

        ' From here every failing statement is skipped and the next one runs, so a bad row or a
        ' device error does not stop the sequence; the only trace left is Err.Number, tested at
        ' the end.
        On Error Resume Next

        'APRO IL FISCALE
        objRegCassa.FiscalOpen()

        objRegCassa.FiscalPrintCommand("9F")
        ' The invoice number is zero-padded to five digits and wrapped in double quotes before the
        ' fixed suffix, e.g. 42 becomes "00042" followed by 101M.
        objRegCassa.FiscalPrintCommand("""" & Format(nNumeroFattura, "00000") & """" & "101" & "M")


        'CICLO SU TUTTO IL DT DI DETTAGLIO
        For nRow = 0 To dtScontrino.Rows.Count - 1

            'NON CI SARANNO PIU RIGHE VALIDE
            If dtScontrino.Rows(nRow).Item("id_art").ToString = String.Empty Then Exit For

            'IMPOSTA LA QUANTITA
            If IsNumeric(dtScontrino.Rows(nRow).Item("quantita").ToString) = True Then nQuantita = CDec(dtScontrino.Rows(nRow).Item("quantita").ToString) Else nQuantita = 1

            'PER ORA SOLO LE VOCI CON PREZZO > 0

            'SE C'E' UNA QUANTITA CORRETTA
            If Convert.ToInt32(nQuantita) > 0 And CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString) <> 0 Then

                'IMPOSTA IL REPARTO FISCALE
                nRepartoFiscale = Val(dtScontrino.Rows(nRow).Item("RepartoFiscale").ToString)
                ' Val returns 0 for an empty or non-numeric department, so such rows are neither
                ' sold nor added to the free total. The quantity test above uses Convert.ToInt32,
                ' which rounds half to even, so a quantity of 0.4 or 0.5 becomes 0 and the row is
                ' skipped.
                If nRepartoFiscale > 0 Then

                    'stampo sul registratore il prodotto in vendita
                    If CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString) > 0 Then

                        ' A 25 ms pause is taken before each sale command sent to the device.
                        Call Sleep(25)

                        ' The quantity passed is converted again from the row's text, not taken
                        ' from nQuantita.
                        objRegCassa.FiscalPrintRowSell(CType(dtScontrino.Rows(nRow).Item("quantita").ToString, Integer), dtScontrino.Rows(nRow).Item("articolo").ToString, dtScontrino.Rows(nRow).Item("prezzo").ToString, 0, nRepartoFiscale, False, True)

                    Else
                        'viene scalato dall'incassato
                        nTotaleFree = nTotaleFree + System.Math.Abs(CDec(dtScontrino.Rows(nRow).Item("importo").ToString))
                        ' Only the description of the last negative row survives. Example: rows
                        ' with importo -3 and -2 give nTotaleFree = 5, printed once under the
                        ' later row's description.
                        sArticoloFree = dtScontrino.Rows(nRow).Item("articolo").ToString

                    End If

                End If
            End If

        Next

        'costo coperto free
        If nTotaleFree > 0 Then
            Call Sleep(25)
            ' The summed negative rows become one sale of quantity 1 in department 1 at price
            ' -nTotaleFree, so they reduce the invoice total.
            objRegCassa.FiscalPrintRowSell(CType("1", Integer), sArticoloFree, -nTotaleFree, 0, 1, False, True)


        End If

        ' Each customer line is sent as quoted text followed by @38F. The two address lines and
        ' the VAT line are sent even when their values are empty.
        objRegCassa.FiscalPrintCommand("""" & sClienteRagione & """" & "@" & "38" & "F")
        objRegCassa.FiscalPrintCommand("""" & sClienteIndirizzo1 & """" & "@" & "38" & "F")
        objRegCassa.FiscalPrintCommand("""" & sClienteIndirizzo2 & """" & "@" & "38" & "F")
        objRegCassa.FiscalPrintCommand("""" & "P. IVA " & sClientePartitaIva & """" & "@" & "38" & "F")
        ' The tax code is printed only when present and different from the VAT number, so a
        ' customer whose two codes are equal gets a single line.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then objRegCassa.FiscalPrintCommand("""" & "C. F. " & sClienteCodiceFiscale & """" & "@" & "38" & "F")
        If sClienteCodiceSDI <> String.Empty Then objRegCassa.FiscalPrintCommand("""" & "SDI " & sClienteCodiceSDI & """" & "@" & "38" & "F")

        If sTavolo <> String.Empty Then

            Call Sleep(25)
            objRegCassa.NoFiscalPrintRow(" ", 0)

            ' Any value containing TAV already passes the first test. Example: "tav 5" prints as
            ' "TAV 5", while "5" prints as "TAVOLO 5".
            If sTavolo.ToUpper.Contains("TAV") = True Or sTavolo.ToUpper.Contains("TAVOLO") = True Then
                objRegCassa.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            Else
                objRegCassa.FiscalPrintRowNoFiscal("TAVOLO " + sTavolo.ToUpper, True, 0)
            End If

        End If


        If sNote <> String.Empty Then
            Call Sleep(25)
            objRegCassa.NoFiscalPrintRow(" ", 0)
            objRegCassa.NoFiscalPrintRow(sNote, 0)
        End If

        'CHIUDO IL FISCALE
        objRegCassa.FiscalClose(dtPagamenti, nIdPagamento, 0)


        ' Err.Number is non-zero if any statement since On Error Resume Next failed, including the
        ' device open and close calls.
        If Err.Number = 0 Then
            XONXOFF_ETHFattura_Fiscale = True
        Else
            'ALTRIMENTI ERRORE
            XONXOFF_ETHFattura_Fiscale = False
        End If

    End Function

    ''' <summary>
    ''' Prints a fiscal receipt on the RCH register. If ExistAricoliFiscali reports no fiscal items,
    ''' it returns True without touching the device. If FiscalOpen fails, it returns False.
    ''' Otherwise it prints the sale lines, table, user, customer, fidelity, progressive-number and
    ''' lottery lines, then closes and stores the device's fiscal key on the document. Rows with
    ''' quantity 0 and a non-zero price are written back into the caller's DataTable.
    ''' </summary>
    Public Function RCH_ETHScontrino(ByRef dtScontrino As DataTable, ByRef nIDPagamento As Long, ByVal nIncassato As Decimal, ByVal sTavolo As String, Optional ByVal nProgressivoGiornaliero As Long = 0, Optional ByVal dtPagamenti As DataTable = Nothing, Optional ByVal sFidelityCardSaldoPrint As String = "", Optional ByVal oResultDocumento As mdlApplication.oDocumento = Nothing, Optional nIDClienteSospeso As Long = 0, Optional sCodiceLotteria As String = "", Optional nCodiceAzienda As Integer = 1) As Boolean

        Dim objRegCassa As New clsRegRCH(1)

        Dim sPrezzo As String = String.Empty
        Dim nQuantita As Decimal
        nQuantita = 0
        Dim sArticolo As String = String.Empty
        Dim nRow As Integer = 0
        Dim nRepartoFiscale As Integer
        nRepartoFiscale = 0

        Dim nTotaleFree As Decimal
        nTotaleFree = 0
        Dim sArticoloFree As String
        sArticoloFree = String.Empty

        On Error Resume Next

        'CONTROLLA SE CI SONO ARTICOLI FISCALI
        If ExistAricoliFiscali(dtScontrino) = False Then Return True


        'APRO IL FISCALE
        If objRegCassa.FiscalOpen() = False Then Return False

        ' For company code 2 the driver's address and port are replaced with the second register's
        ' settings; this happens after FiscalOpen has already run.
        If nCodiceAzienda = 2 Then
            objRegCassa.m_ip = m_RegCassa2Com
            objRegCassa.m_ip_port = m_RegBaund2Rate
        End If


        'CICLO SU TUTTO IL DT DI DETTAGLIO
        For nRow = 0 To dtScontrino.Rows.Count - 1

            'IMPOSTA L'ARTICOLO
            sArticolo = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(nRow).Item("articolo").ToString, 36, False)

            'IMPOSTA LA QUANTITA
            If IsNumeric(dtScontrino.Rows(nRow).Item("quantita").ToString) = True Then nQuantita = CDec(dtScontrino.Rows(nRow).Item("quantita").ToString) Else nQuantita = 1
            ' sPrezzo holds the absolute unit price as text. Negative-price rows never reach the
            ' sale call, because they go to the free total, which uses importo.
            sPrezzo = Math.Abs(CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString))
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If nQuantita <> Math.Truncate(nQuantita) Then nQuantita = 1 : sPrezzo = Math.Abs(CDec(dtScontrino.Rows(nRow).Item("importo").ToString))


            'LE VOCI CHE ENTRANO CON PREZZO 0 LE FACICO ENTRARE UNA QTA
            'MA NON STAMPARLE
            If Convert.ToInt32(nQuantita) = 0 And CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString) <> 0 Then
                ' A row with quantity 0 and a non-zero price is sold as one unit, and its importo
                ' in the caller's DataTable is overwritten with prezzo.
                nQuantita = 1
                'MODIFICO L'IMPORTO IN MODO CHE VENGA MEMORIZZATO CORRETTAMENTE
                dtScontrino.Rows(nRow).Item("importo") = dtScontrino.Rows(nRow).Item("prezzo")
            End If

            'PER ORA SOLO LE VOCI CON PREZZO > 0

            'SE C'E' UNA QUANTITA CORRETTA
            If Convert.ToInt32(nQuantita) > 0 And CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString) <> 0 Then

                'IMPOSTA IL REPARTO FISCALE
                nRepartoFiscale = CInt(Val(dtScontrino.Rows(nRow).Item("RepartoFiscale").ToString))
                ' Rows whose department is 0 after Val are dropped silently, as in the invoice
                ' routine.
                If nRepartoFiscale > 0 Then

                    'stampo sul registratore il prodotto in vendita
                    If CDec(dtScontrino.Rows(nRow).Item("prezzo").ToString) > 0 Then

                        ' The description is the value returned by CUSTOMgetDescrizioneArticolo
                        ' with 36 passed, and the quantity is the whole number left after the
                        ' fraction and zero-quantity adjustments above.
                        objRegCassa.FiscalPrintRowSell(Convert.ToInt32(nQuantita), sArticolo, sPrezzo, 0, nRepartoFiscale, False, True)

                    Else
                        'viene scalato dall'incassato
                        nTotaleFree = nTotaleFree + System.Math.Abs(CDec(dtScontrino.Rows(nRow).Item("importo").ToString))
                        sArticoloFree = sArticolo

                    End If

                End If

            ElseIf sArticolo.Contains("#") Then
                ' Rows that fail the sale test but contain # in their description are printed as
                ' non-fiscal text, uppercased and with every # removed, e.g. "#note" prints as
                ' "NOTE".
                Call Sleep(100)
                objRegCassa.FiscalPrintRowNoFiscal(sArticolo.Replace("#", "").ToUpper, True, 0)

            End If

        Next

        'costo coperto free
        If nTotaleFree > 0 Then
            Call Sleep(100)
            ' All negative-price rows become one negative sale in department 1, under the
            ' description of the last such row.
            objRegCassa.FiscalPrintRowSell(1, sArticoloFree, -(Math.Abs(nTotaleFree)), 0, 1, False, True)
        End If

        If sTavolo <> String.Empty Then

            ' The reservation data is looked up from the global m_ID_Tavolo_Selezionato, not from
            ' sTavolo. sTavolo is printed only when no reservation text is found.
            Dim sDatiPrenotazione As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato, False)
            If sDatiPrenotazione = String.Empty Then
                objRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                objRegCassa.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)

            Else

                Dim vDati() As String
                vDati = Split(sDatiPrenotazione, vbCrLf)

                If vDati.Length = 0 Then
                    objRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                    objRegCassa.FiscalPrintRowNoFiscal(sDatiPrenotazione.ToUpper, True, 0)
                Else

                    ' Each CRLF-separated reservation line is printed uppercased, with a blank
                    ' line before and after the block.
                    Dim nRiga As Integer = 0
                    objRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                    For nRiga = 0 To vDati.Length - 1
                        objRegCassa.FiscalPrintRowNoFiscal(vDati(nRiga).ToString.ToUpper, True, 0)
                    Next
                    objRegCassa.FiscalPrintRowNoFiscal("", True, 0)

                End If

            End If

        End If

        ' The logged-in user name is printed only when someone is logged in.
        If m_Login_User <> String.Empty Then objRegCassa.FiscalPrintRowNoFiscal("UTENTE " + m_Login_User.ToUpper, True, 0)


        ' A customer line is printed only for a suspended-account customer id. getCliente gets
        ' True as its second argument when a fidelity balance is also being printed.
        If nIDClienteSospeso > 0 Then

            Dim sCliente As String = String.Empty
            If sFidelityCardSaldoPrint <> String.Empty Then
                sCliente = getCliente(nIDClienteSospeso, True)
            Else
                sCliente = getCliente(nIDClienteSospeso, False)
            End If

            objRegCassa.FiscalPrintRowNoFiscal(sCliente, True, 0)
            ' The free-line description is repeated under the customer only when it contains a
            ' percent sign.
            If InStr(sArticoloFree, "%") <> 0 Then objRegCassa.FiscalPrintRowNoFiscal(sArticoloFree, True, 0)


        End If

        If sFidelityCardSaldoPrint <> String.Empty Then

            Dim vDati() As String
            ' The fidelity text is split on semicolons and each piece is printed on its own
            ' uppercased line, e.g. "saldo 10;punti 5" gives two lines.
            vDati = sFidelityCardSaldoPrint.Split(";")

            If vDati.Length = 0 Then
                objRegCassa.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True, 0)
            Else

                Dim nRiga As Integer = 0
                For nRiga = 0 To vDati.Length - 1
                    objRegCassa.FiscalPrintRowNoFiscal(vDati(nRiga).ToString.ToUpper, True, 0)
                Next

            End If
        End If

        If nProgressivoGiornaliero > 0 Then
            ' Printed only for a positive daily progressive, e.g. 12 gives "PROGRESSIVO #12".
            objRegCassa.FiscalPrintRowNoFiscal("PROGRESSIVO #" & nProgressivoGiornaliero, True, 0)
        End If

        If sCodiceLotteria <> String.Empty Then
            objRegCassa.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If

        ' Without a return-ticket code, the IBAN lines must be printed before FiscalClose so they
        ' fall inside the receipt, and the fourth argument is True. With a code, the receipt is
        ' closed with False, and the credit amount and its barcode are printed after closing.
        If oResultDocumento.tRientroCodice = String.Empty Then

            'STAMPO L'IBAN
            If getPagamento(nIDPagamento, True) = "BONIFICO" Then
                objRegCassa.FiscalPrintRowNoFiscal("IBAN:", True, 0)
                objRegCassa.FiscalPrintRowNoFiscal(getIbanAttivita(False), True, 0)
            End If

            'CHIUDO IL FISCALE
            objRegCassa.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, True)

        Else

            'CHIUDO IL FISCALE
            objRegCassa.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, False)

            ' The credit amount is formatted with two decimals, e.g. 5 becomes 5.00 in the current
            ' culture's format.
            objRegCassa.FiscalPrintRowNoFiscal("CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2), True, 1)
            objRegCassa.PrintRowBarcode(oResultDocumento.tRientroCodice.ToUpper, True)

        End If

        ' The driver's m_result_fiscal_key is read after FiscalClose and stored against the
        ' document id.
        UpdateEcrResult(oResultDocumento.tId_Documento, objRegCassa.m_result_fiscal_key)

        If Err.Number = 0 Then
            RCH_ETHScontrino = True
        Else
            'ALTRIMENTI ERRORE
            RCH_ETHScontrino = False
        End If

    End Function

    ''' <summary>
    ''' Prints a non-fiscal pre-bill of the detail rows with a total, table or reservation block,
    ''' per-person share and optional footer lines. With no On Error Resume Next here, any exception
    ''' goes back to the caller.
    ''' </summary>
    Public Sub RCH_ETHPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional sTipoStampa As String = "P")

        Dim objRegCassa As New clsRegRCH(1)

        Dim nQuantitaCoperto As Integer = 0
        Dim nRow As Integer = 0

        'APRO IL FISCALE
        objRegCassa.NoFiscalOpen()

        'CICLO SU TUTTO IL DT DI DETTAGLIO
        For nRow = 0 To dtScontrino.Rows.Count - 1

            'SE E' UN COPERTIO LO CONTO
            If dtScontrino.Rows(nRow).Item("articolo").ToString.ToUpper.Contains("COPERT") = True Then
                ' Any row whose description contains COPERT adds its quantity to the cover count
                ' used for the per-person share, whether or not the row is printed.
                nQuantitaCoperto = nQuantitaCoperto + Val(dtScontrino.Rows(nRow).Item("quantita").ToString)
            End If

            'PASSO SOLO AGLI ARTICOLI
            If Val(dtScontrino.Rows(nRow).Item("id_art").ToString) > 0 Then

                'STAMPO SOLO RIGHE CHE HANNO IL TOTALE DIFFERENTE DA 0
                If CDbl(dtScontrino.Rows(nRow).Item("importo").ToString) <> 0 Then


                    'stampo sul registratore il prodotto in vendita
                    objRegCassa.NoFiscalPrintRowSell(CType(dtScontrino.Rows(nRow).Item("quantita").ToString, Integer), dtScontrino.Rows(nRow).Item("articolo").ToString, dtScontrino.Rows(nRow).Item("importo").ToString, True, False)

                ElseIf Val(dtScontrino.Rows(nRow).Item("MenuGiorno").ToString) < 101 Then

                    'stampo sul registratore il prodotto in vendita
                    objRegCassa.NoFiscalPrintRowSell(CType(dtScontrino.Rows(nRow).Item("quantita").ToString, Integer), dtScontrino.Rows(nRow).Item("articolo").ToString, dtScontrino.Rows(nRow).Item("importo").ToString, True, False)

                End If

            ElseIf CDec(dtScontrino.Rows(nRow).Item("importo").ToString) <> 0 Then
                objRegCassa.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(nRow).Item("articolo").ToString, CDec(dtScontrino.Rows(nRow).Item("importo").ToString), True, False)
            End If

        Next

        'STAMPO IL TOTALE DELLA FATTURA
        objRegCassa.NoFiscalPrintRow("", 0, False)

        ' Print type T changes only the total label. Every other value, including the default P,
        ' prints TOT EURO.
        If sTipoStampa = "T" Then
            objRegCassa.NoFiscalPrintRowSell(0, "TOT EURO TR", FormatNumber(sTotale, 2), True, False)
        Else
            objRegCassa.NoFiscalPrintRowSell(0, "TOT EURO", FormatNumber(sTotale, 2), True, False)
        End If

        If sTavolo <> String.Empty Then

            ' Unlike the receipt, the reservation lookup here uses the nTavoloID parameter.
            Dim sDatiPrenotazione As String = getDatiPrenotazione(nTavoloID, False)
            If sDatiPrenotazione = String.Empty Then
                objRegCassa.NoFiscalPrintRow("", 0, False)
                objRegCassa.NoFiscalPrintRow(sTavolo.ToUpper, 0, False)

            Else

                Dim vDati() As String
                vDati = Split(sDatiPrenotazione, vbCrLf)

                If vDati.Length = 0 Then
                    objRegCassa.NoFiscalPrintRow("", 0, False)
                    objRegCassa.NoFiscalPrintRow(sDatiPrenotazione.ToUpper, 0, False)
                Else

                    Dim nRiga As Integer = 0
                    objRegCassa.NoFiscalPrintRow("", 0, False)
                    For nRiga = 0 To vDati.Length - 1
                        objRegCassa.NoFiscalPrintRow(vDati(nRiga).ToString.ToUpper, 0, False)
                    Next
                    objRegCassa.NoFiscalPrintRow("", 0, False)

                End If

            End If

        End If

        If nQuantitaCoperto > 0 Then
            objRegCassa.NoFiscalPrintRow("", 0, False)
            ' The share is the total divided by the cover count, to two decimals, e.g. total 60
            ' and 4 covers print 15.00.
            objRegCassa.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / CDec(nQuantitaCoperto), 2), 0, False)
        End If

        'RITIRO FISCALE
        If My.Settings.GestionePreconti = 5 Then
            ' GestionePreconti 5 adds a note to collect the fiscal document at the till.
            objRegCassa.NoFiscalPrintRow("", 0, False)
            objRegCassa.NoFiscalPrintRow("*RITIRARE DOCUMENTO FISCALE ALLA CASSA*", 1, False)
        End If

        If My.Settings.GestionePreconti = 6 Then
            ' GestionePreconti 6 adds two blank lines for a signature.
            objRegCassa.NoFiscalPrintRow("", 0, False)
            objRegCassa.NoFiscalPrintRow("FIRMA_________________________", 0, False)
            objRegCassa.NoFiscalPrintRow("", 0, False)
            objRegCassa.NoFiscalPrintRow("______________________________", 0, False)
            objRegCassa.NoFiscalPrintRow("", 0, False)
        End If

        objRegCassa.NoFiscalClose()

    End Sub

    ''' <summary>
    ''' Reprints a stored document as non-fiscal text. It loads the header and items by joining
    ''' Documenti to Documenti_Item on id_sys = id_rif, with the id embedded in the SQL as a quoted
    ''' literal. A missing document only shows a message.
    ''' </summary>
    Public Sub RCH_ETHRistampaScontrino(ByVal id_document As Long)

        Dim objRegCassa As New clsRegRCH(1)

        Dim sSQL As String = String.Empty

        Dim sPrezzo As String = String.Empty
        Dim nTotaleFree As Decimal = 0
        Dim sArticolo As String = String.Empty
        Dim dt As New DataTable
        Dim ln As Integer = 0
        Dim sNumero As String = String.Empty
        Dim dDataOra As String = String.Empty
        Dim sTotale As String = String.Empty
        Dim nTOTALE As Decimal
        nTOTALE = 0

        On Error Resume Next

        'PRELEVO I DATI DELLA FATTURA E DEL DETTAGLIO
        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo, Documenti_Item.Quantita,  Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep  " & _
                "FROM Documenti, Documenti_Item " & _
                "WHERE Documenti.id_sys=Documenti_Item.id_rif " & _
                "AND Documenti.id_sys='" & id_document & "'"

        ' Each returned row carries the header columns together with one item, so the header is
        ' read from the first row only.
        dt = getDataTable(sSQL, "Table", Nothing, True)

        If dt.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!", False, False, False, Nothing, "")
            Exit Sub
        End If

        'APRO IL FISCALE
        objRegCassa.NoFiscalOpen()

        'CICLO SU TUTTO IL DT DI DETTAGLIO
        For Each myrow As DataRow In dt.Rows

            Dim nQuantita_out As Decimal
            nQuantita_out = 1
            Dim nImporto_out As Decimal
            nImporto_out = 0


            'PRENDO I DATI DELLA TESTATA
            ln = ln + 1
            If ln = 1 Then
                sNumero = myrow.Item("numero").ToString
                ' The date is formatted as a short date and joined with the stored time text, for
                ' the footer line.
                dDataOra = FormatDateTime(myrow.Item("data").ToString, DateFormat.ShortDate) & " " & myrow.Item("ora").ToString
                sTotale = FormatNumber(myrow.Item("totale").ToString, 2)
            End If

            'PER LE STAMPE NON CONSIDERO I TRANSITI

            'SE C'E' UNA QUANTITA CORRETTA
            If IsNumeric(myrow.Item("quantita").ToString) = True Then nQuantita_out = CDec(myrow.Item("quantita").ToString)
            ' The description comes from CUSTOMgetDescrizioneArticolo with 32 and True passed.
            sArticolo = CUSTOMgetDescrizioneArticolo(myrow.Item("articolo").ToString, 32, True)
            sPrezzo = Math.Abs(CDec(myrow.Item("prezzo").ToString))
            nImporto_out = Math.Abs(CDec(myrow.Item("importo").ToString))
            ' Sale lines print the absolute line total rather than the unit price, so a row of 2
            ' at 3.00 prints 6.00. Negative-price rows are added up into the discount line below.
            If Convert.ToInt32(nQuantita_out) > 0 And CDec(myrow.Item("prezzo").ToString) <> 0 Then

                'stampo sul registratore il prodotto in vendita
                If CDec(myrow.Item("prezzo").ToString) > 0 Then

                    Call Sleep(25)

                    objRegCassa.NoFiscalPrintRowSell(Convert.ToInt32(nQuantita_out), sArticolo, nImporto_out, True, False)

                Else
                    'viene scalato dall'incassato
                    nTotaleFree = nTotaleFree + System.Math.Abs(CDec(myrow.Item("importo").ToString))
                End If

            End If
            nTOTALE = nTOTALE + myrow.Item("importo")
        Next

        If nTotaleFree > 0 Then
            ' The summed negative rows print as one indented SCONTO line, e.g. 3 becomes -3.00.
            objRegCassa.NoFiscalPrintRowSell(0, "    SCONTO", FormatNumber(-nTotaleFree, 2), True, False)
        End If

        objRegCassa.NoFiscalPrintRow("", 0, False)
        objRegCassa.NoFiscalPrintRow("OPERATORE " & m_Login_User.ToUpper, 0, False)

        ' The customer block is printed only when getClienteByDocument returns a non-empty name.
        Dim sCliente As String = getClienteByDocument(id_document)
        If sCliente <> String.Empty Then
            objRegCassa.NoFiscalPrintRow("", 0, False)
            objRegCassa.NoFiscalPrintRow("CLIENTE " & sCliente.ToUpper, 0, False)
        End If

        'TOTALE
        objRegCassa.NoFiscalPrintRow("", 0, False)
        objRegCassa.NoFiscalPrintRowSell(0, "TOT DOCUMENTO", FormatNumber(sTotale, 2), True, False)
        objRegCassa.NoFiscalPrintRow("", 0, False)

        Dim dtPagamenti As DataTable
        ' Only payments whose type has Tipo 'P' are listed, ordered by amount and then id_sys,
        ' each printed with its uppercased description.
        dtPagamenti = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P'  AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys", "Table", Nothing, True)
        For Each myrow As DataRow In dtPagamenti.Rows

            objRegCassa.NoFiscalPrintRowSell(0, myrow.Item("Descrizione").ToString.ToUpper, myrow.Item("Importo"), True, False)

        Next

        objRegCassa.NoFiscalPrintRow("", 0, False)

        ' The footer identifies the copy by the document number and the date and time taken from
        ' the first row.
        objRegCassa.NoFiscalPrintRow("RISTAMPA N. " + sNumero + " DEL " + dDataOra, 0, False)

        'CHIUDO IL FISCALE
        objRegCassa.NoFiscalClose()

    End Sub

End Module
