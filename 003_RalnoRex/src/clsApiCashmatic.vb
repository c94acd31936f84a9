' Drives a cash-handling device through its HTTP JSON API. Each public method appends a fixed
' endpoint path to the base address, posts a dictionary body through postDataStringV2 and, for
' most endpoints, deserializes the reply text with Newtonsoft.Json into one of the nested response
' classes. The constructor sets the base address and login pair, optionally overriding them from a
' payment-type row in mdlApplication.dtTipoPagamenti. The token from cmLogin is cached in
' m_cm_token and shared by every other call, each of which logs in first only while that cache is
' empty, so callers need no fixed call order. Deserialization errors are caught and become
' sentinel results (0, -1 or Nothing).
Imports Newtonsoft.Json
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Authentication

Public Class clsApiCashmatic
    ''' <summary>
    ''' Public, so a caller may repoint it after construction. Every request builds its URL from the
    ''' value current at call time, and the constructor assigns it again regardless of this
    ''' initializer.
    ''' </summary>
    Public m_cm_base_url = "http://127.0.0.1:50301"
    Public m_cm_user As String = "cashmatic"
    Public m_cm_password As String = "admin"
    ''' <summary>
    ''' Empty means not yet logged in, and each request method tests this before posting. Only
    ''' cmLogin writes it, and this class never clears it, so once set it is reused by all later
    ''' calls on this instance.
    ''' </summary>
    Private m_cm_token As String = String.Empty


    Private m_cm_current_transaction As Int32 = 0
    ''' <summary>
    ''' Endpoint paths, each concatenated directly onto m_cm_base_url, so the base must not end with
    ''' a slash.
    ''' </summary>
    Private m_cm_login = "/api/user/Login"
    Private m_cm_start_payment = "/api/transaction/StartPayment"
    Private m_cm_cancel_payment = "/api/transaction/CancelPayment"
    Private m_cm_active_transaction = "/api/device/ActiveTransaction"
    Private m_cm_all_levels = "/api/device/AllLevels"

    Private m_cm_door_open = "/api/door/Open"
    Private m_cm_reboot = "/api/utility/Reboot"
    Public Sub New(Optional ByVal sCodicePagamento As String = "")

        ' ServicePointManager settings are process-wide, so every new instance reinstalls this
        ' callback and protocol for all HTTPS traffic in the application, not only for this
        ' device.
        ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
        ServicePointManager.SecurityProtocol = DirectCast(3072, SecurityProtocolType)

        ' Defaults are reset here before any override, so an instance built without a payment code
        ' always starts from these values.
        m_cm_base_url = "http://127.0.0.1:50301"
        m_cm_user = "cashmatic"
        m_cm_password = "admin"

        ' An empty code or an unloaded payment-type table leaves the defaults untouched, without
        ' raising an error.
        If sCodicePagamento = String.Empty Then
        Else
            If mdlApplication.dtTipoPagamenti Is Nothing Then
            Else
                ' Single quotes are doubled so a code containing an apostrophe stays a valid
                ' DataTable filter literal. Only the first matching row is used.
                Dim aTmp() As DataRow = mdlApplication.dtTipoPagamenti.Select("codice='" & sCodicePagamento.Replace("'", "''") & "'")
                If aTmp.Length > 0 Then
                    Dim DriverPosIp As String = aTmp(0)("DriverPosIp").ToString
                    Dim DriverPosPort As String = aTmp(0)("DriverPosPort").ToString
                    Dim DriverUser As String = aTmp(0)("DriverUser").ToString
                    Dim Password As String = aTmp(0)("DriverPassword").ToString
                    ' Each column overrides its default only when non-empty, so a row may change
                    ' just the host, just the user or just the password.
                    If DriverPosIp <> String.Empty Then
                        If Val(DriverPosPort) > 0 Then
                            m_cm_base_url = "http://" & DriverPosIp & ":" & Val(DriverPosPort)
                        Else
                            m_cm_base_url = "http://" & DriverPosIp & ":50301"
                        End If
                    End If
                    If DriverUser <> String.Empty Then
                        m_cm_user = DriverUser
                    End If
                    If Password <> String.Empty Then
                        m_cm_password = Password
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Posts the username and password, caches the returned token in m_cm_token and returns it. The
    ''' other methods call it implicitly, so calling it directly is only needed to force a fresh
    ''' login.
    ''' </summary>
    Public Function cmLogin() As String
        Dim sRet As String = String.Empty
        Dim postData As String = String.Empty
        Dim url As String

        url = (m_cm_base_url & m_cm_login)
        Dim nomeVar As New Dictionary(Of String, String)

        nomeVar.Add("username", m_cm_user)
        nomeVar.Add("password", m_cm_password)

        ' No token is passed, since this is the call that obtains one.
        postData = postDataStringV2(url, nomeVar, "POST", "", "", True)
        Dim oLogin As cmToken
        Try
            oLogin = JsonConvert.DeserializeObject(Of cmToken)(postData)
        Catch ex As Exception
            ' An unparseable reply returns Nothing, which the callers' comparison with
            ' String.Empty treats the same as an empty token, so they report the token error.
            Return Nothing
        End Try

        If oLogin IsNot Nothing Then
            m_cm_token = oLogin.data.token
        End If
        ' When deserialization yields no object, the previously cached token (possibly empty) is
        ' returned unchanged.
        sRet = m_cm_token
        Return sRet
    End Function
    ''' <summary>
    ''' Requests a payment of nValue and returns the device's response code. -1 means login failed,
    ''' 0 means the reply could not be read, and any other value is the code field as sent by the
    ''' device.
    ''' </summary>
    Public Function cmStartPayment(ByVal nValue As Decimal) As Int64
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Return -1
            End If
        End If

        url = (m_cm_base_url & m_cm_start_payment)
        ' The amount is sent in hundredths as an integer, e.g. 12.34 becomes 1234. CInt rounds
        ' halves to even, so 12.345 becomes 1234.5 and then 1234.
        Dim amount As Integer = CInt(nValue * 100)
        Dim jsBonifico As New Dictionary(Of String, Object)
        jsBonifico.Add("reason", "RalveRix")
        jsBonifico.Add("reference", "RalveRix")
        jsBonifico.Add("amount", amount)
        jsBonifico.Add("queueAllowed", True)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Dim oInit As cmInitPayment
        Try
            oInit = JsonConvert.DeserializeObject(Of cmInitPayment)(postData)
        Catch ex As Exception
            Return 0
        End Try

        If oInit Is Nothing Then
            Return 0
        End If
        ' The Integer code widens to Int64. A reply that parses but lacks a code field yields 0,
        ' which cannot be told apart from the parse failure above.
        Return oInit.code
    End Function
    ''' <summary>
    ''' Posts an empty body to the cancel endpoint and returns the reply code. On login failure Exit
    ''' Function leaves the Int64 default, so that case also returns 0.
    ''' </summary>
    Public Function cmCancelPayment() As Int64
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        url = (m_cm_base_url & m_cm_cancel_payment)
        Dim jsBonifico As New Dictionary(Of String, Object)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Dim oInit As cmInitPayment
        Try
            oInit = JsonConvert.DeserializeObject(Of cmInitPayment)(postData)
        Catch ex As Exception
            Return 0
        End Try

        If oInit Is Nothing Then
            Return 0
        End If
        Return oInit.code
    End Function
    ''' <summary>
    ''' Fetches the device's current transaction as a cmCurrentPayment. Callers get Nothing after a
    ''' login failure (Exit Function on a reference type) or an unparseable reply, so they must
    ''' check for Nothing before reading data.
    ''' </summary>
    Public Function cmActiveTransaction() As cmCurrentPayment
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        url = (m_cm_base_url & m_cm_active_transaction)
        Dim jsBonifico As New Dictionary(Of String, Object)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Dim oInit As cmCurrentPayment
        Try
            oInit = JsonConvert.DeserializeObject(Of cmCurrentPayment)(postData)
        Catch ex As Exception
            Return Nothing
        End Try

        Return oInit
    End Function
    ''' <summary>
    ''' Fetches the level list as cmLevels. As in cmActiveTransaction, a login failure or unreadable
    ''' reply yields Nothing.
    ''' </summary>
    Public Function cmAllLevels() As cmLevels
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        url = (m_cm_base_url & m_cm_all_levels)
        Dim jsBonifico As New Dictionary(Of String, Object)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Dim oInit As cmLevels
        Try
            oInit = JsonConvert.DeserializeObject(Of cmLevels)(postData)
        Catch ex As Exception
            Return Nothing
        End Try

        Return oInit
    End Function
    ''' <summary>
    ''' The reply is read into postData but never inspected, so 1 only means the request was sent; a
    ''' login failure returns 0 through Exit Function.
    ''' </summary>
    Public Function cmDoorOpen() As Int64
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        url = (m_cm_base_url & m_cm_door_open)
        Dim jsBonifico As New Dictionary(Of String, Object)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Return 1
    End Function
    ''' <summary>
    ''' Same pattern as cmDoorOpen: 1 after posting regardless of the reply, 0 if no token could be
    ''' obtained.
    ''' </summary>
    Public Function cmReboot() As Int64
        Dim postData As String = String.Empty
        Dim url As String
        If m_cm_token = String.Empty Then
            If cmLogin() = String.Empty Then
                MsgBox("Error Token!", MsgBoxStyle.Exclamation)
                Exit Function
            End If
        End If

        url = (m_cm_base_url & m_cm_reboot)
        Dim jsBonifico As New Dictionary(Of String, Object)
        postData = postDataStringV2(url, jsBonifico, "POST", m_cm_token, "", True)

        Return 1
    End Function

    ''' <summary>
    ''' Despite its name, it accepts a server certificate only when the framework reports no policy
    ''' errors, so it behaves like default validation. It matters only for HTTPS base addresses.
    ''' </summary>
    Private Function AcceptAllCertifications(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function


#Region "Classi per la deserialize"
    ''' <summary>
    ''' One entry of the AllLevels reply. Newtonsoft matches JSON keys to these property names
    ''' case-insensitively by default, so the lowercase names mirror the device's field names.
    ''' </summary>
    Public Class Datum
        Public Property value() As Integer
            Get
                Return m_value
            End Get
            Set(value As Integer)
                m_value = value
            End Set
        End Property
        Private m_value As Integer

        Public Property currency() As String
            Get
                Return m_currency
            End Get
            Set(value As String)
                m_currency = value
            End Set
        End Property
        Private m_currency As String

        Public Property level() As Integer
            Get
                Return m_level
            End Get
            Set(value As Integer)
                m_level = value
            End Set
        End Property
        Private m_level As Integer

        Public Property floatLevel() As Integer
            Get
                Return m_floatLevel
            End Get
            Set(value As Integer)
                m_floatLevel = value
            End Set
        End Property
        Private m_floatLevel As Integer

        Public Property maxLevel() As Integer
            Get
                Return m_maxLevel
            End Get
            Set(value As Integer)
                m_maxLevel = value
            End Set
        End Property
        Private m_maxLevel As Integer

        Public Property type() As String
            Get
                Return m_type
            End Get
            Set(value As String)
                m_type = value
            End Set
        End Property
        Private m_type As String

        Public Property routing() As String
            Get
                Return m_routing
            End Get
            Set(value As String)
                m_routing = value
            End Set
        End Property
        Private m_routing As String
    End Class
    ''' <summary>
    ''' Top-level AllLevels reply: code and message plus the array of Datum entries, which stays
    ''' Nothing if the reply has no data field.
    ''' </summary>
    Public Class cmLevels
        Public Property code() As Integer
            Get
                Return m_code
            End Get
            Set(value As Integer)
                m_code = value
            End Set
        End Property
        Private m_code As Integer

        Public Property message() As String
            Get
                Return m_message
            End Get
            Set(value As String)
                m_message = value
            End Set
        End Property
        Private m_message As String

        Public Property data() As Datum()
            Get
                Return m_data
            End Get
            Set(value As Datum())
                m_data = value
            End Set
        End Property
        Private m_data() As Datum
    End Class


    ''' <summary>
    ''' Payload of the login reply. cmLogin reads only token; refreshToken and type are deserialized
    ''' but unused here.
    ''' </summary>
    Public Class Data
        Public Property token() As String
            Get
                Return m_token
            End Get
            Set(value As String)
                m_token = value
            End Set
        End Property
        Private m_token As String

        Public Property refreshToken() As String
            Get
                Return m_refreshToken
            End Get
            Set(value As String)
                m_refreshToken = value
            End Set
        End Property
        Private m_refreshToken As String

        Public Property type() As Integer
            Get
                Return m_type
            End Get
            Set(value As Integer)
                m_type = value
            End Set
        End Property
        Private m_type As Integer
    End Class
    ''' <summary>
    ''' Top-level login reply. cmLogin dereferences data directly, so a reply without data throws
    ''' there instead of returning an empty token.
    ''' </summary>
    Public Class cmToken
        Public Property code() As Integer
            Get
                Return m_code
            End Get
            Set(value As Integer)
                m_code = value
            End Set
        End Property
        Private m_code As Integer

        Public Property message() As String
            Get
                Return m_message
            End Get
            Set(value As String)
                m_message = value
            End Set
        End Property
        Private m_message As String

        Public Property data() As Data
            Get
                Return m_data
            End Get
            Set(value As Data)
                m_data = value
            End Set
        End Property
        Private m_data As Data
    End Class
    ''' <summary>
    ''' Shape used for both the StartPayment and CancelPayment replies, whose code field is what
    ''' those methods return.
    ''' </summary>
    Public Class cmInitPayment
        Public Property code() As Integer
            Get
                Return m_code
            End Get
            Set(value As Integer)
                m_code = value
            End Set
        End Property
        Private m_code As Integer

        Public Property message() As String
            Get
                Return m_message
            End Get
            Set(value As String)
                m_message = value
            End Set
        End Property
        Private m_message As String
    End Class
    ''' <summary>
    ''' Transaction details inside the ActiveTransaction reply. Counts and amounts are integers, and
    ''' the denomination arrays are left as untyped objects, so their contents arrive as Newtonsoft
    ''' JSON tokens rather than typed values.
    ''' </summary>
    Public Class cmCurrentPaymentData
        Public Property id() As Integer
            Get
                Return m_id
            End Get
            Set(value As Integer)
                m_id = value
            End Set
        End Property
        Private m_id As Integer

        Public Property operation() As String
            Get
                Return m_operation
            End Get
            Set(value As String)
                m_operation = value
            End Set
        End Property
        Private m_operation As String

        Public Property operationInfo() As String
            Get
                Return m_operationInfo
            End Get
            Set(value As String)
                m_operationInfo = value
            End Set
        End Property
        Private m_operationInfo As String

        Public Property requested() As Integer
            Get
                Return m_requested
            End Get
            Set(value As Integer)
                m_requested = value
            End Set
        End Property
        Private m_requested As Integer

        Public Property inserted() As Integer
            Get
                Return m_inserted
            End Get
            Set(value As Integer)
                m_inserted = value
            End Set
        End Property
        Private m_inserted As Integer

        Public Property dispensed() As Integer
            Get
                Return m_dispensed
            End Get
            Set(value As Integer)
                m_dispensed = value
            End Set
        End Property
        Private m_dispensed As Integer

        Public Property notDispensed() As Integer
            Get
                Return m_notDispensed
            End Get
            Set(value As Integer)
                m_notDispensed = value
            End Set
        End Property
        Private m_notDispensed As Integer

        Public Property currency() As String
            Get
                Return m_currency
            End Get
            Set(value As String)
                m_currency = value
            End Set
        End Property
        Private m_currency As String

        Public Property queuePosition() As Integer
            Get
                Return m_queuePosition
            End Get
            Set(value As Integer)
                m_queuePosition = value
            End Set
        End Property
        Private m_queuePosition As Integer

        Public Property operationPercentage() As Integer
            Get
                Return m_operationPercentage
            End Get
            Set(value As Integer)
                m_operationPercentage = value
            End Set
        End Property
        Private m_operationPercentage As Integer

        Public Property status() As String
            Get
                Return m_status
            End Get
            Set(value As String)
                m_status = value
            End Set
        End Property
        Private m_status As String

        Public Property denominationsInserted() As Object()
            Get
                Return m_denominationsInserted
            End Get
            Set(value As Object())
                m_denominationsInserted = value
            End Set
        End Property
        Private m_denominationsInserted() As Object

        Public Property denominationsDispensed() As Object()
            Get
                Return m_denominationsDispensed
            End Get
            Set(value As Object())
                m_denominationsDispensed = value
            End Set
        End Property
        Private m_denominationsDispensed() As Object

        Public Property denominationsTransfered() As Object()
            Get
                Return m_denominationsTransfered
            End Get
            Set(value As Object())
                m_denominationsTransfered = value
            End Set
        End Property
        Private m_denominationsTransfered() As Object
    End Class
    ''' <summary>
    ''' Top-level ActiveTransaction reply returned unchanged by cmActiveTransaction. data is Nothing
    ''' when the reply omits it.
    ''' </summary>
    Public Class cmCurrentPayment
        Public Property code() As Integer
            Get
                Return m_code
            End Get
            Set(value As Integer)
                m_code = value
            End Set
        End Property
        Private m_code As Integer

        Public Property message() As String
            Get
                Return m_message
            End Get
            Set(value As String)
                m_message = value
            End Set
        End Property
        Private m_message As String

        Public Property data() As cmCurrentPaymentData
            Get
                Return m_data
            End Get
            Set(value As cmCurrentPaymentData)
                m_data = value
            End Set
        End Property
        Private m_data As cmCurrentPaymentData
    End Class
#End Region
End Class
