' Prints register output through two device objects: a non-fiscal copy of an invoice, non-fiscal
' reprints of a saved document read from the Documenti tables, a fiscal sale receipt, and a
' pre-bill for a table. Each routine creates its own device object, opens a fiscal or non-fiscal
' print, sends its rows in a fixed order and then closes it, so every row must be sent between the
' open and close calls. Item rows come from a DataTable with columns such as quantita, prezzo,
' importo, articolo and RepartoFiscale. In the invoice, receipt and reprints, rows with a negative
' price are not printed one by one but are summed into a single discount line. The logged-in name
' in m_Login_User appears on the reprints, the receipt and the pre-bill.
Partial Module mdlRegCassa
    ''' <summary>
    ''' Prints the invoice as non-fiscal text: client block, invoice number and date, item lines,
    ''' discount, total, optional table and notes, payments and a closing notice.
    ''' </summary>
    Public Function MICRELEC_ETHFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal sClienteCodiceSDI As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean
        Dim oMicrel As New clsRegMicrelec(1, 0)
        Dim sDescrizione As String = String.Empty
        Dim sPrezzo As String = String.Empty
        Dim nQt As Decimal = 0
        Dim sDescrizioneFidelity As String = String.Empty
        Dim sPagamento As String = "1T"
        Dim nIndice As Integer = 0
        Dim nReparto As Integer = 0
        Dim tScontoTotale As Decimal = 0
        Dim tDescrizioneSconti As String = String.Empty

        ' A runtime error in any step moves on to the next statement instead of leaving the
        ' function, so NoFiscalClose is still reached; the Boolean result is taken from Err.Number
        ' at the end.
        On Error Resume Next
        Call oMicrel.NoFiscalOpen()

        'testata azienda --------------------------------------------
        Call oMicrel.NoFiscalPrintIntestazioneAzienda()

        'inserisco DATI CLIENTE
        Call oMicrel.NoFiscalPrintRow(sClienteRagione, 2)
        Call oMicrel.NoFiscalPrintRow(sClienteIndirizzo1, 2)
        Call oMicrel.NoFiscalPrintRow(sClienteIndirizzo2, 2)
        Call oMicrel.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva, 2)
        ' The tax code gets its own line only when it is present and differs from the VAT number,
        ' so a client whose two codes match shows just the P. IVA line.
        If sClienteCodiceFiscale <> "" And sClienteCodiceFiscale <> sClientePartitaIva Then
            Call oMicrel.NoFiscalPrintRow("C.FIS: " & sClienteCodiceFiscale, 2)
        End If
        Call oMicrel.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI, 2)
        Call oMicrel.NoFiscalPrintRow("", 0)
        Call oMicrel.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura, 0)
        Call oMicrel.NoFiscalPrintRow("", 0)

        ' inserisco righe scontrino
        For nIndice = 0 To dtScontrino.Rows.Count - 1
            'righe
            If dtScontrino.Rows(nIndice).Item("id_art").ToString = "" Then
                ' Reading stops at the first row with an empty id_art, and no row after it is
                ' printed, even one with an article.
                Exit For
            End If

            ' A quantity that is not numeric counts as 1, so the row still passes the quantity
            ' test below.
            If IsNumeric(dtScontrino.Rows(nIndice).Item("quantita").ToString) Then
                nQt = CDec(dtScontrino.Rows(nIndice).Item("quantita").ToString)
            Else
                nQt = 1
            End If

            ' Rows priced at zero are skipped.
            If (nQt > 0) And (CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0) Then
                ' Val reads only the leading number of RepartoFiscale, so an empty or non-numeric
                ' department gives 0 and the row is dropped by the next test.
                nReparto = CInt(Val(dtScontrino.Rows(nIndice).Item("RepartoFiscale").ToString))

                If nReparto > 0 Then
                    If CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) > 0 Then
                        ' Positive-priced rows are printed with the raw quantita text and the line
                        ' amount importo, not the unit price.
                        Call oMicrel.NoFiscalPrintRowSell(dtScontrino.Rows(nIndice).Item("quantita").ToString, dtScontrino.Rows(nIndice).Item("articolo").ToString, CDec(dtScontrino.Rows(nIndice).Item("importo").ToString), True)
                    Else
                        ' Negative-priced rows are summed as a positive value, and the last one's
                        ' article text becomes the label. For example, rows with importo -2 and -3
                        ' give one line of -5 under the second row's description.
                        tScontoTotale += Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))
                        tDescrizioneSconti = dtScontrino.Rows(nIndice).Item("articolo").ToString
                    End If
                End If
            End If
        Next

        If tScontoTotale > 0 Then
            ' The summed discount is printed once, after all items, as a single line with quantity
            ' 1 and a negative amount.
            Call oMicrel.NoFiscalPrintRowSell(CInt("1"), tDescrizioneSconti, CDec(-tScontoTotale), True)
        End If


        Call oMicrel.NoFiscalPrintRow("", 0)
        ' The total line uses the caller's sTotaleFattura unchanged, so it can differ from the sum
        ' of the printed lines.
        Call oMicrel.NoFiscalPrintRowSell(0, "TOT EURO", sTotaleFattura, True)


        ' aggiungo eventuale tavolo
        If sTavolo <> String.Empty Then
            Call oMicrel.NoFiscalPrintRow("", 0)

            ' A value that already contains "TAV" is printed as it is, in upper case; anything
            ' else gets a "TAVOLO " prefix, so "12" prints as "TAVOLO 12" and "tav 5" as "TAV 5".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                Call oMicrel.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            Else
                Call oMicrel.FiscalPrintRowNoFiscal("TAVOLO " & sTavolo.ToUpper, True, 0)
            End If
        End If

        ' aggiungo NOTE 
        If sNote <> String.Empty Then
            Call oMicrel.NoFiscalPrintRow("", 0)
            Call oMicrel.NoFiscalPrintRow(sNote, 0)
        End If

        ' stampo pagamenti
        If dtPagamenti Is Nothing = True OrElse dtPagamenti.Rows.Count = 0 Then
            ' With no payment table, the single payment id is turned into text and passed to
            ' getPagamento, which gives the label for one PAGAMENTO line.
            sPagamento = nIdPagamento
            Call oMicrel.NoFiscalPrintRow("", 0)
            Call oMicrel.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(sPagamento, True), 0)
        Else
            For Each oRow As DataRow In dtPagamenti.Rows
                Call oMicrel.NoFiscalPrintRow("", 0)
                ' One line per payment row, with its own payment and its Totale formatted as
                ' currency in the current culture.
                Call oMicrel.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(oRow("Codice").ToString, True) & " " & FormatCurrency(oRow("Totale").ToString, 2), 0)
            Next
        End If

        Call oMicrel.NoFiscalPrintRow("", 0)
        Call oMicrel.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1)


        Call oMicrel.NoFiscalClose()
        If Err.Number = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds a copy of a saved document as non-fiscal text: items, summed discount, operator,
    ''' credit client, stored total, payments and a RISTAMPA footer with the original number and
    ''' date.
    ''' </summary>
    Public Sub MICRELEC_ETHRistampaScontrino(ByVal id_document As Long)
        Dim oMicre As New clsRegMicrelec(1, 0)
        Dim sSQL As String = String.Empty
        Dim tTotalSconto As Decimal = 0
        Dim dtRighe As New DataTable()
        Dim nIndice As Integer = 0
        Dim sNumeroStornato As String = String.Empty
        Dim sDataStornato As String = String.Empty
        Dim sTotaleStornato As String = String.Empty
        Dim tSommaImponibileRighe As Decimal = 0
        On Error Resume Next

        ' The join repeats the header fields (Numero, Data, Ora, Totale) on every item row, which
        ' is why they are read from the first row only.
        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo, Documenti_Item.Quantita, " _
            & " Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep " _
            & " FROM Documenti, Documenti_Item WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"
        dtRighe = getDataTable(sSQL, "Table", Nothing, True)
        ' An unknown id shows a message and returns before NoFiscalOpen, so nothing is sent to the
        ' device.
        If dtRighe.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!", False, False, False, Nothing, "")
            Exit Sub
        End If

        Call oMicre.NoFiscalOpen()

        For Each orow As DataRow In dtRighe.Rows
            ' Declared inside the loop, so each row starts with quantity 1 and keeps it when
            ' quantita is not numeric.
            Dim nQt As Decimal = 1
            Dim ImpUnit, ImpTot As Decimal
            Dim tDescrizione As String

            ImpUnit = 0
            ImpTot = 0
            nIndice += 1
            'totale documento e numero
            If nIndice = 1 Then
                sNumeroStornato = orow("numero").ToString
                ' The short date followed by the stored time text, used only in the closing
                ' RISTAMPA line.
                sDataStornato = FormatDateTime(CDate(orow("data").ToString), vbShortDate) & " " & orow("ora").ToString
                sTotaleStornato = FormatNumber(orow("totale").ToString, 2)
            End If

            If IsNumeric(orow("quantita").ToString) Then
                nQt = CDec(orow("quantita").ToString)
            End If


            tDescrizione = MICRELECDescrizioneArticolo(orow("articolo").ToString, 32, True)

            Dim tPrezzoUnitario, tPrezzoTotale As Decimal
            tPrezzoUnitario = Math.Abs(CDec(orow("prezzo").ToString))
            tPrezzoTotale = Math.Abs(CDec(orow("importo").ToString))

            ' CInt rounds to the nearest even integer on a tie, so a quantity of 0.3 or 0.5
            ' becomes 0 and the row is skipped, while 1.5 prints as 2. The printed amount is
            ' always the absolute importo.
            If (CInt(nQt) > 0) And (CDec(orow("prezzo").ToString) <> 0) Then
                If CDec(orow("prezzo").ToString) > 0 Then
                    ' Waits 25 ms before each sold line is sent.
                    Threading.Thread.Sleep(25)
                    Call oMicre.NoFiscalPrintRowSell(CInt(nQt), tDescrizione, tPrezzoTotale, True)
                Else
                    ' Discount rows are summed by absolute importo and printed after the loop as
                    ' one "    SCONTO" line.
                    tTotalSconto += Math.Abs(CDec(orow("importo").ToString))
                End If
            End If

            tSommaImponibileRighe += orow("importo")
        Next

        If tTotalSconto > 0 Then
            ' For example, discount rows of -1.50 and -2.00 produce one SCONTO line of -3.50,
            ' formatted to two decimals.
            Call oMicre.NoFiscalPrintRowSell(0, "    SCONTO", FormatNumber(-tTotalSconto, 2), True)
        End If

        Call oMicre.NoFiscalPrintRow("", 0)
        Call oMicre.NoFiscalPrintRow("OPERATORE " & m_Login_User.ToUpper, 0)

        'sistemo cliente a credito
        Dim sClienteCredito As String = getClienteByDocument(id_document)
        If sClienteCredito <> String.Empty Then
            Call oMicre.NoFiscalPrintRow("", 0)
            Call oMicre.NoFiscalPrintRow("CLIENTE " & sClienteCredito.ToUpper, 0)
        End If

        Call oMicre.NoFiscalPrintRow("", 0)
        ' The total is the header Totale taken from the first row, not the sum of the item lines.
        Call oMicre.NoFiscalPrintRowSell(0, "TOT DOCUMENTO", FormatNumber(sTotaleStornato, 2), True)
        Call oMicre.NoFiscalPrintRow("", 0)


        'stampo pagamenti
        Dim dtPagamenti As DataTable = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P' " _
                                       & " AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys", "Table", Nothing, True)
        For Each oRowPagaemnti As DataRow In dtPagamenti.Rows
            Call oMicre.NoFiscalPrintRowSell(0, oRowPagaemnti("Descrizione").ToString.ToUpper, oRowPagaemnti("Importo"), True)
        Next


        Call oMicre.NoFiscalPrintRow("", 0)
        ' The footer repeats the original document's number and date-time, both captured from the
        ' first row.
        Call oMicre.NoFiscalPrintRow("RISTAMPA N. " & sNumeroStornato & " DEL " & sDataStornato, 0)
        Call oMicre.NoFiscalClose()
    End Sub

    ''' <summary>
    ''' Prints a fiscal sale receipt: item rows, then table, user, customer, loyalty,
    ''' progressive-number and lottery lines, and closes it with the payments. It returns False if
    ''' the print cannot be opened, and True without printing when ExistAricoliFiscali reports
    ''' false.
    ''' </summary>
    Public Function DITRON_WINECRScontrino(ByRef dtScontrino As DataTable, ByRef nIDPagamento As Long, ByVal nIncassato As Decimal, sTavolo As String, Optional ByVal nProgressivoGiornaliero As Long = 0, Optional ByVal dtPagamenti As DataTable = Nothing, Optional ByVal sFidelityCardSaldoPrint As String = "", Optional ByVal oResultDocumento As mdlApplication.oDocumento = Nothing, Optional ByVal nIDClienteSospeso As Long = 0, Optional ByVal sCodiceLotteria As String = "", Optional ByVal nCodiceAzienda As Integer = 1) As Boolean
        Dim oFisc As New clsDitronWinEcr()

        Dim sPrezzo As String = String.Empty
        Dim nQt As Decimal = 0
        Dim sDescrizione As String = String.Empty
        Dim nIndice As Integer = 0
        Dim nReparto As Integer = 0
        Dim tScontoTotale As Decimal = 0
        Dim tDescrizioneSconti As String = String.Empty

        On Error Resume Next

        'verifico presenza righe fiscali
        If ExistAricoliFiscali(dtScontrino) = False Then
            Return True
        End If

        ' If opening fails, nothing else runs and the caller gets False.
        If oFisc.FiscalOpen() = False Then
            Return False
        End If


        ' inserisco righe scontrino
        For nIndice = 0 To dtScontrino.Rows.Count - 1
            'righe
            sDescrizione = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(nIndice).Item("articolo").ToString, 36, False)

            If IsNumeric(dtScontrino.Rows(nIndice).Item("quantita").ToString) Then
                nQt = CDec(dtScontrino.Rows(nIndice).Item("quantita").ToString)
            Else
                nQt = 1
            End If

            ' The absolute unit price is kept as text in sPrezzo; the sign of prezzo still
            ' decides, below, whether the row is a sale or a discount.
            sPrezzo = Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString))
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If nQt <> Math.Truncate(nQt) Then nQt = 1 : sPrezzo = Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))

            ' A quantity of zero with a non-zero price is sold as one unit. Importo in
            ' the caller's table is overwritten with the unit price, so the change outlives this
            ' call.
            If CInt(nQt) = 0 And CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0 Then
                nQt = 1
                dtScontrino.Rows(nIndice).Item("importo") = dtScontrino.Rows(nIndice).Item("prezzo")
            End If

            ' Negative quantities and zero prices fall through to the Else branch, where only
            ' descriptions containing "#" are printed.
            If (CInt(nQt) > 0) And (CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) <> 0) Then
                nReparto = CInt(Val(dtScontrino.Rows(nIndice).Item("RepartoFiscale").ToString))

                ' A priced row with no positive department is neither sold nor printed.
                If nReparto > 0 Then
                    If CDec(dtScontrino.Rows(nIndice).Item("prezzo").ToString) > 0 Then
                        ' Sale lines pass the whole quantity, the unit price text and the
                        ' department.
                        Call oFisc.FiscalPrintRowSell(CInt(nQt), sDescrizione, sPrezzo, 0, nReparto, False, True)
                    Else
                        ' As in the invoice, discount rows are summed by absolute importo and
                        ' labelled with the last one's description.
                        tScontoTotale += Math.Abs(CDec(dtScontrino.Rows(nIndice).Item("importo").ToString))
                        tDescrizioneSconti = sDescrizione
                    End If
                End If
            Else
                ' Non-sold rows whose description contains "#" are printed as plain text in upper
                ' case with the "#" removed, after a 100 ms wait; for example, "#senza glutine"
                ' prints as "SENZA GLUTINE".
                If sDescrizione.Contains("#") Then
                    Threading.Thread.Sleep(100)
                    Call oFisc.FiscalPrintRowNoFiscal(sDescrizione.Replace("#", "").ToUpper, True, 0)
                End If
            End If
        Next

        If tScontoTotale > 0 Then
            Threading.Thread.Sleep(100)
            ' The summed discount goes out as one sale line of quantity 1 in department 1 with a
            ' negative price, for example -5 for discounts of 2 and 3.
            Call oFisc.FiscalPrintRowSell(1, tDescrizioneSconti, CStr(-Math.Abs(tScontoTotale)), 0, 1, False, True)
        End If


        ' aggiungo eventuale tavolo
        If sTavolo <> String.Empty Then
            ' Values containing "TAV", "ASP" or "-" are printed as given, in upper case; others
            ' get "TAVOLO " in front, so "7" prints as "TAVOLO 7".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Or sTavolo.ToUpper.Contains("ASP") Or sTavolo.ToUpper.Contains("-") Then
                sTavolo = sTavolo.ToUpper
            Else
                sTavolo = "TAVOLO " & sTavolo.ToUpper
            End If

            If sTavolo <> String.Empty Then
                Call oFisc.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            End If
        End If

        If m_Login_User <> String.Empty Then
            Call oFisc.FiscalPrintRowNoFiscal("UTENTE " & m_Login_User.ToUpper, True, 0)
        End If

        ' riapro scontrini
        If nIDClienteSospeso > 0 Then
            Call oFisc.FiscalPrintRowNoFiscal(getCliente(CInt(nIDClienteSospeso), False), True, 0)
            ' InStr returns the position of "%", or 0 if it is absent, and any non-zero position
            ' counts as True, so "SCONTO 10%" is printed and "SCONTO" is not.
            If InStr(tDescrizioneSconti, "%") Then
                Call oFisc.FiscalPrintRowNoFiscal(tDescrizioneSconti, True, 0)
            End If
        End If

        If sFidelityCardSaldoPrint <> String.Empty Then
            Call oFisc.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True, 0)
        End If

        If nProgressivoGiornaliero > 0 Then
            Call oFisc.FiscalPrintRowNoFiscal("PROGRESSIVO #" & nProgressivoGiornaliero, True, 0)
        End If

        ' The lottery code goes through its own FiscalPrintRowCodiceLotteria call, not a plain
        ' text line.
        If sCodiceLotteria <> String.Empty Then
            Call oFisc.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If

        ' With no return code, the receipt closes with a last argument of True. Otherwise it
        ' closes with False, then prints the CREDITO TICKET amount and the code as a barcode, in
        ' that order.
        If oResultDocumento.tRientroCodice = String.Empty Then
            Call oFisc.FiscalClose(dtPagamenti, CInt(nIDPagamento), nIncassato, True)
        Else
            Call oFisc.FiscalClose(dtPagamenti, CInt(nIDPagamento), nIncassato, False)
            Call oFisc.FiscalPrintRowNoFiscal("CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2), True, 1)
            Call oFisc.PrintRowBarcode(oResultDocumento.tRientroCodice.ToUpper, True)
        End If


        ' The result reflects any error raised after On Error Resume Next, including one in the
        ' close call.
        If Err.Number = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prints a pre-bill as non-fiscal text: item lines, a total labelled by sTipoStampa, table and
    ''' user, booking data for nTavoloID and a per-person amount from the counted covers. No error
    ''' handler is set here, so a failed conversion, such as a non-numeric importo, raises an
    ''' exception to the caller.
    ''' </summary>
    Public Sub DITRON_WINECRPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P")
        Dim oFisc As New clsDitronWinEcr()
        Dim nCoperti As Integer = 0
        Dim i As Integer = 0


        Call oFisc.NoFiscalOpen()

        For i = 0 To dtScontrino.Rows.Count - 1
            'righe
            If dtScontrino.Rows(i).Item("articolo").ToString.ToUpper.Contains("COPERT") Then
                ' Cover rows are found by "COPERT" in the upper-cased article text, and their
                ' quantities are summed, so rows of 2 and 3 covers give 5.
                nCoperti += Val(dtScontrino.Rows(i).Item("quantita").ToString)
            End If

            ' Rows with a positive id_art are articles; all other rows are handled as discount
            ' lines below.
            If Val(dtScontrino.Rows(i).Item("id_art").ToString) > 0 Then
                If CDbl(dtScontrino.Rows(i).Item("importo").ToString) <> 0 Then
                    Call oFisc.NoFiscalPrintRowSell(dtScontrino.Rows(i).Item("quantita").ToString, dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
                Else
                    ' An article with a zero amount is printed only when MenuGiorno is below 101;
                    ' Val turns an empty value into 0, so such rows print.
                    If Val(dtScontrino.Rows(i).Item("MenuGiorno").ToString) < 101 Then
                        Call oFisc.NoFiscalPrintRowSell(dtScontrino.Rows(i).Item("quantita").ToString, dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
                    End If
                End If

            Else
                ' Non-article rows that have an amount are printed indented by four spaces, with
                ' quantity 0.
                If CDec(dtScontrino.Rows(i).Item("importo").ToString) <> 0 Then  'STAMPO SCONTO SUL PRECONTO
                    Call oFisc.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
                End If
            End If
        Next

        Call oFisc.NoFiscalPrintRow("", 0)

        ' sTipoStampa "T" changes only the label of the total line, to "TOT EURO TR".
        If sTipoStampa = "T" Then
            ' FormatNumber rounds sTotale to two decimals before CDec turns it back into a number.
            Call oFisc.NoFiscalPrintRowSell(0, "TOT EURO TR", CDec(FormatNumber(sTotale, 2)), True)
        Else
            Call oFisc.NoFiscalPrintRowSell(0, "TOT EURO", CDec(FormatNumber(sTotale, 2)), True)
        End If
        ' The table line, the user and any booking text appear only when sTavolo is given, and the
        ' text from getDatiPrenotazione is printed only when it is not empty.
        If sTavolo <> String.Empty Then
            Call oFisc.NoFiscalPrintRow("", 0)
            Call oFisc.NoFiscalPrintRow(sTavolo.ToUpper & " - " & m_Login_User.ToUpper, 0)
            Dim sPerPrint As String = getDatiPrenotazione(nTavoloID, False)

            If sPerPrint <> String.Empty Then
                Call oFisc.NoFiscalPrintRow("", 0)
                Call oFisc.NoFiscalPrintRow(sPerPrint.ToUpper, 0)
            End If
        End If

        ' The cover count guards the division: 60 over 4 covers prints 15.00 per person, and with
        ' no covers the line is left out.
        If nCoperti > 0 Then
            Call oFisc.NoFiscalPrintRow("", 0)
            Call oFisc.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / nCoperti, 2), 0)
        End If

        Call oFisc.NoFiscalPrintRow("", 0)
        Call oFisc.NoFiscalClose()

    End Sub

    ''' <summary>
    ''' Performs the same reprint as MICRELEC_ETHRistampaScontrino, but sends it through the
    ''' clsDitronWinEcr object and takes descriptions from CUSTOMgetDescrizioneArticolo; an unknown
    ''' id shows a message and prints nothing.
    ''' </summary>
    Public Sub DITRON_WINECRRistampaScontrino(ByVal id_document As Long)
        Dim oFisc As New clsDitronWinEcr()
        Dim sSQL As String = String.Empty
        Dim tTotalSconto As Decimal = 0
        Dim dtRighe As New DataTable()
        Dim nIndice As Integer = 0
        Dim sNumeroStornato As String = String.Empty
        Dim sDataStornato As String = String.Empty
        Dim sTotaleStornato As String = String.Empty
        Dim tSommaImponibileRighe As Decimal = 0
        On Error Resume Next

        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo, Documenti_Item.Quantita, " _
            & " Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep " _
            & " FROM Documenti, Documenti_Item WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"
        dtRighe = getDataTable(sSQL, "Table", Nothing, True)
        If dtRighe.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!", False, False, False, Nothing, "")
            Exit Sub
        End If

        Call oFisc.NoFiscalOpen()

        ' Header fields come from the first joined row, and each row's quantity defaults to 1 when
        ' it is not numeric.
        For Each orow As DataRow In dtRighe.Rows
            Dim nQt As Decimal = 1
            Dim ImpUnit, ImpTot As Decimal
            Dim tDescrizione As String

            ImpUnit = 0
            ImpTot = 0
            nIndice += 1
            'totale documento e numero
            If nIndice = 1 Then
                sNumeroStornato = orow("numero").ToString
                sDataStornato = FormatDateTime(CDate(orow("data").ToString), vbShortDate) & " " & orow("ora").ToString
                sTotaleStornato = FormatNumber(orow("totale").ToString, 2)
            End If

            If IsNumeric(orow("quantita").ToString) Then
                nQt = CDec(orow("quantita").ToString)
            End If

            tDescrizione = CUSTOMgetDescrizioneArticolo(orow("articolo").ToString, 32, True)
            Dim tPrezzoUnitario, tPrezzoTotale As Decimal
            tPrezzoUnitario = Math.Abs(CDec(orow("prezzo").ToString))
            tPrezzoTotale = Math.Abs(CDec(orow("importo").ToString))

            ' Because of CInt rounding, quantities such as 0.3 or 0.5 become 0 and the row is
            ' skipped. Positive prices print the absolute importo after a 25 ms wait; negative
            ' ones add to the SCONTO total.
            If (CInt(nQt) > 0) And (CDec(orow("prezzo").ToString) <> 0) Then
                If CDec(orow("prezzo").ToString) > 0 Then
                    Threading.Thread.Sleep(25)
                    Call oFisc.NoFiscalPrintRowSell(CInt(nQt), tDescrizione, tPrezzoTotale, True)
                Else
                    tTotalSconto += Math.Abs(CDec(orow("importo").ToString))
                End If
            End If
            tSommaImponibileRighe += orow("importo")
        Next

        If tTotalSconto > 0 Then
            Call oFisc.NoFiscalPrintRowSell(0, "    SCONTO", FormatNumber(-tTotalSconto, 2), True)
        End If

        Call oFisc.NoFiscalPrintRow("", 0)
        Call oFisc.NoFiscalPrintRow("OPERATORE " & m_Login_User.ToUpper, 0)

        'sistemo cliente a credito
        Dim sClienteCredito As String = getClienteByDocument(id_document)
        If sClienteCredito <> String.Empty Then
            Call oFisc.NoFiscalPrintRow("", 0)
            Call oFisc.NoFiscalPrintRow("CLIENTE " & sClienteCredito.ToUpper, 0)
        End If

        Call oFisc.NoFiscalPrintRow("", 0)
        ' Prints the stored header total, then the 'P' type payments ordered by Importo and
        ' id_sys, then the RISTAMPA footer with the original number and date.
        Call oFisc.NoFiscalPrintRowSell(0, "TOT DOCUMENTO", FormatNumber(sTotaleStornato, 2), True)
        Call oFisc.NoFiscalPrintRow("", 0)

        'stampo pagamenti
        Dim dtPagamenti As DataTable = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P' " _
                                       & " AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys", "Table", Nothing, True)
        For Each oRowPagaemnti As DataRow In dtPagamenti.Rows
            Call oFisc.NoFiscalPrintRowSell(0, oRowPagaemnti("Descrizione").ToString.ToUpper, oRowPagaemnti("Importo"), True)
        Next


        Call oFisc.NoFiscalPrintRow("", 0)
        Call oFisc.NoFiscalPrintRow("RISTAMPA N. " & sNumeroStornato & " DEL " & sDataStornato, 0)
        Call oFisc.NoFiscalClose()
    End Sub

End Module
