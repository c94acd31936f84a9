' Carries the outcome of each asynchronous service operation from the completion callback to event
' subscribers. Every class pairs the base AsyncCompletedEventArgs state (error, cancelled flag,
' caller token) with the raw object array the call returned. Each class exposes the first element
' of that array, cast to its operation's response class, through Result. Reading Result first
' calls RaiseExceptionIfNecessary, so a failed or cancelled call surfaces as an exception at the
' moment of reading rather than as a wrong or missing value. The constructors are Friend, so
' instances come only from code in this assembly, typically a client's per-operation completion
' handler.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' Event data for a StartReplenishmentFromEntrance call; DebuggerStepThrough makes the debugger
    ''' step over its members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response values in the order the call returned them; only element 0 is ever read, so
        ''' any further elements are held but never exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancelled and userState go to the base class unchanged, so Error, Cancelled
        ''' and UserState report exactly what the invocation layer supplied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws instead of returning when the call failed or was cancelled: a non-Nothing Error
        ''' is rethrown wrapped in a TargetInvocationException, and Cancelled set to True gives an
        ''' InvalidOperationException.
        ''' </summary>
        Public ReadOnly Property Result() As StartReplenishmentFromEntranceResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing results array raises NullReferenceException here, a zero-length one
                ' raises IndexOutOfRangeException, and an element of another type raises
                ' InvalidCastException.
                Return CType(Me.results(0),StartReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the entrance-start arguments, but Result is typed to
    ''' EndReplenishmentFromEntranceResponseType; a handler must read the class that matches the
    ''' call it started or the cast will not apply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EndReplenishmentFromEntranceOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The array is kept as passed; an empty or Nothing array is accepted here and only fails
        ''' later, when Result indexes element 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EndReplenishmentFromEntranceResponseType
            Get
                ' Because this check runs before the cast, a failed or cancelled call throws even
                ' when results holds a usable response object.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EndReplenishmentFromEntranceResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' For the cancel operation, the inherited Cancelled flag refers to the asynchronous invocation
    ''' being cancelled, not to the cancel request itself, whose answer is carried in Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReplenishmentFromEntranceCancelOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReplenishmentFromEntranceCancelResponseType
            Get
                ' After a completed cancel-request call this returns its response; if the
                ' invocation itself was cancelled through CancelAsync, reading Result throws
                ' InvalidOperationException instead.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReplenishmentFromEntranceCancelResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for StartReplenishmentFromCassette; UserState is the token given when the call
    ''' was started, which lets a handler tell apart several calls of this operation that overlap.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend visibility keeps construction inside this assembly, so outside code receives
        ''' these objects only through completion events.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StartReplenishmentFromCassetteResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StartReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EndReplenishmentFromCassette, following the same error-first rule as the
    ''' other classes when Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EndReplenishmentFromCassetteOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EndReplenishmentFromCassetteResponseType
            Get
                ' Each read of Result repeats the error check and the cast; nothing is cached, so
                ' a handler may read it several times with the same outcome.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EndReplenishmentFromCassetteResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for LockUnit; Result yields LockUnitResponseType once the call has succeeded.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LockUnitOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A handler should check Error and Cancelled before reading this property if it wants to
        ''' avoid catching the exception that reading raises.
        ''' </summary>
        Public ReadOnly Property Result() As LockUnitResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LockUnitResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UnLockUnit, the counterpart of the LockUnit arguments, with Result typed to
    ''' UnLockUnitResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnLockUnitOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UnLockUnitResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is cast; the cast checks the runtime type, so a response of any
                ' other class stops here with InvalidCastException.
                Return CType(Me.results(0),UnLockUnitResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for OpenExitCover; Result gives OpenExitCoverResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OpenExitCoverOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once in the constructor and never reassigned, so Result always reads the array the
        ''' completion handler passed in.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OpenExitCoverResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),OpenExitCoverResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for CloseExitCover, paired with the OpenExitCover arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CloseExitCoverOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CloseExitCoverResponseType
            Get
                ' When Error is set, the TargetInvocationException thrown here holds the original
                ' failure as its InnerException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CloseExitCoverResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for EventOfflineRecovery; Result yields EventOfflineRecoveryResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EventOfflineRecoveryOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As EventOfflineRecoveryResponseType
            Get
                ' A call that both failed and was cancelled reports the error, because the base
                ' check looks at Error before Cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),EventOfflineRecoveryResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for SetExchangeRate; Result gives SetExchangeRateResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetExchangeRateOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SetExchangeRateResponseType
            Get
                ' Any exception raised here comes from the stored completion state and not from a
                ' new service request, since reading Result performs no call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SetExchangeRateResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for Rollback; Result yields RollbackResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RollbackOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The base class holds error and cancellation state; this field holds only the returned
        ''' values.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RollbackResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RollbackResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UpdateSettingFile; Result gives UpdateSettingFileResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateSettingFileOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateSettingFileResponseType
            Get
                ' A successful call with a Nothing element 0 returns Nothing, so handlers must
                ' test the returned object before using it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateSettingFileResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for SetRestriction; Result yields SetRestrictionResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetRestrictionOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' userState is passed through untouched and is not interpreted here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As SetRestrictionResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SetRestrictionResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetLastResponse; Result gives GetLastResponseResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLastResponseOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetLastResponseResponseType
            Get
                ' A failed call throws here, so a handler wanting the last response must first
                ' make sure Error is Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetLastResponseResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for RASSpecialAPI; Result yields RASSpecialAPIResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RASSpecialAPIOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RASSpecialAPIResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RASSpecialAPIResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UpdateDeviceCassetteSetting; Result gives
    ''' UpdateDeviceCassetteSettingResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateDeviceCassetteSettingOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateDeviceCassetteSettingResponseType
            Get
                ' The throw happens on the thread that reads the property, usually the one raising
                ' the completion event, not on the thread that started the call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateDeviceCassetteSettingResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for StartSealing; Result yields StartSealingResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartSealingOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StartSealingResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StartSealingResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UpdateCheck; Result gives UpdateCheckResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateCheckOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateCheckResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateCheckResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for AutoRebootChange; Result yields AutoRebootChangeResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AutoRebootChangeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AutoRebootChangeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AutoRebootChangeResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for LanguageChange; Result gives LanguageChangeResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LanguageChangeOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LanguageChangeResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LanguageChangeResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for GetSettingFile; Result yields GetSettingFileResponseType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSettingFileOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetSettingFileResponseType
            Get
                Me.RaiseExceptionIfNecessary
                ' The property stays read-only; a handler cannot replace the response or the
                ' results array through this class.
                Return CType(Me.results(0),GetSettingFileResponseType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event data for UserSetting; Result gives UserSettingResponseType, following the same rules
    ''' as every class above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserSettingOperationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UserSettingResponseType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UserSettingResponseType)
            End Get
        End Property
    End Class
    
End Namespace
