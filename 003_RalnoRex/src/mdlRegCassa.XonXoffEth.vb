' Prints a fiscal receipt, a pre-bill, a reprint of a stored document and an invoice slip on an
' Ethernet XON/XOFF register through clsRegXonXoff. Each routine builds its own clsRegXonXoff,
' opens a fiscal or non-fiscal session on it, sends rows, and ends with the matching close call on
' the same object. Item rows come from a DataTable with articolo, quantita, prezzo and importo
' columns. In the receipt, invoice and reprint, negative-price rows are not printed one by one but
' summed into a single discount row after the positive rows. The receipt and invoice run under On
' Error Resume Next and return False when Err.Number is non-zero at the end, so a failing step is
' skipped rather than stopping the print.
Imports RalnoRex.mdlGenerale
Imports RalnoRex.mdlApplication
Imports System.IO.Ports
Imports System.Threading


Partial Module mdlRegCassa

    ''' <summary>
    ''' Returns True without touching the printer when ExistAricoliFiscali finds nothing fiscal, and
    ''' False only if FiscalOpen fails or an error is still recorded at the end. dtScontrino is
    ''' ByRef because a row's importo can be overwritten below. The payment arguments are only
    ''' passed on to FiscalClose.
    ''' </summary>
    Function XONXOFF_ETHScontrino(ByRef dtScontrino As DataTable, ByRef nIDPagamento As Long, ByVal nIncassato As Decimal, ByVal sTavolo As String, Optional ByVal nProgressivoGiornaliero As Long = 0, Optional ByVal dtPagamenti As DataTable = Nothing, Optional ByVal sFidelityCardSaldoPrint As String = "", Optional ByVal oResultDocumento As oDocumento = Nothing, Optional ByVal nIDClienteSospeso As Long = 0, Optional ByVal sCodiceLotteria As String = "", Optional ByVal nCodiceAzienda As Integer = 1) As Boolean

        Dim oReg As New clsRegXonXoff(1)
        Dim sPrezzoNegativo As String = String.Empty
        Dim nRowQ As Decimal = 0
        Dim sRowA As String = String.Empty
        Dim GesPrepagati As Integer = 0
        Dim nCounterCorrispettivo As Integer = 0
        Dim nSommaNegativi As Decimal = 0
        Dim sNegativoAritcolo As String = String.Empty

        On Error Resume Next

        If Not ExistAricoliFiscali(dtScontrino) Then Return True

        If Not oReg.FiscalOpen() Then Return False

        ' For company 2 the object's m_ip and m_ip_port take the module values m_RegCassa2Com and
        ' m_RegBaund2Rate; any other code keeps what the constructor set.
        If nCodiceAzienda = 2 Then
            oReg.m_ip = m_RegCassa2Com
            oReg.m_ip_port = m_RegBaund2Rate
        End If

        For ciclo As Integer = 0 To dtScontrino.Rows.Count - 1

            ' The printed description comes from CUSTOMgetDescrizioneArticolo with 36 as its
            ' second argument.
            sRowA = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(ciclo).Item("articolo").ToString, 36)

            ' A missing or non-numeric quantity counts as one unit.
            If IsNumeric(dtScontrino.Rows(ciclo).Item("quantita").ToString) Then
                nRowQ = CDec(dtScontrino.Rows(ciclo).Item("quantita").ToString)
            Else
                nRowQ = 1
            End If

            ' Despite its name, this string holds the unit price with its sign removed and is used
            ' for positive rows too.
            sPrezzoNegativo = Math.Abs(CDec(dtScontrino.Rows(ciclo).Item("prezzo").ToString))
            ' A fraction of a unit, such as half a kilo, is sold as one unit at its line total.
            If nRowQ <> Math.Truncate(nRowQ) Then nRowQ = 1 : sPrezzoNegativo = Math.Abs(CDec(dtScontrino.Rows(ciclo).Item("importo").ToString))

            ' A row of quantity 0 with a nonzero price is printed as one unit, and its importo is
            ' overwritten with the unit price.
            If CInt(nRowQ) = 0 And CDec(dtScontrino.Rows(ciclo).Item("prezzo").ToString) <> 0 Then
                nRowQ = 1
                dtScontrino.Rows(ciclo).Item("importo") = dtScontrino.Rows(ciclo).Item("prezzo")
            End If

            ' Only rows with a positive whole quantity and a nonzero price reach the register as
            ' sales. Val gives 0 for an empty or non-numeric RepartoFiscale, so such rows are
            ' dropped without any output.
            If CInt(nRowQ) > 0 And CDec(dtScontrino.Rows(ciclo).Item("prezzo").ToString) <> 0 Then
                nCounterCorrispettivo = Val(dtScontrino.Rows(ciclo).Item("RepartoFiscale").ToString)
                If nCounterCorrispettivo > 0 Then
                    If CDec(dtScontrino.Rows(ciclo).Item("prezzo").ToString) > 0 Then
                        ' The sale is sent with the quantity, the description, the unsigned unit
                        ' price, 0 and the fiscal department from RepartoFiscale.
                        oReg.FiscalPrintRowSell(CInt(nRowQ), sRowA, sPrezzoNegativo, 0, nCounterCorrispettivo)
                    Else
                        ' Negative rows are totalled by their unsigned importo, and only the last
                        ' one's description is kept. Example: rows of -1.00 and -2.50 give
                        ' nSommaNegativi 3.50, printed once under the second row's description.
                        nSommaNegativi += Math.Abs(CDec(dtScontrino.Rows(ciclo).Item("importo").ToString))
                        sNegativoAritcolo = sRowA
                    End If
                End If
            Else
                ' Zero-price or zero-quantity rows print only when their description contains "#",
                ' as a non-fiscal line with every "#" removed and in upper case, so "#senza sale"
                ' prints "SENZA SALE".
                If sRowA.Contains("#") Then
                    oReg.FiscalPrintRowNoFiscal(sRowA.Replace("#", "").ToUpper, True)
                End If
            End If

        Next

        ' All discounts become one sale of quantity 1 at minus their total, sent after every
        ' positive row.
        If nSommaNegativi > 0 Then oReg.FiscalPrintRowSell(1, sNegativoAritcolo, (-Math.Abs(nSommaNegativi)))

        Dim sDati As String = String.Empty
        Dim sRow As String = String.Empty

        ' The booking text is looked up for the module's m_ID_Tavolo_Selezionato, not from
        ' sTavolo. With no booking, a blank line and the table name print. Otherwise each line of
        ' the booking prints in upper case between blank lines.
        If sTavolo <> String.Empty Then
            Dim oPren As String = getDatiPrenotazione(m_ID_Tavolo_Selezionato)
            If oPren = String.Empty Then
                oReg.FiscalPrintRowNoFiscal(" ", True)
                oReg.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True)
            Else
                Dim oPrDati() As String = Split(oPren, vbNewLine)
                If oPrDati.Length = 0 Then
                    oReg.FiscalPrintRowNoFiscal(" ", True)
                    oReg.FiscalPrintRowNoFiscal(oPren.ToUpper, True)
                Else
                    Dim nRW As Integer = 0
                    oReg.FiscalPrintRowNoFiscal(" ", True)
                    For nRW = 0 To oPrDati.Length - 1
                        oReg.FiscalPrintRowNoFiscal(oPrDati(nRW).ToString.ToUpper, True)
                    Next
                    oReg.FiscalPrintRowNoFiscal(" ", True)
                End If
            End If
        End If

        If m_Login_User <> String.Empty Then
        End If

        ' For a suspended-account customer the name from getCliente is printed. The last discount
        ' description is repeated only when it starts with "%".
        If nIDClienteSospeso > 0 Then
            oReg.FiscalPrintRowNoFiscal(getCliente(nIDClienteSospeso), True)
            If Left(sNegativoAritcolo, 1) = "%" Then
                oReg.FiscalPrintRowNoFiscal(sNegativoAritcolo, True)
            End If
        End If

        If sFidelityCardSaldoPrint <> String.Empty Then
            oReg.FiscalPrintRowNoFiscal(sFidelityCardSaldoPrint, True)
        End If

        If nProgressivoGiornaliero > 0 Then
            oReg.FiscalPrintRowNoFiscal("PROGRESSIVO #" & nProgressivoGiornaliero, True)
        End If

        ' The ticket credit block prints only when m_RegCassaName, in upper case, is exactly
        ' "XON/XOFF ETHERNET". It shows the amount with two decimals and the code between rows of
        ' stars.
        If oResultDocumento.tRientroCodice <> String.Empty Then
            If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                oReg.FiscalPrintRowNoFiscal("********************", True)
                oReg.FiscalPrintRowNoFiscal("CREDITO TICKET " & FormatNumber(oResultDocumento.tRientroImporto, 2), True)
                oReg.FiscalPrintRowNoFiscal(oResultDocumento.tRientroCodice.ToUpper, True)
                oReg.FiscalPrintRowNoFiscal("********************", True)
            End If
        End If

        If sCodiceLotteria <> String.Empty Then
            oReg.FiscalPrintRowCodiceLotteria(sCodiceLotteria)
        End If

        ' FiscalClose is the last call on the register and receives the payments table, the
        ' payment id and the amount collected.
        oReg.FiscalClose(dtPagamenti, nIDPagamento, nIncassato)

        ' With Resume Next every statement after a failure still ran, so this check is the only
        ' signal of an error to the caller.
        If Err.Number = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Prints a non-fiscal pre-bill. It has no error handler, so a non-numeric quantita or importo
    ''' stops it with an exception part-way through the slip.
    ''' </summary>
    Sub XONXOFF_ETHPreConto(ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P")

        Dim oReg As New clsRegXonXoff(1)

        Dim nCoperti As Integer = 0
        Dim i As Integer = 0

        oReg.NoFiscalOpen()

        oReg.NoFiscalPrintRow(" ")

        For i = 0 To dtScontrino.Rows.Count - 1
            ' Cover charges are counted from rows whose description contains "COPERT" in any case,
            ' summing their quantities for the per-person line.
            If dtScontrino.Rows(i).Item("articolo").ToString.ToUpper.Contains("COPERT") Then nCoperti += Val(dtScontrino.Rows(i).Item("quantita").ToString)
            ' Rows with an article id print when importo is nonzero, or when it is zero and
            ' MenuGiorno is below 101. An empty MenuGiorno gives Val 0, so such rows are printed.
            If Val(dtScontrino.Rows(i).Item("id_art").ToString) > 0 Then
                If CDbl(dtScontrino.Rows(i).Item("importo").ToString) <> 0 Then
                    oReg.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(i).Item("quantita").ToString), dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString))
                Else
                    If Val(dtScontrino.Rows(i).Item("MenuGiorno").ToString) < 101 Then
                        oReg.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(i).Item("quantita").ToString), dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString))
                    End If
                End If
            Else
                ' Rows without an article id print indented four spaces with quantity 0, and only
                ' when their importo is nonzero.
                If CDec(dtScontrino.Rows(i).Item("importo").ToString) <> 0 Then
                    oReg.NoFiscalPrintRowSell(0, "    " & dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString))
                End If
            End If
        Next

        oReg.NoFiscalPrintRow(" ")
        ' Print type "T" changes only the total's label, to "TOT EURO TR".
        If sTipoStampa = "T" Then
            oReg.NoFiscalPrintRowSell(0, "TOT EURO TR", CDec(FormatNumber(sTotale, 2)))
        Else
            oReg.NoFiscalPrintRowSell(0, "TOT EURO", CDec(FormatNumber(sTotale, 2)))
        End If

        If sTavolo <> String.Empty Then
            ' Unlike the receipt, the booking is looked up from the nTavoloID argument, with False
            ' as its second argument.
            Dim oPren As String = getDatiPrenotazione(nTavoloID, False)
            If oPren = String.Empty Then
                oReg.NoFiscalPrintRow(" ")
                oReg.NoFiscalPrintRow(sTavolo.ToUpper)
            Else
                Dim oPrDati() As String = Split(oPren, vbNewLine)
                If oPrDati.Length = 0 Then
                    oReg.NoFiscalPrintRow("")
                    oReg.NoFiscalPrintRow(oPren.ToUpper)
                Else
                    Dim nRW As Integer = 0
                    oReg.NoFiscalPrintRow("")
                    For nRW = 0 To oPrDati.Length - 1
                        oReg.NoFiscalPrintRow(oPrDati(nRW).ToString.ToUpper)
                    Next
                    oReg.NoFiscalPrintRow("")
                End If
            End If
        End If

        ' The per-person figure is the total divided by the cover count, with two decimals.
        ' Example: a total of 90 with 4 covers prints 22.50. With no covers the line is skipped,
        ' which also avoids dividing by zero.
        If nCoperti > 0 Then
            oReg.NoFiscalPrintRow(" ")
            oReg.NoFiscalPrintRow("TOT A PERSONA " & FormatNumber(CDec(sTotale) / nCoperti, 2))
        End If

        ' When the GestionePreconti setting is 5, the slip ends with an instruction to collect the
        ' fiscal receipt at the till.
        If My.Settings.GestionePreconti = 5 Then
            oReg.NoFiscalPrintRow(" ")
            oReg.NoFiscalPrintRow("*RITIRARE DOCUMENTO FISCALE ALLA CASSA*", 1)
        End If

        oReg.NoFiscalClose()

        ' The customer display is updated only after the slip is closed, with the label and the
        ' total.
        oReg.setDiplay("STAMPA PRECONTO", "EURO " & sTotale)

    End Sub

    ''' <summary>
    ''' Reprints a stored document as a non-fiscal slip from the database rows of its header, items
    ''' and payments. When no items are found, a message box is shown and no printer session is
    ''' opened.
    ''' </summary>
    Sub XONXOFF_ETHRistampaScontrino(ByVal id_document As Long)

        Dim sSQL As String = String.Empty
        Dim dtR As New DataTable
        Dim oReg As New clsRegXonXoff(1)
        Dim nR As Integer = 0
        Dim sDocNumber As String = String.Empty
        Dim sCliente As String = String.Empty
        Dim sDocData As String = String.Empty
        Dim sDocOra As String = String.Empty
        Dim sDocTotale As String = String.Empty
        Dim nTotSconti As Decimal = 0
        Dim nTotPositivi As Decimal = 0

        On Error Resume Next

        ' Each item row is joined to its document through Documenti_Item.id_rif =
        ' Documenti.id_sys, so every row repeats the header fields.
        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Totale, Documenti_Item.Articolo," &
                " Documenti_Item.Quantita,  Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep " &
                " FROM Documenti, Documenti_Item WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"

        dtR = mdlGenerale.getDataTable(sSQL)

        If dtR.Rows.Count = 0 Then
            MsgBoxExt("Attenzione, il documento da stampare non esiste!", , , )
            Exit Sub
        End If

        oReg.NoFiscalOpen()

        For Each oRow As DataRow In dtR.Rows
            Dim nRowQt As Decimal = 1
            Dim nRowPrice As Decimal = 0
            nR = nR + 1
            ' Number, date and time, and total are read from the first row only, since they are
            ' the same on every joined row.
            If nR = 1 Then
                sDocNumber = oRow.Item("numero").ToString
                sDocData = FormatDateTime(CDate(oRow.Item("data").ToString), DateFormat.ShortDate) & " " & oRow.Item("ora").ToString
                sDocTotale = FormatNumber(oRow.Item("totale").ToString, 2)
            End If

            If IsNumeric(oRow.Item("quantita").ToString) Then nRowQt = CDec(oRow.Item("quantita").ToString)
            Dim sRowA As String = CUSTOMgetDescrizioneArticolo(oRow.Item("articolo").ToString, 32, True)

            Dim sPrezzoArticolo As String = Math.Abs(CDec(oRow.Item("prezzo").ToString))
            nRowPrice = Math.Abs(CDec(oRow.Item("importo").ToString))

            ' Positive-price rows print with the line total importo in the price position.
            ' Negative-price rows add their unsigned importo to one discount total.
            If CInt(nRowQt) > 0 And CDec(oRow.Item("prezzo").ToString) <> 0 Then

                If CDec(oRow.Item("prezzo").ToString) > 0 Then
                    oReg.NoFiscalPrintRowSell(CInt(nRowQt), sRowA, nRowPrice)
                Else
                    nTotSconti += Math.Abs(CDec(oRow.Item("importo").ToString))
                End If

            End If
            nTotPositivi = nTotPositivi + CDec(oRow.Item("importo"))
        Next

        If nTotSconti > 0 Then
            ' All discounts print as one indented "SCONTO" line at minus their sum with two
            ' decimals. Example: discounts of 1.00 and 2.50 print -3.50.
            oReg.NoFiscalPrintRowSell(0, "    SCONTO", FormatNumber(-nTotSconti, 2))
        End If

        oReg.NoFiscalPrintRow("")
        oReg.NoFiscalPrintRow("OPERATORE " & m_Login_User.ToUpper)

        Dim sCliente1 As String = mdlGenerale.getClienteByDocument(id_document)
        If sCliente1 <> String.Empty Then
            oReg.NoFiscalPrintRow("")
            oReg.NoFiscalPrintRow("CLIENTE " & sCliente1.ToUpper)
        End If

        oReg.NoFiscalPrintRow("")
        oReg.NoFiscalPrintRowSell(0, "TOT DOCUMENTO", FormatNumber(sDocTotale, 2))
        oReg.NoFiscalPrintRow("")
        ' Only payments whose type has Tipo 'P' are listed, in order of amount and then id_sys,
        ' each under its upper-case description.
        Dim dtP As DataTable = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti" _
                                            & " WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P" _
                                            & "'  AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys")
        For Each oRowP As DataRow In dtP.Rows
            oReg.NoFiscalPrintRowSell(0, oRowP.Item("Descrizione").ToString.ToUpper, oRowP.Item("Importo"))
        Next

        oReg.NoFiscalPrintRow("")
        ' The closing line names the document number and its stored date and time, marking the
        ' slip as a reprint.
        oReg.NoFiscalPrintRow("RISTAMPA N. " & sDocNumber & " DEL " & sDocData, 0)

        oReg.NoFiscalClose()

    End Sub

    ''' <summary>
    ''' Prints an invoice copy as a non-fiscal slip headed by the customer's details and the invoice
    ''' number and date. It returns False when an error is still recorded at the end.
    ''' </summary>
    Function XONXOFF_ETHFattura(ByRef dtScontrino As DataTable, ByRef sTotaleFattura As Decimal, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal sClienteCodiceSDI As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "", Optional ByVal sNote As String = "") As Boolean

        On Error Resume Next

        Dim oReg As New clsRegXonXoff(1)

        Dim sClienteRagione1 As String = String.Empty
        Dim sClienteRagione2 As String = String.Empty
        Dim nRowQ As Decimal = 0

        Dim sIdPagamento As String = "1T" 'deve essere un pagamento non fiscale preso dalla tabella (generalmente contanti)

        Dim i As Integer = 0
        Dim nCounterCorrispettivo As Integer = 0
        Dim nNegDif As Decimal = 0
        Dim sNegArt As String = String.Empty

        oReg.NoFiscalOpen()

        oReg.NoFiscalPrintRow("")
        oReg.NoFiscalPrintRow(sClienteRagione)
        oReg.NoFiscalPrintRow(sClienteIndirizzo1)
        oReg.NoFiscalPrintRow(sClienteIndirizzo2)
        oReg.NoFiscalPrintRow("P. IVA: " & sClientePartitaIva)
        ' The tax code line is skipped when it is empty or equal to the VAT number.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then oReg.NoFiscalPrintRow("C. FIS: " & sClienteCodiceFiscale)
        oReg.NoFiscalPrintRow("CODICE SDI: " & sClienteCodiceSDI)
        oReg.NoFiscalPrintRow("")
        oReg.NoFiscalPrintRow("FATTURA N." & nNumeroFattura & " DEL " & sDataFattura)
        oReg.NoFiscalPrintRow("")

        For i = 0 To dtScontrino.Rows.Count - 1

            ' The first row with an empty id_art ends the item list, so later rows are never
            ' printed, even if they carry articles.
            If dtScontrino.Rows(i).Item("id_art").ToString = String.Empty Then Exit For

            If IsNumeric(dtScontrino.Rows(i).Item("quantita").ToString) Then
                nRowQ = CDec(dtScontrino.Rows(i).Item("quantita").ToString)
            Else
                nRowQ = 1
            End If


            ' The same filter as the receipt applies: whole positive quantity, nonzero price and a
            ' RepartoFiscale above 0. Positive rows print with their line total importo.
            If CInt(nRowQ) > 0 And CDec(dtScontrino.Rows(i).Item("prezzo").ToString) <> 0 Then
                nCounterCorrispettivo = Val(dtScontrino.Rows(i).Item("RepartoFiscale").ToString)
                If nCounterCorrispettivo > 0 Then
                    If CDec(dtScontrino.Rows(i).Item("prezzo").ToString) > 0 Then
                        Thread.Sleep(25)
                        oReg.NoFiscalPrintRowSell(CInt(dtScontrino.Rows(i).Item("quantita").ToString), dtScontrino.Rows(i).Item("articolo").ToString, CDec(dtScontrino.Rows(i).Item("importo").ToString), True)
                    Else
                        ' Negative rows are summed by their unsigned importo, and only the last
                        ' description is kept for the single discount line.
                        nNegDif += Math.Abs(CDec(dtScontrino.Rows(i).Item("importo").ToString))
                        sNegArt = dtScontrino.Rows(i).Item("articolo").ToString
                    End If
                End If
            End If
        Next

        If nNegDif > 0 Then
            Thread.Sleep(100)
            ' The discount is printed once, at minus the summed amount, with the string "1" passed
            ' as its quantity.
            oReg.NoFiscalPrintRowSell("1", sNegArt, -nNegDif, True)
        End If

        oReg.NoFiscalPrintRow("")

        ' The total printed is the sTotaleFattura passed in, not a sum of the rows above.
        oReg.NoFiscalPrintRowSell(0, "TOT EURO", sTotaleFattura)

        If sTavolo <> String.Empty Then
            Thread.Sleep(100)
            oReg.NoFiscalPrintRow("")
            ' "TAVOLO " is added in front unless the text already contains "TAV", so "TAV 5"
            ' prints as given and "5" prints as "TAVOLO 5".
            If sTavolo.ToUpper.Contains("TAV") Or sTavolo.ToUpper.Contains("TAVOLO") Then
                oReg.FiscalPrintRowNoFiscal(sTavolo.ToUpper, True)
            Else
                oReg.FiscalPrintRowNoFiscal("TAVOLO " & sTavolo.ToUpper, True)
            End If

        End If

        If sNote <> String.Empty Then
            Thread.Sleep(100)
            oReg.NoFiscalPrintRow("")
            oReg.NoFiscalPrintRow(sNote)
        End If

        ' With no payment table, the payment name comes from nIdPagamento. Otherwise every row
        ' prints its own payment's name together with its Totale.
        If dtPagamenti Is Nothing OrElse dtPagamenti.Rows.Count = 0 Then
            ' The numeric payment id becomes the code passed to getPagamento, which replaces the
            ' "1T" set at declaration.
            sIdPagamento = nIdPagamento
            Thread.Sleep(100)
            oReg.NoFiscalPrintRow("")
            oReg.NoFiscalPrintRow("PAGAMENTO: " & mdlGenerale.getPagamento(sIdPagamento, True))
        Else
            For Each oRPagamento As DataRow In dtPagamenti.Rows
                Thread.Sleep(100)
                oReg.NoFiscalPrintRow("")
                oReg.NoFiscalPrintRow("PAGAMENTO: " & mdlGenerale.getPagamento(oRPagamento.Item("Codice").ToString, True) & " " & FormatCurrency(oRPagamento.Item("Totale").ToString))
            Next
        End If

        oReg.NoFiscalPrintRow("")
        ' The slip ends with a notice that the electronic invoice follows, then the session is
        ' closed.
        oReg.NoFiscalPrintRow("* SEGUE FATTURA ELETTRONICA *", 1)

        oReg.NoFiscalClose()

        If Err.Number = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
