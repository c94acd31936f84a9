Imports System.Globalization
Imports FiscalPrinter

''' <summary>
''' STAND-IN for the fiscal register drivers that are not in the code base (RCH, Custom, XON/XOFF,
''' Micrelec, Ditron WinEcr). Their devices' command languages aren't known here, so every driver
''' prints through the fiscal printer client of 008_FiscalPrinter (FiscalPrinterClient over TCP to
''' m_ip, "IP:PORT" or an IP with the port in m_ip_port, e.g. the printer stand-in of
''' stubs/FiscalPrinter): a sale row is "3/S/...", a payment "5/TYPE/..." with the register's type
''' of the payment (getPagamentoRT), the lottery code "I/CODE/0/", a line of a non-fiscal document
''' "</1/0/TEXT/", the daily closure "Z/". The rows of the receipt's footer, display and the other
''' agency calls only go to the log. Members are the ones the program calls on the drivers (the
''' same as clsRegEpsonPos).
''' </summary>
Public MustInherit Class clsRegFiscaleStandIn

    Public m_ip As String = ""
    Public m_ip_port As String = "9100"
    Public m_result_fiscal_key As String = String.Empty
    Public m_result_log As String = String.Empty

    Private ReadOnly m_Righe As New List(Of String)
    Private m_Totale As Decimal = 0

    Protected Sub New(nCassa As Integer)
        m_ip = mdlGenerale.m_RegCassaCom
        m_ip_port = mdlGenerale.m_RegBaundRate
        If nCassa = 2 Then
            m_ip = mdlGenerale.m_RegCassa2Com
            m_ip_port = mdlGenerale.m_RegBaund2Rate
        End If
    End Sub

    Private Shared Function Testo(sText As Object) As String
        Return CStr(sText).Replace("/", "-").Trim
    End Function

    Private Shared Function Numero(nValore As Decimal) As String
        Return nValore.ToString("0.00", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The printer client connected to the register; Nothing when it doesn't answer.
    ''' </summary>
    Private Function Collega() As FiscalPrinterClient
        Dim aIndirizzo() As String = m_ip.Split(":"c)
        Dim oPrinter As New FiscalPrinterClient With {.Dest = FiscalPrinterClient.PortTypeEnum.TCP, .TCPAddress = aIndirizzo(0), .TCPPort = CInt(Val(If(aIndirizzo.Length > 1, aIndirizzo(1), m_ip_port))), .TimeoutReply = 5000}
        Dim sRisposta As String = String.Empty
        If oPrinter.InitCommunication(sRisposta) Then Return oPrinter
        m_result_log &= "Connessione fallita: " & sRisposta & vbCrLf
        Return Nothing
    End Function

    ''' <summary>
    ''' Sends the command lines to the printer as one document; True when it was printed.
    ''' </summary>
    Private Function Invia(aComandi As IEnumerable(Of String)) As Boolean
        Try
            Dim oPrinter As FiscalPrinterClient = Collega()
            If oPrinter Is Nothing Then Return False
            For Each sComando As String In aComandi
                oPrinter.LoadSingleTicketCommand(sComando)
            Next
            Dim bolEsito As Boolean = oPrinter.PrintFullTicket()
            oPrinter.CloseCommunication()
            Return bolEsito
        Catch ex As Exception
            m_result_log &= ex.Message & vbCrLf
            Return False
        End Try
    End Function

    Public Function FiscalOpen() As Boolean
        m_Righe.Clear()
        m_Totale = 0
        m_result_fiscal_key = String.Empty
        Return True
    End Function

    Public Function FiscalPrintRowSell(nQnt As Object, sText As Object, nPrice As Object, Optional nSconto As Object = 0, Optional nReparto As Object = 1, Optional bolReso As Boolean = False, Optional bolUpperCase As Boolean = True, Optional bolExtra As Object = Nothing) As Boolean
        Dim nQuantita As Decimal = CDec(Val(nQnt))
        Dim nPrezzo As Decimal = CDec(nPrice)
        If nQuantita = 0 Then nQuantita = 1
        Dim sDescrizione As String = Testo(sText)
        If bolUpperCase Then sDescrizione = sDescrizione.ToUpper
        Dim nRep As Integer = CInt(Val(nReparto))
        If nRep < 1 Then nRep = 1
        m_Righe.Add("3/S/" & sDescrizione & "/" & sDescrizione & "/" & Numero(nQuantita) & "/" & Numero(nPrezzo) & "/" & nRep & "/0/")
        m_Totale += nQuantita * nPrezzo
        Return True
    End Function

    ''' <summary>
    ''' Closes the receipt with the payments of dtPagamenti (columns Codice and Totale), or with
    ''' the whole total in cash when there are none, and prints it.
    ''' </summary>
    Public Function FiscalClose(ByRef dtPagamenti As DataTable, Optional nIDPagamento As Integer = 0, Optional nIncassato As Decimal = 0, Optional bolChiudiScontrinoFidelity As Boolean = True) As Boolean
        Dim aComandi As New List(Of String)(m_Righe)
        Dim nPagato As Decimal = 0
        If dtPagamenti IsNot Nothing Then
            For Each oRow As DataRow In dtPagamenti.Rows
                Dim nImporto As Decimal = CDec(Val(oRow("Totale").ToString.Replace(",", ".")))
                aComandi.Add("5/" & getPagamentoRT(oRow("Codice").ToString) & "/" & Numero(nImporto) & "/" & Testo(getPagamento(oRow("Codice").ToString)) & "//0/")
                nPagato += nImporto
            Next
        End If
        If nPagato = 0 Then aComandi.Add("5/" & getPagamentoRT(CStr(nIDPagamento)) & "/" & Numero(If(nIncassato > 0, nIncassato, m_Totale)) & "/" & Testo(getPagamento(nIDPagamento)) & "//0/")
        m_Righe.Clear()
        Dim bolEsito As Boolean = Invia(aComandi)
        If bolEsito Then m_result_fiscal_key = Now.ToString("ddMMyyyyHHmmss")
        Return bolEsito
    End Function

    Public Function FiscalPrintRowNoFiscal(sText As Object, Optional bolUpperCase As Boolean = True, Optional nAlignment As Integer = 0, Optional bolProgressivo As Boolean = False) As Boolean
        m_result_log &= CStr(sText) & vbCrLf
        Return True
    End Function

    Public Function FiscalPrintCommand(sComando As String) As Boolean
        m_result_log &= sComando & vbCrLf
        Return True
    End Function

    Public Function FiscalPrintRowCodiceLotteria(sCodice As String) As Boolean
        m_Righe.Add("I/" & Testo(sCodice) & "/0/")
        Return True
    End Function

    Public Function PrintRowBarcode(sText As String, Optional bolChiudiScontrinoFidelity As Boolean = True) As Boolean
        m_result_log &= "BARCODE " & sText & vbCrLf
        Return True
    End Function

    Public Function FiscalPrintRistampaUltimoScontrino() As Boolean
        Return Invia(New String() {"@/1/0/0/0/0/0/0/1/"})
    End Function

    Public Function FiscalPrintSendEmail(sDigitalEmail As String, sDigitalMobile As String, Optional sDigitalType As Long = 0) As Boolean
        m_result_log &= "DOCUMENTO DIGITALE " & sDigitalEmail & " " & sDigitalMobile & vbCrLf
        Return True
    End Function

    Public Function NoFiscalOpen() As Boolean
        m_result_log = String.Empty
        m_Righe.Clear()
        Return True
    End Function

    Public Function NoFiscalPrintRow(sText As Object, Optional nAlignment As Integer = 0, Optional nFont As Integer = 1) As Boolean
        m_Righe.Add("</1/0/" & Testo(sText) & "/")
        Return True
    End Function

    Public Function NoFiscalPrintRowSell(nQnt As Object, sText As Object, nPrice As Object, Optional bolUpperCase As Boolean = True, Optional nFont As Object = 1) As Boolean
        Return NoFiscalPrintRow(CStr(nQnt) & " " & CStr(sText) & " " & FormatNumber(Val(CStr(nPrice).Replace(",", ".")), 2))
    End Function

    Public Sub NoFiscalPrintIntestazioneAzienda()
        NoFiscalPrintRow(mdlGenerale.m_Attivita_Nome)
    End Sub

    ''' <summary>Prints the non-fiscal document; False when the register doesn't answer.</summary>
    Public Function NoFiscalClose() As Boolean
        Dim aComandi As New List(Of String)(m_Righe)
        m_Righe.Clear()
        Return Invia(aComandi)
    End Function

    Public Function CashOpen() As Boolean
        Return True
    End Function

    Public Function CashChangeData(sData As String) As Boolean
        m_result_log &= "DATA " & sData & vbCrLf
        Return True
    End Function

    Public Function CashReadFiscalClose() As Boolean
        Return Invia(New String() {"X/"})
    End Function

    Public Function CashFiscalClose() As Boolean
        Return Invia(New String() {"Z/"})
    End Function

    ''' <summary>
    ''' A daily report read from the register and shown: REP the day's sales per department, IVA
    ''' the same per VAT rate, FIN the register's counters (next closing, last receipt, last refund).
    ''' </summary>
    Public Function ReportGiornalieri(sTipo As String) As Boolean
        Dim aRighe As New List(Of String) From {"REPORT " & sTipo}
        Dim oPrinter As FiscalPrinterClient = Nothing
        Try
            oPrinter = Collega()
            Dim sRisposta As String = String.Empty
            If oPrinter Is Nothing Then
                Return Mostra(False, aRighe)
            ElseIf sTipo <> "FIN" Then
                If Not oPrinter.RefreshIVA() Then Return Mostra(False, aRighe)
                Dim oTotali As New SortedDictionary(Of String, Decimal)
                For n As Integer = 1 To 20
                    Dim oReparto As DepartmentInfo = CallByName(oPrinter, "Reparto" & n, CallType.Get)
                    If oReparto Is Nothing OrElse Val(oReparto.TotaleVenditeGiorno) = 0 Then Continue For
                    Dim sVoce As String = If(sTipo = "REP", oReparto.Descrizione, "IVA " & CallByName(oPrinter, "AliquotaIVA" & oReparto.Aliquota & "_Info", CallType.Get) & "%")
                    oTotali(sVoce) = If(oTotali.ContainsKey(sVoce), oTotali(sVoce), 0) + CDec(Val(oReparto.TotaleVenditeGiorno))
                Next
                aRighe.AddRange(oTotali.Select(Function(v) v.Key & "  " & FormatNumber(v.Value, 2)))
            ElseIf oPrinter.PrintSingleCMD("X/", sRisposta) Then
                Dim aCampi() As String = sRisposta.Substring(9).Split("/"c)
                aRighe.AddRange({"PROSSIMA CHIUSURA " & aCampi(0), "ULTIMO SCONTRINO " & aCampi(1), "ULTIMO RESO " & aCampi(2)})
            Else
                Return Mostra(False, aRighe)
            End If
        Catch ex As Exception
            m_result_log &= ex.Message & vbCrLf
            Return Mostra(False, aRighe)
        Finally
            If oPrinter IsNot Nothing Then oPrinter.CloseCommunication()
        End Try
        Return Mostra(True, aRighe)
    End Function

    ''' <summary>Shows what the register answered, or that it didn't.</summary>
    Private Function Mostra(bolEsito As Boolean, aRighe As IEnumerable(Of String)) As Boolean
        MsgBoxExt(If(bolEsito, String.Join(vbCrLf, aRighe), "Registratore di cassa non raggiungibile"))
        Return bolEsito
    End Function

    Public Function setDiplay(sRiga1 As String, sRiga2 As String, Optional bolUpper As Boolean = True, Optional bolShowError As Boolean = True) As Boolean
        Return True
    End Function

    Public Function setClear() As Boolean
        Return True
    End Function

    ''' <summary>Asks the register for its state and the files it hasn't sent yet, and shows them.</summary>
    Public Function TestConnessioneAGE() As Boolean
        Dim oPrinter As FiscalPrinterClient = Collega()
        Dim bolEsito As Boolean = oPrinter IsNot Nothing AndAlso oPrinter.ReadInfo("BUFFER_TXT", "C", "")
        If oPrinter IsNot Nothing Then oPrinter.CloseCommunication()
        Return Mostra(bolEsito, {If(bolEsito, oPrinter.BufferInfo, "")})
    End Function

    Public Function InviaDatiPendentiAGE() As Boolean
        Return True
    End Function

    Public Function EventoFuoriServizio() As Boolean
        Return True
    End Function

