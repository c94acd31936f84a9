' Wraps a remote SOAP service as .NET methods. Each operation has three parts: a blocking function
' that sends one request object as a document/literal bare SOAP body and casts the single returned
' value, a pair of Async overloads that start the same call without blocking, and a private
' handler that turns the base class's completion arguments into a per-operation event. Each Async
' call creates its callback delegate once, caches it in a per-operation field and reuses it. The
' endpoint address comes from application settings at construction and can be changed through Url.
' Url, UseDefaultCredentials and a private flag together decide whether the current Windows
' credentials are sent: they are switched on automatically only for a localhost URL on a high
' port, and switched off again on leaving such a URL unless the caller set them. CancelAsync
' exposes the base class's cancellation, which is keyed by the userState given when a call starts.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' WebServiceBinding names the SOAP binding whose operations this class calls.
    ''' DebuggerStepThrough makes the debugger step over its members. DesignerCategory("code") keeps
    ''' designers from opening the class as a component surface. The base SoapHttpClientProtocol
    ''' supplies Invoke, InvokeAsync, Url, Timeout and credential handling, and every member here
    ''' routes through those.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BrueBoxSoapBinding", [Namespace]:="http://www.glory.co.jp/bruebox.wsdl")>  _
    Public Class BrueBoxService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback per operation follows, down to
        ''' UserSettingOperationOperationCompleted. Each starts as Nothing and is set to its
        ''' operation's private completion handler the first time that operation's two-argument
        ''' Async overload runs. It is then reused for every later async call on this instance.
        ''' </summary>
        Private OccupyOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReleaseOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Unlike its neighbours, this field has no doubled "Operation", because the SOAP method is
        ''' named GetStatus. It still follows the same lazy pattern and points at
        ''' OnGetStatusOperationCompleted once set.
        ''' </summary>
        Private GetStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpenOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CloseOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChangeOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChangeCancelOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartCashinOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EndCashinOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CashinCancelOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CashoutOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InventoryOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResetOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CollectOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CounterClearOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterEventOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnRegisterEventOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EventNotificationStatusOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoginUserOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogoutUserOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RomVersionOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartDownloadOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartLogreadOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateManualDepositTotalOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RefreshSalesTotalOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnCashOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnableDenomOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DisableDenomOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PowerControlOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AdjustTimeOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartReplenishmentFromEntranceOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EndReplenishmentFromEntranceOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReplenishmentFromEntranceCancelOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartReplenishmentFromCassetteOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EndReplenishmentFromCassetteOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnLockUnitOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OpenExitCoverOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CloseExitCoverOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EventOfflineRecoveryOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetExchangeRateOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RollbackOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSettingFileOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetRestrictionOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLastResponseOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RASSpecialAPIOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateDeviceCassetteSettingOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartSealingOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateCheckOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutoRebootChangeOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LanguageChangeOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSettingFileOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserSettingOperationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials was chosen deliberately, either by the caller or by the
        ''' constructor for a non-local URL. False when the constructor switched the credentials on
        ''' automatically for a localhost endpoint. The Url setter only undoes the automatic case.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint address from application settings and picks the initial credential
        ''' mode from it. The shadowed Url property is used, so the settings value passes through
        ''' the same setter as any later assignment.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' A setting that cannot be parsed as an absolute URI makes the check on the next line
            ' throw UriFormatException, so construction fails.
            Me.Url = My.MySettings.Default.RalnoRex_com_glory_fcc_service_BrueBoxService
            ' Example: a setting with host localhost and port 8080 takes the first branch, because
            ' the port is at least 1024 and the host matches. The same host on the default HTTP
            ' port 80, or any other host name, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed property, whose setter marks the choice as explicit.
                ' The next line must follow it to clear that mark; otherwise a later move to a
                ' remote URL would keep sending default credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as an explicit choice. Credentials stay at the base
                ' default of False, and later Url assignments never change them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that every assignment, the constructor's included, can withdraw
        ''' automatically enabled default credentials when the endpoint moves off localhost.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credentials were
                ' enabled automatically, and the new URL is not local. Examples: moving from
                ' localhost:8080 to a remote host clears them; moving from localhost:8080 to
                ' localhost:9090 keeps them; after the caller has set UseDefaultCredentials,
                ' nothing changes. Moving from a remote URL to localhost never turns them on; only
                ' the constructor does that.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark this automatic reset as a caller
                    ' decision.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check has to read the old URL from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any caller assignment, True or False, is recorded as
        ''' deliberate and is no longer overridden by the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One event per operation follows, each raised by the matching private handler after an
        ''' Async call finishes. VB backs each event with a hidden field named after the event plus
        ''' "Event", and the handlers test that field before raising. Handlers run on the
        ''' synchronization context captured when the call started, such as the UI thread of a forms
        ''' application.
        ''' </summary>
        Public Event OccupyOperationCompleted As OccupyOperationCompletedEventHandler
        
        Public Event ReleaseOperationCompleted As ReleaseOperationCompletedEventHandler
        
        ''' <summary>
        ''' The only event whose name is not built from an ...Operation method; it matches GetStatus
        ''' and carries GetStatusCompletedEventArgs.
        ''' </summary>
        Public Event GetStatusCompleted As GetStatusCompletedEventHandler
        
        Public Event OpenOperationCompleted As OpenOperationCompletedEventHandler
        
        Public Event CloseOperationCompleted As CloseOperationCompletedEventHandler
        
        Public Event ChangeOperationCompleted As ChangeOperationCompletedEventHandler
        
        Public Event ChangeCancelOperationCompleted As ChangeCancelOperationCompletedEventHandler
        
        Public Event StartCashinOperationCompleted As StartCashinOperationCompletedEventHandler
        
        Public Event EndCashinOperationCompleted As EndCashinOperationCompletedEventHandler
        
        Public Event CashinCancelOperationCompleted As CashinCancelOperationCompletedEventHandler
        
        Public Event CashoutOperationCompleted As CashoutOperationCompletedEventHandler
        
        Public Event InventoryOperationCompleted As InventoryOperationCompletedEventHandler
        
        Public Event ResetOperationCompleted As ResetOperationCompletedEventHandler
        
        Public Event CollectOperationCompleted As CollectOperationCompletedEventHandler
        
        Public Event CounterClearOperationCompleted As CounterClearOperationCompletedEventHandler
        
        Public Event RegisterEventOperationCompleted As RegisterEventOperationCompletedEventHandler
        
        Public Event UnRegisterEventOperationCompleted As UnRegisterEventOperationCompletedEventHandler
        
        Public Event EventNotificationStatusOperationCompleted As EventNotificationStatusOperationCompletedEventHandler
        
        Public Event LoginUserOperationCompleted As LoginUserOperationCompletedEventHandler
        
        Public Event LogoutUserOperationCompleted As LogoutUserOperationCompletedEventHandler
        
        Public Event RomVersionOperationCompleted As RomVersionOperationCompletedEventHandler
        
        Public Event StartDownloadOperationCompleted As StartDownloadOperationCompletedEventHandler
        
        Public Event StartLogreadOperationCompleted As StartLogreadOperationCompletedEventHandler
        
        Public Event UpdateManualDepositTotalOperationCompleted As UpdateManualDepositTotalOperationCompletedEventHandler
        
        Public Event RefreshSalesTotalOperationCompleted As RefreshSalesTotalOperationCompletedEventHandler
        
        Public Event ReturnCashOperationCompleted As ReturnCashOperationCompletedEventHandler
        
        Public Event EnableDenomOperationCompleted As EnableDenomOperationCompletedEventHandler
        
        Public Event DisableDenomOperationCompleted As DisableDenomOperationCompletedEventHandler
        
        Public Event PowerControlOperationCompleted As PowerControlOperationCompletedEventHandler
        
        Public Event AdjustTimeOperationCompleted As AdjustTimeOperationCompletedEventHandler
        
        Public Event StartReplenishmentFromEntranceOperationCompleted As StartReplenishmentFromEntranceOperationCompletedEventHandler
        
        Public Event EndReplenishmentFromEntranceOperationCompleted As EndReplenishmentFromEntranceOperationCompletedEventHandler
        
        Public Event ReplenishmentFromEntranceCancelOperationCompleted As ReplenishmentFromEntranceCancelOperationCompletedEventHandler
        
        Public Event StartReplenishmentFromCassetteOperationCompleted As StartReplenishmentFromCassetteOperationCompletedEventHandler
        
        Public Event EndReplenishmentFromCassetteOperationCompleted As EndReplenishmentFromCassetteOperationCompletedEventHandler
        
        Public Event LockUnitOperationCompleted As LockUnitOperationCompletedEventHandler
        
        Public Event UnLockUnitOperationCompleted As UnLockUnitOperationCompletedEventHandler
        
        Public Event OpenExitCoverOperationCompleted As OpenExitCoverOperationCompletedEventHandler
        
        Public Event CloseExitCoverOperationCompleted As CloseExitCoverOperationCompletedEventHandler
        
        Public Event EventOfflineRecoveryOperationCompleted As EventOfflineRecoveryOperationCompletedEventHandler
        
        Public Event SetExchangeRateOperationCompleted As SetExchangeRateOperationCompletedEventHandler
        
        Public Event RollbackOperationCompleted As RollbackOperationCompletedEventHandler
        
        Public Event UpdateSettingFileOperationCompleted As UpdateSettingFileOperationCompletedEventHandler
        
        Public Event SetRestrictionOperationCompleted As SetRestrictionOperationCompletedEventHandler
        
        Public Event GetLastResponseOperationCompleted As GetLastResponseOperationCompletedEventHandler
        
        Public Event RASSpecialAPIOperationCompleted As RASSpecialAPIOperationCompletedEventHandler
        
        Public Event UpdateDeviceCassetteSettingOperationCompleted As UpdateDeviceCassetteSettingOperationCompletedEventHandler
        
        Public Event StartSealingOperationCompleted As StartSealingOperationCompletedEventHandler
        
        Public Event UpdateCheckOperationCompleted As UpdateCheckOperationCompletedEventHandler
        
        Public Event AutoRebootChangeOperationCompleted As AutoRebootChangeOperationCompletedEventHandler
        
        Public Event LanguageChangeOperationCompleted As LanguageChangeOperationCompletedEventHandler
        
        Public Event GetSettingFileOperationCompleted As GetSettingFileOperationCompletedEventHandler
        
        Public Event UserSettingOperationCompleted As UserSettingOperationCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke serializes OccupyRequest as the SOAP body, posts it to Url and
        ''' waits for the reply or the Timeout. It returns an object array whose only entry is the
        ''' deserialized OccupyResponse element. Because the style is Bare, the request element is
        ''' named after the parameter, so renaming the parameter changes the wire format. A SOAP
        ''' fault surfaces as a SoapException and a transport failure as a WebException, both thrown
        ''' to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("OccupyOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function OccupyOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal OccupyRequest As OccupyRequestType) As <System.Xml.Serialization.XmlElementAttribute("OccupyResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> OccupyResponseType
            ' The string passed to Invoke must equal this function's own name. The base class
            ' looks up the method by that name to read its SOAP attributes, so renaming one
            ' without the other breaks the call.
            Dim results() As Object = Me.Invoke("OccupyOperation", New Object() {OccupyRequest})
            ' Element 0 is the only result, since the operation has one return value and no ByRef
            ' parameters. CType throws InvalidCastException if the reply deserialized to another
            ' type.
            Return CType(results(0),OccupyResponseType)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the completion event carries
        ''' no caller-supplied token to tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub OccupyOperationAsync(ByVal OccupyRequest As OccupyRequestType)
            Me.OccupyOperationAsync(OccupyRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the same request without blocking and returns at once. The reply, a fault or a
        ''' cancellation later reaches OnOccupyOperationOperationCompleted through the cached
        ''' delegate. Unlike the blocking form, errors are not thrown here; they arrive in the
        ''' event's Error property, and userState comes back unchanged.
        ''' </summary>
        Public Overloads Sub OccupyOperationAsync(ByVal OccupyRequest As OccupyRequestType, ByVal userState As Object)
            ' The delegate is built on first use and kept, so repeated async calls reuse one
            ' instance instead of allocating a new one each time.
            If (Me.OccupyOperationOperationCompleted Is Nothing) Then
                Me.OccupyOperationOperationCompleted = AddressOf Me.OnOccupyOperationOperationCompleted
            End If
            ' InvokeAsync, like Invoke, finds the method metadata by the name string, so it must
            ' match the blocking function's name, not this Sub's.
            Me.InvokeAsync("OccupyOperation", New Object() {OccupyRequest}, Me.OccupyOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives, as Object, the InvokeCompletedEventArgs that InvokeAsync produced, on the
        ''' context captured when the call began. Repackages its results, error, cancelled flag and
        ''' userState into OccupyOperationCompletedEventArgs for subscribers.
        ''' </summary>
        Private Sub OnOccupyOperationOperationCompleted(ByVal arg As Object)
            ' OccupyOperationCompletedEvent is the hidden backing field of the event. When nobody
            ' has subscribed, the cast and allocation are skipped and the outcome, any error
            ' included, is silently dropped.
            If (Not (Me.OccupyOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OccupyOperationCompleted(Me, New OccupyOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the ReleaseRequest element under SOAP action ReleaseOperation, blocks, and returns
        ''' the ReleaseResponse element cast to ReleaseResponseType. Faults throw here rather than
        ''' returning Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ReleaseOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReleaseOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ReleaseRequest As ReleaseRequestType) As <System.Xml.Serialization.XmlElementAttribute("ReleaseResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ReleaseResponseType
            Dim results() As Object = Me.Invoke("ReleaseOperation", New Object() {ReleaseRequest})
            Return CType(results(0),ReleaseResponseType)
        End Function
        
        Public Overloads Sub ReleaseOperationAsync(ByVal ReleaseRequest As ReleaseRequestType)
            Me.ReleaseOperationAsync(ReleaseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form. The reply is delivered only through the ReleaseOperationCompleted
        ''' event, so a subscriber must be attached before the reply arrives or the result is lost.
        ''' </summary>
        Public Overloads Sub ReleaseOperationAsync(ByVal ReleaseRequest As ReleaseRequestType, ByVal userState As Object)
            If (Me.ReleaseOperationOperationCompleted Is Nothing) Then
                Me.ReleaseOperationOperationCompleted = AddressOf Me.OnReleaseOperationOperationCompleted
            End If
            Me.InvokeAsync("ReleaseOperation", New Object() {ReleaseRequest}, Me.ReleaseOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the library's completion arguments into ReleaseOperationCompletedEventArgs, and
        ''' does so only when the event has at least one handler.
        ''' </summary>
        Private Sub OnReleaseOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReleaseOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReleaseOperationCompleted(Me, New ReleaseOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and method name are GetStatus, without the usual "Operation" suffix. The
        ''' request element is StatusRequest and the reply element StatusResponse, both named
        ''' independently of the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("GetStatus", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetStatus(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StatusRequest As StatusRequestType) As <System.Xml.Serialization.XmlElementAttribute("StatusResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StatusResponseType
            ' "GetStatus" here must stay in step with the function name above, because the base
            ' class resolves the method through it.
            Dim results() As Object = Me.Invoke("GetStatus", New Object() {StatusRequest})
            Return CType(results(0),StatusResponseType)
        End Function
        
        Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType)
            Me.GetStatusAsync(StatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetStatus asynchronously through the GetStatusOperationCompleted delegate; the
        ''' outcome arrives in the GetStatusCompleted event with the given userState.
        ''' </summary>
        Public Overloads Sub GetStatusAsync(ByVal StatusRequest As StatusRequestType, ByVal userState As Object)
            If (Me.GetStatusOperationCompleted Is Nothing) Then
                Me.GetStatusOperationCompleted = AddressOf Me.OnGetStatusOperationCompleted
            End If
            Me.InvokeAsync("GetStatus", New Object() {StatusRequest}, Me.GetStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetStatusCompleted with GetStatusCompletedEventArgs built from the invoke
        ''' results, error, cancelled flag and userState.
        ''' </summary>
        Private Sub OnGetStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatusCompleted(Me, New GetStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking round trip that sends OpenRequest and returns the OpenResponse element as
        ''' OpenResponseType; it blocks for at most the Timeout inherited from the base class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("OpenOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function OpenOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal OpenRequest As OpenRequestType) As <System.Xml.Serialization.XmlElementAttribute("OpenResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> OpenResponseType
            Dim results() As Object = Me.Invoke("OpenOperation", New Object() {OpenRequest})
            Return CType(results(0),OpenResponseType)
        End Function
        
        Public Overloads Sub OpenOperationAsync(ByVal OpenRequest As OpenRequestType)
            Me.OpenOperationAsync(OpenRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of OpenOperation. userState is only carried through to OpenOperationCompleted
        ''' and is never sent to the service.
        ''' </summary>
        Public Overloads Sub OpenOperationAsync(ByVal OpenRequest As OpenRequestType, ByVal userState As Object)
            If (Me.OpenOperationOperationCompleted Is Nothing) Then
                Me.OpenOperationOperationCompleted = AddressOf Me.OnOpenOperationOperationCompleted
            End If
            Me.InvokeAsync("OpenOperation", New Object() {OpenRequest}, Me.OpenOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips everything when OpenOperationCompleted has no handler; otherwise it forwards the
        ''' four completion values in OpenOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnOpenOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpenOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpenOperationCompleted(Me, New OpenOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends CloseRequest under action CloseOperation and casts the single result to
        ''' CloseResponseType; a fault from the service surfaces as an exception rather than a
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CloseOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CloseOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CloseRequest As CloseRequestType) As <System.Xml.Serialization.XmlElementAttribute("CloseResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CloseResponseType
            Dim results() As Object = Me.Invoke("CloseOperation", New Object() {CloseRequest})
            Return CType(results(0),CloseResponseType)
        End Function
        
        Public Overloads Sub CloseOperationAsync(ByVal CloseRequest As CloseRequestType)
            Me.CloseOperationAsync(CloseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches OnCloseOperationOperationCompleted, then queues the request. The call
        ''' returns before any network reply.
        ''' </summary>
        Public Overloads Sub CloseOperationAsync(ByVal CloseRequest As CloseRequestType, ByVal userState As Object)
            If (Me.CloseOperationOperationCompleted Is Nothing) Then
                Me.CloseOperationOperationCompleted = AddressOf Me.OnCloseOperationOperationCompleted
            End If
            Me.InvokeAsync("CloseOperation", New Object() {CloseRequest}, Me.CloseOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of CloseOperation to CloseOperationCompleted, passing invokeArgs.Error
        ''' through so handlers must check it before reading results.
        ''' </summary>
        Private Sub OnCloseOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CloseOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CloseOperationCompleted(Me, New CloseOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ChangeRequest as the bare body under action ChangeOperation and returns the
        ''' ChangeResponse element as ChangeResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ChangeOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ChangeOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ChangeRequest As ChangeRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ChangeResponseType
            Dim results() As Object = Me.Invoke("ChangeOperation", New Object() {ChangeRequest})
            Return CType(results(0),ChangeResponseType)
        End Function
        
        Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType)
            Me.ChangeOperationAsync(ChangeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts ChangeOperation without blocking. Errors and cancellation come back in
        ''' ChangeOperationCompleted, not as exceptions from this Sub.
        ''' </summary>
        Public Overloads Sub ChangeOperationAsync(ByVal ChangeRequest As ChangeRequestType, ByVal userState As Object)
            If (Me.ChangeOperationOperationCompleted Is Nothing) Then
                Me.ChangeOperationOperationCompleted = AddressOf Me.OnChangeOperationOperationCompleted
            End If
            Me.InvokeAsync("ChangeOperation", New Object() {ChangeRequest}, Me.ChangeOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds ChangeOperationCompletedEventArgs from the invoke results only when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnChangeOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChangeOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChangeOperationCompleted(Me, New ChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element ChangeCancelRequest and reply element
        ''' ChangeCancelResponse, cast to ChangeCancelResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ChangeCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ChangeCancelOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ChangeCancelRequest As ChangeCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ChangeCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ChangeCancelResponseType
            Dim results() As Object = Me.Invoke("ChangeCancelOperation", New Object() {ChangeCancelRequest})
            Return CType(results(0),ChangeCancelResponseType)
        End Function
        
        Public Overloads Sub ChangeCancelOperationAsync(ByVal ChangeCancelRequest As ChangeCancelRequestType)
            Me.ChangeCancelOperationAsync(ChangeCancelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async ChangeCancelOperation. The first call on an instance fills
        ''' ChangeCancelOperationOperationCompleted, and later calls reuse it.
        ''' </summary>
        Public Overloads Sub ChangeCancelOperationAsync(ByVal ChangeCancelRequest As ChangeCancelRequestType, ByVal userState As Object)
            If (Me.ChangeCancelOperationOperationCompleted Is Nothing) Then
                Me.ChangeCancelOperationOperationCompleted = AddressOf Me.OnChangeCancelOperationOperationCompleted
            End If
            Me.InvokeAsync("ChangeCancelOperation", New Object() {ChangeCancelRequest}, Me.ChangeCancelOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of ChangeCancelOperation to ChangeCancelOperationCompleted with the
        ''' original userState.
        ''' </summary>
        Private Sub OnChangeCancelOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChangeCancelOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChangeCancelOperationCompleted(Me, New ChangeCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends StartCashinRequest under action StartCashinOperation, waits, and returns the
        ''' StartCashinResponse element as StartCashinResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartCashinOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartCashinOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartCashinRequest As StartCashinRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartCashinResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartCashinResponseType
            Dim results() As Object = Me.Invoke("StartCashinOperation", New Object() {StartCashinRequest})
            Return CType(results(0),StartCashinResponseType)
        End Function
        
        Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType)
            Me.StartCashinOperationAsync(StartCashinRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async start of StartCashinOperation. The result is read later from
        ''' StartCashinOperationCompleted, after checking Error and Cancelled.
        ''' </summary>
        Public Overloads Sub StartCashinOperationAsync(ByVal StartCashinRequest As StartCashinRequestType, ByVal userState As Object)
            If (Me.StartCashinOperationOperationCompleted Is Nothing) Then
                Me.StartCashinOperationOperationCompleted = AddressOf Me.OnStartCashinOperationOperationCompleted
            End If
            Me.InvokeAsync("StartCashinOperation", New Object() {StartCashinRequest}, Me.StartCashinOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the completion values into StartCashinOperationCompletedEventArgs; nothing
        ''' happens when no handler is attached.
        ''' </summary>
        Private Sub OnStartCashinOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartCashinOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartCashinOperationCompleted(Me, New StartCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking EndCashinOperation: the EndCashinRequest element goes out and the
        ''' EndCashinResponse element comes back as EndCashinResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EndCashinOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndCashinOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndCashinRequest As EndCashinRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndCashinResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndCashinResponseType
            Dim results() As Object = Me.Invoke("EndCashinOperation", New Object() {EndCashinRequest})
            Return CType(results(0),EndCashinResponseType)
        End Function
        
        Public Overloads Sub EndCashinOperationAsync(ByVal EndCashinRequest As EndCashinRequestType)
            Me.EndCashinOperationAsync(EndCashinRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking EndCashinOperation, completed through the cached
        ''' OnEndCashinOperationOperationCompleted delegate.
        ''' </summary>
        Public Overloads Sub EndCashinOperationAsync(ByVal EndCashinRequest As EndCashinRequestType, ByVal userState As Object)
            If (Me.EndCashinOperationOperationCompleted Is Nothing) Then
                Me.EndCashinOperationOperationCompleted = AddressOf Me.OnEndCashinOperationOperationCompleted
            End If
            Me.InvokeAsync("EndCashinOperation", New Object() {EndCashinRequest}, Me.EndCashinOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EndCashinOperationCompleted with the results, error, cancelled flag and userState
        ''' from the base class.
        ''' </summary>
        Private Sub OnEndCashinOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EndCashinOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EndCashinOperationCompleted(Me, New EndCashinOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends CashinCancelRequest under action CashinCancelOperation and casts the single
        ''' returned object to CashinCancelResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CashinCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CashinCancelOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CashinCancelRequest As CashinCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("CashinCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CashinCancelResponseType
            Dim results() As Object = Me.Invoke("CashinCancelOperation", New Object() {CashinCancelRequest})
            Return CType(results(0),CashinCancelResponseType)
        End Function
        
        Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType)
            Me.CashinCancelOperationAsync(CashinCancelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async CashinCancelOperation. This is separate from CancelAsync below: it sends a request
        ''' to the service, while CancelAsync aborts a pending local call.
        ''' </summary>
        Public Overloads Sub CashinCancelOperationAsync(ByVal CashinCancelRequest As CashinCancelRequestType, ByVal userState As Object)
            If (Me.CashinCancelOperationOperationCompleted Is Nothing) Then
                Me.CashinCancelOperationOperationCompleted = AddressOf Me.OnCashinCancelOperationOperationCompleted
            End If
            Me.InvokeAsync("CashinCancelOperation", New Object() {CashinCancelRequest}, Me.CashinCancelOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers completion of CashinCancelOperation through CashinCancelOperationCompleted, or
        ''' drops it when nobody listens.
        ''' </summary>
        Private Sub OnCashinCancelOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CashinCancelOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CashinCancelOperationCompleted(Me, New CashinCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends CashoutRequest and returns the CashoutResponse element as
        ''' CashoutResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CashoutOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CashoutOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CashoutRequest As CashoutRequestType) As <System.Xml.Serialization.XmlElementAttribute("CashoutResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CashoutResponseType
            Dim results() As Object = Me.Invoke("CashoutOperation", New Object() {CashoutRequest})
            Return CType(results(0),CashoutResponseType)
        End Function
        
        Public Overloads Sub CashoutOperationAsync(ByVal CashoutRequest As CashoutRequestType)
            Me.CashoutOperationAsync(CashoutRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CashoutOperation asynchronously. Distinct userState objects let one handler match
        ''' overlapping replies to their requests.
        ''' </summary>
        Public Overloads Sub CashoutOperationAsync(ByVal CashoutRequest As CashoutRequestType, ByVal userState As Object)
            If (Me.CashoutOperationOperationCompleted Is Nothing) Then
                Me.CashoutOperationOperationCompleted = AddressOf Me.OnCashoutOperationOperationCompleted
            End If
            Me.InvokeAsync("CashoutOperation", New Object() {CashoutRequest}, Me.CashoutOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion values in CashoutOperationCompletedEventArgs for
        ''' CashoutOperationCompleted subscribers.
        ''' </summary>
        Private Sub OnCashoutOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CashoutOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CashoutOperationCompleted(Me, New CashoutOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends InventoryRequest under action InventoryOperation, blocks, and returns the
        ''' InventoryResponse element as InventoryResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("InventoryOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InventoryOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal InventoryRequest As InventoryRequestType) As <System.Xml.Serialization.XmlElementAttribute("InventoryResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> InventoryResponseType
            Dim results() As Object = Me.Invoke("InventoryOperation", New Object() {InventoryRequest})
            Return CType(results(0),InventoryResponseType)
        End Function
        
        Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType)
            Me.InventoryOperationAsync(InventoryRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async InventoryOperation, completed through InventoryOperationOperationCompleted, which
        ''' is created on first use.
        ''' </summary>
        Public Overloads Sub InventoryOperationAsync(ByVal InventoryRequest As InventoryRequestType, ByVal userState As Object)
            If (Me.InventoryOperationOperationCompleted Is Nothing) Then
                Me.InventoryOperationOperationCompleted = AddressOf Me.OnInventoryOperationOperationCompleted
            End If
            Me.InvokeAsync("InventoryOperation", New Object() {InventoryRequest}, Me.InventoryOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises InventoryOperationCompleted only if subscribed, carrying the raw results array
        ''' and any error.
        ''' </summary>
        Private Sub OnInventoryOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.InventoryOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InventoryOperationCompleted(Me, New InventoryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking ResetOperation with request element ResetRequest and reply element
        ''' ResetResponse, cast to ResetResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ResetOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ResetOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ResetRequest As ResetRequestType) As <System.Xml.Serialization.XmlElementAttribute("ResetResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ResetResponseType
            Dim results() As Object = Me.Invoke("ResetOperation", New Object() {ResetRequest})
            Return CType(results(0),ResetResponseType)
        End Function
        
        Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType)
            Me.ResetOperationAsync(ResetRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking ResetOperation. The reply reaches ResetOperationCompleted on the context
        ''' captured at this call.
        ''' </summary>
        Public Overloads Sub ResetOperationAsync(ByVal ResetRequest As ResetRequestType, ByVal userState As Object)
            If (Me.ResetOperationOperationCompleted Is Nothing) Then
                Me.ResetOperationOperationCompleted = AddressOf Me.OnResetOperationOperationCompleted
            End If
            Me.InvokeAsync("ResetOperation", New Object() {ResetRequest}, Me.ResetOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of ResetOperation to its event as ResetOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnResetOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResetOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResetOperationCompleted(Me, New ResetOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends CollectRequest under action CollectOperation and returns the CollectResponse
        ''' element as CollectResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CollectOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CollectOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CollectRequest As CollectRequestType) As <System.Xml.Serialization.XmlElementAttribute("CollectResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CollectResponseType
            Dim results() As Object = Me.Invoke("CollectOperation", New Object() {CollectRequest})
            Return CType(results(0),CollectResponseType)
        End Function
        
        Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType)
            Me.CollectOperationAsync(CollectRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async CollectOperation. The handler delegate is cached in
        ''' CollectOperationOperationCompleted after the first call.
        ''' </summary>
        Public Overloads Sub CollectOperationAsync(ByVal CollectRequest As CollectRequestType, ByVal userState As Object)
            If (Me.CollectOperationOperationCompleted Is Nothing) Then
                Me.CollectOperationOperationCompleted = AddressOf Me.OnCollectOperationOperationCompleted
            End If
            Me.InvokeAsync("CollectOperation", New Object() {CollectRequest}, Me.CollectOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of CollectOperation, including cancellation, to
        ''' CollectOperationCompleted subscribers.
        ''' </summary>
        Private Sub OnCollectOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CollectOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CollectOperationCompleted(Me, New CollectOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking CounterClearOperation: sends CounterClearRequest and returns the
        ''' CounterClearResponse element as CounterClearResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CounterClearOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CounterClearOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CounterClearRequest As CounterClearRequestType) As <System.Xml.Serialization.XmlElementAttribute("CounterClearResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CounterClearResponseType
            Dim results() As Object = Me.Invoke("CounterClearOperation", New Object() {CounterClearRequest})
            Return CType(results(0),CounterClearResponseType)
        End Function
        
        Public Overloads Sub CounterClearOperationAsync(ByVal CounterClearRequest As CounterClearRequestType)
            Me.CounterClearOperationAsync(CounterClearRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CounterClearOperation without blocking; its outcome is reported by
        ''' CounterClearOperationCompleted.
        ''' </summary>
        Public Overloads Sub CounterClearOperationAsync(ByVal CounterClearRequest As CounterClearRequestType, ByVal userState As Object)
            If (Me.CounterClearOperationOperationCompleted Is Nothing) Then
                Me.CounterClearOperationOperationCompleted = AddressOf Me.OnCounterClearOperationOperationCompleted
            End If
            Me.InvokeAsync("CounterClearOperation", New Object() {CounterClearRequest}, Me.CounterClearOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds CounterClearOperationCompletedEventArgs from the invoke arguments when a handler
        ''' is present.
        ''' </summary>
        Private Sub OnCounterClearOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CounterClearOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CounterClearOperationCompleted(Me, New CounterClearOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends RegisterEventRequest under action RegisterEventOperation and casts the reply to
        ''' RegisterEventResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("RegisterEventOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RegisterEventOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RegisterEventRequest As RegisterEventRequestType) As <System.Xml.Serialization.XmlElementAttribute("RegisterEventResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RegisterEventResponseType
            Dim results() As Object = Me.Invoke("RegisterEventOperation", New Object() {RegisterEventRequest})
            Return CType(results(0),RegisterEventResponseType)
        End Function
        
        Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType)
            Me.RegisterEventOperationAsync(RegisterEventRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async RegisterEventOperation, completed through
        ''' OnRegisterEventOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub RegisterEventOperationAsync(ByVal RegisterEventRequest As RegisterEventRequestType, ByVal userState As Object)
            If (Me.RegisterEventOperationOperationCompleted Is Nothing) Then
                Me.RegisterEventOperationOperationCompleted = AddressOf Me.OnRegisterEventOperationOperationCompleted
            End If
            Me.InvokeAsync("RegisterEventOperation", New Object() {RegisterEventRequest}, Me.RegisterEventOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises RegisterEventOperationCompleted with the four completion values, or does nothing
        ''' when unsubscribed.
        ''' </summary>
        Private Sub OnRegisterEventOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterEventOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterEventOperationCompleted(Me, New RegisterEventOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element UnRegisterEventRequest and reply element
        ''' UnRegisterEventResponse, returned as UnRegisterEventResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UnRegisterEventOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnRegisterEventOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UnRegisterEventRequest As UnRegisterEventRequestType) As <System.Xml.Serialization.XmlElementAttribute("UnRegisterEventResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UnRegisterEventResponseType
            Dim results() As Object = Me.Invoke("UnRegisterEventOperation", New Object() {UnRegisterEventRequest})
            Return CType(results(0),UnRegisterEventResponseType)
        End Function
        
        Public Overloads Sub UnRegisterEventOperationAsync(ByVal UnRegisterEventRequest As UnRegisterEventRequestType)
            Me.UnRegisterEventOperationAsync(UnRegisterEventRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking UnRegisterEventOperation; faults arrive in the Error property of
        ''' UnRegisterEventOperationCompleted.
        ''' </summary>
        Public Overloads Sub UnRegisterEventOperationAsync(ByVal UnRegisterEventRequest As UnRegisterEventRequestType, ByVal userState As Object)
            If (Me.UnRegisterEventOperationOperationCompleted Is Nothing) Then
                Me.UnRegisterEventOperationOperationCompleted = AddressOf Me.OnUnRegisterEventOperationOperationCompleted
            End If
            Me.InvokeAsync("UnRegisterEventOperation", New Object() {UnRegisterEventRequest}, Me.UnRegisterEventOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome of UnRegisterEventOperation to its completed event with the
        ''' caller's userState.
        ''' </summary>
        Private Sub OnUnRegisterEventOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnRegisterEventOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnRegisterEventOperationCompleted(Me, New UnRegisterEventOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends EventNotificationStatusRequest and returns the EventNotificationStatusResponse
        ''' element as EventNotificationStatusResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EventNotificationStatusOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EventNotificationStatusOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EventNotificationStatusRequest As EventNotificationStatusRequestType) As <System.Xml.Serialization.XmlElementAttribute("EventNotificationStatusResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EventNotificationStatusResponseType
            Dim results() As Object = Me.Invoke("EventNotificationStatusOperation", New Object() {EventNotificationStatusRequest})
            Return CType(results(0),EventNotificationStatusResponseType)
        End Function
        
        Public Overloads Sub EventNotificationStatusOperationAsync(ByVal EventNotificationStatusRequest As EventNotificationStatusRequestType)
            Me.EventNotificationStatusOperationAsync(EventNotificationStatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async EventNotificationStatusOperation. Like every Async Sub here, it returns before the
        ''' request completes.
        ''' </summary>
        Public Overloads Sub EventNotificationStatusOperationAsync(ByVal EventNotificationStatusRequest As EventNotificationStatusRequestType, ByVal userState As Object)
            If (Me.EventNotificationStatusOperationOperationCompleted Is Nothing) Then
                Me.EventNotificationStatusOperationOperationCompleted = AddressOf Me.OnEventNotificationStatusOperationOperationCompleted
            End If
            Me.InvokeAsync("EventNotificationStatusOperation", New Object() {EventNotificationStatusRequest}, Me.EventNotificationStatusOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps completion in EventNotificationStatusOperationCompletedEventArgs for subscribers
        ''' of the matching event.
        ''' </summary>
        Private Sub OnEventNotificationStatusOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EventNotificationStatusOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EventNotificationStatusOperationCompleted(Me, New EventNotificationStatusOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking LoginUserOperation: sends the LoginUserRequest element and returns the
        ''' LoginUserResponse element as LoginUserResponseType. Any HTTP-level credentials come from
        ''' the base class settings, not from this request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("LoginUserOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LoginUserOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal LoginUserRequest As LoginUserRequestType) As <System.Xml.Serialization.XmlElementAttribute("LoginUserResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> LoginUserResponseType
            Dim results() As Object = Me.Invoke("LoginUserOperation", New Object() {LoginUserRequest})
            Return CType(results(0),LoginUserResponseType)
        End Function
        
        Public Overloads Sub LoginUserOperationAsync(ByVal LoginUserRequest As LoginUserRequestType)
            Me.LoginUserOperationAsync(LoginUserRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts LoginUserOperation asynchronously through the lazily cached
        ''' LoginUserOperationOperationCompleted delegate.
        ''' </summary>
        Public Overloads Sub LoginUserOperationAsync(ByVal LoginUserRequest As LoginUserRequestType, ByVal userState As Object)
            If (Me.LoginUserOperationOperationCompleted Is Nothing) Then
                Me.LoginUserOperationOperationCompleted = AddressOf Me.OnLoginUserOperationOperationCompleted
            End If
            Me.InvokeAsync("LoginUserOperation", New Object() {LoginUserRequest}, Me.LoginUserOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LoginUserOperationCompleted only when handlers exist, passing results and error
        ''' unchanged.
        ''' </summary>
        Private Sub OnLoginUserOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoginUserOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoginUserOperationCompleted(Me, New LoginUserOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends LogoutUserRequest under action LogoutUserOperation and casts the single result to
        ''' LogoutUserResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("LogoutUserOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LogoutUserOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal LogoutUserRequest As LogoutUserRequestType) As <System.Xml.Serialization.XmlElementAttribute("LogoutUserResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> LogoutUserResponseType
            Dim results() As Object = Me.Invoke("LogoutUserOperation", New Object() {LogoutUserRequest})
            Return CType(results(0),LogoutUserResponseType)
        End Function
        
        Public Overloads Sub LogoutUserOperationAsync(ByVal LogoutUserRequest As LogoutUserRequestType)
            Me.LogoutUserOperationAsync(LogoutUserRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking LogoutUserOperation; its completion is reported through
        ''' LogoutUserOperationCompleted.
        ''' </summary>
        Public Overloads Sub LogoutUserOperationAsync(ByVal LogoutUserRequest As LogoutUserRequestType, ByVal userState As Object)
            If (Me.LogoutUserOperationOperationCompleted Is Nothing) Then
                Me.LogoutUserOperationOperationCompleted = AddressOf Me.OnLogoutUserOperationOperationCompleted
            End If
            Me.InvokeAsync("LogoutUserOperation", New Object() {LogoutUserRequest}, Me.LogoutUserOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the completion of LogoutUserOperation into
        ''' LogoutUserOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnLogoutUserOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.LogoutUserOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogoutUserOperationCompleted(Me, New LogoutUserOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element RomVersionRequest and reply element
        ''' RomVersionResponse, returned as RomVersionResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("RomVersionOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RomVersionOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RomVersionRequest As RomVersionRequestType) As <System.Xml.Serialization.XmlElementAttribute("RomVersionResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RomVersionResponseType
            Dim results() As Object = Me.Invoke("RomVersionOperation", New Object() {RomVersionRequest})
            Return CType(results(0),RomVersionResponseType)
        End Function
        
        Public Overloads Sub RomVersionOperationAsync(ByVal RomVersionRequest As RomVersionRequestType)
            Me.RomVersionOperationAsync(RomVersionRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async RomVersionOperation. userState is echoed back in RomVersionOperationCompleted for
        ''' matching.
        ''' </summary>
        Public Overloads Sub RomVersionOperationAsync(ByVal RomVersionRequest As RomVersionRequestType, ByVal userState As Object)
            If (Me.RomVersionOperationOperationCompleted Is Nothing) Then
                Me.RomVersionOperationOperationCompleted = AddressOf Me.OnRomVersionOperationOperationCompleted
            End If
            Me.InvokeAsync("RomVersionOperation", New Object() {RomVersionRequest}, Me.RomVersionOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of RomVersionOperation to its event when at least one handler is
        ''' attached.
        ''' </summary>
        Private Sub OnRomVersionOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RomVersionOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RomVersionOperationCompleted(Me, New RomVersionOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is named StartDownload rather than StartDownloadRequest, so with the Bare
        ''' style the request element on the wire is StartDownload. The reply element is still
        ''' StartDownloadResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartDownloadOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartDownloadOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartDownload As StartDownloadRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartDownloadResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartDownloadResponseType
            Dim results() As Object = Me.Invoke("StartDownloadOperation", New Object() {StartDownload})
            Return CType(results(0),StartDownloadResponseType)
        End Function
        
        Public Overloads Sub StartDownloadOperationAsync(ByVal StartDownload As StartDownloadRequestType)
            Me.StartDownloadOperationAsync(StartDownload, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async StartDownloadOperation. It sends the same StartDownload element as the blocking
        ''' form and reports through StartDownloadOperationCompleted.
        ''' </summary>
        Public Overloads Sub StartDownloadOperationAsync(ByVal StartDownload As StartDownloadRequestType, ByVal userState As Object)
            If (Me.StartDownloadOperationOperationCompleted Is Nothing) Then
                Me.StartDownloadOperationOperationCompleted = AddressOf Me.OnStartDownloadOperationOperationCompleted
            End If
            Me.InvokeAsync("StartDownloadOperation", New Object() {StartDownload}, Me.StartDownloadOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises StartDownloadOperationCompleted with StartDownloadOperationCompletedEventArgs
        ''' built from the invoke arguments.
        ''' </summary>
        Private Sub OnStartDownloadOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartDownloadOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartDownloadOperationCompleted(Me, New StartDownloadOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with StartDownload, the parameter name StartLogread becomes the request element name,
        ''' while the reply element is StartLogreadResponse cast to StartLogreadResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartLogreadOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartLogreadOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartLogread As StartLogreadRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartLogreadResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartLogreadResponseType
            Dim results() As Object = Me.Invoke("StartLogreadOperation", New Object() {StartLogread})
            Return CType(results(0),StartLogreadResponseType)
        End Function
        
        Public Overloads Sub StartLogreadOperationAsync(ByVal StartLogread As StartLogreadRequestType)
            Me.StartLogreadOperationAsync(StartLogread, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking StartLogreadOperation, completed through the cached
        ''' OnStartLogreadOperationOperationCompleted delegate.
        ''' </summary>
        Public Overloads Sub StartLogreadOperationAsync(ByVal StartLogread As StartLogreadRequestType, ByVal userState As Object)
            If (Me.StartLogreadOperationOperationCompleted Is Nothing) Then
                Me.StartLogreadOperationOperationCompleted = AddressOf Me.OnStartLogreadOperationOperationCompleted
            End If
            Me.InvokeAsync("StartLogreadOperation", New Object() {StartLogread}, Me.StartLogreadOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of StartLogreadOperation to subscribers, or discards it when there are
        ''' none.
        ''' </summary>
        Private Sub OnStartLogreadOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartLogreadOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartLogreadOperationCompleted(Me, New StartLogreadOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends UpdateManualDepositTotalRequest under action UpdateManualDepositTotalOperation and
        ''' returns the reply as UpdateManualDepositTotalResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UpdateManualDepositTotalOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateManualDepositTotalOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType) As <System.Xml.Serialization.XmlElementAttribute("UpdateManualDepositTotalResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UpdateManualDepositTotalResponseType
            Dim results() As Object = Me.Invoke("UpdateManualDepositTotalOperation", New Object() {UpdateManualDepositTotalRequest})
            Return CType(results(0),UpdateManualDepositTotalResponseType)
        End Function
        
        Public Overloads Sub UpdateManualDepositTotalOperationAsync(ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType)
            Me.UpdateManualDepositTotalOperationAsync(UpdateManualDepositTotalRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async UpdateManualDepositTotalOperation. The outcome arrives in
        ''' UpdateManualDepositTotalOperationCompleted.
        ''' </summary>
        Public Overloads Sub UpdateManualDepositTotalOperationAsync(ByVal UpdateManualDepositTotalRequest As UpdateManualDepositTotalRequestType, ByVal userState As Object)
            If (Me.UpdateManualDepositTotalOperationOperationCompleted Is Nothing) Then
                Me.UpdateManualDepositTotalOperationOperationCompleted = AddressOf Me.OnUpdateManualDepositTotalOperationOperationCompleted
            End If
            Me.InvokeAsync("UpdateManualDepositTotalOperation", New Object() {UpdateManualDepositTotalRequest}, Me.UpdateManualDepositTotalOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion values in UpdateManualDepositTotalOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnUpdateManualDepositTotalOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateManualDepositTotalOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateManualDepositTotalOperationCompleted(Me, New UpdateManualDepositTotalOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking RefreshSalesTotalOperation: the RefreshSalesTotalRequest element goes out and
        ''' the RefreshSalesTotalResponse element returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("RefreshSalesTotalOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RefreshSalesTotalOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RefreshSalesTotalRequest As RefreshSalesTotalRequestType) As <System.Xml.Serialization.XmlElementAttribute("RefreshSalesTotalResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RefreshSalesTotalResponseType
            Dim results() As Object = Me.Invoke("RefreshSalesTotalOperation", New Object() {RefreshSalesTotalRequest})
            Return CType(results(0),RefreshSalesTotalResponseType)
        End Function
        
        Public Overloads Sub RefreshSalesTotalOperationAsync(ByVal RefreshSalesTotalRequest As RefreshSalesTotalRequestType)
            Me.RefreshSalesTotalOperationAsync(RefreshSalesTotalRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts RefreshSalesTotalOperation without blocking, using the delegate cached on first
        ''' use.
        ''' </summary>
        Public Overloads Sub RefreshSalesTotalOperationAsync(ByVal RefreshSalesTotalRequest As RefreshSalesTotalRequestType, ByVal userState As Object)
            If (Me.RefreshSalesTotalOperationOperationCompleted Is Nothing) Then
                Me.RefreshSalesTotalOperationOperationCompleted = AddressOf Me.OnRefreshSalesTotalOperationOperationCompleted
            End If
            Me.InvokeAsync("RefreshSalesTotalOperation", New Object() {RefreshSalesTotalRequest}, Me.RefreshSalesTotalOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises RefreshSalesTotalOperationCompleted with results, error, cancelled flag and
        ''' userState.
        ''' </summary>
        Private Sub OnRefreshSalesTotalOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RefreshSalesTotalOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RefreshSalesTotalOperationCompleted(Me, New RefreshSalesTotalOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ReturnCashRequest under action ReturnCashOperation and casts the single result to
        ''' ReturnCashResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ReturnCashOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReturnCashOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ReturnCashRequest As ReturnCashRequestType) As <System.Xml.Serialization.XmlElementAttribute("ReturnCashResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ReturnCashResponseType
            Dim results() As Object = Me.Invoke("ReturnCashOperation", New Object() {ReturnCashRequest})
            Return CType(results(0),ReturnCashResponseType)
        End Function
        
        Public Overloads Sub ReturnCashOperationAsync(ByVal ReturnCashRequest As ReturnCashRequestType)
            Me.ReturnCashOperationAsync(ReturnCashRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async ReturnCashOperation; exceptions from the call are reported in
        ''' ReturnCashOperationCompleted rather than thrown.
        ''' </summary>
        Public Overloads Sub ReturnCashOperationAsync(ByVal ReturnCashRequest As ReturnCashRequestType, ByVal userState As Object)
            If (Me.ReturnCashOperationOperationCompleted Is Nothing) Then
                Me.ReturnCashOperationOperationCompleted = AddressOf Me.OnReturnCashOperationOperationCompleted
            End If
            Me.InvokeAsync("ReturnCashOperation", New Object() {ReturnCashRequest}, Me.ReturnCashOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of ReturnCashOperation only when a handler is attached.
        ''' </summary>
        Private Sub OnReturnCashOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnCashOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnCashOperationCompleted(Me, New ReturnCashOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element EnableDenomRequest, returning the EnableDenomResponse
        ''' element as EnableDenomResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EnableDenomOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EnableDenomOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EnableDenomRequest As EnableDenomRequestType) As <System.Xml.Serialization.XmlElementAttribute("EnableDenomResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EnableDenomResponseType
            Dim results() As Object = Me.Invoke("EnableDenomOperation", New Object() {EnableDenomRequest})
            Return CType(results(0),EnableDenomResponseType)
        End Function
        
        Public Overloads Sub EnableDenomOperationAsync(ByVal EnableDenomRequest As EnableDenomRequestType)
            Me.EnableDenomOperationAsync(EnableDenomRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking EnableDenomOperation, completed via
        ''' OnEnableDenomOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub EnableDenomOperationAsync(ByVal EnableDenomRequest As EnableDenomRequestType, ByVal userState As Object)
            If (Me.EnableDenomOperationOperationCompleted Is Nothing) Then
                Me.EnableDenomOperationOperationCompleted = AddressOf Me.OnEnableDenomOperationOperationCompleted
            End If
            Me.InvokeAsync("EnableDenomOperation", New Object() {EnableDenomRequest}, Me.EnableDenomOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds EnableDenomOperationCompletedEventArgs and raises EnableDenomOperationCompleted.
        ''' </summary>
        Private Sub OnEnableDenomOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnableDenomOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnableDenomOperationCompleted(Me, New EnableDenomOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends DisableDenomRequest under action DisableDenomOperation and returns the
        ''' DisableDenomResponse element as DisableDenomResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("DisableDenomOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DisableDenomOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal DisableDenomRequest As DisableDenomRequestType) As <System.Xml.Serialization.XmlElementAttribute("DisableDenomResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> DisableDenomResponseType
            Dim results() As Object = Me.Invoke("DisableDenomOperation", New Object() {DisableDenomRequest})
            Return CType(results(0),DisableDenomResponseType)
        End Function
        
        Public Overloads Sub DisableDenomOperationAsync(ByVal DisableDenomRequest As DisableDenomRequestType)
            Me.DisableDenomOperationAsync(DisableDenomRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async DisableDenomOperation, reporting through DisableDenomOperationCompleted with the
        ''' caller's userState.
        ''' </summary>
        Public Overloads Sub DisableDenomOperationAsync(ByVal DisableDenomRequest As DisableDenomRequestType, ByVal userState As Object)
            If (Me.DisableDenomOperationOperationCompleted Is Nothing) Then
                Me.DisableDenomOperationOperationCompleted = AddressOf Me.OnDisableDenomOperationOperationCompleted
            End If
            Me.InvokeAsync("DisableDenomOperation", New Object() {DisableDenomRequest}, Me.DisableDenomOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of DisableDenomOperation to its subscribers.
        ''' </summary>
        Private Sub OnDisableDenomOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.DisableDenomOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DisableDenomOperationCompleted(Me, New DisableDenomOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking PowerControlOperation: sends PowerControlRequest and casts the reply to
        ''' PowerControlResponseType. A broken connection during the call surfaces as a
        ''' WebException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("PowerControlOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function PowerControlOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal PowerControlRequest As PowerControlRequestType) As <System.Xml.Serialization.XmlElementAttribute("PowerControlResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> PowerControlResponseType
            Dim results() As Object = Me.Invoke("PowerControlOperation", New Object() {PowerControlRequest})
            Return CType(results(0),PowerControlResponseType)
        End Function
        
        Public Overloads Sub PowerControlOperationAsync(ByVal PowerControlRequest As PowerControlRequestType)
            Me.PowerControlOperationAsync(PowerControlRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts PowerControlOperation asynchronously. The first call creates and caches its
        ''' completion delegate.
        ''' </summary>
        Public Overloads Sub PowerControlOperationAsync(ByVal PowerControlRequest As PowerControlRequestType, ByVal userState As Object)
            If (Me.PowerControlOperationOperationCompleted Is Nothing) Then
                Me.PowerControlOperationOperationCompleted = AddressOf Me.OnPowerControlOperationOperationCompleted
            End If
            Me.InvokeAsync("PowerControlOperation", New Object() {PowerControlRequest}, Me.PowerControlOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises PowerControlOperationCompleted with the completion values, skipping the work when
        ''' there are no handlers.
        ''' </summary>
        Private Sub OnPowerControlOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.PowerControlOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PowerControlOperationCompleted(Me, New PowerControlOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends AdjustTimeRequest under action AdjustTimeOperation and returns the
        ''' AdjustTimeResponse element as AdjustTimeResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("AdjustTimeOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AdjustTimeOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal AdjustTimeRequest As AdjustTimeRequestType) As <System.Xml.Serialization.XmlElementAttribute("AdjustTimeResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> AdjustTimeResponseType
            Dim results() As Object = Me.Invoke("AdjustTimeOperation", New Object() {AdjustTimeRequest})
            Return CType(results(0),AdjustTimeResponseType)
        End Function
        
        Public Overloads Sub AdjustTimeOperationAsync(ByVal AdjustTimeRequest As AdjustTimeRequestType)
            Me.AdjustTimeOperationAsync(AdjustTimeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AdjustTimeOperation, whose result arrives through
        ''' AdjustTimeOperationCompleted.
        ''' </summary>
        Public Overloads Sub AdjustTimeOperationAsync(ByVal AdjustTimeRequest As AdjustTimeRequestType, ByVal userState As Object)
            If (Me.AdjustTimeOperationOperationCompleted Is Nothing) Then
                Me.AdjustTimeOperationOperationCompleted = AddressOf Me.OnAdjustTimeOperationOperationCompleted
            End If
            Me.InvokeAsync("AdjustTimeOperation", New Object() {AdjustTimeRequest}, Me.AdjustTimeOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps completion of AdjustTimeOperation in AdjustTimeOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnAdjustTimeOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.AdjustTimeOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AdjustTimeOperationCompleted(Me, New AdjustTimeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends StartReplenishmentFromEntranceRequest and returns the
        ''' StartReplenishmentFromEntranceResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartReplenishmentFromEntranceOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartReplenishmentFromEntranceRequest As StartReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartReplenishmentFromEntranceResponseType
            Dim results() As Object = Me.Invoke("StartReplenishmentFromEntranceOperation", New Object() {StartReplenishmentFromEntranceRequest})
            Return CType(results(0),StartReplenishmentFromEntranceResponseType)
        End Function
        
        Public Overloads Sub StartReplenishmentFromEntranceOperationAsync(ByVal StartReplenishmentFromEntranceRequest As StartReplenishmentFromEntranceRequestType)
            Me.StartReplenishmentFromEntranceOperationAsync(StartReplenishmentFromEntranceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async StartReplenishmentFromEntranceOperation, completed through its own cached delegate
        ''' field.
        ''' </summary>
        Public Overloads Sub StartReplenishmentFromEntranceOperationAsync(ByVal StartReplenishmentFromEntranceRequest As StartReplenishmentFromEntranceRequestType, ByVal userState As Object)
            If (Me.StartReplenishmentFromEntranceOperationOperationCompleted Is Nothing) Then
                Me.StartReplenishmentFromEntranceOperationOperationCompleted = AddressOf Me.OnStartReplenishmentFromEntranceOperationOperationCompleted
            End If
            Me.InvokeAsync("StartReplenishmentFromEntranceOperation", New Object() {StartReplenishmentFromEntranceRequest}, Me.StartReplenishmentFromEntranceOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion to StartReplenishmentFromEntranceOperationCompleted when subscribed.
        ''' </summary>
        Private Sub OnStartReplenishmentFromEntranceOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartReplenishmentFromEntranceOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartReplenishmentFromEntranceOperationCompleted(Me, New StartReplenishmentFromEntranceOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends EndReplenishmentFromEntranceRequest under the matching action and casts the reply
        ''' to EndReplenishmentFromEntranceResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EndReplenishmentFromEntranceOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndReplenishmentFromEntranceOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndReplenishmentFromEntranceRequest As EndReplenishmentFromEntranceRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromEntranceResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndReplenishmentFromEntranceResponseType
            Dim results() As Object = Me.Invoke("EndReplenishmentFromEntranceOperation", New Object() {EndReplenishmentFromEntranceRequest})
            Return CType(results(0),EndReplenishmentFromEntranceResponseType)
        End Function
        
        Public Overloads Sub EndReplenishmentFromEntranceOperationAsync(ByVal EndReplenishmentFromEntranceRequest As EndReplenishmentFromEntranceRequestType)
            Me.EndReplenishmentFromEntranceOperationAsync(EndReplenishmentFromEntranceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking EndReplenishmentFromEntranceOperation; errors and cancellation come back
        ''' through its completed event.
        ''' </summary>
        Public Overloads Sub EndReplenishmentFromEntranceOperationAsync(ByVal EndReplenishmentFromEntranceRequest As EndReplenishmentFromEntranceRequestType, ByVal userState As Object)
            If (Me.EndReplenishmentFromEntranceOperationOperationCompleted Is Nothing) Then
                Me.EndReplenishmentFromEntranceOperationOperationCompleted = AddressOf Me.OnEndReplenishmentFromEntranceOperationOperationCompleted
            End If
            Me.InvokeAsync("EndReplenishmentFromEntranceOperation", New Object() {EndReplenishmentFromEntranceRequest}, Me.EndReplenishmentFromEntranceOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EndReplenishmentFromEntranceOperationCompleted with the results, error, cancelled
        ''' flag and userState.
        ''' </summary>
        Private Sub OnEndReplenishmentFromEntranceOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EndReplenishmentFromEntranceOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EndReplenishmentFromEntranceOperationCompleted(Me, New EndReplenishmentFromEntranceOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking ReplenishmentFromEntranceCancelOperation: the
        ''' ReplenishmentFromEntranceCancelRequest element goes out and the matching response
        ''' element returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ReplenishmentFromEntranceCancelOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReplenishmentFromEntranceCancelOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal ReplenishmentFromEntranceCancelRequest As ReplenishmentFromEntranceCancelRequestType) As <System.Xml.Serialization.XmlElementAttribute("ReplenishmentFromEntranceCancelResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ReplenishmentFromEntranceCancelResponseType
            Dim results() As Object = Me.Invoke("ReplenishmentFromEntranceCancelOperation", New Object() {ReplenishmentFromEntranceCancelRequest})
            Return CType(results(0),ReplenishmentFromEntranceCancelResponseType)
        End Function
        
        Public Overloads Sub ReplenishmentFromEntranceCancelOperationAsync(ByVal ReplenishmentFromEntranceCancelRequest As ReplenishmentFromEntranceCancelRequestType)
            Me.ReplenishmentFromEntranceCancelOperationAsync(ReplenishmentFromEntranceCancelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts ReplenishmentFromEntranceCancelOperation asynchronously. This is a service
        ''' request, unrelated to the local CancelAsync.
        ''' </summary>
        Public Overloads Sub ReplenishmentFromEntranceCancelOperationAsync(ByVal ReplenishmentFromEntranceCancelRequest As ReplenishmentFromEntranceCancelRequestType, ByVal userState As Object)
            If (Me.ReplenishmentFromEntranceCancelOperationOperationCompleted Is Nothing) Then
                Me.ReplenishmentFromEntranceCancelOperationOperationCompleted = AddressOf Me.OnReplenishmentFromEntranceCancelOperationOperationCompleted
            End If
            Me.InvokeAsync("ReplenishmentFromEntranceCancelOperation", New Object() {ReplenishmentFromEntranceCancelRequest}, Me.ReplenishmentFromEntranceCancelOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of ReplenishmentFromEntranceCancelOperation to its event subscribers.
        ''' </summary>
        Private Sub OnReplenishmentFromEntranceCancelOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReplenishmentFromEntranceCancelOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReplenishmentFromEntranceCancelOperationCompleted(Me, New ReplenishmentFromEntranceCancelOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends StartReplenishmentFromCassetteRequest and returns the
        ''' StartReplenishmentFromCassetteResponse element as its response type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartReplenishmentFromCassetteOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartReplenishmentFromCassetteRequest As StartReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartReplenishmentFromCassetteResponseType
            Dim results() As Object = Me.Invoke("StartReplenishmentFromCassetteOperation", New Object() {StartReplenishmentFromCassetteRequest})
            Return CType(results(0),StartReplenishmentFromCassetteResponseType)
        End Function
        
        Public Overloads Sub StartReplenishmentFromCassetteOperationAsync(ByVal StartReplenishmentFromCassetteRequest As StartReplenishmentFromCassetteRequestType)
            Me.StartReplenishmentFromCassetteOperationAsync(StartReplenishmentFromCassetteRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async StartReplenishmentFromCassetteOperation. The delegate is cached on first use and
        ''' the reply is raised as an event.
        ''' </summary>
        Public Overloads Sub StartReplenishmentFromCassetteOperationAsync(ByVal StartReplenishmentFromCassetteRequest As StartReplenishmentFromCassetteRequestType, ByVal userState As Object)
            If (Me.StartReplenishmentFromCassetteOperationOperationCompleted Is Nothing) Then
                Me.StartReplenishmentFromCassetteOperationOperationCompleted = AddressOf Me.OnStartReplenishmentFromCassetteOperationOperationCompleted
            End If
            Me.InvokeAsync("StartReplenishmentFromCassetteOperation", New Object() {StartReplenishmentFromCassetteRequest}, Me.StartReplenishmentFromCassetteOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps completion in StartReplenishmentFromCassetteOperationCompletedEventArgs for
        ''' subscribers.
        ''' </summary>
        Private Sub OnStartReplenishmentFromCassetteOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartReplenishmentFromCassetteOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartReplenishmentFromCassetteOperationCompleted(Me, New StartReplenishmentFromCassetteOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element EndReplenishmentFromCassetteRequest, returning
        ''' EndReplenishmentFromCassetteResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EndReplenishmentFromCassetteOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EndReplenishmentFromCassetteOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EndReplenishmentFromCassetteRequest As EndReplenishmentFromCassetteRequestType) As <System.Xml.Serialization.XmlElementAttribute("EndReplenishmentFromCassetteResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EndReplenishmentFromCassetteResponseType
            Dim results() As Object = Me.Invoke("EndReplenishmentFromCassetteOperation", New Object() {EndReplenishmentFromCassetteRequest})
            Return CType(results(0),EndReplenishmentFromCassetteResponseType)
        End Function
        
        Public Overloads Sub EndReplenishmentFromCassetteOperationAsync(ByVal EndReplenishmentFromCassetteRequest As EndReplenishmentFromCassetteRequestType)
            Me.EndReplenishmentFromCassetteOperationAsync(EndReplenishmentFromCassetteRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking EndReplenishmentFromCassetteOperation, reporting through
        ''' EndReplenishmentFromCassetteOperationCompleted.
        ''' </summary>
        Public Overloads Sub EndReplenishmentFromCassetteOperationAsync(ByVal EndReplenishmentFromCassetteRequest As EndReplenishmentFromCassetteRequestType, ByVal userState As Object)
            If (Me.EndReplenishmentFromCassetteOperationOperationCompleted Is Nothing) Then
                Me.EndReplenishmentFromCassetteOperationOperationCompleted = AddressOf Me.OnEndReplenishmentFromCassetteOperationOperationCompleted
            End If
            Me.InvokeAsync("EndReplenishmentFromCassetteOperation", New Object() {EndReplenishmentFromCassetteRequest}, Me.EndReplenishmentFromCassetteOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completed event for EndReplenishmentFromCassetteOperation only when a handler
        ''' exists.
        ''' </summary>
        Private Sub OnEndReplenishmentFromCassetteOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EndReplenishmentFromCassetteOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EndReplenishmentFromCassetteOperationCompleted(Me, New EndReplenishmentFromCassetteOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends LockUnitRequest under action LockUnitOperation and casts the single result to
        ''' LockUnitResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("LockUnitOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LockUnitOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal LockUnitRequest As LockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("LockUnitResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> LockUnitResponseType
            Dim results() As Object = Me.Invoke("LockUnitOperation", New Object() {LockUnitRequest})
            Return CType(results(0),LockUnitResponseType)
        End Function
        
        Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType)
            Me.LockUnitOperationAsync(LockUnitRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async LockUnitOperation, completed through OnLockUnitOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub LockUnitOperationAsync(ByVal LockUnitRequest As LockUnitRequestType, ByVal userState As Object)
            If (Me.LockUnitOperationOperationCompleted Is Nothing) Then
                Me.LockUnitOperationOperationCompleted = AddressOf Me.OnLockUnitOperationOperationCompleted
            End If
            Me.InvokeAsync("LockUnitOperation", New Object() {LockUnitRequest}, Me.LockUnitOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of LockUnitOperation as LockUnitOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnLockUnitOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.LockUnitOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LockUnitOperationCompleted(Me, New LockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking UnLockUnitOperation: sends the UnLockUnitRequest element and returns the
        ''' UnLockUnitResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UnLockUnitOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnLockUnitOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UnLockUnitRequest As UnLockUnitRequestType) As <System.Xml.Serialization.XmlElementAttribute("UnLockUnitResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UnLockUnitResponseType
            Dim results() As Object = Me.Invoke("UnLockUnitOperation", New Object() {UnLockUnitRequest})
            Return CType(results(0),UnLockUnitResponseType)
        End Function
        
        Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType)
            Me.UnLockUnitOperationAsync(UnLockUnitRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking UnLockUnitOperation. Its outcome arrives in UnLockUnitOperationCompleted on
        ''' the captured context.
        ''' </summary>
        Public Overloads Sub UnLockUnitOperationAsync(ByVal UnLockUnitRequest As UnLockUnitRequestType, ByVal userState As Object)
            If (Me.UnLockUnitOperationOperationCompleted Is Nothing) Then
                Me.UnLockUnitOperationOperationCompleted = AddressOf Me.OnUnLockUnitOperationOperationCompleted
            End If
            Me.InvokeAsync("UnLockUnitOperation", New Object() {UnLockUnitRequest}, Me.UnLockUnitOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises UnLockUnitOperationCompleted with the four completion values.
        ''' </summary>
        Private Sub OnUnLockUnitOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnLockUnitOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnLockUnitOperationCompleted(Me, New UnLockUnitOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends OpenExitCoverRequest and returns the OpenExitCoverResponse element as
        ''' OpenExitCoverResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("OpenExitCoverOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function OpenExitCoverOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal OpenExitCoverRequest As OpenExitCoverRequestType) As <System.Xml.Serialization.XmlElementAttribute("OpenExitCoverResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> OpenExitCoverResponseType
            Dim results() As Object = Me.Invoke("OpenExitCoverOperation", New Object() {OpenExitCoverRequest})
            Return CType(results(0),OpenExitCoverResponseType)
        End Function
        
        Public Overloads Sub OpenExitCoverOperationAsync(ByVal OpenExitCoverRequest As OpenExitCoverRequestType)
            Me.OpenExitCoverOperationAsync(OpenExitCoverRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async OpenExitCoverOperation, using the delegate cached in
        ''' OpenExitCoverOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub OpenExitCoverOperationAsync(ByVal OpenExitCoverRequest As OpenExitCoverRequestType, ByVal userState As Object)
            If (Me.OpenExitCoverOperationOperationCompleted Is Nothing) Then
                Me.OpenExitCoverOperationOperationCompleted = AddressOf Me.OnOpenExitCoverOperationOperationCompleted
            End If
            Me.InvokeAsync("OpenExitCoverOperation", New Object() {OpenExitCoverRequest}, Me.OpenExitCoverOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of OpenExitCoverOperation, or drops it when unsubscribed.
        ''' </summary>
        Private Sub OnOpenExitCoverOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.OpenExitCoverOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OpenExitCoverOperationCompleted(Me, New OpenExitCoverOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element CloseExitCoverRequest and reply cast to
        ''' CloseExitCoverResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("CloseExitCoverOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CloseExitCoverOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal CloseExitCoverRequest As CloseExitCoverRequestType) As <System.Xml.Serialization.XmlElementAttribute("CloseExitCoverResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> CloseExitCoverResponseType
            Dim results() As Object = Me.Invoke("CloseExitCoverOperation", New Object() {CloseExitCoverRequest})
            Return CType(results(0),CloseExitCoverResponseType)
        End Function
        
        Public Overloads Sub CloseExitCoverOperationAsync(ByVal CloseExitCoverRequest As CloseExitCoverRequestType)
            Me.CloseExitCoverOperationAsync(CloseExitCoverRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CloseExitCoverOperation without blocking; it completes through
        ''' CloseExitCoverOperationCompleted.
        ''' </summary>
        Public Overloads Sub CloseExitCoverOperationAsync(ByVal CloseExitCoverRequest As CloseExitCoverRequestType, ByVal userState As Object)
            If (Me.CloseExitCoverOperationOperationCompleted Is Nothing) Then
                Me.CloseExitCoverOperationOperationCompleted = AddressOf Me.OnCloseExitCoverOperationOperationCompleted
            End If
            Me.InvokeAsync("CloseExitCoverOperation", New Object() {CloseExitCoverRequest}, Me.CloseExitCoverOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds CloseExitCoverOperationCompletedEventArgs from the invoke arguments.
        ''' </summary>
        Private Sub OnCloseExitCoverOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CloseExitCoverOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CloseExitCoverOperationCompleted(Me, New CloseExitCoverOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends EventOfflineRecoveryRequest under action EventOfflineRecoveryOperation and returns
        ''' the EventOfflineRecoveryResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("EventOfflineRecoveryOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function EventOfflineRecoveryOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal EventOfflineRecoveryRequest As EventOfflineRecoveryRequestType) As <System.Xml.Serialization.XmlElementAttribute("EventOfflineRecoveryResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> EventOfflineRecoveryResponseType
            Dim results() As Object = Me.Invoke("EventOfflineRecoveryOperation", New Object() {EventOfflineRecoveryRequest})
            Return CType(results(0),EventOfflineRecoveryResponseType)
        End Function
        
        Public Overloads Sub EventOfflineRecoveryOperationAsync(ByVal EventOfflineRecoveryRequest As EventOfflineRecoveryRequestType)
            Me.EventOfflineRecoveryOperationAsync(EventOfflineRecoveryRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async EventOfflineRecoveryOperation. userState is returned untouched in the completed
        ''' event.
        ''' </summary>
        Public Overloads Sub EventOfflineRecoveryOperationAsync(ByVal EventOfflineRecoveryRequest As EventOfflineRecoveryRequestType, ByVal userState As Object)
            If (Me.EventOfflineRecoveryOperationOperationCompleted Is Nothing) Then
                Me.EventOfflineRecoveryOperationOperationCompleted = AddressOf Me.OnEventOfflineRecoveryOperationOperationCompleted
            End If
            Me.InvokeAsync("EventOfflineRecoveryOperation", New Object() {EventOfflineRecoveryRequest}, Me.EventOfflineRecoveryOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EventOfflineRecoveryOperationCompleted when handlers are attached.
        ''' </summary>
        Private Sub OnEventOfflineRecoveryOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.EventOfflineRecoveryOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EventOfflineRecoveryOperationCompleted(Me, New EventOfflineRecoveryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking SetExchangeRateOperation: sends the SetExchangeRateRequest element and casts
        ''' the reply to SetExchangeRateResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SetExchangeRateOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SetExchangeRateOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal SetExchangeRateRequest As SetExchangeRateRequestType) As <System.Xml.Serialization.XmlElementAttribute("SetExchangeRateResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> SetExchangeRateResponseType
            Dim results() As Object = Me.Invoke("SetExchangeRateOperation", New Object() {SetExchangeRateRequest})
            Return CType(results(0),SetExchangeRateResponseType)
        End Function
        
        Public Overloads Sub SetExchangeRateOperationAsync(ByVal SetExchangeRateRequest As SetExchangeRateRequestType)
            Me.SetExchangeRateOperationAsync(SetExchangeRateRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking SetExchangeRateOperation, completed through its cached delegate.
        ''' </summary>
        Public Overloads Sub SetExchangeRateOperationAsync(ByVal SetExchangeRateRequest As SetExchangeRateRequestType, ByVal userState As Object)
            If (Me.SetExchangeRateOperationOperationCompleted Is Nothing) Then
                Me.SetExchangeRateOperationOperationCompleted = AddressOf Me.OnSetExchangeRateOperationOperationCompleted
            End If
            Me.InvokeAsync("SetExchangeRateOperation", New Object() {SetExchangeRateRequest}, Me.SetExchangeRateOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of SetExchangeRateOperation to subscribers.
        ''' </summary>
        Private Sub OnSetExchangeRateOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetExchangeRateOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetExchangeRateOperationCompleted(Me, New SetExchangeRateOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends RollbackRequest under action RollbackOperation and returns the RollbackResponse
        ''' element as RollbackResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("RollbackOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RollbackOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RollbackRequest As RollbackRequestType) As <System.Xml.Serialization.XmlElementAttribute("RollbackResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RollbackResponseType
            Dim results() As Object = Me.Invoke("RollbackOperation", New Object() {RollbackRequest})
            Return CType(results(0),RollbackResponseType)
        End Function
        
        Public Overloads Sub RollbackOperationAsync(ByVal RollbackRequest As RollbackRequestType)
            Me.RollbackOperationAsync(RollbackRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async RollbackOperation; faults are reported in RollbackOperationCompleted's Error
        ''' property.
        ''' </summary>
        Public Overloads Sub RollbackOperationAsync(ByVal RollbackRequest As RollbackRequestType, ByVal userState As Object)
            If (Me.RollbackOperationOperationCompleted Is Nothing) Then
                Me.RollbackOperationOperationCompleted = AddressOf Me.OnRollbackOperationOperationCompleted
            End If
            Me.InvokeAsync("RollbackOperation", New Object() {RollbackRequest}, Me.RollbackOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps completion of RollbackOperation in RollbackOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnRollbackOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RollbackOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RollbackOperationCompleted(Me, New RollbackOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends UpdateSettingFileRequest and returns the
        ''' UpdateSettingFileResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UpdateSettingFileOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateSettingFileOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UpdateSettingFileRequest As UpdateSettingFileRequestType) As <System.Xml.Serialization.XmlElementAttribute("UpdateSettingFileResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UpdateSettingFileResponseType
            Dim results() As Object = Me.Invoke("UpdateSettingFileOperation", New Object() {UpdateSettingFileRequest})
            Return CType(results(0),UpdateSettingFileResponseType)
        End Function
        
        Public Overloads Sub UpdateSettingFileOperationAsync(ByVal UpdateSettingFileRequest As UpdateSettingFileRequestType)
            Me.UpdateSettingFileOperationAsync(UpdateSettingFileRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts UpdateSettingFileOperation asynchronously through its lazily created callback.
        ''' </summary>
        Public Overloads Sub UpdateSettingFileOperationAsync(ByVal UpdateSettingFileRequest As UpdateSettingFileRequestType, ByVal userState As Object)
            If (Me.UpdateSettingFileOperationOperationCompleted Is Nothing) Then
                Me.UpdateSettingFileOperationOperationCompleted = AddressOf Me.OnUpdateSettingFileOperationOperationCompleted
            End If
            Me.InvokeAsync("UpdateSettingFileOperation", New Object() {UpdateSettingFileRequest}, Me.UpdateSettingFileOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises UpdateSettingFileOperationCompleted with the results, error, cancelled flag and
        ''' userState.
        ''' </summary>
        Private Sub OnUpdateSettingFileOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSettingFileOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateSettingFileOperationCompleted(Me, New UpdateSettingFileOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends SetRestrictionRequest under action SetRestrictionOperation and casts the result to
        ''' SetRestrictionResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("SetRestrictionOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SetRestrictionOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal SetRestrictionRequest As SetRestrictionRequestType) As <System.Xml.Serialization.XmlElementAttribute("SetRestrictionResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> SetRestrictionResponseType
            Dim results() As Object = Me.Invoke("SetRestrictionOperation", New Object() {SetRestrictionRequest})
            Return CType(results(0),SetRestrictionResponseType)
        End Function
        
        Public Overloads Sub SetRestrictionOperationAsync(ByVal SetRestrictionRequest As SetRestrictionRequestType)
            Me.SetRestrictionOperationAsync(SetRestrictionRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking SetRestrictionOperation, reporting through
        ''' SetRestrictionOperationCompleted.
        ''' </summary>
        Public Overloads Sub SetRestrictionOperationAsync(ByVal SetRestrictionRequest As SetRestrictionRequestType, ByVal userState As Object)
            If (Me.SetRestrictionOperationOperationCompleted Is Nothing) Then
                Me.SetRestrictionOperationOperationCompleted = AddressOf Me.OnSetRestrictionOperationOperationCompleted
            End If
            Me.InvokeAsync("SetRestrictionOperation", New Object() {SetRestrictionRequest}, Me.SetRestrictionOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of SetRestrictionOperation when subscribed.
        ''' </summary>
        Private Sub OnSetRestrictionOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetRestrictionOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetRestrictionOperationCompleted(Me, New SetRestrictionOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply element is GetLastResponseResponse, the operation name plus "Response", even
        ''' though the operation name already ends in Response. It is cast to
        ''' GetLastResponseResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("GetLastResponseOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetLastResponseOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal GetLastResponseRequest As GetLastResponseRequestType) As <System.Xml.Serialization.XmlElementAttribute("GetLastResponseResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> GetLastResponseResponseType
            Dim results() As Object = Me.Invoke("GetLastResponseOperation", New Object() {GetLastResponseRequest})
            Return CType(results(0),GetLastResponseResponseType)
        End Function
        
        Public Overloads Sub GetLastResponseOperationAsync(ByVal GetLastResponseRequest As GetLastResponseRequestType)
            Me.GetLastResponseOperationAsync(GetLastResponseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async GetLastResponseOperation, completed through
        ''' OnGetLastResponseOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetLastResponseOperationAsync(ByVal GetLastResponseRequest As GetLastResponseRequestType, ByVal userState As Object)
            If (Me.GetLastResponseOperationOperationCompleted Is Nothing) Then
                Me.GetLastResponseOperationOperationCompleted = AddressOf Me.OnGetLastResponseOperationOperationCompleted
            End If
            Me.InvokeAsync("GetLastResponseOperation", New Object() {GetLastResponseRequest}, Me.GetLastResponseOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetLastResponseOperationCompleted with
        ''' GetLastResponseOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetLastResponseOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLastResponseOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLastResponseOperationCompleted(Me, New GetLastResponseOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element RASSpecialAPIRequest, returning the
        ''' RASSpecialAPIResponse element as RASSpecialAPIResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("RASSpecialAPIOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RASSpecialAPIOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal RASSpecialAPIRequest As RASSpecialAPIRequestType) As <System.Xml.Serialization.XmlElementAttribute("RASSpecialAPIResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> RASSpecialAPIResponseType
            Dim results() As Object = Me.Invoke("RASSpecialAPIOperation", New Object() {RASSpecialAPIRequest})
            Return CType(results(0),RASSpecialAPIResponseType)
        End Function
        
        Public Overloads Sub RASSpecialAPIOperationAsync(ByVal RASSpecialAPIRequest As RASSpecialAPIRequestType)
            Me.RASSpecialAPIOperationAsync(RASSpecialAPIRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts RASSpecialAPIOperation without blocking, through the delegate cached on first
        ''' use.
        ''' </summary>
        Public Overloads Sub RASSpecialAPIOperationAsync(ByVal RASSpecialAPIRequest As RASSpecialAPIRequestType, ByVal userState As Object)
            If (Me.RASSpecialAPIOperationOperationCompleted Is Nothing) Then
                Me.RASSpecialAPIOperationOperationCompleted = AddressOf Me.OnRASSpecialAPIOperationOperationCompleted
            End If
            Me.InvokeAsync("RASSpecialAPIOperation", New Object() {RASSpecialAPIRequest}, Me.RASSpecialAPIOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of RASSpecialAPIOperation to its event subscribers.
        ''' </summary>
        Private Sub OnRASSpecialAPIOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RASSpecialAPIOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RASSpecialAPIOperationCompleted(Me, New RASSpecialAPIOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends UpdateDeviceCassetteSettingRequest and returns the
        ''' UpdateDeviceCassetteSettingResponse element as its response type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UpdateDeviceCassetteSettingOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateDeviceCassetteSettingOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UpdateDeviceCassetteSettingRequest As UpdateDeviceCassetteSettingRequestType) As <System.Xml.Serialization.XmlElementAttribute("UpdateDeviceCassetteSettingResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UpdateDeviceCassetteSettingResponseType
            Dim results() As Object = Me.Invoke("UpdateDeviceCassetteSettingOperation", New Object() {UpdateDeviceCassetteSettingRequest})
            Return CType(results(0),UpdateDeviceCassetteSettingResponseType)
        End Function
        
        Public Overloads Sub UpdateDeviceCassetteSettingOperationAsync(ByVal UpdateDeviceCassetteSettingRequest As UpdateDeviceCassetteSettingRequestType)
            Me.UpdateDeviceCassetteSettingOperationAsync(UpdateDeviceCassetteSettingRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async UpdateDeviceCassetteSettingOperation, reporting through its completed event.
        ''' </summary>
        Public Overloads Sub UpdateDeviceCassetteSettingOperationAsync(ByVal UpdateDeviceCassetteSettingRequest As UpdateDeviceCassetteSettingRequestType, ByVal userState As Object)
            If (Me.UpdateDeviceCassetteSettingOperationOperationCompleted Is Nothing) Then
                Me.UpdateDeviceCassetteSettingOperationOperationCompleted = AddressOf Me.OnUpdateDeviceCassetteSettingOperationOperationCompleted
            End If
            Me.InvokeAsync("UpdateDeviceCassetteSettingOperation", New Object() {UpdateDeviceCassetteSettingRequest}, Me.UpdateDeviceCassetteSettingOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds UpdateDeviceCassetteSettingOperationCompletedEventArgs when a handler exists.
        ''' </summary>
        Private Sub OnUpdateDeviceCassetteSettingOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDeviceCassetteSettingOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateDeviceCassetteSettingOperationCompleted(Me, New UpdateDeviceCassetteSettingOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking StartSealingOperation: the StartSealingRequest element goes out and the
        ''' StartSealingResponse element returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("StartSealingOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StartSealingOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal StartSealingRequest As StartSealingRequestType) As <System.Xml.Serialization.XmlElementAttribute("StartSealingResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> StartSealingResponseType
            Dim results() As Object = Me.Invoke("StartSealingOperation", New Object() {StartSealingRequest})
            Return CType(results(0),StartSealingResponseType)
        End Function
        
        Public Overloads Sub StartSealingOperationAsync(ByVal StartSealingRequest As StartSealingRequestType)
            Me.StartSealingOperationAsync(StartSealingRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking StartSealingOperation, completed via
        ''' OnStartSealingOperationOperationCompleted.
        ''' </summary>
        Public Overloads Sub StartSealingOperationAsync(ByVal StartSealingRequest As StartSealingRequestType, ByVal userState As Object)
            If (Me.StartSealingOperationOperationCompleted Is Nothing) Then
                Me.StartSealingOperationOperationCompleted = AddressOf Me.OnStartSealingOperationOperationCompleted
            End If
            Me.InvokeAsync("StartSealingOperation", New Object() {StartSealingRequest}, Me.StartSealingOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises StartSealingOperationCompleted with the four completion values.
        ''' </summary>
        Private Sub OnStartSealingOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartSealingOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartSealingOperationCompleted(Me, New StartSealingOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends UpdateCheckRequest under action UpdateCheckOperation and casts the reply to
        ''' UpdateCheckResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UpdateCheckOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateCheckOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UpdateCheckRequest As UpdateCheckRequestType) As <System.Xml.Serialization.XmlElementAttribute("UpdateCheckResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UpdateCheckResponseType
            Dim results() As Object = Me.Invoke("UpdateCheckOperation", New Object() {UpdateCheckRequest})
            Return CType(results(0),UpdateCheckResponseType)
        End Function
        
        Public Overloads Sub UpdateCheckOperationAsync(ByVal UpdateCheckRequest As UpdateCheckRequestType)
            Me.UpdateCheckOperationAsync(UpdateCheckRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async UpdateCheckOperation; the delegate field is filled on first use.
        ''' </summary>
        Public Overloads Sub UpdateCheckOperationAsync(ByVal UpdateCheckRequest As UpdateCheckRequestType, ByVal userState As Object)
            If (Me.UpdateCheckOperationOperationCompleted Is Nothing) Then
                Me.UpdateCheckOperationOperationCompleted = AddressOf Me.OnUpdateCheckOperationOperationCompleted
            End If
            Me.InvokeAsync("UpdateCheckOperation", New Object() {UpdateCheckRequest}, Me.UpdateCheckOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion of UpdateCheckOperation, or drops it when nobody listens.
        ''' </summary>
        Private Sub OnUpdateCheckOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateCheckOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateCheckOperationCompleted(Me, New UpdateCheckOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with request element AutoRebootChangeRequest and reply cast to
        ''' AutoRebootChangeResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("AutoRebootChangeOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AutoRebootChangeOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal AutoRebootChangeRequest As AutoRebootChangeRequestType) As <System.Xml.Serialization.XmlElementAttribute("AutoRebootChangeResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> AutoRebootChangeResponseType
            Dim results() As Object = Me.Invoke("AutoRebootChangeOperation", New Object() {AutoRebootChangeRequest})
            Return CType(results(0),AutoRebootChangeResponseType)
        End Function
        
        Public Overloads Sub AutoRebootChangeOperationAsync(ByVal AutoRebootChangeRequest As AutoRebootChangeRequestType)
            Me.AutoRebootChangeOperationAsync(AutoRebootChangeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts AutoRebootChangeOperation asynchronously; the result arrives in
        ''' AutoRebootChangeOperationCompleted.
        ''' </summary>
        Public Overloads Sub AutoRebootChangeOperationAsync(ByVal AutoRebootChangeRequest As AutoRebootChangeRequestType, ByVal userState As Object)
            If (Me.AutoRebootChangeOperationOperationCompleted Is Nothing) Then
                Me.AutoRebootChangeOperationOperationCompleted = AddressOf Me.OnAutoRebootChangeOperationOperationCompleted
            End If
            Me.InvokeAsync("AutoRebootChangeOperation", New Object() {AutoRebootChangeRequest}, Me.AutoRebootChangeOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps completion in AutoRebootChangeOperationCompletedEventArgs.
        ''' </summary>
        Private Sub OnAutoRebootChangeOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutoRebootChangeOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AutoRebootChangeOperationCompleted(Me, New AutoRebootChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends LanguageChangeRequest and returns the LanguageChangeResponse element as
        ''' LanguageChangeResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("LanguageChangeOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function LanguageChangeOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal LanguageChangeRequest As LanguageChangeRequestType) As <System.Xml.Serialization.XmlElementAttribute("LanguageChangeResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> LanguageChangeResponseType
            Dim results() As Object = Me.Invoke("LanguageChangeOperation", New Object() {LanguageChangeRequest})
            Return CType(results(0),LanguageChangeResponseType)
        End Function
        
        Public Overloads Sub LanguageChangeOperationAsync(ByVal LanguageChangeRequest As LanguageChangeRequestType)
            Me.LanguageChangeOperationAsync(LanguageChangeRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking LanguageChangeOperation, completed through its cached delegate.
        ''' </summary>
        Public Overloads Sub LanguageChangeOperationAsync(ByVal LanguageChangeRequest As LanguageChangeRequestType, ByVal userState As Object)
            If (Me.LanguageChangeOperationOperationCompleted Is Nothing) Then
                Me.LanguageChangeOperationOperationCompleted = AddressOf Me.OnLanguageChangeOperationOperationCompleted
            End If
            Me.InvokeAsync("LanguageChangeOperation", New Object() {LanguageChangeRequest}, Me.LanguageChangeOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LanguageChangeOperationCompleted when handlers are attached.
        ''' </summary>
        Private Sub OnLanguageChangeOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.LanguageChangeOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LanguageChangeOperationCompleted(Me, New LanguageChangeOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetSettingFileOperation: sends the GetSettingFileRequest element and casts the
        ''' reply to GetSettingFileResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("GetSettingFileOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetSettingFileOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal GetSettingFileRequest As GetSettingFileRequestType) As <System.Xml.Serialization.XmlElementAttribute("GetSettingFileResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> GetSettingFileResponseType
            Dim results() As Object = Me.Invoke("GetSettingFileOperation", New Object() {GetSettingFileRequest})
            Return CType(results(0),GetSettingFileResponseType)
        End Function
        
        Public Overloads Sub GetSettingFileOperationAsync(ByVal GetSettingFileRequest As GetSettingFileRequestType)
            Me.GetSettingFileOperationAsync(GetSettingFileRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async GetSettingFileOperation, reporting through GetSettingFileOperationCompleted with
        ''' the caller's userState.
        ''' </summary>
        Public Overloads Sub GetSettingFileOperationAsync(ByVal GetSettingFileRequest As GetSettingFileRequestType, ByVal userState As Object)
            If (Me.GetSettingFileOperationOperationCompleted Is Nothing) Then
                Me.GetSettingFileOperationOperationCompleted = AddressOf Me.OnGetSettingFileOperationOperationCompleted
            End If
            Me.InvokeAsync("GetSettingFileOperation", New Object() {GetSettingFileRequest}, Me.GetSettingFileOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of GetSettingFileOperation to subscribers.
        ''' </summary>
        Private Sub OnGetSettingFileOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSettingFileOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSettingFileOperationCompleted(Me, New GetSettingFileOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends UserSettingRequest under action UserSettingOperation and returns the
        ''' UserSettingResponse element as UserSettingResponseType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("UserSettingOperation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UserSettingOperation(<System.Xml.Serialization.XmlElement([Namespace]:="http://www.glory.co.jp/bruebox.xsd")> ByVal UserSettingRequest As UserSettingRequestType) As <System.Xml.Serialization.XmlElementAttribute("UserSettingResponse", [Namespace]:="http://www.glory.co.jp/bruebox.xsd")> UserSettingResponseType
            Dim results() As Object = Me.Invoke("UserSettingOperation", New Object() {UserSettingRequest})
            Return CType(results(0),UserSettingResponseType)
        End Function
        
        Public Overloads Sub UserSettingOperationAsync(ByVal UserSettingRequest As UserSettingRequestType)
            Me.UserSettingOperationAsync(UserSettingRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async UserSettingOperation. Its field is the last of the per-operation callback caches.
        ''' </summary>
        Public Overloads Sub UserSettingOperationAsync(ByVal UserSettingRequest As UserSettingRequestType, ByVal userState As Object)
            If (Me.UserSettingOperationOperationCompleted Is Nothing) Then
                Me.UserSettingOperationOperationCompleted = AddressOf Me.OnUserSettingOperationOperationCompleted
            End If
            Me.InvokeAsync("UserSettingOperation", New Object() {UserSettingRequest}, Me.UserSettingOperationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises UserSettingOperationCompleted with UserSettingOperationCompletedEventArgs built
        ''' from the invoke arguments.
        ''' </summary>
        Private Sub OnUserSettingOperationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserSettingOperationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserSettingOperationCompleted(Me, New UserSettingOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Makes the base class's protected CancelAsync public. Passing the same userState object
        ''' given to an Async call aborts that pending call, and its completed event then reports
        ''' Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local. It returns True only when the host name
        ''' equals localhost, compared without case, and the port is 1024 or higher. The constructor
        ''' and the Url setter rely on it to switch default credentials on and off.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Is compares references, so this test catches Nothing and the String.Empty instance
            ' before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Needs an absolute URI. A relative or malformed string throws UriFormatException,
            ' which reaches the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
