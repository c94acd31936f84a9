Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Text
Imports RalnoRex.mdlGenerale

''' <summary>
''' Builds XML command trees for an Epson fiscal printer and posts them to its fpmate.cgi endpoint.
''' Opening methods create a root element in oXmlRoot. Row methods append child elements to that
''' root. Closing or one-shot methods call SendWebServer, which posts the root and then sets
''' oXmlRoot and oXmlCommand to Nothing. A row method called without an open root throws on
''' AppendChild; the exception is caught, shown in a message box, and the method returns False.
''' </summary>
Public Class clsRegEpsonPos

    Dim m_versione_send As String = "ws"

    ''' <summary>
    ''' Used only as a factory for elements. Created elements are never attached to this document;
    ''' each command is serialized from oXmlRoot.OuterXml.
    ''' </summary>
    Dim oXml As New System.Xml.XmlDocument
    ''' <summary>
    ''' The root of the command being built: printerCommand, printerFiscalReceipt, printerNonFiscal
    ''' or printerFiscalReport. It is Nothing after every completed SendWebServer call.
    ''' </summary>
    Dim oXmlRoot As System.Xml.XmlElement
    ''' <summary>
    ''' The element created last. Some methods set attributes on it after appending it, which still
    ''' works because it is the same node that sits in the tree.
    ''' </summary>
    Dim oXmlCommand As System.Xml.XmlElement
    ''' <summary>
    ''' Only grows through SendCommand, one line per call joined with CRLF; nothing in this class
    ''' clears it.
    ''' </summary>
    Public sEcrCommand As String

    'Variabili pubbliche caratteristiche del registratore di cassa
    Public m_com_row_line As Integer = 46
    ''' <summary>
    ''' Only "ETH" is ever assigned; both the default and the constructor set it.
    ''' </summary>
    Public m_comunication_type As String = "ETH"
    ''' <summary>
    ''' Milliseconds. Sent to the printer as the timeout query parameter of the URL and also used as
    ''' the HttpWebRequest timeout.
    ''' </summary>
    Public m_comunication_timeout As Integer = 10000
    ''' <summary>
    ''' The host part of the endpoint URL. It is filled from mdlGenerale in the constructor.
    ''' </summary>
    Public m_ip As String = ""
    ''' <summary>
    ''' Loaded in the constructor, but SendWebServer builds its URL from m_ip alone, so this value
    ''' does not appear in the request.
    ''' </summary>
    Public m_ip_port As String = "9100"

    ''' <summary>
    ''' Running total of receipt rows in currency units. FiscalPrintRowSell adds sold rows and
    ''' subtracts returns and discounts. FiscalClose compares it with the payments. No method here
    ''' resets it, so it starts at zero only for a new instance.
    ''' </summary>
    Private m_total_row_fiscal As Decimal = 0

    ''' <summary>
    ''' Receipt identifiers read from the last successful response, joined with ";", or the
    ''' responseData text. It is not cleared before a send, so it keeps the older value when a
    ''' response has neither.
    ''' </summary>
    Public m_result_fiscal_key As String = String.Empty
    ''' <summary>
    ''' The raw body of the last response, or the exception message when the request failed. It is
    ''' not cleared at the start of a send.
    ''' </summary>
    Public m_result_log As String = String.Empty

    ''' <summary>
    ''' Only m_cassa_number = 2 selects the second register's address and port; any other value,
    ''' including 0, keeps the first register's settings.
    ''' </summary>
    Public Sub New(Optional m_cassa_number As Integer = 1)

        m_comunication_type = "ETH"
        m_ip = mdlGenerale.m_RegCassaCom
        m_ip_port = mdlGenerale.m_RegBaundRate

        If m_cassa_number = 2 Then
            m_ip = mdlGenerale.m_RegCassa2Com
            m_ip_port = mdlGenerale.m_RegBaund2Rate
        End If

    End Sub


#Region "Connection Functions"

    ''' <summary>
    ''' Appends non-empty text to sEcrCommand. With bolSendECR = False it returns False without any
    ''' network call. With True it returns the result of posting the XML currently held in oXmlRoot.
    ''' </summary>
    Public Function SendCommand(ByVal sCommand As String, Optional ByVal bolSendECR As Boolean = False) As Boolean

        If Not sCommand = String.Empty Then Me.sEcrCommand += sCommand + vbCrLf
        If Not bolSendECR Then Return False

        Return SendWebServer()

    End Function

    ''' <summary>
    ''' WebClient whose every request gets the Timeout value. An unset Timeout is 0, which is
    ''' applied to the request as is.
    ''' </summary>
    Public Class WebClientExtended
        Inherits WebClient
        Public Property Timeout As Integer
        ''' <summary>
        ''' Overriding GetWebRequest is the hook WebClient offers for changing per-request settings
        ''' such as Timeout.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
            Dim request = MyBase.GetWebRequest(address)
            request.Timeout = Timeout
            Return request
        End Function
    End Class

    ''' <summary>
    ''' Accepts the server certificate in every case, whatever SslPolicyErrors reports.
    ''' SendWebServer assigns it to each HTTPS request.
    ''' </summary>
    Private Shared Function CertificateHandler(
        ByVal sender As Object,
        ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate,
        ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain,
        ByVal SSLerror As System.Net.Security.SslPolicyErrors) As Boolean
        CertificateHandler = True ' Ignore errors
    End Function

    ''' <summary>
    ''' Posts oXmlRoot wrapped in a SOAP envelope and reads the XML reply. It returns False when the
    ''' reply's response element has "false" as its first attribute, or when any exception occurs.
    ''' On failure it writes a log file and, if bolShowError is set, offers to resend. The resend
    ''' calls this method again with the same oXmlRoot, because the root is only cleared at the end.
    ''' That recursion repeats for as long as the user keeps choosing to retry.
    ''' </summary>
    Private Function SendWebServer(Optional ByVal bolShowError As Boolean = True) As Boolean

        'Invia con POST request il comando XML

        Dim xmlResponse As New System.Xml.XmlDocument
        Dim sEpsonURL As String = "https://" & m_ip & "/cgi-bin/fpmate.cgi?timeout=" & m_comunication_timeout
        Dim sXmlPrinterResult As String
        Dim bolEsito As Boolean = True

        ' A retry returns from the inner call, which has already restored the default cursor and
        ' cleared the root.
        Cursor.Current = Cursors.WaitCursor

        ' For these two m_Attivita_Piva values the same path is requested over plain http instead
        ' of https.
        If mdlGenerale.m_Attivita_Piva = "07579631214" Or mdlGenerale.m_Attivita_Piva = "07978850720" Then
            sEpsonURL = "http://" & m_ip & "/cgi-bin/fpmate.cgi?timeout=" & m_comunication_timeout
        End If

        Try
            ' Create the request object.
            Dim oWebRequest As HttpWebRequest = CType(WebRequest.Create(sEpsonURL), HttpWebRequest)
            ' Set on this request only, so the callback applies to this call alone and not to
            ' other HTTPS traffic in the process.
            oWebRequest.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf CertificateHandler)
            oWebRequest.Headers.Add("Cache-Control", "no-cache")
            oWebRequest.Accept = "text/plain; charset=utf-8"
            oWebRequest.Method = "POST"

            ' The command root is serialized without its owner document, then wrapped by
            ' getEpsonXmlFormat.
            Dim sData As String = getEpsonXmlFormat(oXmlRoot.OuterXml)

            ' Create the post data
            Dim _PostData As Byte() = System.Text.Encoding.UTF8.GetBytes(sData)

            ' Configure header
            oWebRequest.ContentType = "application/xml"
            ' ContentLength must equal the UTF-8 byte count rather than the character count, or
            ' the write below fails. Accented characters take more than one byte each.
            oWebRequest.ContentLength = _PostData.Length

            oWebRequest.Timeout = m_comunication_timeout

            ' Obtain the stream to write to, then write to it.
            Dim requestWriter As Stream = oWebRequest.GetRequestStream()
            requestWriter.Write(_PostData, 0, _PostData.Length)
            requestWriter.Flush()
            ' The request stream must be closed before GetResponse can complete the POST.
            requestWriter.Close()

            Try
                ' Get the response
                Using httpResponse As WebResponse = oWebRequest.GetResponse()
                    Using sr As New StreamReader(httpResponse.GetResponseStream())
                        ' Read the payload
                        m_result_log = sr.ReadToEnd()
                    End Using
                End Using
            Catch ex As WebException

                ' Handle Web exceptions (404, etc)
                Dim sr As WebResponse = ex.Response
                ' Closing the error response frees the connection. Its body is not read; only the
                ' exception message is kept.
                If sr IsNot Nothing Then sr.Close()

                ' Log the payload
                m_result_log = ex.Message
            End Try

            ' After a WebException m_result_log holds plain message text. If that text is not XML,
            ' LoadXml throws and the outer Catch handles it as a communication failure.
            xmlResponse.LoadXml(m_result_log)

            ' Reads only the first response element and its first attribute. A reply with no
            ' response element makes Item(0) Nothing, so the line throws and the outer Catch takes
            ' over.
            If xmlResponse.GetElementsByTagName("response").Item(0).Attributes(0).Value = "false" Then

                'Print Printer Error of Error Logging
                sXmlPrinterResult = m_result_log
                ' bolEsito is still True at this point, so this message box appears for every
                ' refused command, whether or not bolShowError is set.
                If bolEsito Then MsgBox("Attenzione, errore comando in corso! " + vbCrLf + vbCrLf + sXmlPrinterResult, vbCritical)

                ' The log file gets the bare command XML without the SOAP envelope, followed by
                ' the printer's full reply.
                CreateLogFile(oXmlRoot.OuterXml, sXmlPrinterResult)

                If bolShowError Then

                    If MsgBox("Controllare lo stato della stampante!" + vbCrLf + vbCrLf + "(Fine carta, inceppamento carta, sportello aperto, comunicazione...)" + vbCrLf + vbCrLf + "Vuoi rilanciare il comando in corso?", vbYesNo + vbQuestion) = vbYes Then
                        'Rilancio Comando
                        Return SendWebServer()
                    End If
                End If

                ' Reached when the user declines the resend or when bolShowError is False.
                bolEsito = False

            Else

                ' Errors while reading the identifiers are swallowed, so a success reply with
                ' missing tags still returns True and leaves m_result_fiscal_key unchanged.
                Try
                    'Lettura chiave fiscale sul log del registratore di cassa
                    If m_result_log.Contains("fiscalReceiptDate") Then
                        ' Result shape: date;time;zRepNumber;fiscalReceiptNumber, each field being
                        ' the InnerText of the first matching tag. For example, with tags holding
                        ' D, T, 12 and 34, the key is "D;T;12;34".
                        m_result_fiscal_key = xmlResponse.GetElementsByTagName("fiscalReceiptDate").Item(0).InnerText + ";" + xmlResponse.GetElementsByTagName("fiscalReceiptTime").Item(0).InnerText + ";" + xmlResponse.GetElementsByTagName("zRepNumber").Item(0).InnerText + ";" + xmlResponse.GetElementsByTagName("fiscalReceiptNumber").Item(0).InnerText
                    ElseIf m_result_log.Contains("responseData") Then
                        'Letto responseData RT Epson (Metodo nuovo)
                        m_result_fiscal_key = xmlResponse.GetElementsByTagName("responseData").Item(0).InnerText
                    End If
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

            ' m_result_log can still hold the previous call's reply if the exception came before
            ' it was reassigned, for example while opening the request stream.
            If Not m_result_log = String.Empty Then
                MsgBox(ex.Message + vbCrLf + vbCrLf + m_result_log, vbCritical)
            End If

            ' oXmlRoot is still set here, because it is cleared only after the Try block.
            CreateLogFile(oXmlRoot.OuterXml, ex.Message)

            If bolShowError Then
                ' Unlike the refusal path, this prompt uses MsgBoxExt and resends only on
                ' DialogResult.OK.
                If MsgBoxExt("Controllare lo stato e la comunicazione della stampante fiscale!" + vbCrLf + vbCrLf + "Vuoi rilanciare il comando in corso?", False, False, False, Nothing, "") = DialogResult.OK Then
                    'Rilancio Comando
                    Return SendWebServer()
                End If
            End If

            bolEsito = False

        End Try

        ' Clearing oXmlRoot ends the current command. Any row method called before a new opening
        ' method then fails on AppendChild.
        xmlResponse = Nothing
        oXmlRoot = Nothing
        oXmlCommand = Nothing

        Cursor.Current = Cursors.Default

        Return bolEsito

    End Function

    ''' <summary>
    ''' Inserts sCommand verbatim between the Body tags, so it must already be well-formed XML.
    ''' </summary>
    Private Function getEpsonXmlFormat(ByVal sCommand As String) As String

        Dim sXml As String = String.Empty

        sXml += "<?xml version=""1.0"" encoding=""utf-8""?>" + vbCrLf
        sXml += "   <s:Envelope xmlns:s= ""http://schemas.xmlsoap.org/soap/envelope/"" >" + vbCrLf

        sXml += "       <s:Body>" + vbCrLf
        sXml += sCommand & vbCrLf
        sXml += "       </s:Body>" + vbCrLf

        sXml += "   </s:Envelope>"

        Return sXml

    End Function

