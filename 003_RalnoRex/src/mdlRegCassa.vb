' Turns the rows of a receipt grid into fiscal cash-register output for three kinds of device. On
' the Epson path it drives a late-bound printer control over a COM port: it opens a fiscal receipt
' and sends rows, collecting each nonzero return code into a text that triggers a printer reset.
' On the Ditron and DataProcess paths it builds a command text row by row and writes it as ASCII
' to a fixed file, replacing the previous content. Ditron daily-menu rows are expanded into their
' component articles by a database query. The working routines run under On Error Resume Next and
' check Err after the risky steps, showing it in a message box; the menu lookup re-raises it to
' its caller instead.
Imports System.Net.Mail
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Printing

Partial Module mdlRegCassa

#Region "EPSON"


    ''' <summary>
    ''' Sends the grid to the Epson control inside one fiscal receipt. The Boolean result depends
    ''' only on runtime errors, not on the device codes gathered along the way. When
    ''' ControllaStampaScontrino returns False, it returns True without touching the port.
    ''' </summary>
    Function EPSONFPScontrino(ByRef axEpson As Object, _
                              ByRef dgScontrino As System.Windows.Forms.DataGridView, _
                              ByRef nIDPagamento As Long, _
                              Optional ByVal nIncassato As Decimal = 0, _
                              Optional ByVal sTavolo As String = "") As Boolean

        Dim sPrezzo As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim nQnt_Decimal As Decimal
        nQnt_Decimal = 0
        Dim sArticolo As String = String.Empty
        Dim i_c As Integer = 0
        Dim nPrinter As Short = 1
        Dim iReparto As Short = 1
        Dim nChiusuraFineScontrino As Short = 0
        Dim sStringaTotale As String = String.Empty

        On Error Resume Next

        'Controllo che siano state fatte delle stampe di prova (Stampe = 0)
        'In questo caso non si può dare lo scontrino
        If ControllaStampaScontrino(dgScontrino) = False Then
            Return True
        End If

        ' Clearing here means the port check below sees only failures from setting and opening the
        ' port, not leftovers from the print check.
        Err.Clear()

        ' The setting holds a name such as COM3; stripping the prefix leaves just 3 for the
        ' COMPort property.
        axEpson.COMPort = m_RegCassaCom.Replace("COM", "").ToString
        If Not axEpson.PortIsOpen Then
            axEpson.PortOpen()
        End If

        If Err.Number <> 0 Then
            MsgBox("Errore Comunicazione: " & Err.Description, vbCritical)
            Return False
        End If

        ' Each control operation answers with a code. Zero counts as success here, and any other
        ' value is appended to sStringaTotale under a tag from R1 to R7 naming the step.
        nChiusuraFineScontrino = axEpson.opApriScontrinoFiscale(nPrinter)

        If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R1: " & nChiusuraFineScontrino & vbNewLine

        For i_c = 0 To dgScontrino.RowCount - 1

            ' The first row with an empty article id ends the loop, so any rows after it are never
            ' sent.
            If dgScontrino.Item("id_art", i_c).Value = "" Then Exit For

            sArticolo = dgScontrino.Item("articolo", i_c).Value
            ' Accented vowels become plain ones, so caffè is sent as caffe.
            sArticolo = Replace(sArticolo, "à", "a")
            sArticolo = Replace(sArticolo, "è", "e")
            sArticolo = Replace(sArticolo, "ì", "i")
            sArticolo = Replace(sArticolo, "ò", "o")
            sArticolo = Replace(sArticolo, "ù", "u")

            ' A non-numeric or zero quantity is treated as 1.
            If IsNumeric(dgScontrino.Item("quantita", i_c).Value) Then
                nQnt_Decimal = dgScontrino.Item("quantita", i_c).Value
            Else
                nQnt_Decimal = 1
            End If
            If nQnt_Decimal = 0 Then nQnt_Decimal = 1

            sPrezzo = FormatNumber(dgScontrino.Item("prezzo", i_c).Value, 2)
            sImporto = FormatNumber(dgScontrino.Item("importo", i_c).Value, 2)

            ' When QntRichiesta is positive, the row total replaces the unit price; for example, 3
            ' at 2,00 with importo 6,00 uses 6,00.
            If dgScontrino.Item("QntRichiesta", i_c).Value > 0 Then sPrezzo = sImporto

            ' Rows whose fiscal department is 0 or negative are skipped entirely.
            iReparto = dgScontrino.Item("RepartoFiscale", i_c).Value

            If iReparto > 0 Then

                ' sPrezzo is a formatted string, and these comparisons convert it back to a
                ' number.
                If sPrezzo > 0 Then
                    If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R2: " & nChiusuraFineScontrino & vbNewLine
                End If
                If sPrezzo < 0 Then

                    ' A negative price is sent as a department discount with a positive amount, so
                    ' -2,00 is passed as 2.
                    nChiusuraFineScontrino = axEpson.opRepartoAbbuono(nPrinter, sPrezzo * -1)

                    If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R3: " & nChiusuraFineScontrino & vbNewLine
                End If
            End If

        Next i_c

        ' A nonempty table name is printed as an extra description row inside the receipt.
        If sTavolo <> String.Empty Then
            nChiusuraFineScontrino = axEpson.opAddRowDesc(nPrinter, 4, 0, 1, sTavolo)
            If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R4: " & nChiusuraFineScontrino & vbNewLine
        End If


        ' Tags R5 to R7 record the code of the last operation again; nIncassato only decides
        ' whether it is filed under R6 or R7.
        If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R5: " & nChiusuraFineScontrino & vbNewLine
        If nIncassato = 0 Then
            If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R6: " & nChiusuraFineScontrino & vbNewLine

        Else

            If nChiusuraFineScontrino <> 0 Then sStringaTotale = sStringaTotale & "ERRORE R7: " & nChiusuraFineScontrino & vbNewLine

        End If

        ' Any recorded code makes the printer reset before the port is closed.
        If sStringaTotale <> String.Empty Then
            axEpson.opResetPrinter("1")
        End If

        ' The port is closed on every path that reaches here, including after device errors.
        If axEpson.PortIsOpen Then axEpson.PortClose()

        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbCritical)
            EPSONFPScontrino = False
        Else
            EPSONFPScontrino = True
        End If


    End Function

    Private Sub EpsonWaitForOcx(ByRef axEpson As Control)

    End Sub

    Sub EPSONFPPreconto(ByRef axEpson As Control, _
                            ByRef dgScontrino As System.Windows.Forms.DataGridView, _
                            ByVal sTotale As String, Optional ByVal sTavolo As String = "")

    End Sub

    Public Function EPSONFPFattura(ByRef axEpson As Control, _
                                 ByRef mDataTableArticoli As DataTable, _
                                 ByVal sNumeroFattura As String, _
                                 ByVal sDataFattura As String, _
                                 ByVal sRagioneSociale As String, _
                                 ByVal sVia As String, _
                                 ByVal sCapCitta As String, _
                                 ByVal sPartitaIva As String, _
                                 ByVal sCodiceFiscale As String, _
                                 ByVal nIva As Long, _
                                 ByVal nImponibile As Decimal, _
                                 ByVal nImposta As Decimal, _
                                 ByVal nTotaleFattura As Decimal, _
                                 Optional ByVal sTavolo As String = "") As Boolean

    End Function

#End Region

#Region "Apertura Cassetto"

    ''' <summary>
    ''' Opens the port named by the ComCassa setting, which may differ from the one the receipt
    ''' uses, and sends the drawer command with argument 1. The port is then closed. Because errors
    ''' are skipped until the final check, the close still runs when an earlier step fails.
    ''' </summary>
    Sub EPSONApriCassetto(ByRef axEpson As Object)

        On Error Resume Next

        axEpson.COMPort = My.Settings.ComCassa.Replace("COM", "")
        axEpson.PortOpen()
        axEpson.opApriCassetto(1)
        axEpson.PortClose()

        If Err.Number Then
            MsgBox(Err.Description, vbCritical)
            Exit Sub
        End If

    End Sub

