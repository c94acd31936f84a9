' Prints sales documents on two register drivers: an invoice courtesy copy for a Ditron WinEcr
' unit, plus a pre-bill, a fiscal receipt and an invoice courtesy copy for a Custom POS unit. Each
' routine creates its own register object and opens a document, either fiscal or non-fiscal. It
' then walks the rows of the dtScontrino table, reading the columns id_art, quantita, prezzo,
' importo, articolo and RepartoFiscale, and prints one line per row before closing. After the rows
' it appends table, customer, payment and footer lines. The printed output depends on module state
' and settings such as m_Login_User, m_ID_Tavolo_Selezionato and My.Settings.
Imports RalnoRex.clsRegistratore
Imports RalnoRex.clsDitronWinEcr
Imports RalnoRex.clsRegCustomPos
Imports RalnoRex.clsRegCassaNetPos
Imports System.IO.Ports

Partial Module mdlRegCassa

    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice on the Ditron register, ending with a note that the
    ''' electronic invoice follows; returns True only if no call raised an error.
    ''' </summary>
    Public Function DITRON_WINECRFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, _
                                    ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, _
                                    ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, _
                                    ByVal sClienteCodiceSDI As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean

        Dim oRegCassa As New clsDitronWinEcr
        Dim sDesrizioneArticolo As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim sQuantita As Decimal = 0
        Dim sAliquotaIVA As String = String.Empty
        Dim sCodPagamento As String = "1T"
        Dim nRD As Integer = 0
        Dim nReparto As Integer = 0
        Dim totalePositivo As Decimal = 0
        Dim desrArticoloOmaggio As String = String.Empty

        ' With errors resumed, a failing printer call or conversion is skipped and printing
        ' carries on; the only trace of the failure is Err.Number, which is checked at the end.
        On Error Resume Next

        oRegCassa.NoFiscalOpen()
        oRegCassa.NoFiscalPrintRow(sClienteRagione, 2)
        oRegCassa.NoFiscalPrintRow(sClienteIndirizzo1, 2)
        oRegCassa.NoFiscalPrintRow(sClienteIndirizzo2, 2)
        oRegCassa.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva, 2)
        ' The tax code is printed only when it is given and differs from the VAT number, so a
        ' customer whose two codes match gets a single line.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            oRegCassa.NoFiscalPrintRow("C.FIS: " & sClienteCodiceFiscale, 2)
        End If
        oRegCassa.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI, 2)
        oRegCassa.NoFiscalPrintRow("", 0)
        oRegCassa.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura, 0)
        oRegCassa.NoFiscalPrintRow("", 0)

        For nRD = 0 To dtScontrino.Rows.Count - 1

            ' The first row with an empty id_art ends the loop, so any rows after it are never
            ' printed.
            If dtScontrino.Rows(nRD)("id_art").ToString = String.Empty Then Exit For
            ' A non-numeric quantity counts as 1.
            If IsNumeric(dtScontrino.Rows(nRD)("quantita").ToString) Then sQuantita = CDec(dtScontrino.Rows(nRD)("quantita").ToString) Else sQuantita = 1
            ' Convert.ToInt32 rounds the decimal quantity, so a quantity of 0.4 becomes 0 and the
            ' row is skipped; zero-price rows are skipped as well.
            If Convert.ToInt32(sQuantita) > 0 And CDec(dtScontrino.Rows(nRD)("prezzo").ToString) <> 0 Then
                nReparto = Val(dtScontrino.Rows(nRD)("RepartoFiscale").ToString)
                If nReparto > 0 Then
                    ' A positive price prints as a sale line. A negative price, such as a discount
                    ' or a free item, is only accumulated here so that it can be printed once
                    ' after the loop.
                    If CDec(dtScontrino.Rows(nRD)("prezzo").ToString) > 0 Then
                        oRegCassa.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(nRD)("quantita").ToString), dtScontrino.Rows(nRD)("articolo").ToString, CDec(dtScontrino.Rows(nRD)("importo").ToString), True)
                    Else
                        ' Example: two discount rows with importo -2 and -3 give totalePositivo 5.
                        ' The description kept is the one from the last such row.
                        totalePositivo = totalePositivo + Math.Abs(CDec(dtScontrino.Rows(nRD)("importo").ToString))
                        desrArticoloOmaggio = dtScontrino.Rows(nRD)("articolo").ToString
                    End If
                End If
            End If
        Next
        If totalePositivo > 0 Then
            ' All the negative rows come out as one line with quantity 1 and the negated sum, for
            ' example -5 under the last discount description.
            oRegCassa.NoFiscalPrintRowSell("1", desrArticoloOmaggio, -totalePositivo, True)
        End If

        oRegCassa.NoFiscalPrintRow("", 0)
        ' The total printed is the sTotaleFattura passed in, not a sum of the lines printed above.
        oRegCassa.NoFiscalPrintRowSell(0, "TOT EURO", sTotaleFattura, True)

        If sTavolo <> String.Empty Then
            oRegCassa.NoFiscalPrintRow("", 0)
            ' Any label already containing "TAV" (which covers "TAVOLO") is printed as it is;
            ' otherwise "TAVOLO " is prefixed, so "12" prints as "TAVOLO 12".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                oRegCassa.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            Else
                oRegCassa.FiscalPrintRowNoFiscal("TAVOLO " & sTavolo.ToUpper, True, 0)
            End If
        End If

        If sNote <> String.Empty Then
            oRegCassa.NoFiscalPrintRow("", 0)
            oRegCassa.NoFiscalPrintRow(sNote, 0)
        End If

        ' Without a split-payment table, a single payment line is printed from nIdPagamento;
        ' otherwise one line is printed per row, with its code name and amount formatted to 2
        ' decimals.
        If (dtPagamenti Is Nothing) OrElse (dtPagamenti.Rows.Count = 0) Then

            ' The integer id is converted implicitly to the string code passed to getPagamento.
            sCodPagamento = nIdPagamento
            oRegCassa.NoFiscalPrintRow("", 0)
            oRegCassa.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(sCodPagamento, True), 0)

        Else

            For Each r As DataRow In dtPagamenti.Rows

                oRegCassa.NoFiscalPrintRow("", 0)
                oRegCassa.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(r("Codice").ToString, True) & " " & FormatCurrency(r("Totale").ToString, 2), 0)

            Next

        End If

        oRegCassa.NoFiscalPrintRow("", 0)
        oRegCassa.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1)

        oRegCassa.NoFiscalClose()

        If Err.Number = 0 Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Prints a non-fiscal pre-bill for a table on the Custom register for company 1. It lists the
    ''' items, the total, the table or reservation data, the per-person share and a settings-driven
    ''' footer.
    ''' </summary>
    Public Sub CUSTOM_ETHPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P")

        Dim oRegCassa As New clsRegCustomPos(1)
        Dim nTotCoperti As Integer = 0

        Dim nRD As Integer = 0

        oRegCassa.NoFiscalOpen()

        ' The Finally block closes the document even if a conversion throws on a bad row. With no
        ' Catch, that exception still reaches the caller.
        Try

        For nRD = 0 To dtScontrino.Rows.Count - 1

            ' Rows whose description contains "COPERT" add their quantity to the cover count, so
            ' "COPERTO" with quantity 4 adds 4. A non-numeric quantity adds 0 through Val.
            If dtScontrino.Rows(nRD)("articolo").ToString.ToUpper.Contains("COPERT") Then nTotCoperti = nTotCoperti + Val(dtScontrino.Rows(nRD)("quantita").ToString)

            ' Rows with a positive article id are items. Other rows, such as attached notes or
            ' variants, go through the indented branch below.
            If Val(dtScontrino.Rows(nRD)("id_art").ToString) > 0 Then

                'stampa articoli vendita
                If CDbl(dtScontrino.Rows(nRD)("importo").ToString) <> 0 Then
                    oRegCassa.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(nRD)("quantita").ToString), dtScontrino.Rows(nRD)("articolo").ToString, CDec(dtScontrino.Rows(nRD)("importo").ToString), True, 1)
                ElseIf Val(dtScontrino.Rows(nRD)("MenuGiorno").ToString) < 101 Then
                    ' A zero-amount item is still printed when its MenuGiorno value is below 101.
                    ' Zero-amount items with higher values are left out.
                    oRegCassa.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(nRD)("quantita").ToString), dtScontrino.Rows(nRD)("articolo").ToString, CDec(dtScontrino.Rows(nRD)("importo").ToString), True, 1)
                End If
            Else
                If CDec(dtScontrino.Rows(nRD)("importo").ToString) <> 0 Then
                    ' Rows without an article id are printed indented by four spaces, and only
                    ' when they carry a non-zero amount.
                    oRegCassa.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(nRD)("articolo").ToString, CDec(dtScontrino.Rows(nRD)("importo").ToString), True, 1)
                End If
            End If

        Next

        oRegCassa.NoFiscalPrintRow("", 0, 1)

        If sTipoStampa = "T" Then
            ' The "T" print type only changes the total label, adding "TR".
            oRegCassa.NoFiscalPrintRowSell(0, "TOTALE EURO TR", CDec(FormatNumber(sTotale, 2)), True, 3)
        Else
            oRegCassa.NoFiscalPrintRowSell(0, "TOTALE EURO", CDec(FormatNumber(sTotale, 2)), True, 3)
        End If

        If sTavolo <> String.Empty Then

            ' When reservation data exists for the table id, it replaces the table/operator line.
            ' Each CRLF-separated line of it is printed in upper case.
            Dim sDatiTav As String = getDatiPrenotazione(nTavoloID, False)

            If sDatiTav = String.Empty Then
                oRegCassa.NoFiscalPrintRow("", 0, 1)
                oRegCassa.NoFiscalPrintRow(sTavolo.ToUpper & " - " & m_Login_User.ToUpper, 0, 1)
            Else
                'aggiunta stampa dati prenotazione
                Dim arr_dataTav() As String = Split(sDatiTav, vbCrLf)
                If arr_dataTav.Length = 0 Then
                    oRegCassa.NoFiscalPrintRow("", 0, 1)
                    oRegCassa.NoFiscalPrintRow(sDatiTav.ToUpper, 0, 1)
                Else
                    Dim i As Integer = 0
                    oRegCassa.NoFiscalPrintRow("", 0, 1)
                    For i = 0 To arr_dataTav.Length - 1
                        oRegCassa.NoFiscalPrintRow(arr_dataTav(i).ToString.ToUpper, 0, 1)
                    Next
                End If
            End If

        End If

        If nTotCoperti > 0 Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            ' This runs only when covers were counted, so the division never has a zero divisor.
            ' Example: a total of 90 with 4 covers prints 22.50.
            oRegCassa.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / nTotCoperti, 2), 0, 1)
        End If
        ' GestionePreconti values 5, 6 and 7 each select a different footer: a reminder to collect
        ' the fiscal receipt, signature lines, or room/name/signature lines.
        If My.Settings.GestionePreconti = 5 Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("*RITIRARE DOCUMENTO FISCALE ALLA CASSA*", 1, 1)
        End If
        If My.Settings.GestionePreconti = 6 Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("FIRMA_________________________", 0, 1)
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("______________________________", 0, 1)
            oRegCassa.NoFiscalPrintRow("", 0, 1)
        End If
        If My.Settings.GestionePreconti = 7 Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("ROOM_________________________", 0, 1)
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("NAME_________________________", 0, 1)
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("SIGNATURE_________________________", 0, 1)
            oRegCassa.NoFiscalPrintRow("", 0, 1)
        End If

        Finally
            oRegCassa.NoFiscalClose()
        End Try

    End Sub

    ''' <summary>
    ''' Prints a fiscal receipt on the Custom register and stores the register's fiscal key against
    ''' the document. It returns True when there is nothing fiscal to print, and False when the
    ''' register fails to open or any later call raises an error.
    ''' </summary>
    Public Function CUSTOM_ETHScontrino(ByRef dtScontrino As DataTable, ByRef nIDPagamento As Long, _
                           nIncassato As Decimal, ByVal sTavolo As String, _
                           Optional ByVal nProgressivoGiornaliero As Long = 0, _
                           Optional ByVal dtPagamenti As DataTable = Nothing, _
                           Optional sFidelityCardSaldoPrint As String = "", _
                           Optional ByVal oResultDocumento As oDocumento = Nothing, _
                           Optional ByVal nIDClienteSospeso As Long = 0, _
                           Optional ByVal sCodiceLotteria As String = "", _
                           Optional ByVal nCodiceAzienda As Integer = 1, _
                           Optional ByVal sDigitalType As Long = 0, _
                           Optional ByVal sDigitalEmail As String = "", _
                           Optional ByVal sDigitalMobile As String = "") As Boolean

        Dim oRegCassa As New clsRegCustomPos(1)

        ' Company 2 replaces the default register object with one built for company 2, before
        ' anything is opened.
        If nCodiceAzienda = 2 Then oRegCassa = New clsRegCustomPos(2)

        Dim sImporto As String = String.Empty
        Dim sQuantita As Decimal = 0
        Dim sDesrizioneArticolo As String = String.Empty
        Dim nRD As Integer = 0
        Dim nReparto As Integer = 0
        Dim totalePositivo As Decimal = 0
        Dim desrArticoloOmaggio As String = String.Empty

        On Error Resume Next

        ' A table with no fiscal items prints nothing and still counts as success.
        If Not ExistAricoliFiscali(dtScontrino) Then Return True

        If Not oRegCassa.FiscalOpen() Then Return False

        ' The digital-receipt request is sent right after opening, before any sale line, whenever
        ' an email or a mobile number is given.
        If sDigitalEmail <> String.Empty Or sDigitalMobile <> String.Empty Then oRegCassa.FiscalPrintSendEmail(sDigitalEmail, sDigitalMobile, sDigitalType)

        If nCodiceAzienda = 2 Then
            ' For company 2, the address and port are set from the second register's settings
            ' after FiscalOpen has already run.
            oRegCassa.m_ip = m_RegCassa2Com
            oRegCassa.m_ip_port = m_RegBaund2Rate
        End If

        For nRD = 0 To dtScontrino.Rows.Count - 1

            ' Descriptions are cut to fit 36 characters before printing.
            sDesrizioneArticolo = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(nRD)("articolo").ToString, 36, False)

            If IsNumeric(dtScontrino.Rows(nRD)("quantita").ToString) Then sQuantita = CDec(dtScontrino.Rows(nRD)("quantita").ToString) Else sQuantita = 1

            sImporto = Math.Abs(CDec(dtScontrino.Rows(nRD)("prezzo").ToString))

            ' A zero quantity with a price is sold as 1. The row's importo is overwritten with the
            ' price, and this change stays in the caller's table.
            If sQuantita = 0 And CDec(dtScontrino.Rows(nRD)("prezzo").ToString) <> 0 Then
                sQuantita = 1
                dtScontrino.Rows(nRD)("importo") = dtScontrino.Rows(nRD)("prezzo")
            End If
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If sQuantita <> Math.Truncate(sQuantita) Then sQuantita = 1 : sImporto = Math.Abs(CDec(dtScontrino.Rows(nRD)("importo").ToString))

            ' And binds tighter than Or. Rows with a positive quantity and a non-zero price pass
            ' this test, and when StampaPrecontoPrezziZero is 1 every row passes.
            If sQuantita > 0 And CDec(dtScontrino.Rows(nRD)("prezzo").ToString) <> 0 Or My.Settings.StampaPrecontoPrezziZero = 1 Then
                nReparto = Val(dtScontrino.Rows(nRD)("RepartoFiscale").ToString)
                If nReparto > 0 Then
                    If CDec(dtScontrino.Rows(nRD)("prezzo").ToString) >= 0 Then
                        ' A zero price with the setting on prints as plain text, like "2 X WATER",
                        ' without a fiscal sale.
                        If CDec(dtScontrino.Rows(nRD)("prezzo").ToString) <> 0 Then
                            oRegCassa.FiscalPrintRowSell(sQuantita, sDesrizioneArticolo, sImporto, 0, nReparto, False, True)
                        Else
                            'gestione articolo prezzo ZERO da mandare in stampa
                            oRegCassa.FiscalPrintRowNoFiscal(sQuantita & " X " & sDesrizioneArticolo, True, 0)
                        End If
                    Else
                        ' Each negative row is sold on its own in department 1 as a negative line;
                        ' importo -3.50 sells -3.50. Unlike the invoice routines, the amount is
                        ' not summed, so totalePositivo keeps only the last row's value.
                        If Math.Abs(CDec(dtScontrino.Rows(nRD)("importo").ToString)) <> 0 Then
                            totalePositivo = Math.Abs(CDec(dtScontrino.Rows(nRD)("importo").ToString))
                            desrArticoloOmaggio = sDesrizioneArticolo
                            oRegCassa.FiscalPrintRowSell(1, desrArticoloOmaggio, -(Math.Abs(totalePositivo)), 0, 1, False, True)
                        ElseIf My.Settings.StampaPrecontoPrezziZero = 1 Then
                            'gestione articolo prezzo ZERO da mandare in stampa
                            oRegCassa.FiscalPrintRowNoFiscal(sDesrizioneArticolo.Replace("#", "").ToUpper, True, 0)
                        End If
                    End If
                End If
            Else
                ' Rows that fail the sale test are still printed as text if the description
                ' contains "#" or the zero-price setting is on; the "#" is removed.
                If sDesrizioneArticolo.Contains("#") Or My.Settings.StampaPrecontoPrezziZero = 1 Then
                    'gestione articolo prezzo ZERO da mandare in stampa
                    oRegCassa.FiscalPrintRowNoFiscal(sDesrizioneArticolo.Replace("#", "").ToUpper, True, 0)
                End If
            End If

        Next

        oRegCassa.FiscalPrintRowNoFiscal(" ", True, 0)

        ' Customers on account get their name, address, city and tax code printed. If the last
        ' discount description contains "%", it is printed too.
        If nIDClienteSospeso > 0 Then
            Dim dtCli As DataTable = getDataTableCliente(nIDClienteSospeso)
            If dtCli.Rows.Count > 0 Then
                oRegCassa.FiscalPrintRowNoFiscal(dtCli.Rows(0)("Cognome").ToString & " " & dtCli.Rows(0)("Nome").ToString, True, 0)
                oRegCassa.FiscalPrintRowNoFiscal(dtCli.Rows(0)("Indirizzo").ToString, True, 0)
                oRegCassa.FiscalPrintRowNoFiscal(dtCli.Rows(0)("Cap").ToString & " " & dtCli.Rows(0)("Citta").ToString, True, 0)
                If dtCli.Rows(0)("CodFiscale").ToString <> String.Empty Then
                    oRegCassa.FiscalPrintRowNoFiscal(dtCli.Rows(0)("CodFiscale").ToString, True, 0)
                End If
                If InStr(desrArticoloOmaggio, "%") <> 0 Then
                    oRegCassa.FiscalPrintRowNoFiscal(desrArticoloOmaggio, True, 0)
                End If
                oRegCassa.FiscalPrintRowNoFiscal(" ", True, 0)
            End If
        End If

        If sFidelityCardSaldoPrint <> String.Empty Then
            oRegCassa.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True, 0)
        End If

        If sTavolo <> String.Empty Then

            ' The reservation lookup uses the module-level selected table id, not a parameter.
            Dim sDatiTav As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato, False)

            If sDatiTav = String.Empty Then
                oRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                ' Labels without "TAV" or "ASP" get the "TAVOLO " prefix: "5" becomes "TAVOLO 5",
                ' while "ASPORTO 3" stays as it is.
                If Not sTavolo.ToUpper.Contains("TAV") And Not sTavolo.ToUpper.Contains("ASP") Then
                    sTavolo = "TAVOLO " & sTavolo
                End If
                oRegCassa.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True, 0)
            Else
                'aggiunta stampa dati prenotazione
                Dim arr_dataTav() As String = Split(sDatiTav, vbCrLf)
                If arr_dataTav.Length = 0 Then
                    oRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                    oRegCassa.FiscalPrintRowNoFiscal(sDatiTav.ToUpper, True, 0)
                Else
                    Dim i As Integer = 0
                    For i = 0 To arr_dataTav.Length - 1
                        oRegCassa.FiscalPrintRowNoFiscal(arr_dataTav(i).ToString.ToUpper, True, 0)
                    Next
                    oRegCassa.FiscalPrintRowNoFiscal("", True, 0)
                End If
            End If
        End If

        If m_Login_User <> String.Empty Then
            oRegCassa.FiscalPrintRowNoFiscal(m_Login_User.ToUpper, True, 0)
        End If

        ' The daily sequence number prints as, for example, "PROGRESSIVO #42", and only when it is
        ' above zero.
        If nProgressivoGiornaliero > 0 Then
            Dim sICS As String = "PROGRESSIVO"
            oRegCassa.FiscalPrintRowNoFiscal(sICS & " #" & nProgressivoGiornaliero, True, 0)
        End If

        If sCodiceLotteria <> String.Empty Then
            oRegCassa.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If

        oRegCassa.FiscalPrintRowNoFiscal(" ", True, 0)

        ' An empty return-ticket code means a normal close, with IBAN lines for a "BONIFICO"
        ' payment. Otherwise a credit ticket line and its barcode are printed, and the close is
        ' called with its last flag False.
        If oResultDocumento.tRientroCodice = String.Empty Then

            If getPagamento(nIDPagamento, True) = "BONIFICO" Then
                oRegCassa.FiscalPrintRowNoFiscal("IBAN:", True, 0)
                oRegCassa.FiscalPrintRowNoFiscal(getIbanAttivita(False), True, 0)
            End If

            oRegCassa.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, True)

        Else
            oRegCassa.FiscalPrintRowNoFiscal("* CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2) & "*", True, 1)
            oRegCassa.PrintRowBarcode(oResultDocumento.tRientroCodice.ToUpper, True)
            oRegCassa.FiscalClose(dtPagamenti, nIDPagamento, nIncassato, False)
        End If

        ' The register's fiscal key is saved against the document id before the error check, so
        ' the save happens even if an earlier step failed.
        UpdateEcrResult(oResultDocumento.tId_Documento, oRegCassa.m_result_fiscal_key)

        If Err.Number = 0 Then

            ' The reprint of the last receipt happens only on success, and only when
            ' GestioneScontrini is 6.
            If My.Settings.GestioneScontrini = 6 Then oRegCassa.FiscalPrintRistampaUltimoScontrino()
            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice on the Custom register. The steps match the Ditron
    ''' version, but every print call also passes a third argument, and the table label is printed
    ''' as a plain non-fiscal row.
    ''' </summary>
    Public Function CUSTOM_ETHFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, _
                                    ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, _
                                    ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, _
                                    ByVal sClienteCodiceSDI As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean

        Dim oRegCassa As New clsRegCustomPos(1)
        Dim sDesrizioneArticolo As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim sQuantita As Decimal = 0
        Dim sAliquotaIVA As String = String.Empty
        Dim sCodPagamento As String = "1T"
        Dim nRD As Integer = 0
        Dim nReparto As Integer = 0
        Dim totalePositivo As Decimal = 0
        Dim desrArticoloOmaggio As String = String.Empty

        On Error Resume Next

        oRegCassa.NoFiscalOpen()
        oRegCassa.NoFiscalPrintRow(sClienteRagione, 2, 2)
        oRegCassa.NoFiscalPrintRow(sClienteIndirizzo1, 2, 1)
        oRegCassa.NoFiscalPrintRow(sClienteIndirizzo2, 2, 1)
        oRegCassa.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva, 2, 1)
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            oRegCassa.NoFiscalPrintRow("C.FIS: " & sClienteCodiceFiscale, 2, 1)
        End If
        oRegCassa.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI, 2, 2)
        oRegCassa.NoFiscalPrintRow("", 0, 1)
        oRegCassa.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura, 0, 2)
        oRegCassa.NoFiscalPrintRow("", 0, 1)

        For nRD = 0 To dtScontrino.Rows.Count - 1

            ' The first row with an empty id_art ends the listing. A quantity that rounds to 0 or
            ' a zero price skips the row, as in the Ditron version.
            If dtScontrino.Rows(nRD)("id_art").ToString = String.Empty Then Exit For
            If IsNumeric(dtScontrino.Rows(nRD)("quantita").ToString) Then sQuantita = CDec(dtScontrino.Rows(nRD)("quantita").ToString) Else sQuantita = 1
            If Convert.ToInt32(sQuantita) > 0 And CDec(dtScontrino.Rows(nRD)("prezzo").ToString) <> 0 Then
                nReparto = Val(dtScontrino.Rows(nRD)("RepartoFiscale").ToString)
                If nReparto > 0 Then
                    If CDec(dtScontrino.Rows(nRD)("prezzo").ToString) > 0 Then
                        oRegCassa.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(nRD)("quantita").ToString), dtScontrino.Rows(nRD)("articolo").ToString, CDec(dtScontrino.Rows(nRD)("importo").ToString), True, 1)
                    Else
                        ' Negative-price amounts are summed and then printed once below as a
                        ' single negative line, carrying the last such description.
                        totalePositivo = totalePositivo + Math.Abs(CDec(dtScontrino.Rows(nRD)("importo").ToString))
                        desrArticoloOmaggio = dtScontrino.Rows(nRD)("articolo").ToString
                    End If
                End If
            End If
        Next
        If totalePositivo > 0 Then
            oRegCassa.NoFiscalPrintRowSell("1", desrArticoloOmaggio, -totalePositivo, True, 1)
        End If

        oRegCassa.NoFiscalPrintRow("", 0, 1)
        ' The total is the sTotaleFattura argument, not a sum of the printed lines.
        oRegCassa.NoFiscalPrintRowSell(0, "TOTALE EURO", sTotaleFattura, True, 3)

        If sTavolo <> String.Empty Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                oRegCassa.NoFiscalPrintRow(sTavolo.ToUpper, 0, 1)
            Else
                oRegCassa.NoFiscalPrintRow("TAVOLO " & sTavolo.ToUpper, 0, 1)
            End If
        End If

        If sNote <> String.Empty Then
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow(sNote, 0, 1)
        End If

        ' The payment lines follow the same rules as the Ditron invoice: either a single line from
        ' nIdPagamento or one line per split-payment row.
        If (dtPagamenti Is Nothing) OrElse (dtPagamenti.Rows.Count = 0) Then

            sCodPagamento = nIdPagamento
            oRegCassa.NoFiscalPrintRow("", 0, 1)
            oRegCassa.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(sCodPagamento, True), 0, 1)

        Else

            For Each r As DataRow In dtPagamenti.Rows

                oRegCassa.NoFiscalPrintRow("", 0, 1)
                oRegCassa.NoFiscalPrintRow("PAGAMENTO: " & getPagamento(r("Codice").ToString, True) & " " & FormatCurrency(r("Totale").ToString, 2), 0, 1)

            Next

        End If

        oRegCassa.NoFiscalPrintRow("", 0, 1)
        oRegCassa.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1, 2)

        oRegCassa.NoFiscalClose()

        ' Any error during the resumed calls turns the result False, even though part of the
        ' document may already have been printed.
        If Err.Number = 0 Then Return True Else Return False

    End Function

End Module