#End Region

#Region "Pos Functions"

    ''' <summary>
    ''' Shows two texts on the customer display in one command, sent immediately. The return value
    ''' reflects only exceptions while building. A refused or failed send is reported inside
    ''' SendWebServer and still returns True here.
    ''' </summary>
    Public Function setDiplay(ByVal sRiga1 As String, ByVal sRiga2 As String, Optional ByVal bolUpper As Boolean = True, Optional ByVal bolShowError As Boolean = True) As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        If bolUpper Then
            sRiga1 = sRiga1.ToUpper
            sRiga2 = sRiga2.ToUpper
        End If

        ' Pads a first line shorter than 20 characters to 19; the separator space below makes it
        ' 20. Example: "CIAO" (4) gets 15 spaces, so 19 characters plus the space puts sRiga2 at
        ' position 21. A first line of 20 or more characters is neither padded nor cut.
        If sRiga1.Length < 20 Then
            sRiga1 = sRiga1 + Space(19 - sRiga1.Length)
        End If

        Try

            oXmlRoot = oXml.CreateElement("printerCommand")
            oXmlCommand = oXml.CreateElement("displayText")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlCommand.SetAttribute("data", sRiga1 + " " + sRiga2)
            oXmlRoot.AppendChild(oXmlCommand)

            ' bolShowError is passed through, so a caller can suppress the resend prompt for
            ' display messages.
            SendWebServer(bolShowError)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Builds a complete receipt closure: subtotal, a cash total with no amount, and end of
    ''' receipt. Nothing is sent here; the root stays in oXmlRoot until a later send.
    ''' </summary>
    Public Function setClear() As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Try

            ' Replaces any root already being built, so rows appended before this call are
            ' discarded.
            oXmlRoot = oXml.CreateElement("printerFiscalReceipt")
            oXmlCommand = oXml.CreateElement("printRecSubtotal")
            oXmlCommand.InnerText = ""
            oXmlRoot.AppendChild(oXmlCommand)
            oXmlCommand = oXml.CreateElement("printRecTotal")
            oXmlCommand.InnerText = ""
            oXmlRoot.AppendChild(oXmlCommand)
            oXmlCommand.SetAttribute("operator", "1")
            oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(1, True))
            oXmlCommand.SetAttribute("paymentType", 1)
            oXmlCommand.SetAttribute("index", "1")
            oXmlCommand.SetAttribute("justification", "1")
            ' Appending a node that is already in the tree moves it rather than copying it, so the
            ' root still holds one printRecTotal. It carries the attributes set above.
            oXmlRoot.AppendChild(oXmlCommand)
            oXmlCommand = oXml.CreateElement("endFiscalReceipt")
            oXmlCommand.InnerText = ""
            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    Public Function setTipiPagamenti() As Boolean

        Dim bolEsito As Boolean = True

        Return bolEsito

    End Function

    Public Function setIntestazione(ByVal sRiga1 As String, ByVal sRiga2 As String, ByVal sRiga3 As String, ByVal sRiga4 As String, ByVal sRiga5 As String, ByVal sRiga6 As String) As Boolean

        Dim bolEsito As Boolean = True

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sends the openDrawer command immediately. The result only reflects exceptions while building
    ''' the XML.
    ''' </summary>
    Public Function CashOpen() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlRoot = oXml.CreateElement("printerCommand")
            oXmlCommand = oXml.CreateElement("openDrawer")
            oXmlCommand.SetAttribute("operator", "")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Prints stored journal content. When both numbers are 0 it prints by date range sData1 to
    ''' sData2. If either number is non-zero it prints the range fromNumber to toNumber within the
    ''' single day sData1. Example: nDalNumero 5 and nAlNumero 0 sends fromNumber "5" and toNumber
    ''' "0".
    ''' </summary>
    Public Function ReadDGFE(ByVal sData1 As DateTime, ByVal sData2 As DateTime, Optional ByVal nDalNumero As Integer = 0, Optional ByVal nAlNumero As Integer = 0) As Boolean

        'Stampe del contenuto RT Flag_RT_Rifornimento

        Dim bolEsito As Boolean = True

        Try

            If nDalNumero = 0 And nAlNumero = 0 Then

                oXmlRoot = oXml.CreateElement("printerCommand")
                oXmlCommand = oXml.CreateElement("printContentByDate")
                oXmlCommand.SetAttribute("Operator", "1")

                oXmlCommand.SetAttribute("dataType", "0")
                ' Integers are converted to strings without padding, so day 5 is sent as "5".
                oXmlCommand.SetAttribute("fromDay", sData1.Day)
                oXmlCommand.SetAttribute("fromMonth", sData1.Month)
                oXmlCommand.SetAttribute("fromYear", sData1.Year)
                oXmlCommand.SetAttribute("toDay", sData2.Day)
                oXmlCommand.SetAttribute("toMonth", sData2.Month)
                oXmlCommand.SetAttribute("toYear", sData2.Year)
                oXmlRoot.AppendChild(oXmlCommand)

            Else

                oXmlRoot = oXml.CreateElement("printerCommand")
                oXmlCommand = oXml.CreateElement("printContentByNumbers")
                oXmlCommand.SetAttribute("Operator", "1")
                oXmlCommand.SetAttribute("dataType", "0")
                ' Only sData1 is used in this branch; sData2 is ignored.
                oXmlCommand.SetAttribute("Day", sData1.Day)
                oXmlCommand.SetAttribute("Month", sData1.Month)
                oXmlCommand.SetAttribute("Year", sData1.Year)
                oXmlCommand.SetAttribute("fromNumber", nDalNumero)
                oXmlCommand.SetAttribute("toNumber", nAlNumero)
                oXmlRoot.AppendChild(oXmlCommand)

            End If

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sets the printer clock to the date and minute parsed from sData. Dots are replaced with a
    ''' colon and two spaces before parsing. For example, "10.30" becomes "10:  30".
    ''' </summary>
    Public Function CashChangeData(ByVal sData As String) As Boolean

        Dim bolEsito As Boolean = True

        Try

            sData = Replace(sData, ".", ":  ")

            ' IsDate and CDate parse with the current culture, so accepted formats depend on the
            ' machine's regional settings.
            If IsDate(sData) Then

                oXmlRoot = oXml.CreateElement("printerCommand")
                oXmlCommand = oXml.CreateElement("setDate")

                oXmlCommand.SetAttribute("day", CDate(sData).Day)
                oXmlCommand.SetAttribute("month", CDate(sData).Month)
                oXmlCommand.SetAttribute("year", CDate(sData).Year)
                oXmlCommand.SetAttribute("hour", CDate(sData).Hour)
                oXmlCommand.SetAttribute("minute", CDate(sData).Minute)
                oXmlRoot.AppendChild(oXmlCommand)

                ' The send result is not checked, so the success message below appears whenever
                ' the string parsed, even if the printer refused the command.
                SendWebServer()

            Else
                MsgBox("Attenzione, data non valida!", vbExclamation)
                bolEsito = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        If bolEsito Then MsgBox("Data impostata con successo.", vbInformation)

        Return bolEsito

    End Function

    Public Function CashFiscalDelete(ByVal sImporto As String, Optional ByVal sOperatore As String = "") As Boolean

        'Annullamento ultimo scontrino non disponibile

        Dim bolEsito As Boolean = True

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sends a printXReport under the printerFiscalReport root. CashFiscalClose sends printZReport
    ''' under the same root.
    ''' </summary>
    Public Function CashReadFiscalClose() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlRoot = oXml.CreateElement("printerFiscalReport")
            oXmlCommand = oXml.CreateElement("printXReport")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    Public Function CashFiscalClose() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlRoot = oXml.CreateElement("printerFiscalReport")
            oXmlCommand = oXml.CreateElement("printZReport")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    Public Function CashFiscalReg1() As Boolean

        Dim bolEsito As Boolean = True

        Return bolEsito

    End Function

    ''' <summary>
    ''' Starts a non-fiscal document. Nothing is sent until NoFiscalClose. Rows go in between
    ''' through NoFiscalPrintRow, NoFiscalPrintRowSell or NoFiscalPrintIntestazioneAzienda.
    ''' </summary>
    Public Function NoFiscalOpen() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlRoot = oXml.CreateElement("printerNonFiscal")
            oXmlCommand = oXml.CreateElement("beginNonFiscal")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends endNonFiscal to the root opened by NoFiscalOpen and sends the whole document.
    ''' Without an open root, AppendChild throws and nothing is sent.
    ''' </summary>
    Public Function NoFiscalClose() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlCommand = oXml.CreateElement("endNonFiscal")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends one printNormal line, padded to m_com_row_line columns (46 by default). nAlignment 0
    ''' is left, 1 is centered, 2 is right. Any other value appends nothing and returns True.
    ''' </summary>
    Public Function NoFiscalPrintRow(ByVal sText As String, Optional ByVal nAlignment As Integer = 0, Optional ByVal nFont As Integer = 1) As Boolean

        Dim bolEsito As Boolean = True

        Try

            'Stampa Allineata a sinistra
            If nAlignment = 0 Then

                oXmlCommand = oXml.CreateElement("printNormal")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlCommand.SetAttribute("font", nFont.ToString)
                oXmlCommand.SetAttribute("data", sText)
                oXmlRoot.AppendChild(oXmlCommand)

            End If

            'Stampa Allineata al centro
            If nAlignment = 1 Then

                oXmlCommand = oXml.CreateElement("printNormal")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlCommand.SetAttribute("font", nFont.ToString)
                ' The division gives a Double that VB rounds to even when converted for Space.
                ' With 46 columns, an 11-character text gives 17.5, which becomes 18 spaces; a
                ' 13-character text gives 16.5, which becomes 16. Text longer than 46 makes the
                ' count negative, Space throws, and the row is skipped with a message box.
                oXmlCommand.SetAttribute("data", Space((m_com_row_line - sText.Length) / 2) + sText)
                oXmlRoot.AppendChild(oXmlCommand)

            End If

            'Stampa Allineata a destra
            If nAlignment = 2 Then

                oXmlCommand = oXml.CreateElement("printNormal")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlCommand.SetAttribute("font", nFont.ToString)
                ' A text longer than the line width gives a negative count here too. The exception
                ' is caught below and the row is not appended.
                oXmlCommand.SetAttribute("data", Space(m_com_row_line - sText.Length) + sText)
                oXmlRoot.AppendChild(oXmlCommand)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Prints a sale line with the quantity and description on the left and the price right-aligned
    ''' at m_com_row_line. A quantity of 0 omits the "n X " prefix.
    ''' </summary>
    Public Function NoFiscalPrintRowSell(ByVal nQnt As Integer, ByVal sText As String, ByVal nPrice As Decimal, Optional bolUpperCase As Boolean = True, Optional ByVal nFont As Integer = 1) As Boolean

        Dim bolEsito As Boolean = True
        Dim nPrezzoTotaleRiga As String = String.Empty
        ' FormatNumber uses the current culture's separators and grouping, so the price width
        ' varies with the machine settings.
        Dim nPrezzoTotaleRigaString As String = FormatNumber(nPrice, 2)
        Dim sQnt As String = nQnt.ToString

        If bolUpperCase Then sText = sText.ToUpper

        ' Truncated to 36 characters. With a quantity prefix and a long price, the line can still
        ' exceed 46; Math.Max then yields no padding instead of a negative count.
        sText = getDescrizioneArticolo(sText, 36)

        Try

            If nQnt = 0 Then
                nPrezzoTotaleRiga = sText + Space(Math.Max(0, m_com_row_line - sText.Length - nPrezzoTotaleRigaString.Length)) + nPrezzoTotaleRigaString
            Else
                ' Example with 46 columns: quantity 2, "PANE", price shown as "3,50". The left
                ' part "2 X PANE" has 8 characters and the price 4, so 34 spaces fill the line to
                ' exactly 46.
                nPrezzoTotaleRiga = sQnt + " X " + sText + Space(Math.Max(0, m_com_row_line - (sQnt + " X " + sText).Length - nPrezzoTotaleRigaString.Length)) + nPrezzoTotaleRigaString
            End If

            oXmlCommand = oXml.CreateElement("printNormal")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlCommand.SetAttribute("font", nFont.ToString)
            oXmlCommand.SetAttribute("data", nPrezzoTotaleRiga)
            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Prints the business header from the Attività table as centered non-fiscal rows, so
    ''' NoFiscalOpen must come first. Every row of the table repeats the block.
    ''' </summary>
    Public Sub NoFiscalPrintIntestazioneAzienda()

        Dim dtDittaTesta As DataTable

        dtDittaTesta = mdlGenerale.getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        For Each oRow As DataRow In dtDittaTesta.Rows

            'Riga 1
            Dim sIntestazione As Object = oRow("IntestazioneStampa").ToString.ToUpper
            ' Falls back to the Ragione column when IntestazioneStampa is empty.
            If sIntestazione = String.Empty Then
                sIntestazione = oRow("Ragione").ToString.ToUpper
            End If
            ' A header text longer than the line width is skipped inside NoFiscalPrintRow with a
            ' message box, and the rest of the header still prints.
            NoFiscalPrintRow(sIntestazione, 1, 1)

            'Riga 2
            NoFiscalPrintRow(oRow("intestatario").ToString.ToUpper, 1, 1)

            'Riga 3
            NoFiscalPrintRow(oRow("indirizzo").ToString.ToUpper, 1, 1)

            'Riga 4
            NoFiscalPrintRow(oRow("cap").ToString.ToUpper + " " + oRow("citta").ToString.ToUpper + " (" + oRow("provincia").ToString.ToUpper + ")", 1, 1)

            'Riga 5
            If oRow("Telefono").ToString <> String.Empty Then
                NoFiscalPrintRow("TEL. " + oRow("Telefono").ToString.ToUpper, 1, 1)
            End If

            'Riga 6
            If oRow("PartitaIva").ToString <> String.Empty Then
                NoFiscalPrintRow("P.IVA " + oRow("PartitaIva").ToString.ToUpper, 1, 1)
            End If

        Next

        dtDittaTesta.Dispose()

    End Sub

    ''' <summary>
    ''' Starts a fiscal receipt root. Sale rows, messages, barcodes, lottery codes and e-mail data
    ''' are then appended, and FiscalClose sends everything. m_total_row_fiscal is not reset here.
    ''' </summary>
    Public Function FiscalOpen() As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlRoot = oXml.CreateElement("printerFiscalReceipt")

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Strips commas, dots, spaces and the euro sign. Example: "1.234,50 €" becomes "123450".
    ''' </summary>
    Private Function getValueNumber(ByVal sValue As String) As String

        Dim sRet As String = String.Empty
        sRet = Replace(sValue, ",", "")
        sRet = Replace(sRet, ".", "")
        sRet = Replace(sRet, " ", "")
        sRet = Replace(sRet, "€", "")

        Return sRet

    End Function

    ''' <summary>
    ''' Replaces lowercase accented vowels, removes quotes, the registered sign and every "X "
    ''' sequence, then trims and cuts to nMaxLenght. It pads with spaces only when bolCompleteSpace
    ''' is set.
    ''' </summary>
    Private Function getDescrizioneArticolo(ByVal sArticoloDescrizione As String, Optional ByVal nMaxLenght As Integer = 36, Optional ByVal bolCompleteSpace As Boolean = False) As String

        Dim sRetDescrizione As String = String.Empty

        sArticoloDescrizione = Replace(sArticoloDescrizione, "à", "a")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "è", "e")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ì", "i")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ò", "o")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ù", "u")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "'", "")
        sArticoloDescrizione = Replace(sArticoloDescrizione, """", "")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "®", "")
        ' This applies anywhere in the text, inside words too: "BOX 2" becomes "BO2". It runs
        ' before the quantity prefix is added, so the "n X " prefix is never affected.
        sArticoloDescrizione = Replace(sArticoloDescrizione, "X ", "")
        sArticoloDescrizione = Trim(sArticoloDescrizione)

        If sArticoloDescrizione.Length > nMaxLenght Then sArticoloDescrizione = Mid(sArticoloDescrizione, 1, nMaxLenght)

        If bolCompleteSpace AndAlso sArticoloDescrizione.Length < nMaxLenght Then
            sArticoloDescrizione = sArticoloDescrizione + Space(nMaxLenght - sArticoloDescrizione.Length)
        End If

        Return sArticoloDescrizione

    End Function

    ''' <summary>
    ''' Closes the open fiscal receipt and sends it. With no payment rows it uses a single payment
    ''' from nIDPagamento, with or without an amount. Otherwise it adds one total per row of
    ''' dtPagamenti. If the paid sum is below the row total, it issues an extra cash closure. The
    ''' result is False only when an exception occurred while building or sending the XML.
    ''' </summary>
    Public Function FiscalClose(ByRef dtPagamenti As DataTable, Optional ByVal nIDPagamento As Integer = 0, Optional ByVal nIncassato As Decimal = 0, Optional ByVal bolChiudiScontrinoFidelity As Boolean = True) As Boolean

        Dim sTipoPagamento As Integer = 0
        Dim bolEsito As Boolean = True
        Dim nValoreRiga As Decimal = 0.0
        Dim nRow As Integer = 0
        Dim nObsMasterCard As Integer = 1

        Try
            ' Reading Count inside Try turns a Nothing table into nRow = 0 instead of an
            ' exception.
            nRow = dtPagamenti.Rows.Count
        Catch ex As Exception

        End Try

        Try

            'Condizione 1
            If (dtPagamenti Is Nothing) Or nRow = 0 Then

                'condizione con importo pagare superiore di 1 euro rispetto al totale delle righe
                'Chiudo lo scontrino in contanti 
                sTipoPagamento = nIDPagamento
                ' Maps the program's payment ID to the printer's payment type code through
                ' mdlGenerale.
                sTipoPagamento = mdlGenerale.getPagamentoRT(sTipoPagamento)

                ' With no amount given, nValoreRiga is set equal to the row total, so the
                ' shortfall check at the end never fires for this case.
                If nIncassato = 0 Then
                    'scontrino  un pagamento e chiudo con indicato dall'utecnte'
                    nValoreRiga = m_total_row_fiscal
                    nObsMasterCard = 1

                    ' For these two m_Attivita_Piva values, payment ID 6 uses printer payment
                    ' index 2 or 3 instead of 1.
                    If mdlGenerale.m_Attivita_Piva = "02038100471" And nIDPagamento = 6 Then nObsMasterCard = 2 'Master Card
                    If mdlGenerale.m_Attivita_Piva = "10887150968" And nIDPagamento = 6 Then nObsMasterCard = 3 'Bis Pay

                    'asporto
                    oXmlCommand = oXml.CreateElement("printRecTotal")
                    oXmlCommand.SetAttribute("operator", "1")
                    oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(nIDPagamento, True))
                    oXmlCommand.SetAttribute("paymentType", sTipoPagamento)
                    oXmlCommand.SetAttribute("index", nObsMasterCard)
                    oXmlCommand.SetAttribute("justification", "1")
                    oXmlRoot.AppendChild(oXmlCommand)

                    oXmlCommand = oXml.CreateElement("endFiscalReceipt")
                    oXmlCommand.SetAttribute("operator", "1")
                    oXmlRoot.AppendChild(oXmlCommand)

                    SendWebServer()

                Else

                    'scontrino  un pagamento e chiudo con indicato dall'utecnte'
                    nValoreRiga = nIncassato
                    nObsMasterCard = 1

                    If mdlGenerale.m_Attivita_Piva = "02038100471" And nIDPagamento = 6 Then nObsMasterCard = 2 'Master Card
                    If mdlGenerale.m_Attivita_Piva = "10887150968" And nIDPagamento = 6 Then nObsMasterCard = 3 'Bis Pay

                    'asporto
                    oXmlCommand = oXml.CreateElement("printRecTotal")
                    oXmlCommand.SetAttribute("operator", "1")
                    oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(nIDPagamento, True))
                    ' FormatNumber follows the current culture, and only dots are removed. Under
                    ' Italian settings 1234.5 becomes "1.234,50" and is sent as "1234,50".
                    oXmlCommand.SetAttribute("payment", FormatNumber(nIncassato, 2).Replace(".", ""))
                    oXmlCommand.SetAttribute("paymentType", sTipoPagamento)
                    oXmlCommand.SetAttribute("index", nObsMasterCard)
                    oXmlCommand.SetAttribute("justification", "1")
                    oXmlRoot.AppendChild(oXmlCommand)

                    oXmlCommand = oXml.CreateElement("endFiscalReceipt")
                    oXmlCommand.SetAttribute("operator", "1")
                    oXmlRoot.AppendChild(oXmlCommand)

                    SendWebServer()

                End If

            Else

                For Each oRow As DataRow In dtPagamenti.Rows

                    ' The string is converted to Decimal with the current culture and accumulated.
                    ' That sum is compared with m_total_row_fiscal at the end.
                    nValoreRiga += oRow("Totale").ToString
                    sTipoPagamento = oRow("Codice").ToString
                    sTipoPagamento = mdlGenerale.getPagamentoRT(sTipoPagamento)
                    Dim nImportoPagato = getValueNumber(oRow("Totale").ToString)
                    ' An empty or non-numeric resto throws here. The Catch then reports it, and no
                    ' endFiscalReceipt is appended in this branch.
                    Dim nResto As Decimal = CType(oRow("resto").ToString, Decimal)
                    nObsMasterCard = 1

                    ' Val reads the leading number of the code, so "6" and "6A" both select the
                    ' alternative index.
                    If mdlGenerale.m_Attivita_Piva = "02038100471" And Val(oRow("Codice").ToString) = 6 Then nObsMasterCard = 2 'Master Card
                    If mdlGenerale.m_Attivita_Piva = "10887150968" And Val(oRow("Codice").ToString) = 6 Then nObsMasterCard = 3 'Bis Pay

                    ' When this payment type gives change, the total is sent without an amount.
                    ' Otherwise the row's Totale is sent as the paid amount.
                    If sTipoPagamento = 3 And nResto > 0 Then

                        'asporto
                        oXmlCommand = oXml.CreateElement("printRecTotal")
                        oXmlCommand.SetAttribute("operator", "1")
                        oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(oRow("Codice").ToString, True))
                        oXmlCommand.SetAttribute("paymentType", sTipoPagamento)
                        oXmlCommand.SetAttribute("index", nObsMasterCard)
                        oXmlCommand.SetAttribute("justification", "1")
                        oXmlRoot.AppendChild(oXmlCommand)

                    Else

                        'asporto
                        oXmlCommand = oXml.CreateElement("printRecTotal")
                        oXmlCommand.SetAttribute("operator", "1")
                        oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(oRow("Codice").ToString, True))
                        oXmlCommand.SetAttribute("payment", FormatNumber(oRow("Totale").ToString, 2).Replace(".", ""))
                        oXmlCommand.SetAttribute("paymentType", sTipoPagamento)
                        oXmlCommand.SetAttribute("index", nObsMasterCard)
                        oXmlCommand.SetAttribute("justification", "1")
                        oXmlRoot.AppendChild(oXmlCommand)

                    End If

                Next

                ' One endFiscalReceipt follows all payment totals, so the whole receipt goes out
                ' in a single POST.
                oXmlCommand = oXml.CreateElement("endFiscalReceipt")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlRoot.AppendChild(oXmlCommand)

                SendWebServer()

            End If

        Catch ex As Exception
            MsgBox("DataTable Pagmenti: " + ex.Message, vbCritical)
            bolEsito = False
        End Try

        ' Example: rows total 20.00 and payments 15.00. The message box appears, and a second cash
        ' total plus endFiscalReceipt is sent. A successful send above has already cleared
        ' oXmlRoot, so a new printerFiscalReceipt root is created.
        If (m_total_row_fiscal > 0) And (nValoreRiga < m_total_row_fiscal) Then

            MsgBox("Attenzione, errore calcolo righe/pagamenti!" + vbCrLf + vbCrLf + "Totale Pagamenti: " + CStr(nValoreRiga) + " - Totale Righe: " + CStr(m_total_row_fiscal), vbCritical)
            If oXmlRoot Is Nothing Then oXmlRoot = oXml.CreateElement("printerFiscalReceipt")

            'scontrino  un pagamento e chiudo con contanti
            'condizione con importo pagare superiore di 1 euro rispetto al totale delle righe
            'Chiudo lo scontrino in contanti 
            oXmlCommand = oXml.CreateElement("printRecTotal")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlCommand.SetAttribute("description", mdlGenerale.getPagamento(1, True))
            oXmlCommand.SetAttribute("paymentType", 1)
            ' nObsMasterCard keeps the value set for the last payment processed, or 1 when none
            ' was.
            oXmlCommand.SetAttribute("index", nObsMasterCard)
            oXmlCommand.SetAttribute("justification", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            oXmlCommand = oXml.CreateElement("endFiscalReceipt")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        End If

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends a sale item, or a discount when the price is negative, to the open fiscal receipt.
    ''' It keeps m_total_row_fiscal in step for FiscalClose's check. nPrice is a string converted
    ''' with the current culture.
    ''' </summary>
    Public Function FiscalPrintRowSell(ByVal nQnt As Integer, ByVal sText As String, ByVal nPrice As String, Optional ByVal nSconto As Integer = 0, Optional ByVal nReparto As Integer = 1, Optional bolReso As Boolean = False, Optional bolUpperCase As Boolean = True) As Boolean

        Dim bolEsito As Boolean = True

        If bolUpperCase Then sText = sText.ToUpper

        ' Department numbers below 1 are sent as department 1.
        If nReparto < 1 Then nReparto = 1

        Try

            'cambiamo la stringa di testo cronologico in modo di fa stare all'intero nel registratore di cassa 
            sText = getDescrizioneArticolo(sText, 36)

            If nSconto > 0 Then
                ' The discount is applied through mdlGenerale before the sign test, so the
                ' discounted price decides the branch.
                nPrice = mdlGenerale.getScontoValue(nPrice, nSconto)
            End If

            If nReparto > 0 Then

                ' A price of exactly 0 is printed as a normal item.
                If CDbl(nPrice) >= 0.0 Then

                    If Not bolReso Then

                        oXmlCommand = oXml.CreateElement("printRecItem")
                        oXmlCommand.SetAttribute("operator", "1")
                        oXmlCommand.SetAttribute("department", nReparto)
                        oXmlCommand.SetAttribute("description", sText)
                        oXmlCommand.SetAttribute("quantity", CStr(nQnt))
                        ' The same culture-dependent formatting as in FiscalClose: only dots are
                        ' removed. "2,50" stays "2,50", and "1.234,50" becomes "1234,50".
                        oXmlCommand.SetAttribute("unitPrice", FormatNumber(CDec(nPrice), 2).Replace(".", ""))
                        oXmlCommand.SetAttribute("justification", "1")
                        oXmlRoot.AppendChild(oXmlCommand)

                        'cumulo di flag che serve per tenere il totale delle righe
                        m_total_row_fiscal += nQnt * CDbl(nPrice)

                    Else

                        'cumulo di flag che serve per tenere il totale delle righe
                        m_total_row_fiscal -= nQnt * CDbl(nPrice)

                    End If

                Else

                    ' Only the absolute value is sent: a price of -1,50 gives a subtotal
                    ' adjustment with amount "1,50". The quantity is not used in this branch.
                    nPrice = Math.Abs(CDec(nPrice))

                    oXmlCommand = oXml.CreateElement("printRecSubtotalAdjustment")
                    oXmlCommand.SetAttribute("operator", "1")
                    oXmlCommand.SetAttribute("description", sText.ToUpper)
                    oXmlCommand.SetAttribute("adjustmentType", "2")
                    oXmlCommand.SetAttribute("amount", FormatNumber(CDec(nPrice), 2).Replace(".", ""))
                    oXmlCommand.SetAttribute("justification", "2")
                    oXmlRoot.AppendChild(oXmlCommand)

                    'cumulo di flag che serve per tenere il totale delle righe
                    m_total_row_fiscal -= Math.Abs(CDec(nPrice))

                End If

            Else

                'RT Free

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends a printRecMessage line to the open fiscal receipt. messageType 4 is used normally;
    ''' messageType 3 with font 4 is used when bolProgressivo is set. An nAlignment outside 0–2
    ''' leaves sTextPrint empty, so an empty message is appended.
    ''' </summary>
    Public Function FiscalPrintRowNoFiscal(ByVal sText As String, Optional bolUpperCase As Boolean = True, Optional ByVal nAlignment As Integer = 0, Optional bolProgressivo As Boolean = False) As Boolean

        Dim bolEsito As Boolean = True
        Dim sTextPrint As String = String.Empty

        If bolUpperCase Then sText = sText.ToUpper

        Try
            Select Case nAlignment
                Case 0
                    sTextPrint = sText
                Case 1
                    ' The same rounding and overflow behaviour as in NoFiscalPrintRow: text longer
                    ' than the line width throws inside Space and is caught below.
                    sTextPrint = Space((m_com_row_line - sText.Length) / 2) + sText
                Case 2
                    sTextPrint = Space(m_com_row_line - sText.Length) + sText
            End Select

            If Not bolProgressivo Then

                oXmlCommand = oXml.CreateElement("printRecMessage")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlCommand.SetAttribute("messageType", "4")
                oXmlCommand.SetAttribute("message", sTextPrint.ToUpper)

            Else

                oXmlCommand = oXml.CreateElement("printRecMessage")
                oXmlCommand.SetAttribute("operator", "1")
                oXmlCommand.SetAttribute("messageType", "3")
                oXmlCommand.SetAttribute("font", "4")
                oXmlCommand.SetAttribute("message", sTextPrint.ToUpper)

            End If

            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends a CODE39 barcode with fixed position, width and height to the current root. It is
    ''' not sent until the document is closed.
    ''' </summary>
    Public Function PrintRowBarcode(ByVal sText As String, Optional ByVal bolChiudiScontrinoFidelity As Boolean = True) As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlCommand = oXml.CreateElement("printBarCode")
            oXmlCommand.SetAttribute("operator", "")
            oXmlCommand.SetAttribute("position", "75")
            oXmlCommand.SetAttribute("width", "2")
            oXmlCommand.SetAttribute("height", "66")
            oXmlCommand.SetAttribute("hRIPosition", "1")
            oXmlCommand.SetAttribute("hRIFont", "A")
            oXmlCommand.SetAttribute("codeType", "CODE39")
            oXmlCommand.SetAttribute("code", sText)
            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Builds and sends the same printXReport command as CashReadFiscalClose.
    ''' </summary>
    Public Function ReportGiornalieri(ByVal sTipo As String) As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Try

            oXmlRoot = oXml.CreateElement("printerFiscalReport")
            oXmlCommand = oXml.CreateElement("printXReport")
            oXmlCommand.SetAttribute("operator", "1")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