#End Region

#Region "DITRON"


    ''' <summary>
    ''' Builds a Ditron command script from the grid and overwrites the target file with it. It
    ''' returns False only when a runtime error was recorded, including one re-raised by the
    ''' daily-menu expansion.
    ''' </summary>
    Function DITRONScontrino(ByRef dgArticoli As System.Windows.Forms.DataGridView, _
                             ByRef nIDPagamento As Long, _
                             Optional ByVal nTotPagato As String = "") As Boolean

        Dim sFileName As String = String.Empty
        Dim sDITRON As String = String.Empty
        Dim iVend As Integer = 1
        Dim sArticolo As String = String.Empty
        Dim dPrezzo As Decimal = 0
        Dim dImporto As Decimal = 0
        Dim sPrezzoEuro As String = CStr(0)
        Dim nQnt_Decimal As Decimal = 0
        Dim i As Integer = 0

        On Error Resume Next

        sFileName = "C:\Ditron Zip\Scontrino.txt"

        ' Every script starts with CLEAR and CHIAVE REG, ahead of any sale lines.
        sDITRON = "CLEAR" & vbNewLine
        sDITRON = sDITRON & "CHIAVE REG" & vbNewLine

        For i = 0 To dgArticoli.RowCount - 1

            If dgArticoli.Item("id_art", i).Value.ToString = String.Empty Then
                'Esco dal ciclo for per evitare ripetizione articoli sullo scontrino
                Exit For
            End If

            ' A MenuGiorno value of 0 marks an ordinary article; any other value sends the row to
            ' DITRONScriviMenuGiorno, which writes its component articles in place of the row
            ' itself.
            If dgArticoli.Item("MenuGiorno", i).Value.ToString = 0 Then

                ' The name is shaped by FormatArticolo with 22 passed as the width.
                sArticolo = FormatArticolo(dgArticoli.Item("articolo", i).Value, 22, False, True, False)

                If IsNumeric(dgArticoli.Item("quantita", i).Value) Then
                    nQnt_Decimal = dgArticoli.Item("quantita", i).Value
                Else
                    nQnt_Decimal = 1
                End If
                If nQnt_Decimal = 0 Then nQnt_Decimal = 1

                dPrezzo = FormatNumber(dgArticoli.Item("prezzo", i).Value, 2)
                dImporto = FormatNumber(dgArticoli.Item("importo", i).Value, 2)
                ' A positive QntRichiesta sells the row total as a single piece, so 3 at 2,00 with
                ' importo 6,00 becomes PRE=6.00 with no QTY.
                If dgArticoli.Item("QntRichiesta", i).Value > 0 Then
                    dPrezzo = dImporto
                    nQnt_Decimal = 1
                End If

                ' The Decimal is turned into text using the current culture, and commas become
                ' dots, so 12,50 is written as 12.50.
                sPrezzoEuro = Replace(dPrezzo, ",", ".")

                If dPrezzo >= 0 Then

                    ' iVend stays 1, so every ordinary row is sold on department 1. QTY appears
                    ' only for quantities above 1.
                    sDITRON = sDITRON & "VEND REP=" & iVend & ","
                    If nQnt_Decimal > 1 Then
                        sDITRON = sDITRON & "QTY=" & nQnt_Decimal & ","
                    End If
                    sDITRON = sDITRON & "PRE=" & sPrezzoEuro & ","
                    sDITRON = sDITRON & "DES='" & sArticolo & "'" & vbNewLine

                Else

                    ' A negative price becomes a subtotal followed by a value discount without the
                    ' sign; -1,50 gives SUBT then SCONTO VAL=1.50.
                    sDITRON = sDITRON & "SUBT" & vbNewLine
                    sDITRON = sDITRON & "SCONTO VAL=" & sPrezzoEuro.Replace("-", "") & vbNewLine

                End If

            Else
                'Gestione Menu del Giorno verrà scritto nel file Scontrino.txt
                DITRONScriviMenuGiorno(dgArticoli.Item("id_art", i).Value.ToString,
                                       sDITRON,
                                       dgArticoli.Item("quantita", i).Value)

            End If

        Next i

        ' The first closing line is always CHIUS T=1, left open so that a paid amount can be
        ' appended to it.
        sDITRON = sDITRON & "CHIUS T=" & CInt("1")

        ' AndAlso keeps an empty nTotPagato from being converted to a number. A value such as
        ' 20,00 appends ,IMP=20.00 to the first closing line and adds a second line, CHIUS T = 2.
        If nTotPagato <> String.Empty AndAlso nTotPagato > 0 Then
            sDITRON = sDITRON & ",IMP=" & nTotPagato.Replace(",", ".") & vbNewLine
            sDITRON = sDITRON & "CHIUS T = 2"
        End If

        sDITRON = sDITRON & vbNewLine

        ' The file is replaced rather than appended to, so it only ever holds the latest receipt.
        My.Computer.FileSystem.WriteAllText(sFileName, sDITRON, False, System.Text.Encoding.ASCII)

        If Err.Number Then

            MsgBox(Err.Description, vbCritical)
            Return False

        End If

        ' Returns True only when no error occurred while building or writing the file.
        Return True

    End Function

    ''' <summary>
    ''' Appends one sale line to sTestoDitron for each article linked to the menu id. Each line uses
    ''' the component's own fiscal department and the price from the link table. The name is
    ''' prefixed with M* and the menu quantity goes into QTY when it is above 1.
    ''' </summary>
    Private Sub DITRONScriviMenuGiorno(ByVal id_art As Long, _
                                ByRef sTestoDitron As String, _
                                ByRef nQuantita As Decimal)

        Dim sConnString As SqlConnection = New SqlConnection
        Dim sCommand As SqlCommand = New SqlCommand
        Dim dbReader As SqlDataReader

        Dim sArticolo As String = String.Empty
        Dim nPrezzo As Decimal = 0
        Dim nImporto As Decimal = 0
        Dim sPrezzoEuro As String = String.Empty

        On Error Resume Next

        sConnString.ConnectionString = m_ConnectionString
        sConnString.Open()
        sCommand.Connection = sConnString

        ' The menu id is bound as a parameter, and each matching link row returns the component
        ' name, its link price and its fiscal department.
        sCommand.CommandText = "SELECT Articoli.Articolo, Articoli_Legami_Scarico.Prezzo,  Articoli.Reparto_Fiscale " & _
                                " FROM Articoli, Articoli_Legami_Scarico " & _
                                " WHERE Articoli.id_sys=Articoli_Legami_Scarico.id_art" & _
                                " AND Articoli_Legami_Scarico.id_rif=@id_rif"
        sCommand.Parameters.AddWithValue("@id_rif", id_art)

        dbReader = sCommand.ExecuteReader

        While dbReader IsNot Nothing AndAlso dbReader.Read

            sArticolo = FormatArticolo("M* " & dbReader("Articolo").ToString, 22, False, True, False)
            ' A zero quantity is treated as 1 for every component line.
            If nQuantita = 0 Then nQuantita = 1
            nPrezzo = FormatNumber(dbReader("Prezzo").ToString, 2)
            nImporto = FormatNumber(nQuantita * nPrezzo, 2)

            sTestoDitron = sTestoDitron & "VEND REP=" & dbReader("Reparto_Fiscale").ToString & ","
            If nQuantita > 1 Then
                sTestoDitron = sTestoDitron & "QTY=" & nQuantita & ","
            End If
            ' Commas become dots, as in the caller, so a link price of 3,50 is written as
            ' PRE=3.50.
            sPrezzoEuro = Replace(nPrezzo, ",", ".")
            sTestoDitron = sTestoDitron & "PRE=" & sPrezzoEuro & ","
            sTestoDitron = sTestoDitron & "DES='" & sArticolo & "'" & vbNewLine


            sArticolo = String.Empty
            nPrezzo = Nothing

        End While

        ' The reader and connection are released before the error check, so they are closed
        ' whether or not the loop failed.
        sCommand.Dispose()
        dbReader.Close()
        sConnString.Dispose()

        ' Resume Next would swallow a raise made here, so handling is switched off with On Error
        ' GoTo 0 first. The number and text are saved beforehand because changing the handler
        ' resets Err.
        If Err.Number Then
            Dim nErrore As Integer = Err.Number
            Dim sErrore As String = Err.Description
            On Error GoTo 0
            Err.Raise(nErrore, , sErrore)
        End If

    End Sub

