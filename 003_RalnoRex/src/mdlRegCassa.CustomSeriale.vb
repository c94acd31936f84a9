' Drives a receipt printer over a serial port with short text commands. Each routine takes the
' baud rate and port name from module settings and opens and closes the port once as a probe. It
' then clears any error from the probe, reopens the port, writes its command strings and closes
' it. Printed text lines are sent as a quoted string followed by @, and the other commands are
' plain or quoted arguments followed by a letter code; j and J open and close the free-text
' documents (invoice, void notice, reprint). Most routines run entirely under On Error Resume
' Next, so a failing statement is skipped and at most checked later through Err.Number, while the
' two invoice routines jump to a handler that closes the port and shows the error. The receipt and
' reprint routines read item rows by column name and gather rows with a negative price into one
' discount amount.
Partial Module mdlRegCassa

    'RECEIPT
    Public Sub XONXOF_RCHFattura(ByRef cSerialPort As System.IO.Ports.SerialPort,
                                 ByRef mDataTableArticoli As DataTable,
                                 ByVal sNumeroFattura As String,
                                 ByVal sDataFattura As String,
                                 ByVal sRagioneSociale As String,
                                 ByVal sVia As String,
                                 ByVal sCapCitta As String,
                                 ByVal sPartitaIva As String,
                                 ByVal sCodiceFiscale As String,
                                 ByVal nIva As Long,
                                 ByVal nImponibile As Decimal,
                                 ByVal nImposta As Decimal,
                                 ByVal nTotaleFattura As Decimal,
                                 Optional ByVal nTipoPagamento As Integer = 1,
                                 Optional ByVal sTavolo As String = "")

        ' Sends a sale with customer data in this order: the invoice number, 99F, each non-empty
        ' customer field, 937F, one command per sold item, an optional discount command, then the
        ' payment command.
        Dim I As Integer
        Dim nQuantita As Integer
        Dim nPrezzo As Decimal
        Dim nImporto As Decimal
        Dim sDescrizione As String = String.Empty
        Dim nReparto As Integer

        ' Sum of the absolute importo of every counted row whose price is negative; it is sent
        ' once after the items, not per row.
        Dim nImportoSconto As Decimal = 0


        ' Only the probe session runs under On Error Resume Next. After it, a failing statement
        ' (port busy, missing column, bad number) stops the document and the error is shown.
        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom

            ' The probe Open fails quietly when the port is busy or missing; in that case the
            ' second Open below raises the error into ErrFattura.
            .Open()

            .Write("K")

            .Close()

            'svuoto gli errori
            Err.Clear()
            On Error GoTo ErrFattura


            ' From here any exception ends the document early, including CInt on a non-numeric
            ' sNumeroFattura in the next write; writes already done stay sent, and the handler
            ' closes the port.
            .Open()

            'numero fattura
            .Write("""" & CInt(sNumeroFattura) & """" & "@")

            'I spostandomi nella fattura
            .Write("99F")

            'altri valori
            If (sRagioneSociale <> String.Empty) Then .Write("""" & sRagioneSociale.ToUpper() & """" & "@")
            ' Each customer field is written only when not empty, upper-cased, in quotes and
            ' followed by @, so the printer receives only the fields that exist, in this order.
            If (sVia <> String.Empty) Then .Write("""" & sVia.ToUpper() & """" & "@")
            If (sCapCitta <> String.Empty) Then .Write("""" & sCapCitta.ToUpper() & """" & "@")
            If (sPartitaIva <> String.Empty) Then .Write("""" & sPartitaIva.ToUpper() & """" & "@")
            If (sCodiceFiscale <> String.Empty) Then .Write("""" & sCodiceFiscale.ToUpper() & """" & "@")
            If (sTavolo <> String.Empty) Then .Write("""" & sTavolo.ToUpper() & """" & "@")

            .Write("937F ")

            ' Passo tutti gli items
            For I = 0 To mDataTableArticoli.Rows.Count - 1


                ' The first row whose id_art is empty ends the item list; rows after it are not
                ' sent even if they hold articles.
                If (mDataTableArticoli.Rows(I).Item("id_art").ToString() = String.Empty) Then Exit For


                ' The text sent inside the quotes is exactly what CUSTOMgetDescrizioneArticolo
                ' returns for width 24 and False.
                sDescrizione = CUSTOMgetDescrizioneArticolo(mDataTableArticoli.Rows(I).Item("articolo").ToString(), 24, False)


                ' A non-numeric quantity counts as 1; a numeric one is converted to Integer
                ' implicitly, so a fraction is rounded and a zero or negative result drops the row
                ' at the test below.
                If (IsNumeric(mDataTableArticoli.Rows(I).Item("quantita").ToString())) Then
                    nQuantita = mDataTableArticoli.Rows(I).Item("quantita").ToString()
                Else
                    nQuantita = 1
                End If

                ' nPrezzo and nImporto hold absolute values passed through a string and back to
                ' Decimal; the leading 0 leaves the value unchanged, so a price of -3.50 gives
                ' 3.5. The sign decisions below read the raw prezzo column instead.
                nPrezzo = "0" & Replace(Math.Abs(CDec(mDataTableArticoli.Rows(I).Item("prezzo").ToString())), ", ", "")
                nImporto = "0" & Replace(Math.Abs(CDec(mDataTableArticoli.Rows(I).Item("importo").ToString())), ", ", "")


                ' A row is used only with a positive quantity and a non-zero price, so zero-price
                ' rows are neither printed nor counted as discount.
                If (nQuantita > 0 And CDec(mDataTableArticoli.Rows(I).Item("prezzo").ToString()) <> 0) Then


                    nReparto = Val(mDataTableArticoli.Rows(I).Item("RepartoFiscale").ToString())

                    nReparto = 1

                    If (nReparto > 0) Then

                        ' Positive prices become item commands. Negative prices are not sent as
                        ' items but add their absolute importo to nImportoSconto, which goes out
                        ' after the loop as one command: a total of 5 is formatted invariantly as
                        ' 5.00, the dot is removed, giving =00500H4M.
                        If (CDec(mDataTableArticoli.Rows(I).Item("prezzo").ToString()) > 0) Then

                            ' Item command shape: quoted description, quantity, *, price, H,
                            ' department, R; for example PIZZA, 2 and 3.5 give "PIZZA"2*3.5H1R,
                            ' with the price text using the current culture's decimal separator.
                            ' The 25 ms pause precedes every item write.
                            System.Threading.Thread.Sleep(25) : .Write("""" & sDescrizione & """" & nQuantita & "*" & nPrezzo.ToString() & "H" & nReparto & "R")

                        Else
                            'rileva lo sconto
                            nImportoSconto += Math.Abs(CDec(mDataTableArticoli.Rows(I).Item("importo").ToString()))

                        End If

                    End If

                End If


            Next


            ' Se esiste almeno uno sconto lo passo!
            If (nImportoSconto > 0) Then

                'The amount and thre rate has two decimal (0BC matters W/O decimal).
                ' For example in order to pass 20,00%, it is necessary to write in the following way.
                'Ex:  =00200% 
                'Ex:  =00011K -> Sconto a percentuale -11%

                System.Threading.Thread.Sleep(25) : .Write("=00" & Replace(Math.Abs(nImportoSconto).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture), ".", "") & "H4M")

            End If


            'Cassa
            'Vedere listino

            '0=Contanti 
            '1=Ricevimento
            '2=Assegni
            '3=Carta
            '4=Servizi
            '5=Ticket
            '6=Bancomat
            '7=Pagamento

            .Write(nTipoPagamento & "T")

            ' The port closes after the payment command, which is nTipoPagamento followed by T, so
            ' 1T when the caller gives no payment type.
            .Close()

        End With
        ' Leaves before the label so that a successful run never enters the error handler.
        Exit Sub

' Reached from any failure after the second Open; part of the document may already be on the
' printer, and the port is closed before the message is shown.
ErrFattura:
        cSerialPort.Close()
        Call MsgBoxExt("Funzione Error: " & Err.Description, False, False, False, Nothing, "")
    End Sub

    ''' <summary>
    ''' Prints an invoice as free text between j and J: a header of fixed 31-character rules with
    ''' number, date and customer, one line per item, then the caller's IVA, taxable amount, tax and
    ''' total, the table name and a paid footer. No item commands like those of XONXOF_RCHFattura
    ''' are sent, and each customer line is printed even when its field is empty.
    ''' </summary>
    Public Sub CUSTOMFattura(ByRef cSerialPort As System.IO.Ports.SerialPort,
                             ByRef mDataTableArticoli As DataTable,
                             ByVal sNumeroFattura As String,
                             ByVal sDataFattura As String,
                             ByVal sRagioneSociale As String,
                             ByVal sVia As String,
                             ByVal sCapCitta As String,
                             ByVal sPartitaIva As String,
                             ByVal sCodiceFiscale As String,
                             ByVal nIva As Long,
                             ByVal nImponibile As Decimal,
                             ByVal nImposta As Decimal,
                             ByVal nTotaleFattura As Decimal,
                             Optional ByVal sTavolo As String = "")

        Dim I As Integer
        Dim sRiga1 As String = String.Empty
        Dim sRiga2 As String = String.Empty

        Dim nQuantita As Integer
        Dim nprezzo As Decimal
        Dim sDescrizione As String = String.Empty
        Dim sCarr As String = 1
        Dim nOmaggio_Item As Integer = 0

        Dim sCmd As String = ""


        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom

            .Open()

            .Write("K")

            .Close()

            'svuoto gli errori
            Err.Clear()
            ' Errors in the probe are discarded; from here a failure of Open or of any write jumps
            ' to ErrFattura.
            On Error GoTo ErrFattura


            .Open()

            'Apro la Fattura
            .Write("j")

            .Write("""" & " " & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")
            ' Number and date are printed as received, without conversion, so any text is
            ' accepted.
            .Write("""" & "FATTURA N. " & sNumeroFattura & " " & " DEL " & sDataFattura & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")
            .Write("""" & "SPETT.LE" & """" & "@")
            .Write("""" & UCase(sRagioneSociale) & """" & "@")
            .Write("""" & UCase(sVia) & """" & "@")
            .Write("""" & UCase(sCapCitta) & """" & "@")
            .Write("""" & "P. IVA : " & UCase(sPartitaIva) & """" & "@")
            .Write("""" & "C. FIS : " & UCase(sCodiceFiscale) & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")
            .Write("""" & "Q.TA  DESCRIZIONE   IMPORTO IVA" & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")


            ' Passo tutti gli items
            For I = 0 To mDataTableArticoli.Rows.Count - 1

                ' Same stop rule as the receipt: the first row without id_art ends the list.
                If (mDataTableArticoli.Rows(I).Item("id_art").ToString() = String.Empty) Then Exit For

                ' Val reads only a leading number, so a non-numeric quantity gives 0 and, unlike
                ' the receipt routine, the line is still printed.
                nQuantita = Val(mDataTableArticoli.Rows(I).Item("quantita").ToString())

                ' Truncation to 13 characters comes before the replacements, so each accented
                ' vowel adds one character and each "X " removes two; padding only fills short
                ' results up to 13 and nothing is cut afterwards.
                sDescrizione = Mid(mDataTableArticoli.Rows(I).Item("articolo").ToString(), 1, 13)
                sDescrizione = Replace(sDescrizione, "X ", "")
                sDescrizione = Replace(sDescrizione, "à", "a'")
                sDescrizione = Replace(sDescrizione, "è", "e'")
                sDescrizione = Replace(sDescrizione, "ì", "i'")
                sDescrizione = Replace(sDescrizione, "ò", "o'")
                sDescrizione = Replace(sDescrizione, "ù", "u'")

                If (Len(sDescrizione) < 13) Then
                    sDescrizione = sDescrizione + Space(13 - Len(sDescrizione))
                End If

                ' FormatNumber gives two decimals and the Decimal keeps them, so CStr yields text
                ' such as 3,50 under a comma culture.
                nprezzo = FormatNumber(mDataTableArticoli.Rows(I).Item("prezzo").ToString(), 2)

                ' Padding keeps prices aligned for one and two integer digits: 3,50 (4 characters)
                ' gets four spaces and 12,50 gets three, so both end at the same column; longer
                ' prices get three spaces and shift right.
                If (Len(CStr(nprezzo)) = 4) Then
                    sCarr = Space(4)
                Else
                    sCarr = Space(3)
                End If

                ' Each item line is quantity, three spaces, X, the 13-character description,
                ' padding, unit price and the single nIva rate shared by all lines.
                .Write("""" & nQuantita & "   X " & sDescrizione & sCarr & nprezzo & " " & nIva & "%" & """" & "@")

            Next

            ' Without a table name the word Tavolo is printed in the footer line below.
            If (sTavolo = String.Empty) Then
                sTavolo = "Tavolo"
            End If


            .Write("""" & "-------------------------------" & """" & "@")

            ' The summary prints the caller's figures, not sums of the rows; only the total is
            ' forced to two decimals, the others use default Decimal formatting.
            .Write("""" & "IVA        :     " & nIva & " %" & """" & "@")
            .Write("""" & "IMPONIBILE :     " & nImponibile & """" & "@")
            .Write("""" & "IMPOSTA    :     " & nImposta & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")
            .Write("""" & "T O T A L E     E U R O  " & FormatNumber(nTotaleFattura, 2) & """" & "@")
            .Write("""" & "-------------------------------" & """" & "@")

            .Write("""" & " " & sTavolo & """" & "@")

            .Write("""" & "        CORRISPETTIVO PAGATO" & """" & "@")

            .Write("""" & """" & "@")

            'chiudo la fattura
            .Write("J")

            .Close()

        End With
        Exit Sub

' Same handler as the receipt: reached from any failure after the second Open, it closes the port
' and shows the error.
ErrFattura:
        cSerialPort.Close()
        Call MsgBoxExt("Funzione Error: " & Err.Description, False, False, False, Nothing, "")
    End Sub

    ''' <summary>
    ''' Sends 1F, which this routine's dialog reports as the cash closing, wrapped in z and c only
    ''' when m_RegCassaName is XON/XOFF in any letter case, then K. Every statement runs under On
    ''' Error Resume Next, so the outcome is judged from Err.Number after Close.
    ''' </summary>
    Public Sub CUSTOMChiusuraGiornaliera(ByRef cSerialPort As System.IO.Ports.SerialPort)

        Dim frmMsgBox As New frmMsgBox

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            ' The probe Open and Close run before Err.Clear, so an error from them does not count
            ' as a failure of the command.
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()

            If (UCase(m_RegCassaName) = "XON/XOFF") Then .Write("z")
            .Write("1" & "F")
            If (UCase(m_RegCassaName) = "XON/XOFF") Then .Write("c")

            .Write("K")

            .Close()

            ' ERROR HANDLER
            If (Err.Number = 0) Then

                ' Err.Number still holds any error raised after Err.Clear, so this success dialog
                ' appears only when the reopen, the writes and the close all went through; the
                ' form is disposed as soon as it is closed.
                frmMsgBox.lblTitle.Text = "Funzione - Azzeramento Giornaliero"
                frmMsgBox.lblText.Text = "Chiusura Cassa effettuata, ritirare lo scontrino."
                frmMsgBox.ShowDialog() : frmMsgBox.Dispose()

            Else

                ' On failure the same dialog shows the error text, and Err is cleared afterwards.
                frmMsgBox.lblTitle.Text = "Funzione - Azzeramento Giornaliero"
                frmMsgBox.lblText.Text = "Funzione Error: " & Err.Description
                frmMsgBox.ShowDialog() : frmMsgBox.Dispose()

                Err.Clear()


            End If


        End With


    End Sub

    ''' <summary>
    ''' Same sequence as CUSTOMChiusuraGiornaliera but with lowercase 1f; success is silent and only
    ''' a failure is reported.
    ''' </summary>
    Public Sub CUSTOMLetturaGiornaliera(ByRef cSerialPort As System.IO.Ports.SerialPort)

        Dim frmMsgBox As New frmMsgBox

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()

            If (UCase(m_RegCassaName) = "XON/XOFF") Then .Write("z")
            .Write("1" & "f")
            If (UCase(m_RegCassaName) = "XON/XOFF") Then .Write("c")

            .Write("K")

            .Close()

            ' ERROR HANDLER
            If (Err.Number <> 0) Then
                Call MsgBoxExt("Funzione Error: " & Err.Description, False, False, False, Nothing, "")
                Err.Clear()
            End If


        End With

    End Sub

    ''' <summary>
    ''' Writes K and then two display lines, each quoted and followed by 1% or 2%; failures are
    ''' silently ignored.
    ''' </summary>
    Public Sub CUSTOMSetDisplay(ByRef cSerialPort As System.IO.Ports.SerialPort, ByVal sRiga1 As String, ByVal sRiga2 As String)

        On Error Resume Next

        ' The name check runs before the port is touched, so when the business name contains EDEN
        ' in any letter case the port is never opened.
        If InStr(m_Attivita_Nome.ToUpper, "EDEN") > 0 Then Exit Sub

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom

            .Open()
            .Close()
            'svuoto gli errori
            Err.Clear()

            .Open()

            .Write("K")
            .Write("""" & sRiga1 & """" & "1%")
            .Write("""" & sRiga2 & """" & "2%")
            .Close()


        End With

    End Sub

    ''' <summary>
    ''' Sends K and then a, gives no feedback, and any failure is swallowed by On Error Resume Next.
    ''' </summary>
    Public Sub CUSTOMApriCassetto(ByRef cSerialPort As System.IO.Ports.SerialPort)

        Dim frmMsgBox As New frmMsgBox

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()
            .Open()

            .Write("K")


            'Funzione - Apri Cassetto
            .Write("a")

            .Close()

        End With

    End Sub


    ''' <summary>
    ''' Writes 1T, the payment command XONXOF_RCHFattura ends with for type 1, then K; the bytes
    ''' match CUSTOMReset.
    ''' </summary>
    Public Sub CUSTOMChiudiScontrinoAperto(ByRef cSerialPort As System.IO.Ports.SerialPort)

        Dim frmMsgBox As New frmMsgBox

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()


            .Open()


            'Close receipt (rimario)
            .Write("1T")

            .Write("K")

            .Close()

        End With


    End Sub


    'RECEIPT
    Public Function CUSTOMAGEDocumentDelete(ByRef cSerialPort As System.IO.Ports.SerialPort,
                                               ByVal sData As Date,
                                               ByVal sNumeroChiusura As Long,
                                               ByVal sNumeroScontrino As Long) As Boolean

        ' Returns True when no error was raised after the probe, otherwise False; no message is
        ' shown either way.
        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()


            .Open()


            .Write("K")

            ' Sends a quoted reference followed by 105M: closure and receipt numbers are
            ' zero-padded to four digits, so 12 and 34 give 0012-0034- followed by the date as
            ' dd-MM-yy; values above 9999 keep all their digits.
            .Write("""" & Format(sNumeroChiusura, "0000") & "-" & Format(sNumeroScontrino, "0000") & "-" & sData.ToString("dd-MM-yy") & """" & "105M")

            .Close()

            ' Err.Number covers the second Open, both writes and Close; the probe's error was
            ' cleared, so a port that fails only during the probe but opens the second time still
            ' returns True.
            Return (Err.Number = 0)

        End With

    End Function

    ''' <summary>
    ''' Prints a void notice as free text between j and J, with the current date and time in default
    ''' format and the amount supplied as text.
    ''' </summary>
    Public Sub CUSTOMAnnullaScontrino(ByRef cSerialPort As System.IO.Ports.SerialPort, ByVal sImporto As String)

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()

            .Write("K")

            .Write("j")

            .Write("""" & "    ** ANNULLA DOCUMENTO **" & """" & "@")
            .Write("""" & " " & """" & "@")
            .Write("""" & "DATA: " & Now() & """" & "@")
            .Write("""" & " " & """" & "@")
            ' FormatNumber raises on a non-numeric sImporto; under On Error Resume Next only that
            ' write is skipped and the rest of the notice still prints.
            .Write("""" & "IMPORTO: " & FormatNumber(sImporto, 2) & """" & "@")
            .Write("""" & " " & """" & "@")
            .Write("""" & "     ** FINE OPERAZIONE **" & """" & "@")

            .Write("J")

            .Close()

        End With

    End Sub


    ''' <summary>
    ''' Reprints a stored document as free text between j and J, reading header and items with one
    ''' query and payments with a second, on a port it creates itself.
    ''' </summary>
    Public Sub CUSTOMRistampaScontrino(ByVal id_document As Long)

        Dim sSQL As String = String.Empty

        Dim nSconto As Decimal = 0.00
        Dim mDataTable As New DataTable
        Dim I As Integer = 0
        Dim sDocumento As String = String.Empty
        Dim sDataDocumento As String = String.Empty
        Dim sTotale As String = String.Empty

        Dim nImportoPagato As Decimal = 0


        On Error Resume Next

        ' Each joined row repeats the document columns next to one item, which is why header
        ' values are taken from the first row only.
        sSQL = "SELECT Documenti_Item.id_art, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Totale, " & _
               "Documenti_Item.Articolo, Documenti_Item.Quantita, " & _
               " Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, " & _
               "Documenti_Item.Note, Documenti_Item.id_rep " & _
               " FROM Documenti, Documenti_Item " & _
               "WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"

        mDataTable = getDataTable(sSQL, "Table", Nothing, True)

        ' An unknown id is reported before any port is created or opened.
        If (mDataTable.Rows.Count = 0) Then

            Call MsgBoxExt("Attenzione, il documento da stampare non esiste!", False, False, False, Nothing, "")

            Exit Sub

        End If

        Dim cSerialPort As New System.IO.Ports.SerialPort

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()


            'apri lo scontrino
            .Open()

            .Write("K")

            'Apro lo scontrino
            .Write("j")

            For Each row As DataRow In mDataTable.Rows

                Dim nQuantita As Decimal = 1
                Dim nPrezzo As Decimal = 0.00

                I += 1

                If (I = 1) Then

                    sDocumento = row.Item("numero").ToString()
                    sDataDocumento = FormatDateTime(CDate(row.Item("data").ToString()), DateFormat.ShortDate) & " " & row.Item("ora").ToString()
                    sTotale = FormatNumber(row.Item("totale").ToString(), 2)

                End If

                ' Quantity stays 1 unless the column is numeric; here it is Decimal, so a
                ' fractional quantity is kept as it is.
                If (IsNumeric(row.Item("quantita").ToString())) Then nQuantita = row.Item("quantita").ToString()

                ' The quantity is prefixed to the article text, for example 2 X PIZZA, and the
                ' helper is called with True, unlike in the receipt routine.
                Dim sDescrizione As String = CUSTOMgetDescrizioneArticolo(nQuantita & " X " & row.Item("articolo").ToString(), 24, True)

                nPrezzo = Math.Abs(CDec(row.Item("prezzo").ToString()))
                Dim nImporto As Decimal = Math.Abs(CDec(row.Item("importo").ToString()))

                ' Convert.ToInt32 rounds the quantity, so 0.4 counts as 0 and the row is skipped;
                ' as in the receipt, a negative price adds to the discount instead of printing.
                If (Convert.ToInt32(nQuantita) > 0 And CDec(row.Item("prezzo").ToString()) <> 0) Then

                    If (CDec(row.Item("prezzo").ToString()) > 0) Then

                        ' The printed amount is quantity times the absolute unit price with two
                        ' decimals, for example 2 and 3.50 give 7,00 under a comma culture, rather
                        ' than the stored importo.
                        System.Threading.Thread.Sleep(25) : .Write("""" & sDescrizione & " " & FormatNumber(nQuantita * nPrezzo, 2) & """" & "@")

                    Else
                        'rileva lo sconto
                        nSconto += Math.Abs(CDec(row.Item("importo").ToString()))

                    End If

                End If

                ' vedo i pagamenti ********************************
                nImportoPagato += row.Item("importo")


            Next


            ' All negative-price rows print together as one discount line labelled 1 X SCONTO.
            If (nSconto > 0) Then

                Dim sDescrizione As String = CUSTOMgetDescrizioneArticolo("1 X SCONTO", 24, True)

                .Write("""" & sDescrizione & FormatNumber(nSconto, 2) & """" & "@")

            End If


            .Write("""" & " " & """" & "@")
            .Write("""" & "OPERATORE " & m_Login_User.ToUpper() & """" & "@")

            ' The customer block is printed only when getClienteByDocument returns a non-empty
            ' name.
            Dim sCliente As String = getClienteByDocument(id_document)

            If (sCliente <> String.Empty) Then

                .Write("""" & " " & """" & "@")
                .Write("""" & "CLIENTE " & sCliente.ToUpper() & """" & "@")

            End If

            .Write("""" & " " & """" & "@")

            'totale **************************************************
            Dim sTotSomma As String = CUSTOMgetDescrizioneArticolo("TOTALE", 24, True) & " " & sTotale

            .Write("""" & sTotSomma & """" & "@")


            'leggo tutti gli eventuali pagamenti
            .Write("""" & " " & """" & "@")


            ' Only payment types with Tipo P are listed, smallest amount first and then by id;
            ' with none, nothing is printed between the two blank lines.
            Dim mTableTo As DataTable = getDataTable("SELECT Documenti_Pagamenti.*,Tipo_Pagamenti.Descrizione FROM Documenti_Pagamenti, Tipo_Pagamenti WHERE Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice AND Tipo_Pagamenti.Tipo='P'  AND Documenti_Pagamenti.id_doc='" & id_document & "' ORDER BY Documenti_Pagamenti.Importo, Documenti_Pagamenti.id_sys", "Table", Nothing, True)

            For Each row1 As DataRow In mTableTo.Rows

                ' The amount prints with the column's default formatting, not forced to two
                ' decimals.
                Dim sPagamenti As String = CUSTOMgetDescrizioneArticolo(row1.Item("Descrizione").ToString.ToUpper(), 24, True) & " " & row1.Item("Importo")

                .Write("""" & sPagamenti & """" & "@")

            Next

            .Write("""" & " " & """" & "@")

            ' The footer gives the stored document number with its date and time as a reprint
            ' line.
            .Write("""" & "RISTAMPA N. " & sDocumento & " DEL " & sDataDocumento & """" & "@")

            .Write("J")

            .Close()

        End With



    End Sub

    ''' <summary>
    ''' Writes 1T and then K, with every error ignored.
    ''' </summary>
    Public Sub CUSTOMReset(ByRef cSerialPort As System.IO.Ports.SerialPort)

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()

            .Write("1T")

            .Write("K")

            .Close()

        End With

    End Sub


    ''' <summary>
    ''' Sets the printer clock from text: dots become colons so a time written 14.30 parses, and the
    ''' value is sent in quotes as ddMMyyHHmm followed by D.
    ''' </summary>
    Public Sub CUSTOMCambioOrario(ByRef cSerialPort As System.IO.Ports.SerialPort, ByVal sData As String)

        Dim sDataOra As String = String.Empty

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()


            .Write("K")

            sData = Replace(sData, ".", ":")

            ' If CDate fails, Resume Next skips this assignment and sDataOra stays empty, so the
            ' length test below rejects it; a parsed value always formats to 10 digits.
            sDataOra = CDate(sData).ToString("ddMMyyHHmm")

            If (sDataOra.Length = 10) Then

                .Write("""" & sDataOra & """" & "D")

            Else
                ' The warning appears while the port is still open; Close runs after the box is
                ' dismissed.
                Call MsgBoxExt("Attenzione, data non valida!", False, False, False, Nothing, "")
            End If

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Requests a journal read between two dates, or by receipt numbers when both numbers are
    ''' positive, and shows the command text that was sent.
    ''' </summary>
    Public Sub CUSTOMLeggiDGFE(ByRef cSerialPort As System.IO.Ports.SerialPort,
                            ByVal sDataDal As String,
                            ByVal sDataAl As String,
                            Optional ByVal nDalNumero As Integer = 0,
                            Optional ByVal nAlNumero As Integer = 0)


        Dim sCmd As String = String.Empty

        On Error Resume Next

        With cSerialPort

            ''apro il com
            .BaudRate = m_RegBaundRate
            .PortName = m_RegCassaCom
            .Open()
            .Close()

            'svuoto gli errori
            Err.Clear()

            .Open()

            'LETTURA DGFE
            .Write("K")

            ' Both dates must parse even in number mode, where only sDataDal is sent.
            If (IsDate(sDataDal) And IsDate(sDataAl)) Then

                If (nDalNumero > 0 And nAlNumero > 0) Then

                    ' Number mode: start date as ddMMyy plus both numbers zero-padded to four
                    ' digits, then 6w; numbers 1 and 25 append 00010025.
                    sCmd = """" & CDate(sDataDal).ToString("ddMMyy") & Format(nDalNumero, "0000") & Format(nAlNumero, "0000") & """" & "6w"
                    .Write(sCmd)

                Else

                    ' Date mode: both dates as ddMMyy back to back, then 5w; used whenever either
                    ' number is zero or negative.
                    sCmd = """" & CDate(sDataDal).ToString("ddMMyy") & CDate(sDataAl).ToString("ddMMyy") & """" & "5w"
                    .Write(sCmd)

                End If

                ' The confirmation is shown while the port is still open, and the port is closed
                ' only after the box is dismissed. A failed open or write shows the error instead.
                If (Err.Number = 0) Then
                    Call MsgBoxExt("Comando Lettura DGFE invato con successo!" & vbNewLine & vbNewLine & sCmd, True, True, False, Nothing, "")
                Else
                    Call MsgBoxExt("Funzione Error: " & Err.Description, False, False, False, Nothing, "")
                End If

            Else

                Call MsgBoxExt("Attenzione, date passate non valide!", False, False, False, Nothing, "")

            End If

            ' Closing here covers all three outcomes, including the invalid-date path, which still
            ' opened the port and wrote K.
            .Close()

        End With

    End Sub


End Module
