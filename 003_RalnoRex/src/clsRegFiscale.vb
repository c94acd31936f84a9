Imports System.Globalization
Imports FiscalPrinter

''' <summary>
''' STAND-IN for the fiscal register drivers that are not in the code base (RCH, Custom, XON/XOFF,
''' Micrelec, Ditron WinEcr). Their devices' command languages aren't known here, so every driver
''' prints through the fiscal printer client of 008_FiscalPrinter (FiscalPrinterClient over TCP to
''' m_ip:m_ip_port, e.g. the printer stand-in of stubs/FiscalPrinter): a sale row is "3/S/...", the
''' payment "5/1/...". Non-fiscal rows, display and agency calls only go to the log. Members are
''' the ones the program calls on the drivers (the same as clsRegEpsonPos).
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
    ''' Sends the command lines to the printer as one document; True when it was printed.
    ''' </summary>
    Private Function Invia(aComandi As IEnumerable(Of String)) As Boolean
        Dim oPrinter As New FiscalPrinterClient With {.Dest = FiscalPrinterClient.PortTypeEnum.TCP, .TCPAddress = m_ip, .TCPPort = CInt(Val(m_ip_port)), .TimeoutReply = 5000}
        Dim sRisposta As String = String.Empty
        Try
            If Not oPrinter.InitCommunication(sRisposta) Then
                m_result_log &= "Connessione fallita: " & sRisposta & vbCrLf
                Return False
            End If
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
                aComandi.Add("5/1/" & Numero(nImporto) & "/" & Testo(oRow("Codice").ToString) & "//0/")
                nPagato += nImporto
            Next
        End If
        If nPagato = 0 Then aComandi.Add("5/1/" & Numero(If(nIncassato > 0, nIncassato, m_Totale)) & "/CONTANTI//0/")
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
        m_result_log &= "LOTTERIA " & sCodice & vbCrLf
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
        Return True
    End Function

    Public Function NoFiscalPrintRow(sText As Object, Optional nAlignment As Integer = 0, Optional nFont As Integer = 1) As Boolean
        m_result_log &= CStr(sText) & vbCrLf
        Return True
    End Function

    Public Function NoFiscalPrintRowSell(nQnt As Object, sText As Object, nPrice As Object, Optional bolUpperCase As Boolean = True, Optional nFont As Object = 1) As Boolean
        m_result_log &= CStr(nQnt) & " " & CStr(sText) & " " & FormatNumber(Val(CStr(nPrice).Replace(",", ".")), 2) & vbCrLf
        Return True
    End Function

    Public Sub NoFiscalPrintIntestazioneAzienda()
        m_result_log &= mdlGenerale.m_Attivita_Nome & vbCrLf
    End Sub

    Public Function NoFiscalClose() As Boolean
        Return True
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
        Return Invia(New String() {"z/1/"})
    End Function

    Public Function ReportGiornalieri(sTipo As String) As Boolean
        Return Invia(New String() {"X/"})
    End Function

    Public Function setDiplay(sRiga1 As String, sRiga2 As String, Optional bolUpper As Boolean = True, Optional bolShowError As Boolean = True) As Boolean
        Return True
    End Function

    Public Function setClear() As Boolean
        Return True
    End Function

    Public Function TestConnessioneAGE() As Boolean
        Return True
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
