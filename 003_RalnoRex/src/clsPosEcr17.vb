' Drives a card payment terminal over TCP using a framed ASCII protocol. PagaCon connects,
' discards any unsolicited bytes, sends a handshake message and then an amount message, and waits
' for the result message, answering the terminal's heartbeat requests in between. Every outgoing
' payload is wrapped by BuildFrame (STX, payload, ETX, XOR check byte) and sent through
' InviaFrame, which resends until the terminal answers with ACK. Incoming frames go through
' LeggiFrame, which checks the check byte and answers ACK or NAK. The client and stream fields are
' shared by these methods and are opened and closed within a single PagaCon call, while GetTxNum's
' counter keeps running across calls on the same instance.
Imports System.Net.Sockets
Imports System.Text
Imports System.IO

Public Class clsPosEcr17


#Region "Costanti protocollo"

    ''' <summary>
    ''' Each frame is STX, the ASCII payload, ETX and one LRC byte. ACK and NAK travel alone as
    ''' single-byte link answers, and FS separates the fields inside a payload.
    ''' </summary>
    Private Const STX As Byte = &H2
    Private Const ETX As Byte = &H3
    Private Const ACK As Byte = &H6
    Private Const NAK As Byte = &H15
    Private Const FS As Byte = &H1C   'Carattere separatore campo

    ''' <summary>
    ''' Written as the first three characters of every outgoing payload. PagaCon aborts when the
    ''' terminal's handshake answer carries code "001".
    ''' </summary>
    Private Const PROTOCOL_VERSION As String = "104"

    ''' <summary>
    ''' MAX_RETRIES bounds the send loops and ACK_TIMEOUT_MS is the wait for one ACK byte.
    ''' APP_TIMEOUT_MS is the overall wait for the result, and HOLD_EXTRA_MS is added to it for each
    ''' heartbeat request the terminal sends.
    ''' </summary>
    Private Const MAX_RETRIES As Integer = 3
    Private Const ACK_TIMEOUT_MS As Integer = 3000
    Private Const APP_TIMEOUT_MS As Integer = 150000
    Private Const HOLD_EXTRA_MS As Integer = 30000

#End Region

#Region "Costruttore"
    ''' <summary>
    ''' The parameters overwrite the property defaults. SystemId is reset to eight zeros and is
    ''' later sent, padded or cut to eight characters, in the handshake field "M".
    ''' </summary>
    Sub New(m_ip As String, m_port As Integer)

        Me.Host = m_ip
        Me.Port = m_port

        SystemId = "00000000"


    End Sub
    ''' <summary>
    ''' Counter behind GetTxNum. It belongs to the instance and is not reset between payments.
    ''' </summary>
    Private _txNum As Integer = 1
    Public Property Host As String = "192.168.1.50"
    Public Property Port As Integer = 9100
    ''' <summary>
    ''' Sent after the field identifier "T" in the amount message.
    ''' </summary>
    Public Property CurrencyCode As String = "978"
    Public Property SystemId As String = "00000000"

#End Region

#Region "Variabili private"

    ''' <summary>
    ''' Both are created anew by each PagaCon call and closed in its Finally block. The other
    ''' private methods expect both to be open when they run.
    ''' </summary>
    Private _client As TcpClient
    Private _stream As NetworkStream

#End Region

#Region "Svuota buffer ricezione"

    ''' <summary>
    ''' Sleeps 1.5 seconds so the greeting the terminal sends on connect can fully arrive, then
    ''' drops every byte already buffered and logs them in hex to the debug file. Without this step,
    ''' greeting bytes could be read as the answer to the first frame. Any exception is swallowed,
    ''' so this step never ends the payment.
    ''' </summary>
    Private Sub FlushReceiveBuffer()
        Try
            Threading.Thread.Sleep(1500)  ' aspetta che il Banner Nexi finisca di arrivare
            ' The read timeout is kept short because bytes are read only while DataAvailable
            ' reports buffered data.
            _client.ReceiveTimeout = 300
            Dim count As Integer = 0
            Dim hexBytes As New StringBuilder()
            While _stream.DataAvailable
                Dim b As Integer = _stream.ReadByte()
                If b >= 0 Then
                    hexBytes.Append(b.ToString("X2") & " ")
                    count += 1
                End If
            End While
            If count > 0 Then
                System.IO.File.AppendAllText("C:\pos_debug.txt",
                    DateTime.Now.ToString("HH:mm:ss.fff") & " Banner Nexi scartato (" & count & " bytes): " & hexBytes.ToString() & Environment.NewLine)
            End If
        Catch
            ' Buffer vuoto o timeout: ok
        End Try
    End Sub

#End Region

#Region "Invio singolo frame con ACK/NAK e retry"

    ' Invia un frame e attende ACK con gestione NAK e timeout retry, ritorna True se ACK ricevuto
    Private Function InviaFrame(frame As Byte(), Optional attesaAck As Integer = ACK_TIMEOUT_MS) As Boolean
        ' Records whether a NAK has already arrived, so only the first NAK triggers an immediate
        ' resend.
        Dim ackRicevuto As Boolean = False
        Dim nakContato As Integer = 0

        ' Each pass writes the whole frame and reads one byte. A NAK, a -1 from a closed stream,
        ' any other byte, or an exception each use up one of the MAX_RETRIES attempts. Example:
        ' with answers NAK, NAK, ACK, attempt 1 resends at once, attempt 2 sleeps 200 ms, and
        ' attempt 3 gets the ACK and returns True.
        For attempt As Integer = 1 To MAX_RETRIES
            Try
                _stream.Write(frame, 0, frame.Length)
                _stream.Flush()

                ' This timeout stays set on the client after return, so the caller's next read
                ' uses the same value.
                _client.ReceiveTimeout = attesaAck
                Dim risposta As Integer = _stream.ReadByte()
                System.IO.File.AppendAllText("C:\pos_debug.txt",
                    DateTime.Now.ToString("HH:mm:ss.fff") & " InviaFrame tentativo " & attempt & " risposta: " & If(risposta = -1, "TIMEOUT", risposta.ToString("X2")) & Environment.NewLine)

                If risposta = ACK Then
                    ackRicevuto = True
                    Exit For

                ElseIf risposta = NAK Then
                    ' Continue For skips the sleep. From the second NAK on, every NAK waits 200
                    ' ms.
                    If nakContato = 0 Then
                        ' Primo NAK: ritenta senza attesa
                        nakContato = 1
                        Continue For
                    Else
                        ' Secondo NAK: aspetta 200ms prima di riprovare
                        Threading.Thread.Sleep(200)
                    End If

                Else
                    ' Timeout o risposta spuria: aspetta 200ms prima di riprovare
                    Threading.Thread.Sleep(200)
                End If

            Catch ex As Exception
                ' A read timeout reaches this handler as an exception. It is logged and counted as
                ' a failed attempt like any other error.
                System.IO.File.AppendAllText("C:\pos_debug.txt",
                    DateTime.Now.ToString("HH:mm:ss.fff") & " InviaFrame errore: " & ex.Message & Environment.NewLine)
                Threading.Thread.Sleep(200)
            End Try
        Next

        Return ackRicevuto
    End Function

#End Region

#Region "PagaCon(importo) – Transazione Acquisto"

    ''' <summary>
    ''' Runs one purchase for importoEuro and always returns a result object. On every failure
    ''' Approvata stays False and Messaggio gives the reason. The steps must run in this order:
    ''' connect, flush the greeting, handshake, amount, and wait for the result.
    ''' </summary>
    Public Function PagaCon(importoEuro As Decimal) As TransazioneResult
        Dim risultato As New TransazioneResult()

        ' ----------------------------------------------------------------
        ' 1. Apertura connessione TCP
        ' ----------------------------------------------------------------
        Try
            _client = New TcpClient()
            _client.Connect(Host, Port)
            _client.SendTimeout = ACK_TIMEOUT_MS
            _client.ReceiveTimeout = ACK_TIMEOUT_MS
            _stream = _client.GetStream()
        Catch ex As Exception
            ' Closes the half-opened client. The nested Try keeps a failing Close from replacing
            ' the connect error.
            Try : _client.Close() : Catch : End Try
            risultato.Messaggio = "Impossibile connettersi al POS: " & ex.Message
            Return risultato
        End Try

        ' Runs before the first send so that leftover greeting bytes are not taken as the
        ' handshake ACK.
        FlushReceiveBuffer()

        Try
            ' ----------------------------------------------------------------
            ' 2. Heartbeat PB02 – comunica alla stazione l'intenzione di
            '    inviare dati. La risposta del POS viene letta con timeout
            '    breve, scritta nel log di debug e usata per la verifica versione.
            ' ----------------------------------------------------------------
            Dim pbId02 As String = GetTxNum()
            ' Handshake payload: version, "000999", message number, FS, then "M" followed by
            ' SystemId padded with spaces and cut to exactly eight characters. Example with
            ' defaults and number 001: "104000999001" + FS + "M00000000".
            Dim pbMsg As String = PROTOCOL_VERSION & "000999" & pbId02 & Chr(FS) & "M" & SystemId.PadRight(8).Substring(0, 8)
            Dim pbFrame As Byte() = BuildFrame(pbMsg)

            ' Invia heartbeat
            Dim pbAck As Boolean = InviaFrame(pbFrame, ACK_TIMEOUT_MS)

            ' Leggi eventuale risposta/prompt spontanea (debug e verifica versione)
            Dim risposta As String = Nothing
            If pbAck Then
                Try
                    ' After an ACK, one frame is read at once with the timeout InviaFrame left at
                    ' ACK_TIMEOUT_MS. A read timeout yields an empty string and does not fail the
                    ' payment.
                    risposta = LeggiFrame()   ' usa il ReceiveTimeout impostato da InviaFrame
                Catch ex As IOException
                    risposta = String.Empty
                End Try
                System.IO.File.AppendAllText("C:\pos_debug.txt",
                    DateTime.Now.ToString("HH:mm:ss.fff") & " HS risposta: [" & risposta & "]" & Environment.NewLine)
            End If

            ' When InviaFrame gave up, the frame is resent up to three more times. Any exception,
            ' including a timeout, just moves on to the next attempt, and no answer frame is read
            ' here.
            If Not pbAck Then
                For attempt As Integer = 1 To MAX_RETRIES
                    Try
                        _stream.Write(pbFrame, 0, pbFrame.Length)
                        _stream.Flush()
                        _client.ReceiveTimeout = ACK_TIMEOUT_MS
                        If _stream.ReadByte() = ACK Then
                            pbAck = True
                            Exit For
                        End If
                    Catch ex As Exception
                        'nessun ACK ricevuto, ritenta
                    End Try
                Next
            End If

            ' Verifica risposta del POS all'heartbeat (versione protocollo)
            If pbAck Then
                ' If risposta is still Nothing because the ACK came only in the extra loop, the
                ' answer is read now with a 5-second timeout. Characters 6 to 8 equal to "001"
                ' stop the payment before any amount is sent. Shorter or empty answers are
                ' accepted.
                _client.ReceiveTimeout = 5000
                Dim rispostaVersione As String = risposta
                Try
                    If rispostaVersione Is Nothing Then rispostaVersione = LeggiFrame()
                Catch ex As IOException
                    rispostaVersione = String.Empty
                End Try
                If rispostaVersione.Length >= 9 AndAlso rispostaVersione.Substring(6, 3) = "001" Then
                    risultato.Messaggio = "Versione protocollo non supportata dal POS"
                    Return risultato
                End If
            End If

            ' ----------------------------------------------------------------
            ' 3. Messaggio B002 – importo da pagare
            ' ----------------------------------------------------------------
            Dim importoCentesimi As Long = CLng(importoEuro * 100D)
            Dim pbId As String = GetTxNum()
            ' Amount payload: version, "010999", message number, field "B" with the unpadded
            ' cents, and field "T" with CurrencyCode. Example for 12.50 with number 002:
            ' "104010999002" + FS + "B1250" + FS + "T978".
            Dim pbMsg2 As String = PROTOCOL_VERSION & "010999" & pbId & Chr(FS) & "B" & importoCentesimi.ToString() & Chr(FS) & "T" & CurrencyCode
            Dim pbFrame2 As Byte() = BuildFrame(pbMsg2)

            Dim sent As Boolean = InviaFrame(pbFrame2, ACK_TIMEOUT_MS)
            If Not sent Then
                risultato.Messaggio = "POS non risponde dopo " & MAX_RETRIES & " tentativi"
                Return risultato
            End If
            If Not sent Then
            For attempt As Integer = 1 To MAX_RETRIES
                Try
                    _stream.Write(pbFrame2, 0, pbFrame2.Length)
                    _stream.Flush()
                    _client.ReceiveTimeout = ACK_TIMEOUT_MS
                    Dim ackByte As Integer = _stream.ReadByte()
                    If ackByte = ACK Then
                        sent = True
                        Exit For
                    End If
                Catch _ex As IO.IOException
                    'nessuna risposta ricevuta, non succede niente, ritenta
                End Try
            Next
            End If

            If Not sent Then
                risultato.Messaggio = "POS non risponde (nessun ACK)"
                Return risultato
            End If

            ' ----------------------------------------------------------------
            ' 4. Loop attesa risultato B001
            '    Gestisce Q001 (il POS chiede heartbeat) rispondendo al volo
            ' ----------------------------------------------------------------
            Dim limiteAbsolute As DateTime = DateTime.Now.AddMilliseconds(APP_TIMEOUT_MS)

            Dim displayLineReceivedFromPOS As New StringBuilder()

            While DateTime.Now < limiteAbsolute
                ' Example: with 40 seconds left, the read timeout is 40000 ms. If that read times
                ' out, LeggiFrame raises IOException, which ends the method through the outer
                ' Catch instead of the "Timeout risposta POS" message.
                Dim remainMs As Integer = CInt((limiteAbsolute - DateTime.Now).TotalMilliseconds)
                If remainMs <= 0 Then Exit While
                _client.ReceiveTimeout = remainMs

                Dim msg As String = LeggiFrame()

                ' Empty results (bad LRC, truncated frame) and frames too short to hold a code are
                ' skipped without ending the wait, unless the terminal has closed the connection.
                If String.IsNullOrEmpty(msg) OrElse msg.Length < 9 Then
                    ' Poll reporting readable with no bytes available means the remote side closed
                    ' the socket. Only in that case does an unusable frame end the wait.
                    If _client.Client.Poll(0, SelectMode.SelectRead) AndAlso _client.Available = 0 Then
                        risultato.Messaggio = "Connessione chiusa dal POS"
                        Return risultato
                    End If
                    Continue While
                End If

                ' Estrai tipo messaggio (pos 3) e azione (pos 4-5)
                Dim msgType As String = msg.Substring(3, 1)
                Dim msgAction As String = msg.Substring(4, 2)

                ' A heartbeat request is answered with "101000" and the request's own number,
                ' written directly without waiting for an ACK. Each request pushes the deadline
                ' forward by 30 seconds.
                If msgType = "0" AndAlso msgAction = "01" Then
                    ' Q001: heartbeat interno di richiesta – rispondere subito
                    Dim qId As String = msg.Substring(9, 3)
                    Dim qResp As String = PROTOCOL_VERSION & "101000" & qId
                    Dim qFrame As Byte() = BuildFrame(qResp)
                    _stream.Write(qFrame, 0, qFrame.Length)
                    _stream.Flush()

                    ' Estende il timeout di 30 secondi
                    limiteAbsolute = limiteAbsolute.AddMilliseconds(HOLD_EXTRA_MS)
                    Continue While
                End If

                ' B001: risultato transazione
                risultato.ErrorCode = msg.Substring(6, 3)
                risultato.Approvata = (risultato.ErrorCode = "000")
                risultato.RawResponse = msg
                risultato.RigheRicevutaPOS = displayLineReceivedFromPOS.ToString()
                risultato.Messaggio = GetErrorDescription(risultato.ErrorCode)

                ' Each field is a one-character identifier followed by its value, and identifiers
                ' are case-sensitive. Fields shorter than two characters are skipped, and a
                ' repeated identifier overwrites the earlier value.
                If msg.Length > 12 Then
                    Dim fields As String() = msg.Substring(12).Split(Chr(FS))
                    For Each field As String In fields
                        If field.Length >= 2 Then
                            Dim fieldId As Char = field(0)
                            Dim fieldValue As String = field.Substring(1)
                            Select Case fieldId
                                ' TryParse stores 0 when the text is not a whole number, so the
                                ' receipt then shows an amount of 0.00.
                                Case "B" : Long.TryParse(fieldValue.Trim(), risultato.ImportoCentesimi)
                                Case "F" : risultato.CodiceApprovazione = fieldValue
                                Case "Q" : risultato.TerminalId = fieldValue
                                Case "n" : risultato.TipoCarta = fieldValue.Trim()
                                Case "P" : risultato.PanMascherato = fieldValue.Trim()
                                Case "d" : risultato.DataTransazione = fieldValue.Trim()
                                Case "t" : risultato.OraTransazione = fieldValue.Trim()
                                Case "S" : risultato.NumeroRicevuta = fieldValue.Trim()
                                Case "A" : risultato.AcquirerId = fieldValue.Trim()
                            End Select
                        End If
                    Next
                End If

                ' Operazione conclusa: ignoriamo eventuali messaggi successivi
                Return risultato

            End While

            ' Reached only when the deadline passes between two reads.
            risultato.Messaggio = "Timeout risposta POS"

        Catch ex As Exception
            risultato.Messaggio = "Errore comunicazione: " & ex.Message
        Finally
            ' Runs on every exit from the inner Try, including the early Returns, so each payment
            ' closes its connection. The nested Try blocks keep a failing Close from hiding the
            ' result.
            Try : _stream.Close() : Catch : End Try
            Try : _client.Close() : Catch : End Try
        End Try

        Return risultato
    End Function

