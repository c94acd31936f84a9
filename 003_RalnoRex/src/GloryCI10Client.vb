' Talks to an HTTP JSON bridge for cash-handling hardware: each public method builds a path, an
' optional query string or a request object, and passes it to HttpGet or HttpPost. ReadResponse
' then turns the reply body into one of the nested response classes. The base URL, API key,
' timeout and a single serializer are set once in the constructor and read by every request.
' Failures surface as two exception types: GloryConnectionException when no HTTP response arrives,
' and GloryApiException for an error status or an unreadable body. A deposit is tied across
' StartDeposit, CommitDeposit and CancelDeposit only by the transaction id the caller passes
' along.
Option Strict On
Option Explicit On

Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Web.Script.Serialization

''' <summary>
''' Client REST per la comunicazione con il bridge GloryCI10.
''' Il bridge espone API HTTP REST verso l'hardware di gestione contanti.
''' </summary>
Public Class GloryCI10Client
    Implements IDisposable

    Private ReadOnly _baseUrl As String
    Private ReadOnly _apiKey As String
    ''' <summary>
    ''' Milliseconds given to HttpWebRequest.Timeout, so the default 30 seconds becomes 30000.
    ''' </summary>
    Private ReadOnly _timeoutMs As Integer
    Private _disposed As Boolean = False
    Private ReadOnly _serializer As JavaScriptSerializer

    ''' <summary>
    ''' Crea un client per il bridge GloryCI10.
    ''' </summary>
    ''' <param name="baseUrl">URL base del servizio</param>
    ''' <param name="apiKey">Chiave API opzionale</param>
    ''' <param name="timeoutSeconds">Timeout in secondi (default 30)</param>
    Public Sub New(baseUrl As String, Optional apiKey As String = Nothing, Optional timeoutSeconds As Integer = 30)
        If String.IsNullOrEmpty(baseUrl) Then Throw New ArgumentNullException(NameOf(baseUrl), "L'URL base non puo' essere vuoto.")
        _baseUrl = baseUrl.TrimEnd("/"c)
        _apiKey = apiKey
        _timeoutMs = timeoutSeconds * 1000
        _serializer = New JavaScriptSerializer()
    End Sub

#Region "API Methods"

    ''' <summary>
    ''' Classi di risposta base
    ''' </summary>
    Public Class GloryResponse
        ''' <summary>
        ''' Lower-case property names match the JSON keys, because the serializer maps properties by
        ''' name. A reply whose result signals an error still deserializes normally and raises no
        ''' exception, so callers must check result and errorCode themselves.
        ''' </summary>
        Public Property result As String
        Public Property errorCode As String
        Public Property errorDescription As String
    End Class

    Public Class DeviceStatusResponse
        Inherits GloryResponse
        Public Property status As String
        Public Property cashboxFull As Boolean
        Public Property cashboxMissing As Boolean
        Public Property jamDetected As Boolean
        Public Property doorOpen As Boolean
        Public Property firmwareVersion As String
    End Class

    ''' <summary>
    ''' JavaScriptSerializer writes these property names unchanged as the JSON keys of the POST
    ''' body.
    ''' </summary>
    Public Class DepositRequest
        Public Property transactionId As String
        Public Property maxAmount As Decimal
        Public Property currency As String
        Public Property timeout As Integer
    End Class

    Public Class DepositResponse
        Inherits GloryResponse
        Public Property transactionId As String
        Public Property depositedAmount As Decimal
        Public Property currency As String
        Public Property denominations As List(Of DenominationItem)
    End Class

    Public Class DispenseRequest
        Public Property transactionId As String
        Public Property amount As Decimal
        Public Property currency As String
        Public Property mixed As Boolean
    End Class

    Public Class DispenseResponse
        Inherits GloryResponse
        Public Property transactionId As String
        Public Property dispensedAmount As Decimal
        Public Property currency As String
        Public Property denominations As List(Of DenominationItem)
    End Class

    Public Class DenominationItem
        Public Property value As Decimal
        Public Property type As String
        Public Property quantity As Integer
    End Class

    Public Class CashInventoryResponse
        Inherits GloryResponse
        Public Property currency As String
        Public Property totalAmount As Decimal
        Public Property denominations As List(Of DenominationInventory)
    End Class

    ''' <summary>
    ''' Adds slot capacity and a low flag to the value, type and quantity inherited from
    ''' DenominationItem.
    ''' </summary>
    Public Class DenominationInventory
        Inherits DenominationItem
        Public Property capacity As Integer
        Public Property low As Boolean
    End Class

    Public Class TransactionReportResponse
        Inherits GloryResponse
        Public Property transactions As List(Of TransactionRecord)
    End Class

    Public Class TransactionRecord
        Public Property transactionId As String
        Public Property type As String
        Public Property amount As Decimal
        Public Property currency As String
        Public Property timestamp As String
        Public Property status As String
    End Class

    Public Function GetDeviceStatus() As DeviceStatusResponse
        Return HttpGet(Of DeviceStatusResponse)("/api/v1/device/status")
    End Function

    Public Function ResetDevice() As GloryResponse
        ' A Nothing payload makes HttpPost send the body "{}".
        Return HttpPost(Of GloryResponse)("/api/v1/device/reset", Nothing)
    End Function

    Public Function StartDeposit(request As DepositRequest) As DepositResponse
        If request Is Nothing Then Throw New ArgumentNullException(NameOf(request))
        ' Fills the caller's own request object with a 32-character hex id when none is set. The
        ' caller can then read request.transactionId to commit or cancel the same deposit.
        If String.IsNullOrEmpty(request.transactionId) Then request.transactionId = Guid.NewGuid().ToString("N")
        Return HttpPost(Of DepositResponse)("/api/v1/deposit/start", request)
    End Function

    Public Function CommitDeposit(transactionId As String) As DepositResponse
        ' Serializes to {"transactionId":"..."}. The id is not checked here, so a Nothing id is
        ' sent as JSON null.
        Dim payload As New Dictionary(Of String, Object) From {{"transactionId", transactionId}}
        Return HttpPost(Of DepositResponse)("/api/v1/deposit/commit", payload)
    End Function

    Public Function CancelDeposit(transactionId As String) As GloryResponse
        Dim payload As New Dictionary(Of String, Object) From {{"transactionId", transactionId}}
        Return HttpPost(Of GloryResponse)("/api/v1/deposit/cancel", payload)
    End Function

    Public Function Dispense(request As DispenseRequest) As DispenseResponse
        If request Is Nothing Then Throw New ArgumentNullException(NameOf(request))
        ' Zero and negative amounts are rejected before any network call. This also guards
        ' DispenseChange, which reaches this method only with a positive change.
        If request.amount <= 0 Then Throw New ArgumentException("L'importo da erogare deve essere maggiore di zero.")
        If String.IsNullOrEmpty(request.transactionId) Then request.transactionId = Guid.NewGuid().ToString("N")
        Return HttpPost(Of DispenseResponse)("/api/v1/dispense", request)
    End Function

    Public Function DispenseChange(paidAmount As Decimal, dueAmount As Decimal, Optional currency As String = "EUR") As DispenseResponse
        ' For example, paid 20.00 and due 13.50 gives change 6.50. That amount is dispensed as
        ' mixed denominations, and Dispense generates its transaction id.
        Dim change As Decimal = paidAmount - dueAmount
        If change < 0 Then Throw New InvalidOperationException("Importo versato insufficiente rispetto al dovuto.")
        ' Exact payment returns a locally built success response with an empty denomination list,
        ' so the device is never contacted.
        If change = 0 Then Return New DispenseResponse() With {.result = "SUCCESS", .dispensedAmount = 0, .currency = currency, .denominations = New List(Of DenominationItem)()}
        Dim req As New DispenseRequest() With {.amount = change, .currency = currency, .mixed = True}
        Return Dispense(req)
    End Function

    Public Function GetCashInventory(Optional currency As String = Nothing) As CashInventoryResponse
        Dim url As String = "/api/v1/inventory"
        ' An empty or Nothing currency omits the filter. Otherwise the value is URL-escaped into
        ' the query.
        If Not String.IsNullOrEmpty(currency) Then url &= "?currency=" & Uri.EscapeDataString(currency)
        Return HttpGet(Of CashInventoryResponse)(url)
    End Function

    Public Function GetTransactionReport(dateFrom As Date, dateTo As Date) As TransactionReportResponse
        ' The local date and time is sent without a time-zone offset. Escaping also encodes the
        ' colons in the time part.
        Dim fromStr As String = Uri.EscapeDataString(dateFrom.ToString("yyyy-MM-ddTHH:mm:ss"))
        Dim toStr As String = Uri.EscapeDataString(dateTo.ToString("yyyy-MM-ddTHH:mm:ss"))
        Dim url As String = "/api/v1/report/transactions?from=" & fromStr & "&to=" & toStr
        Return HttpGet(Of TransactionReportResponse)(url)
    End Function

    Public Function GetTodayReport() As TransactionReportResponse
        Dim today = Date.Today
        ' Covers midnight through 23:59:59 of the current day, at the one-second resolution of the
        ' format.
        Return GetTransactionReport(today, today.AddDays(1).AddSeconds(-1))
    End Function

#End Region

#Region "HTTP"

    Private Function HttpGet(Of T)(endpoint As String) As T
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(_baseUrl & endpoint), HttpWebRequest)
        request.Method = "GET"
        request.ContentType = "application/json"
        request.Accept = "application/json"
        request.Timeout = _timeoutMs
        ' The X-API-Key header is sent only when a non-empty key was given, so the same code works
        ' against a bridge without authentication.
        If Not String.IsNullOrEmpty(_apiKey) Then request.Headers.Add("X-API-Key", _apiKey)
        Return ReadResponse(Of T)(request)
    End Function

    Private Function HttpPost(Of T)(endpoint As String, payload As Object) As T
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(_baseUrl & endpoint), HttpWebRequest)
        request.Method = "POST"
        request.ContentType = "application/json"
        request.Accept = "application/json"
        request.Timeout = _timeoutMs
        If Not String.IsNullOrEmpty(_apiKey) Then request.Headers.Add("X-API-Key", _apiKey)

        ' ContentLength is taken from the UTF-8 byte count, not the string length, so non-ASCII
        ' characters in the JSON still match the declared length.
        Dim jsonPayload As String = If(payload IsNot Nothing, _serializer.Serialize(payload), "{}")
        Dim buffer = Encoding.UTF8.GetBytes(jsonPayload)
        request.ContentLength = buffer.Length
        Try
            ' For a POST, the connection is opened when the request stream is requested. Failures
            ' here therefore arrive as WebException and are reported as connection errors.
            Using stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using
        Catch ex As WebException
            Throw New GloryConnectionException("Errore di connessione: " & ex.Message, ex)
        End Try

        Return ReadResponse(Of T)(request)
    End Function

    Private Function ReadResponse(Of T)(request As HttpWebRequest) As T
        Dim responseText As String = String.Empty

        Try
            Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    responseText = reader.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            ' An attached response means the server answered with an error status. Its body is
            ' read into the message and the numeric status is kept, for example "Errore HTTP 404:
            ' ..." with HttpStatusCode 404.
            If ex.Response IsNot Nothing Then
                Using errResponse As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                    Using reader As New StreamReader(errResponse.GetResponseStream(), Encoding.UTF8)
                        responseText = reader.ReadToEnd()
                    End Using
                    Throw New GloryApiException("Errore HTTP " & CInt(errResponse.StatusCode).ToString() & ": " & responseText, CInt(errResponse.StatusCode))
                End Using
            Else
                ' No response at all, such as a refused connection, a name lookup failure or a
                ' timeout, is reported as a connection problem with the original exception kept as
                ' the inner exception.
                Throw New GloryConnectionException("Errore di connessione: " & ex.Message, ex)
            End If
        End Try

        Try
            Return _serializer.Deserialize(Of T)(responseText)
        Catch ex As Exception
            ' Status 0 marks a body that arrived successfully but could not be parsed into T. This
            ' keeps it apart from real HTTP status codes.
            Throw New GloryApiException("Risposta non valida: " & ex.Message, 0)
        End Try
    End Function

#End Region

#Region "IDisposable"

    Public Sub Dispose() Implements IDisposable.Dispose
        _disposed = True
    End Sub

#End Region

End Class

''' <summary>
''' Eccezione di connessione al middleware GloryCI10.
''' </summary>
Public Class GloryConnectionException
    Inherits Exception
    Public Sub New(message As String, inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

''' <summary>
''' Eccezione di errore API GloryCI10.
''' </summary>
Public Class GloryApiException
    Inherits Exception
    ''' <summary>
    ''' Holds the HTTP status from an error reply, or 0 when the reply body could not be
    ''' deserialized.
    ''' </summary>
    Public Property HttpStatusCode As Integer
    Public Sub New(message As String, statusCode As Integer)
        MyBase.New(message)
        Me.HttpStatusCode = statusCode
    End Sub
End Class