#End Region

#Region "Altre Funzioni"

    Public Function InviaDatiPendentiAGE() As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sends a separate printerFiscalReceipt with a single message of the form "VOID cccc nnnn
    ''' ddMMyyyy SERIAL". It replaces any root currently open.
    ''' </summary>
    Public Function AGEDocumentDelete(ByVal sData As DateTime, ByVal sNumeroChiusura As Long, ByVal sNumeroScontrino As Long, ByVal sMatricola As String) As Boolean

        'Annullamento ultima transazione AGE
        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Try

            oXmlRoot = oXml.CreateElement("printerFiscalReceipt")

            oXmlCommand = oXml.CreateElement("printRecMessage")
            oXmlCommand.SetAttribute("operator", "1")
            ' Format pads to four digits: closure 12 and receipt 7 give "0012 0007". Values above
            ' 9999 print all their digits. The serial is uppercased.
            oXmlCommand.SetAttribute("message", "VOID " + Format(sNumeroChiusura, "0000") + " " + Format(sNumeroScontrino, "0000") + " " + sData.ToString("ddMMyyyy") + " " + sMatricola.ToUpper)
            oXmlCommand.SetAttribute("messageType", "4")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sends directIO 4020 with data "01" as its own printerCommand. The return value reflects only
    ''' exceptions while building the XML.
    ''' </summary>
    Public Function TestConnessioneAGE() As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Try

            oXmlRoot = oXml.CreateElement("printerCommand")
            oXmlCommand = oXml.CreateElement("directIO")
            oXmlCommand.SetAttribute("command", "4020")
            oXmlCommand.SetAttribute("data", "01")
            oXmlRoot.AppendChild(oXmlCommand)

            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    Public Function DGFESpazioLibero() As Boolean

        Dim bolEsito As Boolean = True

        Return bolEsito

    End Function

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Pings sIp up to nTestCount times, waiting 25 ms between failures, and returns True on the
    ''' first reply. An empty address returns False without pinging.
    ''' </summary>
    Private Function TestAdressIP(ByVal sIp As String, Optional ByVal nTestCount As Integer = 3) As Boolean

        Dim nCount As Integer = 0 ' variabile necessaria per scorrere le iterazioni di test

        If sIp = String.Empty Then
            Return False
        End If

        Do
            nCount += 1

            If My.Computer.Network.Ping(sIp) Then
                Return True
            Else
                ' The string "25" is converted to an integer millisecond count.
                Thread.Sleep("25")
            End If

        Loop Until nCount = nTestCount

        Return False

    End Function


    ''' <summary>
    ''' Writes the command XML, a line of asterisks, and the error text to a file in
    ''' m_Local_Dir_RegCassa. The file name carries a timestamp to the second.
    ''' </summary>
    Private Sub CreateLogFile(ByVal sCommand As String, ByVal sError As String)

        ' Any failure, such as a missing folder, is skipped silently, so logging never interrupts
        ' the send path.
        On Error Resume Next
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Dim nome_file As String = mdlGenerale.m_Local_Dir_RegCassa & "error_epson_" & Today.Year & "_" & Format(Today.Month, "00") & "_" & Format(Today.Day, "00") & "_" & Format(Now.Hour, "00") & "_" & Format(Now.Minute, "00") & "_" & Format(Now.Second, "00") & ".txt"

        ' CreateText overwrites an existing file, so two errors within the same second keep only
        ' the later one.
        streamWriter = System.IO.File.CreateText(nome_file)

        streamWriter.Write(sCommand)
        streamWriter.Write(vbCrLf)
        streamWriter.Write("*********************************************************************************************************")
        streamWriter.Write(vbCrLf)
        streamWriter.Write(sError)

        streamWriter.Flush()

        streamWriter.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Appends a lottery code to the open fiscal receipt. Only lengths 8 and 16 are accepted; any
    ''' other length returns False without appending.
    ''' </summary>
    Public Function FiscalPrintRowCodiceLotteria(ByVal sCodice As String) As Boolean

        'No automatico 8 cifre 1135 (5 sec) / Automatico 16 cifre 1061 (5 sec)

        Dim bolEsito As Boolean = True

        If Not sCodice.Length = 8 And Not sCodice.Length = 16 Then
            Return False
        End If

        Try

            'Codice No Automatico
            If sCodice.Length = 8 Then

                oXmlCommand = oXml.CreateElement("directIO")
                oXmlCommand.SetAttribute("command", "1135")
                ' Data layout: "01", the 8-character code, 8 spaces, then "0000", for 22
                ' characters in all.
                oXmlCommand.SetAttribute("data", "01" + sCodice + Space(8) + "0000")
                oXmlRoot.AppendChild(oXmlCommand)

            End If

            'Codice Automatico
            If sCodice.Length = 16 Then

                oXmlCommand = oXml.CreateElement("directIO")
                oXmlCommand.SetAttribute("command", "1061")
                ' Data layout: "01" followed by the 16-character code, 18 characters in all.
                oXmlCommand.SetAttribute("data", "01" + sCodice)
                oXmlRoot.AppendChild(oXmlCommand)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