#End Region

#Region "Frame builder"

    ''' <summary>
    ''' The LRC is the XOR of every byte after STX up to and including ETX. Example: payload "A"
    ''' (0x41) gives 02 41 03 42, since 0x41 Xor 0x03 = 0x42. Characters outside ASCII are encoded
    ''' as '?'.
    ''' </summary>
    Private Function BuildFrame(msg As String) As Byte()
        Dim msgBytes As Byte() = Encoding.ASCII.GetBytes(msg)
        ' In VB the array bound is the last index, so this array has n+3 elements: STX, the n
        ' payload bytes, ETX and the LRC.
        Dim frame As Byte() = New Byte(msgBytes.Length + 2) {}
        frame(0) = STX
        Array.Copy(msgBytes, 0, frame, 1, msgBytes.Length)
        frame(msgBytes.Length + 1) = ETX
        Dim lrc As Byte = 0
        For i As Integer = 1 To frame.Length - 2
            lrc = lrc Xor frame(i)
        Next
        frame(frame.Length - 1) = lrc
        Return frame
    End Function

#End Region

#Region "LeggiFrame()"

    'Legge un frame dallo stream e ne estrae il payload
    Private Function LeggiFrame() As String
        ' Discards bytes until STX, collects payload bytes until ETX, then reads one LRC byte and
        ' compares it with the payload XOR ETX, matching BuildFrame. The terminal gets ACK only on
        ' a match, and NAK on a mismatch or an end of stream inside the frame. Every failure
        ' returns an empty string, which PagaCon skips. A read timeout is not caught here and
        ' reaches the caller as an exception.
        Dim bytes As New List(Of Byte)()
        Dim b As Integer

        Do
            b = _stream.ReadByte()
            ' An end of stream before STX returns empty without sending a NAK.
            If b = -1 Then Return String.Empty
        Loop While b <> STX

        Do
            b = _stream.ReadByte()
            If b = -1 Then
                _stream.WriteByte(NAK)
                Return String.Empty
            End If
            If b = ETX Then Exit Do
            bytes.Add(CByte(b))
        Loop

        Dim lrcReceived As Integer = _stream.ReadByte()
        If lrcReceived = -1 Then
            _stream.WriteByte(NAK)
            Return String.Empty
        End If

        Dim lrcCalculated As Byte = 0
        For Each bVal As Byte In bytes
            lrcCalculated = CByte(lrcCalculated Xor bVal)
        Next
        lrcCalculated = CByte(lrcCalculated Xor ETX)

        If lrcCalculated <> CByte(lrcReceived) Then
            _stream.WriteByte(NAK)
            Return String.Empty
        End If

        _stream.WriteByte(ACK)
        Return Encoding.ASCII.GetString(bytes.ToArray())
    End Function

#End Region

#Region "Estrazione campo dal messaggio B001"

    ' Cerca e restituisce il valore (senza l'ID) del primo campo che inizia con fieldId
    Private Function EstraiCampo(msg As String, fieldId As Char) As String
        ' Uses the same layout as PagaCon's field loop, with fields starting at character 12, but
        ' returns only the first match. A missing field and a field that holds only its identifier
        ' both give an empty string.
        If msg.Length <= 12 Then Return String.Empty

        Dim fieldsContent As String = msg.Substring(12)
        Dim fields As String() = fieldsContent.Split(Chr(FS))

        For Each field As String In fields
            If field.Length > 1 AndAlso field(0) = fieldId Then
                Return field.Substring(1)
            End If
        Next

        Return String.Empty
    End Function

#End Region

#Region "GetTxNum()"
    ''' <summary>
    ''' Returns the current number as three digits and then advances it, wrapping from 999 back to
    ''' 1. The sequence therefore runs 998, 999, 001, and "000" is never produced.
    ''' </summary>
    Private Function GetTxNum() As String
        Dim value As String = _txNum.ToString("000")
        _txNum = If(_txNum >= 999, 1, _txNum + 1)
        Return value
    End Function
#End Region

#Region "Descrizione codici errore B001"

    ''' <summary>
    ''' Maps the three-digit result code to Italian text. An unknown code is kept inside the
    ''' returned message so it is not lost.
    ''' </summary>
    Private Function GetErrorDescription(code As String) As String
        Select Case code
            Case "000" : Return "Transazione approvata"
            Case "001" : Return "Versione protocollo non supportata"
            Case "002" : Return "Errore formato messaggio"
            Case "003" : Return "Transazione rifiutata dalla banca"
            Case "004" : Return "Valuta non supportata"
            Case "005" : Return "Storno non possibile"
            Case "006" : Return "Timeout verso l'host bancario"
            Case "007" : Return "Operazione annullata dall'utente"
            Case "008" : Return "Terminale occupato"
            Case "088" : Return "Errore generico POS"
            Case "100" : Return "Numero messaggio non corrispondente"
            Case "101" : Return "Sequenza messaggio non valida"
            Case "102" : Return "Tipo carta non valida"
            Case Else : Return "Errore sconosciuto (cod. " & code & ")"
        End Select
    End Function

#End Region

#Region "Class TransazioneResult e sue funzioni embedded"

    ''' <summary>
    ''' Filled by PagaCon. Amounts are kept in cents, and string properties stay Nothing when the
    ''' terminal did not send that field.
    ''' </summary>
    Public Class TransazioneResult

        Public Property Approvata As Boolean
        Public Property Messaggio As String
        Public Property ErrorCode As String
        Public Property CodiceApprovazione As String
        Public Property TerminalId As String
        Public Property ImportoCentesimi As Long
        Public Property TipoCarta As String
        Public Property PanMascherato As String
        Public Property DataTransazione As String
        Public Property OraTransazione As String
        Public Property NumeroRicevuta As String
        Public Property AcquirerId As String
        Public Property RigheRicevutaPOS As String
        Public Property RawResponse As String

        Public ReadOnly Property ImportoEuro As Decimal
            Get
                ' Example: 1250 cents gives 12.50.
                Return ImportoCentesimi / 100D
            End Get
        End Property

        ''' <summary>
        ''' The authorization code, terminal and receipt number lines are printed only for approved
        ''' results. A missing card type, PAN, code or terminal is shown as "N/D".
        ''' </summary>
        Public Function GetRicevutaTesto() As String
            Dim sb As New StringBuilder()
            sb.AppendLine("================================")
            sb.AppendLine("        RICEVUTA PAGAMENTO      ")
            sb.AppendLine("================================")
            sb.AppendLine("Data    : " & FormatData())
            sb.AppendLine("Ora     : " & FormatOra())
            sb.AppendLine("Carta   : " & If(String.IsNullOrEmpty(TipoCarta), "N/D", TipoCarta))
            sb.AppendLine("PAN     : " & If(String.IsNullOrEmpty(PanMascherato), "N/D", PanMascherato))
            sb.AppendLine("--------------------------------")
            sb.AppendLine("IMPORTO : € " & ImportoEuro.ToString("0.00"))
            sb.AppendLine("--------------------------------")
            sb.AppendLine("Esito   : " & If(Approvata, "APPROVATO", "RIFIUTATO"))
            If Approvata Then
                sb.AppendLine("Cod.Aut.: " & If(String.IsNullOrEmpty(CodiceApprovazione), "N/D", CodiceApprovazione.Trim()))
                sb.AppendLine("Terminal: " & If(String.IsNullOrEmpty(TerminalId), "N/D", TerminalId.Trim()))
                If Not String.IsNullOrEmpty(NumeroRicevuta) Then sb.AppendLine("N.Scon. : " & NumeroRicevuta)
            End If
            sb.AppendLine("================================")
            Return sb.ToString()
        End Function

        Private Function FormatData() As String
            ' DataTransazione is read as YYMMDD and printed as DD/MM/20YY. Missing values or
            ' values shorter than six characters fall back to today's date.
            If String.IsNullOrEmpty(DataTransazione) OrElse DataTransazione.Length < 6 Then Return DateTime.Now.ToString("dd/MM/yyyy")
            Try
                Return DataTransazione.Substring(4, 2) & "/" & DataTransazione.Substring(2, 2) & "/20" & DataTransazione.Substring(0, 2)
            Catch
                Return DateTime.Now.ToString("dd/MM/yyyy")
            End Try
        End Function

        Private Function FormatOra() As String
            ' OraTransazione is read as HHMMSS, so "093015" prints as "09:30:15". Missing or
            ' shorter values fall back to the current time.
            If String.IsNullOrEmpty(OraTransazione) OrElse OraTransazione.Length < 6 Then Return DateTime.Now.ToString("HH:mm:ss")
            Try
                Return OraTransazione.Substring(0, 2) & ":" & OraTransazione.Substring(2, 2) & ":" & OraTransazione.Substring(4, 2)
            Catch
                Return DateTime.Now.ToString("HH:mm:ss")
            End Try
        End Function

    End Class

#End Region

End Class
