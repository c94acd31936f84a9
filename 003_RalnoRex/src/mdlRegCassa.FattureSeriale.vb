' Prints pre-bills and invoices on a fiscal register attached to a serial port by writing text
' commands built from the rows of a DataTable. Every routine first takes the baud rate and port
' name from the module settings m_RegBaundRate and m_RegCassaCom, opens the port, writes "K",
' closes it, and then reopens it for the real command sequence. Item rows are read in table order
' and reading stops at the first row whose id_art is empty; the columns read are articolo,
' quantita, prezzo, importo, RepartoFiscale and, for the pre-bill, QntRichiesta. In the three
' invoice routines, rows with a negative price are summed and sent as one discount command after
' the sales. Errors are handled differently in each routine: Try/Finally, On Error GoTo with a
' message box, or On Error Resume Next with a Boolean result.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading

Partial Module mdlRegCassa

    ''' <summary>
    ''' Prints a non-fiscal pre-bill: a "j" … "J" block of quoted text lines, each ended by "@",
    ''' then the total, optionally the table and its booking text, and finally the total on the
    ''' customer display. sTipoStampa "T" only changes the total label. Nothing is sent when
    ''' m_RegCassaCom is empty.
    ''' </summary>
    Public Sub CUSTOMPreConto(ByRef cSerialPort As SerialPort, ByRef dtScontrino As DataTable, ByVal sTotale As String, Optional ByVal sTavolo As String = "", Optional ByVal nTavoloID As Integer = 0, Optional ByVal sTipoStampa As String = "P")
        Dim sImporto As String = String.Empty
        Dim sPrezzo As String = String.Empty
        Dim sDescrizione As String = String.Empty
        Dim i As Integer = 0

        If m_RegCassaCom <> String.Empty Then

            ' The short "K" session runs before the Try, so an error while opening here reaches
            ' the caller before any line is printed.
            cSerialPort.BaudRate = m_RegBaundRate
            cSerialPort.PortName = m_RegCassaCom
            cSerialPort.Open()

            cSerialPort.Write("K")

            cSerialPort.Close()

            ' Clears the VB Err object before the printing session.
            Err.Clear()
            cSerialPort.Open()
            Try

            cSerialPort.Write("j")
            For i = 0 To dtScontrino.Rows.Count - 1

                ' Rows after the first empty id_art are never printed, even if they hold data.
                If dtScontrino.Rows(i)("id_art").ToString = String.Empty Then Exit For

                ' sPrezzo is a String, so each Decimal assigned to it is turned into text using
                ' the current culture's decimal separator.
                sPrezzo = CDec(dtScontrino.Rows(i)("prezzo").ToString)
                ' When QntRichiesta is non-zero, importo replaces prezzo and is not multiplied by
                ' quantita below.
                If CDec(dtScontrino.Rows(i)("QntRichiesta").ToString) <> 0 Then sPrezzo = CDec(dtScontrino.Rows(i)("importo").ToString)
                ' A non-numeric quantity is written back into the caller's table: "1" for a priced
                ' row, "0" otherwise, so the multiplication below and the description both see a
                ' number.
                If Not IsNumeric(dtScontrino.Rows(i)("quantita").ToString) Then
                    If CDbl(sPrezzo) > 0 Then
                        dtScontrino.Rows(i)("quantita") = "1"
                    Else
                        dtScontrino.Rows(i)("quantita") = "0"
                    End If
                End If
                ' Line amount when QntRichiesta is zero: prezzo 2.50 with quantita 3 gives 7.50,
                ' the value printed at the right of the line.
                If CDec(dtScontrino.Rows(i)("QntRichiesta").ToString) = 0 Then sPrezzo = CDec(dtScontrino.Rows(i)("quantita")) * CDec(sPrezzo)

                ' A zero amount prints as blank, so a row that costs nothing shows only its text.
                If CDec(sPrezzo) = 0 Then
                    sPrezzo = String.Empty
                End If
                ' Rows with a positive id_art are shown as "quantity X name"; any other id_art,
                ' such as 0 or non-numeric text, gives a line indented by four spaces without a
                ' quantity.
                If Val(dtScontrino.Rows(i)("id_art").ToString) > 0 Then
                    sDescrizione = CDec(dtScontrino.Rows(i)("quantita").ToString) & " X " & dtScontrino.Rows(i)("articolo").ToString
                Else
                    sDescrizione = "    " & dtScontrino.Rows(i)("articolo").ToString
                End If

                ' A four-character amount such as "7,50" gets one leading space so it lines up
                ' with five-character amounts like "12,50".
                If sPrezzo.Length = 4 Then
                    sPrezzo = " " & sPrezzo
                End If
                cSerialPort.Write(Chr(34) & mdlGenerale.FormatArticolo(sDescrizione, 32, False, True, True) & "    " & sPrezzo & Chr(34) & "@")
            Next

            ' Each quoted empty string followed by "@" prints a blank separator line.
            cSerialPort.Write(Chr(34) & Chr(34) & "@")
            If sTipoStampa = "T" Then
                cSerialPort.Write(Chr(34) & mdlGenerale.FormatArticolo("TOT EURO TR", 32, False, True, True) & "    " & FormatNumber(sTotale, 2) & Chr(34) & "@")
            Else
                cSerialPort.Write(Chr(34) & mdlGenerale.FormatArticolo("TOT EURO", 32, False, True, True) & "    " & FormatNumber(sTotale, 2) & Chr(34) & "@")
            End If
            ' The booking text is looked up by nTavoloID only when a table label was given, and is
            ' printed only when that lookup returns text.
            If sTavolo <> String.Empty Then
                cSerialPort.Write(Chr(34) & Chr(34) & "@")
                cSerialPort.Write(Chr(34) & sTavolo & Chr(34) & "@")
                Dim sDescrizionePrenotazione As String = mdlGenerale.getDatiPrenotazione(nTavoloID, False)
                If sDescrizionePrenotazione <> String.Empty Then
                    cSerialPort.Write(Chr(34) & Chr(34) & "@")
                    cSerialPort.Write(Chr(34) & sDescrizionePrenotazione & Chr(34) & "@")
                End If
            End If
            cSerialPort.Write(Chr(34) & Chr(34) & "@")

            cSerialPort.Write("J")

            ' The display is updated inside the Try, so the port is still open here and is closed
            ' by the Finally afterwards.
            Call CUSTOMSetDisplay(cSerialPort, "TOTALE PRECONTO", "EURO " & sTotale & "          ")
            Finally
                If cSerialPort.IsOpen Then cSerialPort.Close()
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Prints an invoice with the "190F" … "191F" command pair: invoice number, the non-empty
    ''' customer fields each with its own field command, the table, the sale lines, one discount,
    ''' and payment type nTipoPagamento. Any error after the probe session closes the port and shows
    ''' Err.Description instead of finishing. sDataFattura, nIva, nImponibile, nImposta and
    ''' nTotaleFattura are not read here.
    ''' </summary>
    Public Sub CUSTOMFatturaNew(ByRef cSerialPort As SerialPort, ByRef mDataTableArticoli As DataTable, ByVal sNumeroFattura As String, ByVal sDataFattura As String, ByVal sRagioneSociale As String, ByVal sVia As String, ByVal sCapCitta As String, ByVal sPartitaIva As String, ByVal sCodiceFiscale As String, ByVal nIva As Long, ByVal nImponibile As Decimal, ByVal nImposta As Decimal, ByVal nTotaleFattura As Decimal, Optional ByVal nTipoPagamento As Integer = 1, Optional ByVal sTavolo As String = "")
        Dim nPrezzoArticolo As Decimal = 0
        Dim nImportoArticolo As Decimal = 0
        Dim sDescrizione As String = String.Empty
        Dim i As Integer = 0
        Dim nQta As Decimal = 0
        Dim nReparto As Integer = 0
        Dim nSconto As Decimal = 0

        ' Only the probe session runs under Resume Next. After it, a failing statement stops the
        ' invoice and the error is shown.
        On Error Resume Next

        cSerialPort.BaudRate = m_RegBaundRate
        cSerialPort.PortName = m_RegCassaCom
        cSerialPort.Open()

        cSerialPort.Write("K")

        cSerialPort.Close()

        Err.Clear()
        On Error GoTo ErrFattura
        cSerialPort.Open()

        cSerialPort.Write("190F")
        ' sNumeroFattura must be integer text: "37" is sent as "0037". If CInt fails, the invoice
        ' stops here.
        cSerialPort.Write(Chr(34) & Format(CInt(sNumeroFattura), "0000") & Chr(34) & "19F")
        ' Empty customer fields are skipped, so their field command is never sent; sent fields are
        ' upper-cased.
        If sRagioneSociale <> String.Empty Then
            cSerialPort.Write(Chr(34) & sRagioneSociale.ToUpper & Chr(34) & "192F")
        End If
        If sVia <> String.Empty Then
            cSerialPort.Write(Chr(34) & sVia.ToUpper & Chr(34) & "193F")
        End If
        If sCapCitta <> String.Empty Then
            cSerialPort.Write(Chr(34) & sCapCitta.ToUpper & Chr(34) & "194F")
        End If
        If sPartitaIva <> String.Empty Then
            cSerialPort.Write(Chr(34) & sPartitaIva.ToUpper & Chr(34) & "195F")
        End If
        If sCodiceFiscale <> String.Empty Then
            cSerialPort.Write(Chr(34) & sCodiceFiscale.ToUpper & Chr(34) & "196F")
        End If
        If sTavolo <> String.Empty Then
            cSerialPort.Write(Chr(34) & sTavolo.ToUpper & Chr(34) & "301F")
        End If

        ' Only rows with a positive quantity, a non-zero price and a positive RepartoFiscale reach
        ' the register; all other rows are silently left out.
        For i = 0 To mDataTableArticoli.Rows.Count - 1

            If mDataTableArticoli.Rows(i)("id_art").ToString = String.Empty Then Exit For
            sDescrizione = CUSTOMgetDescrizioneArticolo(mDataTableArticoli.Rows(i)("articolo").ToString, 24, False)
            If IsNumeric(mDataTableArticoli.Rows(i)("quantita").ToString) Then
                ' A fractional quantity is kept as it is.
                nQta = mDataTableArticoli.Rows(i)("quantita").ToString
            Else
                nQta = 1
            End If

            ' Prices are sent as digits without a comma. Under a comma-decimal culture, prezzo
            ' "2,50" becomes "2,50", then "250", then "0250", then the Decimal 250. The leading
            ' "0" keeps the text numeric when the digits are empty.
            nPrezzoArticolo = "0" & Replace(Math.Abs(CDec(mDataTableArticoli.Rows(i)("prezzo").ToString)), ",", "")
            nImportoArticolo = "0" & Replace(Math.Abs(CDec(mDataTableArticoli.Rows(i)("importo").ToString)), ",", "")
            If nQta > 0 And CDec(mDataTableArticoli.Rows(i)("prezzo").ToString) <> 0 Then
                nReparto = Val(mDataTableArticoli.Rows(i)("RepartoFiscale").ToString)
                If nReparto > 0 Then
                    If CDec(mDataTableArticoli.Rows(i)("prezzo").ToString) > 0 Then
                        Thread.Sleep(25)
                        ' Sale command format: quoted description (24 characters from
                        ' CUSTOMgetDescrizioneArticolo), quantity, "*", price digits, "H",
                        ' department number, "R". Each write is preceded by a 25 ms pause.
                        cSerialPort.Write(Chr(34) & sDescrizione & Chr(34) & nQta & "*" & nPrezzoArticolo.ToString & "H" & nReparto & "R")
                    Else
                        ' A negative price marks a discount row: its absolute importo is added to
                        ' one running total instead of printing a line.
                        nSconto = nSconto + Math.Abs(CDec(mDataTableArticoli.Rows(i)("importo").ToString))
                    End If
                End If
            End If
        Next
        If nSconto > 0 Then
            Thread.Sleep(25)
            ' The summed discount goes out once, after all sales: a total of 1,50 under a comma
            ' culture is sent as "=00150H4M".
            cSerialPort.Write("=00" & Replace(Math.Abs(nSconto), ",", "") & "H4M")
        End If

        ' The payment type number followed by "T" closes the sale before "191F" ends the invoice.
        cSerialPort.Write(nTipoPagamento & "T")

        cSerialPort.Write("191F")
        cSerialPort.Close()
        Exit Sub

' Reached only from statements after On Error GoTo; the port is closed before the message is
' shown.
ErrFattura:
        cSerialPort.Close()
        Call MsgBoxExt("Funzione Error: " & Err.Description, False, False, False, Nothing, "")
    End Sub


    Public Function XONXOF_EpsonFattura(ByRef cSerialPort As SerialPort, ByRef dtScontrino As DataTable, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "") As Boolean
        Dim sPrezzo As String = String.Empty
        Dim nQnt As Decimal = 0
        Dim nReparto As Integer = 0
        Dim nSconto As Decimal = 0
        Dim sDescrizioneSconto As String = String.Empty

        Dim sDescrizione As String = String.Empty
        Dim sTipoPagamento As String = "1T"
        Dim i As Integer = 0
        Dim commandFine As String = "@40F"

        On Error Resume Next

        If Not ExistAricoliFiscali(dtScontrino) Then Return True

        ' The name check ignores case; with "XON/XOFF" the trailing text lines after the sales end
        ' with "@" instead of "@40F".
        If UCase(m_RegCassaName) = "XON/XOFF" Then commandFine = "@"

        cSerialPort.BaudRate = m_RegBaundRate
        cSerialPort.PortName = m_RegCassaCom
        cSerialPort.Open()

        cSerialPort.Write("K")

        cSerialPort.Close()

        ' Clearing Err after the probe session keeps a probe failure from making the function
        ' return False.
        Err.Clear()
        cSerialPort.Open()

        cSerialPort.Write("9F")
        cSerialPort.Write(Chr(34) & sClienteRagione & Chr(34) & "@38F")
        cSerialPort.Write(Chr(34) & sClienteIndirizzo1 & Chr(34) & "@38F")
        cSerialPort.Write(Chr(34) & sClienteIndirizzo2 & Chr(34) & "@38F")
        cSerialPort.Write(Chr(34) & sClientePartitaIva & Chr(34) & "@38F")
        ' The tax code line is added only when it is non-empty and differs from the VAT number, so
        ' the same code is not printed twice.
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            cSerialPort.Write(Chr(34) & "C.FIS: " & sClienteCodiceFiscale & Chr(34) & "@38F")
        End If
        cSerialPort.Write(Chr(34) & "FATTURA N." & nNumeroFattura & " DEL " & sDataFattura & Chr(34) & "@38F")
        ' nNumeroFattura 37 is sent as "00037".
        cSerialPort.Write(Chr(34) & Format(nNumeroFattura, "00000") & Chr(34) & "101M")


        For i = 0 To dtScontrino.Rows.Count - 1

            If dtScontrino.Rows(i)("id_art").ToString = String.Empty Then Exit For
            sDescrizione = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(i)("articolo").ToString, 24, False)
            If IsNumeric(dtScontrino.Rows(i)("quantita").ToString) Then
                nQnt = dtScontrino.Rows(i)("quantita").ToString
            Else
                nQnt = 1
            End If
            sPrezzo = "0" & Replace(Math.Abs(CDec(dtScontrino.Rows(i)("prezzo").ToString)), ",", "")
            Dim stotale As String = "0" & Replace(Math.Abs(CDec(dtScontrino.Rows(i)("importo").ToString)), ",", "")

            ' Convert.ToInt32 rounds the quantity first, so a value such as 0.4 counts as zero and
            ' the row takes the Else branch.
            If Convert.ToInt32(nQnt) > 0 And CDec(dtScontrino.Rows(i)("prezzo").ToString) <> 0 Then

                nReparto = Val(dtScontrino.Rows(i)("RepartoFiscale").ToString)
                If nReparto > 0 Then

                    If CDec(dtScontrino.Rows(i)("prezzo").ToString) > 0 Then
                        Thread.Sleep(25)
                        cSerialPort.Write(Chr(34) & sDescrizione & Chr(34) & nQnt & "*" & sPrezzo.ToString & "H" & nReparto & "R")
                    Else
                        nSconto = nSconto + Math.Abs(CDec(dtScontrino.Rows(i)("importo").ToString))
                        sDescrizioneSconto = sDescrizione
                    End If
                End If
            Else
                ' Rows skipped above whose description contains "BAMBINI" print as "PROMO HAPPY
                ' KIDS". nReparto is not reset per row, so it holds the department from the last
                ' row that read RepartoFiscale, or 0 if none did.
                If InStr(sDescrizione.ToUpper(), "BAMBINI") > 0 Then
                    Thread.Sleep(25)
                    cSerialPort.Write(Chr(34) & "PROMO HAPPY KIDS" & Chr(34) & nQnt & "*" & sPrezzo.ToString & "H" & nReparto & "R")

                End If
            End If
        Next
        ' Waits 100 ms before the discount and before each later line, instead of the 25 ms used
        ' between sales.
        If nSconto > 0 Then
            Thread.Sleep(100)
            cSerialPort.Write("=00" & Replace(Math.Abs(nSconto), ",", "") & "H4M")
            ' sDescrizioneSconto holds the description of the last discount row. It is
            ' printed after the discount unless it reads "SCONTO".
            If sDescrizioneSconto.ToUpper <> "SCONTO" Then
                cSerialPort.Write(Chr(34) & sDescrizioneSconto & Chr(34) & commandFine)
            End If
        End If

        ' The logged-in operator name is printed upper-cased after the discount, when a user is
        ' logged in.
        If m_Login_User <> String.Empty Then
            Thread.Sleep(100)
            cSerialPort.Write(Chr(34) & "OPERATORE " & m_Login_User.ToUpper & Chr(34) & commandFine)
        End If

        If sTavolo <> String.Empty Then
            Thread.Sleep(100)
            cSerialPort.Write(Chr(34) & sTavolo.ToUpper & Chr(34) & commandFine)
        End If

        ' With no payment rows, the single payment code nIdPagamento ends the sale; otherwise one
        ' "amountHcodeT" command is sent per row of dtPagamenti, in table order.
        If dtPagamenti Is Nothing OrElse dtPagamenti.Rows.Count = 0 Then
            sTipoPagamento = nIdPagamento
            Thread.Sleep(100)
            cSerialPort.Write(sTipoPagamento & "T")
        Else

            For Each rPagamento As DataRow In dtPagamenti.Rows
                Thread.Sleep(100)
                sTipoPagamento = rPagamento.Item("Codice").ToString
                ' getCUSTOMValueNumber turns the row's Totale into the amount text placed before
                ' "H".
                Dim nPrezzo As String = getCUSTOMValueNumber(rPagamento.Item("Totale").ToString)
                cSerialPort.Write(nPrezzo & "H" & sTipoPagamento & "T")
            Next
        End If

        cSerialPort.Close()

        ' Err still holds the last error raised after the probe, because nothing clears it once
        ' printing starts.
        If Err.Number = 0 Then
            XONXOF_EpsonFattura = True
        Else
            XONXOF_EpsonFattura = False
        End If

    End Function

    ''' <summary>
    ''' Same item, discount, operator, table and payment sequence as XONXOF_EpsonFattura, with a
    ''' different header. The five-digit invoice number is sent first as its own "@" line. Then
    ''' "99F" starts the customer block, whose lines end with "@", and "937F" follows it. There is
    ''' no "FATTURA N." title line, and sDataFattura is not used.
    ''' </summary>
    Public Function XONXOF_EditFattura(ByRef cSerialPort As SerialPort, ByRef dtScontrino As DataTable, ByRef nNumeroFattura As Long, ByVal sDataFattura As String, ByVal sClienteRagione As String, ByVal sClienteIndirizzo1 As String, ByVal sClienteIndirizzo2 As String, ByVal sClientePartitaIva As String, ByVal sClienteCodiceFiscale As String, ByVal dtPagamenti As DataTable, ByVal nIdPagamento As Integer, Optional ByVal sTavolo As String = "") As Boolean
        Dim sPrezzo As String = String.Empty
        Dim nQnt As Decimal = 0
        Dim nReparto As Integer = 0
        Dim nSconto As Decimal = 0
        Dim sDescrizioneSconto As String = String.Empty

        Dim sDescrizione As String = String.Empty
        Dim sTipoPagamento As String = "1T"
        Dim i As Integer = 0
        Dim commandFine As String = "@40F"

        On Error Resume Next

        ' Returns True without opening the port when ExistAricoliFiscali reports no fiscal items;
        ' with Resume Next active, errors after the probe only affect the returned value.
        If Not ExistAricoliFiscali(dtScontrino) Then Return True

        If UCase(m_RegCassaName) = "XON/XOFF" Then commandFine = "@"

        cSerialPort.BaudRate = m_RegBaundRate
        cSerialPort.PortName = m_RegCassaCom
        cSerialPort.Open()

        cSerialPort.Write("K")

        cSerialPort.Close()

        Err.Clear()
        cSerialPort.Open()

        cSerialPort.Write(Chr(34) & Format(nNumeroFattura, "00000") & Chr(34) & "@")

        cSerialPort.Write("99F")
        cSerialPort.Write(Chr(34) & sClienteRagione & Chr(34) & "@")
        cSerialPort.Write(Chr(34) & sClienteIndirizzo1 & Chr(34) & "@")
        cSerialPort.Write(Chr(34) & sClienteIndirizzo2 & Chr(34) & "@")
        ' The VAT number line always carries the "P.IVA: " label, even when the number is empty.
        cSerialPort.Write(Chr(34) & "P.IVA: " & sClientePartitaIva & Chr(34) & "@")
        If sClienteCodiceFiscale <> String.Empty And sClienteCodiceFiscale <> sClientePartitaIva Then
            cSerialPort.Write(Chr(34) & "C.FIS: " & sClienteCodiceFiscale & Chr(34) & "@")
        End If
        cSerialPort.Write("937F")


        For i = 0 To dtScontrino.Rows.Count - 1

            If dtScontrino.Rows(i)("id_art").ToString = String.Empty Then Exit For
            sDescrizione = CUSTOMgetDescrizioneArticolo(dtScontrino.Rows(i)("articolo").ToString, 24, False)
            If IsNumeric(dtScontrino.Rows(i)("quantita").ToString) Then
                nQnt = dtScontrino.Rows(i)("quantita").ToString
            Else
                nQnt = 1
            End If
            sPrezzo = "0" & Replace(Math.Abs(CDec(dtScontrino.Rows(i)("prezzo").ToString)), ",", "")
            Dim stotale As String = "0" & Replace(Math.Abs(CDec(dtScontrino.Rows(i)("importo").ToString)), ",", "")

            ' As in the Epson routine, a quantity that rounds to zero skips the sale line and only
            ' "BAMBINI" rows print as the promo line.
            If Convert.ToInt32(nQnt) > 0 And CDec(dtScontrino.Rows(i)("prezzo").ToString) <> 0 Then

                nReparto = Val(dtScontrino.Rows(i)("RepartoFiscale").ToString)
                If nReparto > 0 Then

                    If CDec(dtScontrino.Rows(i)("prezzo").ToString) > 0 Then
                        Thread.Sleep(25)
                        cSerialPort.Write(Chr(34) & sDescrizione & Chr(34) & nQnt & "*" & sPrezzo.ToString & "H" & nReparto & "R")
                    Else
                        nSconto = nSconto + Math.Abs(CDec(dtScontrino.Rows(i)("importo").ToString))
                        sDescrizioneSconto = sDescrizione
                    End If
                End If
            Else
                If InStr(sDescrizione.ToUpper(), "BAMBINI") > 0 Then
                    Thread.Sleep(25)
                    cSerialPort.Write(Chr(34) & "PROMO HAPPY KIDS" & Chr(34) & nQnt & "*" & sPrezzo.ToString & "H" & nReparto & "R")

                End If
            End If
        Next
        ' The discount and the description of its last discount row follow the same rules as in
        ' XONXOF_EpsonFattura.
        If nSconto > 0 Then
            Thread.Sleep(100)
            cSerialPort.Write("=00" & Replace(Math.Abs(nSconto), ",", "") & "H4M")
            If sDescrizioneSconto.ToUpper <> "SCONTO" Then
                cSerialPort.Write(Chr(34) & sDescrizioneSconto & Chr(34) & commandFine)
            End If
        End If

        If m_Login_User <> String.Empty Then
            Thread.Sleep(100)
            cSerialPort.Write(Chr(34) & "OPERATORE " & m_Login_User.ToUpper & Chr(34) & commandFine)
        End If

        If sTavolo <> String.Empty Then
            Thread.Sleep(100)
            cSerialPort.Write(Chr(34) & sTavolo.ToUpper & Chr(34) & commandFine)
        End If

        ' The payment branch is the same as in the Epson routine: one code when there are no
        ' payment rows, otherwise one amount and code per row.
        If dtPagamenti Is Nothing OrElse dtPagamenti.Rows.Count = 0 Then
            sTipoPagamento = nIdPagamento
            Thread.Sleep(100)
            cSerialPort.Write(sTipoPagamento & "T")
        Else

            For Each rPagamento As DataRow In dtPagamenti.Rows
                Thread.Sleep(100)
                sTipoPagamento = rPagamento.Item("Codice").ToString
                Dim nPrezzo As String = getCUSTOMValueNumber(rPagamento.Item("Totale").ToString)
                cSerialPort.Write(nPrezzo & "H" & sTipoPagamento & "T")
            Next
        End If

        cSerialPort.Close()

        ' The result reflects only errors raised after the Err.Clear that follows the probe
        ' session.
        If Err.Number = 0 Then
            XONXOF_EditFattura = True
        Else
            XONXOF_EditFattura = False
        End If

    End Function

End Module