#Region "Varie non testate"

    ''' <summary>
    ''' Sends printDuplicateReceipt immediately as its own printerCommand.
    ''' </summary>
    Public Function FiscalPrintRistampaUltimoScontrino() As Boolean

        Dim bolEsito As Boolean = True
        Dim sCmd As String = String.Empty

        Try

            oXmlRoot = oXml.CreateElement("printerCommand")
            oXmlCommand = oXml.CreateElement("printDuplicateReceipt")
            oXmlCommand.SetAttribute("Operator", "")
            oXmlRoot.AppendChild(oXmlCommand)


            SendWebServer()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Appends a QR code with fixed alignment, size and error-correction values to the current
    ''' root. It is sent with the rest of the document.
    ''' </summary>
    Public Function PrintRowQrCode(ByVal sText As String) As Boolean

        Dim bolEsito As Boolean = True

        Try

            oXmlCommand = oXml.CreateElement("printBarCode")
            oXmlCommand.SetAttribute("operator", "")
            oXmlCommand.SetAttribute("qRCodeAlignment", "1")
            oXmlCommand.SetAttribute("qRCodeSize", "8")
            oXmlCommand.SetAttribute("qRCodeErrorCorrection", "3")
            oXmlCommand.SetAttribute("codeType", "QRCODE1")
            oXmlCommand.SetAttribute("code", sText)
            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

    ''' <summary>
    ''' Sends directIO 3217 and rebuilds a serial string from m_result_fiscal_key, which a
    ''' successful reply fills from responseData. It returns an empty string when the send fails.
    ''' </summary>
    Public Function FiscalPrintMatricolaRT() As String

        Dim sMessageReturn As String = String.Empty

        Try

            oXmlRoot = oXml.CreateElement("printerCommand")
            oXmlCommand = oXml.CreateElement("directIO")
            oXmlCommand.SetAttribute("command", "3217")
            oXmlCommand.SetAttribute("data", "01")
            oXmlRoot.AppendChild(oXmlCommand)

            If Not SendWebServer() Then Return sMessageReturn

            ' Example: a key "01ABCDEFEX99" gives "99", then "M" because characters 9–10 are "EX",
            ' then "EX", then "ABCDEF", for "99MEXABCDEF".
            sMessageReturn = Mid(m_result_fiscal_key, 11, 2)

            ' Only "EX", "EY" and "EB" add a letter; any other pair adds nothing. Mid on a shorter
            ' key returns shorter or empty pieces instead of throwing.
            Select Case Mid(m_result_fiscal_key, 9, 2).ToString.ToUpper
                Case "EX", "EY"
                    sMessageReturn += "M"
                Case "EB"
                    sMessageReturn += "I"
            End Select

            sMessageReturn += Mid(m_result_fiscal_key, 9, 2)
            sMessageReturn += Mid(m_result_fiscal_key, 3, 6)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try
        Return sMessageReturn
    End Function

    ''' <summary>
    ''' Appends two directIO commands to the open fiscal receipt for a digital copy sent by e-mail
    ''' or to a mobile number. Nothing is sent here.
    ''' </summary>
    Public Function FiscalPrintSendEmail(ByVal sDigitalEmail As String, ByVal sDigitalMobile As String, Optional ByVal sDigitalType As Long = 0) As Boolean

        Dim bolEsito As Boolean = True
        Dim sCode1139 As String = "01"
        Dim sCode1137 As String = "01"
        Dim sCode1136 As String = "01"

        ' Mobile mode is chosen either by sDigitalType 1, or by an empty e-mail together with a
        ' non-empty mobile number.
        If sDigitalType = 1 Then
            sCode1136 = "02"
        End If

        If sDigitalEmail = String.Empty And Not sDigitalMobile = String.Empty Then
            sCode1136 = "02"
        End If

        Try

            oXmlCommand = oXml.CreateElement("directIO")
            oXmlCommand.SetAttribute("command", "1133")
            ' The data is always "010102", since both codes stay "01".
            oXmlCommand.SetAttribute("data", sCode1139 + sCode1137 + "02")
            oXmlRoot.AppendChild(oXmlCommand)

            oXmlCommand = oXml.CreateElement("directIO")
            oXmlCommand.SetAttribute("command", "1132")

            If sCode1136 = "01" Then
                ' The address is sent after "0101" and followed by one trailing space. For the
                ' mobile case below the prefix is "0102".
                oXmlCommand.SetAttribute("data", sCode1139 + "01" + sDigitalEmail + " ")
            End If

            If sCode1136 = "02" Then
                oXmlCommand.SetAttribute("data", sCode1139 + "02" + sDigitalMobile + " ")
            End If

            oXmlRoot.AppendChild(oXmlCommand)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            bolEsito = False
        End Try

        Return bolEsito

    End Function

#End Region

End Class
