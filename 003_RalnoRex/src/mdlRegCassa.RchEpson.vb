' Prints three kinds of register document from the same order table (dtScontrino, one row per line
' with articolo, quantita, prezzo, importo, id_art and RepartoFiscale): a non-fiscal invoice copy,
' a fiscal receipt and a pre-bill. Each routine creates its own device object, opens a document,
' walks the rows to print sale, discount or text lines, adds footer lines, and closes the document
' last. All print calls must fall between the open and close calls. The invoice and receipt
' routines run under On Error Resume Next and decide their Boolean result from Err at the end. All
' three also read module-level values such as m_Login_User, m_ID_Tavolo_Selezionato and
' My.Settings.
Partial Module mdlRegCassa

    ''' <summary>
    ''' Prints the invoice as a non-fiscal document with the customer header, the article lines, one
    ''' merged discount line, the total, the table, the note and the payments. The total printed is
    ''' sTotaleFattura as passed in; it is not recomputed from the rows. Returns True only when no
    ''' runtime error was recorded.
    ''' </summary>
    Public Function RCH_ETHFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, _
                                   ByVal sDataFattura As String, _
                                   ByVal sClienteRagione As String, _
                                   ByVal sClienteIndirizzo1 As String, _
                                   ByVal sClienteIndirizzo2 As String, _
                                   ByVal sClientePartitaIva As String, _
                                   ByVal sClienteCodiceFiscale As String, _
                                   ByVal sClienteCodiceSDI As String, _
                                   ByVal dtPagamenti As DataTable, _
                                   ByVal nIdPagamento As Integer, _
                                   Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean

        ' Each call builds its own device object, so no printer state carries over between
        ' invoices.
        Dim mReg As New clsRegRCH(1)

        Dim sDescrizioneArticolo As String = String.Empty
        Dim sAliquotaIva As String = String.Empty
        Dim nQuantita As Decimal = 0
        Dim sTotaleRiga As String = String.Empty
        ' "1T" is never used as a department; this variable is later reused only to pass the
        ' payment id to getPagamento as text.
        Dim sRepartoIVA As String = "1T"
        Dim nIndice As Integer = 0
        Dim nRepartoIva As Integer = 0

        Dim nIncasso As Double = 0
        Dim sArticoloSconto As String = String.Empty

        ' A failing print call or conversion is skipped and the next statement runs, so the
        ' document is still closed and the error only shows up in the final Err check.
        On Error Resume Next

        'APRO UN DOCUMENTO GENERICO
        mReg.NoFiscalOpen()
        mReg.NoFiscalPrintRow(sClienteRagione, 2)
        mReg.NoFiscalPrintRow(sClienteIndirizzo1, 2)
        mReg.NoFiscalPrintRow(sClienteIndirizzo2, 2)
        mReg.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva, 2)
        ' The fiscal code line is left out when it is empty or identical to the P. IVA value, so
        ' the same number is not printed twice.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            mReg.NoFiscalPrintRow("C.FIS: " & sClienteCodiceFiscale, 2)
        End If
        mReg.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI, 2)
        mReg.NoFiscalPrintRow("", 0)
        mReg.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura, 0, True)
        mReg.NoFiscalPrintRow("", 0)

        For nIndice = 0 To dtScontrino.Rows.Count - 1

            ' The first row with an empty id_art ends the loop, and no later rows are printed even
            ' if they hold articles.
            If dtScontrino.Rows(nIndice).Item("id_art").ToString = String.Empty Then Exit For

            ' A non-numeric or missing quantity counts as 1. The numeric text is converted to
            ' Decimal implicitly.
            If IsNumeric(dtScontrino.Rows(nIndice).Item("quantita").ToString) Then
                nQuantita = dtScontrino.Rows(nIndice).Item("quantita").ToString
            Else
                nQuantita = 1
            End If

            'Controllo sulla quantita' e sull'importo
            If nQuantita > 0 And CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0 Then

                ' Only rows with a positive quantity and a nonzero price get here. Val yields 0
                ' for a non-numeric department, so such rows are dropped silently.
                nRepartoIva = Val(dtScontrino.Rows(nIndice).Item("RepartoFiscale").ToString)

                If nRepartoIva > 0 Then
                    ' Positive prices print at once. Negative-price rows are held back and merged
                    ' into one discount line after the loop.
                    If CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) > 0 Then
                        mReg.NoFiscalPrintRowSell(dtScontrino.Rows(nIndice).Item("quantita").ToString, _
                                                  dtScontrino.Rows(nIndice).Item("articolo").ToString, _
                                                  dtScontrino.Rows(nIndice).Item("importo").ToString, True, False)
                    Else
                        ' Example: discount rows with importo -2.00 and -3.50 give nIncasso 5.50,
                        ' and only the last such row's article name is kept for the label.
                        nIncasso += Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))
                        sArticoloSconto = dtScontrino.Rows(nIndice).Item("articolo").ToString
                    End If
                End If

            End If

        Next

        If nIncasso > 0 Then
            ' Prints the merged discount as quantity "1" with a negative amount, e.g. -5.50, under
            ' the last discount's name.
            mReg.NoFiscalPrintRowSell("1", sArticoloSconto, -nIncasso, True, False)
        End If

        mReg.NoFiscalPrintRow("", 0)
        ' Quantity 0 makes this a label-and-amount line rather than a sale of units.
        mReg.NoFiscalPrintRowSell(0, "TOT EURO", sTotaleFattura, True, True)

        If sTavolo <> String.Empty Then
            mReg.NoFiscalPrintRow("", 0)
            ' Any text containing "TAVOLO" also contains "TAV", so the first test alone decides.
            ' "Tav 5" prints as "TAV 5", while "5" becomes "TAVOLO 5".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                mReg.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True)
            Else
                mReg.FiscalPrintRowNoFiscal("TAVOLO " & sTavolo.ToUpper, True)
            End If
        End If

        If sNote <> String.Empty Then
            mReg.NoFiscalPrintRow("", 0)
            mReg.NoFiscalPrintRow(sNote, 0)
        End If

        ' With no payment rows, the single payment given by nIdPagamento is printed without an
        ' amount. Otherwise one line per row carries that row's payment and Totale.
        If dtPagamenti Is Nothing OrElse dtPagamenti.Rows.Count = 0 Then
            ' getPagamento takes the payment id as a string, so the integer is converted first.
            sRepartoIVA = CStr(nIdPagamento)
            mReg.NoFiscalPrintRow("", 0)
            mReg.NoFiscalPrintRow("PAGAMENTO: " & mdlGenerale.getPagamento(sRepartoIVA), 0)

        Else
            For Each row As DataRow In dtPagamenti.Rows
                mReg.NoFiscalPrintRow("", 0)
                ' Each payment row's Codice is turned into a name, and its Totale is shown as
                ' currency with two decimals in the current culture.
                mReg.NoFiscalPrintRow("PAGAMENTO: " & mdlGenerale.getPagamento(row("Codice").ToString) & " " & FormatCurrency(row("Totale").ToString, 2), 0)
            Next
        End If

        mReg.NoFiscalPrintRow("", 0)
        mReg.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1)
        mReg.NoFiscalClose()

        ' Only Err is checked, so the result is False whenever any earlier step raised an error,
        ' even though the remaining lines were still sent.
        If Err().Number = 0 Then
            RCH_ETHFattura = True
        Else
            RCH_ETHFattura = False
        End If

    End Function

    ''' <summary>
    ''' Prints a fiscal receipt: sale and discount lines, then the suspended customer, fidelity
    ''' balance, table or reservation, operator and order number, the lottery code, and the payment
    ''' close or a credit ticket. Finally it stores the device's fiscal key against the document. It
    ''' returns True without printing when the table has no fiscal articles, and False when the
    ''' fiscal open fails.
    ''' </summary>
    Public Function EPSON_ETHScontrino(ByRef dtScontrino As DataTable, _
                                   ByRef nIDPagamento As Long, _
                                   ByVal nIncassato As Decimal, _
                                   ByVal sTavolo As String, _
                                   Optional ByVal nProgressivoGiornaliero As Long = 0, _
                                   Optional ByVal dtPagamenti As DataTable = Nothing, _
                                   Optional ByVal sFidelityCardSaldoPrint As String = "", _
                                   Optional ByVal oResultDocumento As mdlApplication.oDocumento = Nothing, _
                                   Optional ByVal nIDClienteSospeso As Long = 0, _
                                   Optional ByVal sCodiceLotteria As String = "", _
                                   Optional ByVal nCodiceAzienda As Int32 = 1, _
                                   Optional ByVal sDigitalType As Long = 0, Optional ByVal sDigitalEmail As String = "", Optional ByVal sDigitalMobile As String = "") As Boolean
        Dim mReg As New clsRegEpsonPos(1)

        Dim sPrezzoArticolo As String = String.Empty
        Dim sDescrizioneArticolo As String = String.Empty
        Dim nQuantita As Decimal = 0
        Dim nRepartoIva As Int32 = 0
        Dim nIndice As Int32 = 0
        Dim nIncasso As Decimal = 0
        Dim sArticoloSconto As String = String.Empty

        On Error Resume Next

        ' With no fiscal articles there is nothing to register, and this counts as success.
        If Not ExistAricoliFiscali(dtScontrino) Then Return True

        ' If the open fails, the routine returns before any line reaches the device.
        If Not mReg.FiscalOpen Then Return False

        ' Digital delivery is requested when either an email or a mobile number is given.
        ' sDigitalType, despite its prefix, is a Long.
        If sDigitalEmail <> String.Empty Or sDigitalMobile <> String.Empty Then
            mReg.FiscalPrintSendEmail(sDigitalEmail, sDigitalMobile, sDigitalType)
        End If


        ' For company 2 the device address and port fields are overwritten after FiscalOpen has
        ' already run, so only the calls that follow can see these values.
        If nCodiceAzienda = 2 Then
            mReg.m_ip = m_RegCassa2Com
            mReg.m_ip_port = m_RegBaund2Rate
        End If

        For nIndice = 0 To dtScontrino.Rows.Count - 1

            ' The description is requested at width 36, and the later MANCIA, # and % checks all
            ' test this returned text.
            sDescrizioneArticolo = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(nIndice).Item("articolo").ToString, 36, False)

            If IsNumeric(dtScontrino.Rows(nIndice).Item("quantita").ToString) Then
                nQuantita = dtScontrino.Rows(nIndice).Item("quantita").ToString
            Else
                nQuantita = 1
            End If

            ' The unit price is always positive here. Negative rows are told apart by testing the
            ' raw prezzo and importo values instead.
            sPrezzoArticolo = Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString))

            'Se c'e' stata la modifica del prezzo allora il totale TOT riassume si deve spostare su articolo, quantita e prezzo
            If nQuantita = 0 And CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0 Then
                ' A zero quantity with a price is sold as one unit, and importo is overwritten
                ' with the price in the caller's table, so the change outlives this call.
                nQuantita = 1
                dtScontrino.Rows(nIndice).Item("importo") = dtScontrino.Rows(nIndice).Item("prezzo")
            End If
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If nQuantita <> Math.Truncate(nQuantita) Then nQuantita = 1 : sPrezzoArticolo = Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))

            'Controllo sulla quantita' e sull'importo
            If nQuantita > 0 And CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0 Or My.Settings.StampaPrecontoPrezziZero = 1 Then

                ' And binds tighter than Or, so when StampaPrecontoPrezziZero is 1 every row
                ' enters this branch, including rows with zero quantity or price.
                nRepartoIva = Val(dtScontrino.Rows(nIndice).Item("RepartoFiscale").ToString)

                ' A tip row always goes to the department from getRepartoFiscaleMancia, whatever
                ' its RepartoFiscale value is.
                If sDescrizioneArticolo.ToUpper = "MANCIA" Then
                    nRepartoIva = getRepartoFiscaleMancia()
                End If

                If nRepartoIva > 0 Then
                    ' Because of the Or, a negative price still takes this branch while id_art is
                    ' 0 or more. Only rows with both a negative price and a negative id_art reach
                    ' the discount branch.
                    If CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) >= 0 Or CDec(dtScontrino.Rows(nIndice).Item("id_art").ToString) >= 0 Then
                        If CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0 Then
                            ' Sells nQuantita units at the positive unit price in department
                            ' nRepartoIva. Example: 2 coffees at 1.20 print as quantity 2 at 1.20,
                            ' and the device forms the line total.
                            mReg.FiscalPrintRowSell(nQuantita, sDescrizioneArticolo, sPrezzoArticolo, , nRepartoIva)
                        Else
                            ' A zero-price row is printed as text such as "2 X NAME" with no
                            ' amount, unless the activity name contains the tested string.
                            If Not m_Attivita_Nome.ToUpper.Contains("OBRAREN") Then
                                mReg.FiscalPrintRowNoFiscal(nQuantita & " X " & sDescrizioneArticolo, True)
                            End If
                        End If
                    ElseIf CDec(dtScontrino.Rows(nIndice).Item("importo").ToString) <> 0 Then
                        ' Unlike the invoice, each discount row is printed at once as a negative
                        ' sale of one unit. nIncasso only holds the current row and is not summed.
                        nIncasso = Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))
                        sArticoloSconto = sDescrizioneArticolo
                        mReg.FiscalPrintRowSell(1, sArticoloSconto, -Math.Abs(nIncasso), , , False)
                    ElseIf My.Settings.StampaPrecontoPrezziZero = 1 Then
                        ' Zero-amount rows are printed as plain uppercase text with the # marker
                        ' removed when the setting is 1.
                        mReg.FiscalPrintRowNoFiscal(sDescrizioneArticolo.Replace("#", "").ToUpper, True)
                    End If
                End If
            ElseIf sDescrizioneArticolo.Contains("#") Or My.Settings.StampaPrecontoPrezziZero = 1 Then
                ' Rows that fail the quantity and price test still print as text when the
                ' description carries the # marker.
                mReg.FiscalPrintRowNoFiscal(sDescrizioneArticolo.Replace("#", "").ToUpper, True)
            End If

        Next

        ' A blank line separates the item lines from the footer lines.
        mReg.FiscalPrintRowNoFiscal(" ", True)

        If nIDClienteSospeso > 0 Then
            ' Only the first matching customer row is used, and the tax code line is skipped when
            ' it is empty.
            Dim dtSospeso As DataTable = getDataTableCliente(nIDClienteSospeso)
            If dtSospeso.Rows.Count > 0 Then
                mReg.FiscalPrintRowNoFiscal(dtSospeso.Rows(0)("Cognome").ToString & " " & dtSospeso.Rows(0)("Nome").ToString, True)
                mReg.FiscalPrintRowNoFiscal(dtSospeso.Rows(0)("Indirizzo").ToString, True)
                mReg.FiscalPrintRowNoFiscal(dtSospeso.Rows(0)("Cap").ToString & " " & dtSospeso.Rows(0)("Citta").ToString, True)
                If dtSospeso.Rows(0)("CodFiscale").ToString <> String.Empty Then mReg.FiscalPrintRowNoFiscal(dtSospeso.Rows(0)("CodFiscale").ToString, True)
                ' sDescrizioneArticolo still holds the last row's description from the loop. InStr
                ' returns a position, and any nonzero position counts as True.
                If InStr(sDescrizioneArticolo, "%") Then mReg.FiscalPrintRowNoFiscal(sDescrizioneArticolo, True)
                mReg.FiscalPrintRowNoFiscal(" ", True)
            End If
        End If

        If sFidelityCardSaldoPrint <> String.Empty Then
            mReg.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True)
        End If

        If sTavolo <> String.Empty Then

            ' The reservation is looked up for the globally selected table, not from sTavolo. The
            ' sTavolo text is printed only when there is no reservation.
            Dim sPrenotazione As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato, False)
            Dim arrPrenotazione() As String

            If sPrenotazione = String.Empty Then
                mReg.FiscalPrintRowNoFiscal("", True)
                mReg.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True)
            Else
                arrPrenotazione = Split(sPrenotazione, vbNewLine)
                If arrPrenotazione.Length = 0 Then
                    mReg.FiscalPrintRowNoFiscal("", True)
                    mReg.FiscalPrintRowNoFiscal(sPrenotazione.ToUpper, True)
                Else
                    Dim nIndice2 As Integer = 0
                    ' nIndice is reused as the counter here. A blank line goes before the first
                    ' reservation line and another after the last one.
                    For nIndice = 0 To arrPrenotazione.Length - 1
                        If nIndice = 0 Then mReg.FiscalPrintRowNoFiscal("", True)
                        mReg.FiscalPrintRowNoFiscal(arrPrenotazione(nIndice).ToString.ToUpper, True)
                    Next
                    mReg.FiscalPrintRowNoFiscal("", True)
                End If
            End If

        End If

        ' The logged-in operator's name is printed in upper case when one is set.
        If m_Login_User <> String.Empty Then
            mReg.FiscalPrintRowNoFiscal(m_Login_User.ToUpper, True)
        End If

        ' The label depends on the activity's m_Attivita_Piva value. For one of those values the
        ' number is not the parameter but is read from the table's open order.
        If nProgressivoGiornaliero > 0 Then
            Dim nProgressivoPrint As String = 0
            Dim sGuidCloud As String = String.Empty
            Dim sDescrizioneProgressivo As String = "PROGRESSIVO"
            If m_Attivita_Piva = "07579631214" Then sDescrizioneProgressivo = "ORDINE"
            If m_Attivita_Piva = "02590200644" Then sDescrizioneProgressivo = "NUMERO ORDINE"
            If m_Attivita_Piva = "03187560648" Then sDescrizioneProgressivo = "NUMERO ORDINE"
            If m_Attivita_Piva = "16269411001" Then sDescrizioneProgressivo = "NUMERO ORDINE"

            If m_Attivita_Piva = "16269411001" Then ' Per gestire ordine

                ' Reads the first unpaid, non-cancelled item of an open order (Stato 'A') on the
                ' selected table, sorted by order and position. It yields that order's cloud id
                ' and daily number.
                Dim dtRis As DataTable = getDataTable("SELECT Tavoli_Ordini.GuidCloud, Tavoli_Ordini.Progressivo_Giornaliero" & _
                                                       " FROM Tavoli_Ordini INNER JOIN" & _
                                                       " Tavoli ON Tavoli_Ordini.id_tav=Tavoli.id_sys INNER JOIN" & _
                                                       " Tavoli_Ordini_Articoli ON Tavoli_Ordini_Articoli.id_ord=Tavoli_Ordini.id_sys LEFT JOIN" & _
                                                       " Articoli ON Tavoli_Ordini_Articoli.id_art=Articoli.id_sys" & _
                                                       " WHERE Tavoli_Ordini.id_tav='" & m_ID_Tavolo_Selezionato & "' AND Tavoli_Ordini.Stato='A' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Pagato=0" & _
                                                       " ORDER BY Tavoli_Ordini_Articoli.id_ord, Tavoli_Ordini_Articoli.Posizione", "Table", Nothing, True)
                If dtRis.Rows.Count > 0 Then
                    sGuidCloud = dtRis.Rows(0).Item("GuidCloud").ToString
                    nProgressivoPrint = dtRis.Rows(0).Item("Progressivo_Giornaliero").ToString
                End If
                dtRis.Dispose()

                ' The number prints only when the order's cloud id equals m_WSimmpact_guid, e.g.
                ' Progressivo_Giornaliero 12 gives "NUMERO ORDINE #A-12". Otherwise no order line
                ' is printed for this activity.
                If sGuidCloud = m_WSimmpact_guid Then
                    nProgressivoPrint = "A-" & nProgressivoPrint
                    mReg.FiscalPrintRowNoFiscal(sDescrizioneProgressivo & " #" & nProgressivoPrint, True, 1, True)
                End If

            Else
                mReg.FiscalPrintRowNoFiscal(sDescrizioneProgressivo & " #" & nProgressivoGiornaliero, True, 1, True)
            End If
        End If

        If sCodiceLotteria <> String.Empty Then
            mReg.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If

        ' With no return code set the receipt closes normally. Otherwise a credit ticket line and
        ' its barcode are printed, and the close is called with False.
        If oResultDocumento.tRientroCodice = String.Empty Then

            ' For a payment named BONIFICO, the activity IBAN is printed before the payment close.
            If getPagamento(CStr(nIDPagamento), True) = "BONIFICO" Then
                mReg.FiscalPrintRowNoFiscal("IBAN:", True)
                mReg.FiscalPrintRowNoFiscal(getIbanAttivita(False), True)
            End If

            mReg.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, True)
        Else
            mReg.FiscalPrintRowNoFiscal("* CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2) & "*", True, 1)
            mReg.PrintRowBarcode(oResultDocumento.tRientroCodice.ToUpper, True)
            mReg.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, False)
        End If

        ' The fiscal key read from the device is saved for the document id whether or not an error
        ' occurred.
        mdlGenerale.UpdateEcrResult(oResultDocumento.tId_Documento, mReg.m_result_fiscal_key)

        If Err().Number = 0 Then
            ' With GestioneScontrini set to 6, the last receipt is reprinted, but only when no
            ' error was recorded.
            If My.Settings.GestioneScontrini = 6 Then
                mReg.FiscalPrintRistampaUltimoScontrino()
            End If
            EPSON_ETHScontrino = True
        Else
            EPSON_ETHScontrino = False
        End If

    End Function

    ''' <summary>
    ''' Prints a non-fiscal pre-bill with the item lines, total, table or reservation, per-person
    ''' share, a footer chosen by GestionePreconti, and the note. It has no error handler, so a
    ''' failing conversion stops the routine and the exception goes to the caller.
    ''' </summary>
    Public Sub EPSON_ETHPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P", Optional ByVal sNote As String = "")

        Dim mReg As New clsRegEpsonPos(1)

        Dim nCopertoQuantita As Integer = 0

        Dim nIndice As Integer = 0

        mReg.NoFiscalOpen()

        For nIndice = 0 To dtScontrino.Rows.Count - 1
            ' Cover rows are counted by any article name containing "COPERT", and their quantities
            ' are summed to give the number of people.
            If dtScontrino.Rows(nIndice).Item("articolo").ToString.ToUpper.Contains("COPERT") Then
                nCopertoQuantita += Val(dtScontrino.Rows(nIndice).Item("quantita").ToString)
            End If

            ' Rows with an article id print when importo is nonzero, or when it is zero and
            ' MenuGiorno is below 101. Rows without an id print indented with quantity 0, and only
            ' when importo is nonzero.
            If Val(dtScontrino.Rows(nIndice).Item("id_art").ToString) > 0 Then
                'Controllo sulla quantita' e sull'importo
                If CDbl(dtScontrino.Rows(nIndice).Item("importo").ToString) <> 0 Then
                    mReg.NoFiscalPrintRowSell(dtScontrino.Rows(nIndice).Item("quantita").ToString, dtScontrino.Rows(nIndice).Item("articolo").ToString, CDec(dtScontrino.Rows(nIndice).Item("importo").ToString), True, 1)
                ElseIf Val(dtScontrino.Rows(nIndice).Item("MenuGiorno").ToString) < 101 Then
                    mReg.NoFiscalPrintRowSell(dtScontrino.Rows(nIndice).Item("quantita").ToString, dtScontrino.Rows(nIndice).Item("articolo").ToString, CDec(dtScontrino.Rows(nIndice).Item("importo").ToString), True, 1)
                End If
            Else
                If CDec(dtScontrino.Rows(nIndice).Item("importo").ToString) <> 0 Then
                    mReg.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(nIndice).Item("articolo").ToString, CDec(dtScontrino.Rows(nIndice).Item("importo").ToString), True, 1)
                End If
            End If
        Next

        mReg.NoFiscalPrintRow("", 0, 1)

        If sTipoStampa = "T" Then
            ' FormatNumber rounds the total to two decimals before CDec. Type "T" only changes the
            ' label.
            mReg.NoFiscalPrintRowSell(0, "TOTALE EURO TR", CDec(FormatNumber(sTotale, 2)), True, 3)
        Else
            mReg.NoFiscalPrintRowSell(0, "TOTALE EURO", CDec(FormatNumber(sTotale, 2)), True, 3)
        End If

        If sTavolo <> String.Empty Then

            Dim sPrenotazione As String = getDatiPrenotazione(nTavoloID, False)
            Dim arrPrenotazione() As String

            If sPrenotazione = String.Empty Then
                mReg.NoFiscalPrintRow("", 0, 1)
                ' Without a reservation, the table and the operator share a single line.
                mReg.NoFiscalPrintRow(sTavolo.ToUpper & " - " & m_Login_User.ToUpper, 0, 1)
            Else
                arrPrenotazione = Split(sPrenotazione, vbCrLf)
                If arrPrenotazione.Length = 0 Then
                    mReg.NoFiscalPrintRow("", 0, 1)
                    mReg.NoFiscalPrintRow(sPrenotazione.ToUpper, 0, 1)
                Else
                    Dim nIndice2 As Integer = 0
                    mReg.NoFiscalPrintRow("", 0, 1)
                    For nIndice2 = 0 To arrPrenotazione.Length - 1
                        mReg.NoFiscalPrintRow(arrPrenotazione(nIndice2).ToString.ToUpper, 0, 1)
                    Next
                End If
            End If

        End If

        If nCopertoQuantita > 0 Then
            mReg.NoFiscalPrintRow("", 0, 1)
            ' Example: sTotale "90" with 4 covers prints "TOT A PERSONA" followed by 22.50 in the
            ' current number format.
            mReg.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / nCopertoQuantita, 2), 0, 1)
        End If

        ' Values 5, 6 and 7 each add their own footer. Any other value adds none.
        If My.Settings.GestionePreconti = 5 Then
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("*RITIRARE DOCUMENTO FISCALE ALLA CASSA*", 1, 1)
        End If
        If My.Settings.GestionePreconti = 6 Then
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("FIRMA_________________________", 0, 1)
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("______________________________", 0, 1)
            mReg.NoFiscalPrintRow("", 0, 1)
        End If
        If My.Settings.GestionePreconti = 7 Then
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("ROOM_________________________", 0, 1)
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("NAME_________________________", 0, 1)
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow("SIGNATURE_________________________", 0, 1)
            mReg.NoFiscalPrintRow("", 0, 1)
        End If

        If sNote <> String.Empty Then
            ' The "SCARICO ZERO" marker and line breaks are removed, so the note prints as one
            ' uppercase line.
            sNote = sNote.Replace("SCARICO ZERO", String.Empty)
            sNote = sNote.Replace(vbNewLine, String.Empty)
            mReg.NoFiscalPrintRow("", 0, 1)
            mReg.NoFiscalPrintRow(sNote.ToUpper, 0, 1)
        End If

        ' The document is closed after the last line.
        mReg.NoFiscalClose()

    End Sub

End Module