#End Region

#Region "DataProcess"

    ''' <summary>
    ''' Builds a DataProcess record file from the grid and overwrites the target with it. There is
    ''' one sale or discount record per row, followed by a closing record with the paid amount.
    ''' </summary>
    Function DATAPROCESScontrino(ByRef dgArticoli As System.Windows.Forms.DataGridView, _
                             ByRef nIDPagamento As Long, _
                             Optional ByVal nTotPagato As String = "") As Boolean

        Dim sFileName As String = String.Empty
        Dim sDataProcess As String = String.Empty
        ' The character with code 127 separates every field in each record.
        Dim nASCIIN As Integer = 127
        Dim iVend As Integer = 1
        Dim sArticolo As String = String.Empty
        Dim dPrezzo As Decimal = 0
        Dim dImporto As Decimal = 0
        Dim sPrezzoEuro As String = CStr(0)
        Dim nQnt_Decimal As Decimal = 0
        Dim i As Integer = 0

        On Error Resume Next

        sFileName = "C:\DataProcess\scontrino.txt"

        For i = 0 To dgArticoli.RowCount - 1

            If dgArticoli.Item("id_art", i).Value.ToString = String.Empty Then
                Exit For
            End If

            sArticolo = dgArticoli.Item("articolo", i).Value

            sArticolo = Replace(sArticolo, "à", "a")
            sArticolo = Replace(sArticolo, "è", "e")
            sArticolo = Replace(sArticolo, "ì", "i")
            sArticolo = Replace(sArticolo, "ò", "o")
            sArticolo = Replace(sArticolo, "ù", "u")

            sArticolo = Replace(sArticolo, "'", "")
            ' Apostrophes and every occurrence of X followed by a space are removed. The name is
            ' then cut to 16 characters, so Acqua naturale grande becomes Acqua naturale g.
            sArticolo = Replace(sArticolo, "X ", "")

            sArticolo = Mid(sArticolo, 1, 16)

            If IsNumeric(dgArticoli.Item("quantita", i).Value) Then
                nQnt_Decimal = dgArticoli.Item("quantita", i).Value
            Else
                nQnt_Decimal = 1
            End If
            If nQnt_Decimal = 0 Then nQnt_Decimal = 1

            dPrezzo = FormatNumber(dgArticoli.Item("prezzo", i).Value, 2)
            dImporto = FormatNumber(dgArticoli.Item("importo", i).Value, 2)

            sPrezzoEuro = Replace(dPrezzo, ",", ".")

            ' Record type 1 carries the name, quantity, unit price and department 1, followed by
            ' fixed trailing fields.
            If dPrezzo >= 0 Then

                sDataProcess = sDataProcess & "1" & Chr(nASCIIN) & sArticolo & Chr(nASCIIN) & nQnt_Decimal & Chr(nASCIIN) & sPrezzoEuro & Chr(nASCIIN) & iVend & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & "1" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & vbNewLine

            Else

                ' Record type 7 is a discount and keeps the minus sign, so -1,50 is written as
                ' -1.50 followed by the text SCONTO.
                sDataProcess = sDataProcess & "7" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & sPrezzoEuro & Chr(nASCIIN) & "SCONTO" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & vbNewLine

            End If

        Next i

        ' OrElse stops an empty nTotPagato from being compared as a number. Empty or zero writes
        ' closing record 2 with amount 0; otherwise the paid amount is written with a dot as the
        ' separator.
        If nTotPagato = String.Empty OrElse nTotPagato = 0 Then

            sDataProcess = sDataProcess & "2" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & "0" & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN)

        Else

            sDataProcess = sDataProcess & "2" & Chr(nASCIIN) & "1" & Chr(nASCIIN) & nTotPagato.Replace(",", ".") & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN)

        End If

        My.Computer.FileSystem.WriteAllText(sFileName, sDataProcess, False, System.Text.Encoding.ASCII)

        If Err.Number Then
            MsgBox(Err.Description, vbCritical)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Writes a single record of type 21 to the same file used for receipts, replacing any receipt
    ''' text still there.
    ''' </summary>
    Sub DATAPROCESSChiusuraFiscale()

        Dim nASCIIN As Integer = 127
        Dim sFileName As String = String.Empty
        Dim sDataProcess As String = String.Empty

        On Error Resume Next

        sFileName = "C:\DataProcess\scontrino.txt"

        sDataProcess = sDataProcess & "21" & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN) & Chr(nASCIIN)

        My.Computer.FileSystem.WriteAllText(sFileName, sDataProcess, False, System.Text.Encoding.ASCII)

        If Err.Number Then
            MsgBox(Err.Description, vbCritical)
            Exit Sub
        End If

    End Sub

#End Region

End Module