End Class

''' <summary>STAND-IN for the RCH register driver (see clsRegFiscaleStandIn).</summary>
Public Class clsRegRCH
    Inherits clsRegFiscaleStandIn
    Public Sub New(Optional nCassa As Integer = 1)
        MyBase.New(nCassa)
    End Sub
End Class

''' <summary>STAND-IN for the Custom register driver (see clsRegFiscaleStandIn).</summary>
Public Class clsRegCustomPos
    Inherits clsRegFiscaleStandIn
    Public Sub New(Optional nCassa As Integer = 1)
        MyBase.New(nCassa)
    End Sub
End Class

''' <summary>STAND-IN for the XON/XOFF register driver (see clsRegFiscaleStandIn).</summary>
Public Class clsRegXonXoff
    Inherits clsRegFiscaleStandIn
    Public Sub New(Optional nCassa As Integer = 1)
        MyBase.New(nCassa)
    End Sub
End Class

''' <summary>STAND-IN for the Micrelec register driver (see clsRegFiscaleStandIn); the second
''' argument is the device's timeout.</summary>
Public Class clsRegMicrelec
    Inherits clsRegFiscaleStandIn
    Public Sub New(Optional nCassa As Integer = 1, Optional nTimeout As Integer = 0)
        MyBase.New(nCassa)
    End Sub
End Class

''' <summary>STAND-IN for the Ditron WinEcr register driver (see clsRegFiscaleStandIn).</summary>
Public Class clsDitronWinEcr
    Inherits clsRegFiscaleStandIn
    Public Sub New(Optional nCassa As Integer = 1)
        MyBase.New(nCassa)
    End Sub
End Class
