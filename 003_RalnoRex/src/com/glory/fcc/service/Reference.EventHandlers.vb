Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' These delegates fix the handler signature for each asynchronous operation: the object that
    ''' raised the event, then an argument type named for that one operation. Each delegate is its
    ''' own type, so an instance made for one operation cannot be stored in a variable or event of
    ''' another, even though the parameter lists look alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub OccupyOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OccupyOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Invoking a ReleaseOperationCompletedEventHandler calls every method combined into it, one
    ''' after another, in the order they were added.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ReleaseOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReleaseOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Through relaxed delegate conversion, a Sub with no parameters at all can be attached with
    ''' AddressOf, ignoring both the sender and the login arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub LoginUserOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LoginUserOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Sender is typed Object, so a handler must cast it back before it can use any member of the
    ''' object that raised the logout completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub LogoutUserOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LogoutUserOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The delegate is a Sub and returns nothing, so a handler must keep anything it learns about
    ''' the open in state that it owns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub OpenOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OpenOperationCompletedEventArgs)
    
    ''' <summary>
    ''' If one method in a combined list throws, the methods after it are not called, and the
    ''' exception goes to whoever invoked the close delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CloseOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CloseOperationCompletedEventArgs)
    
    ''' <summary>
    ''' GeneratedCodeAttribute marks this type as tool output, which code analysis tools commonly
    ''' use to leave it out of their warnings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetStatusCompletedEventArgs)
    
    ''' <summary>
    ''' When a lambda is assigned to this type, VB takes sender as Object and e as
    ''' GetLastResponseOperationCompletedEventArgs from the delegate, so the lambda needs no type
    ''' annotations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetLastResponseOperationCompletedEventHandler(ByVal sender As Object, ByVal e As GetLastResponseOperationCompletedEventArgs)
    
    ''' <summary>
    ''' RemoveHandler or Delegate.Remove only takes a method off the list when given a delegate
    ''' equal to the one added, meaning the same target object and method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RegisterEventOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterEventOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Delegates are immutable, so adding or removing a recovery handler builds a new instance, and
    ''' a copy taken before invocation keeps its own list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EventOfflineRecoveryOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EventOfflineRecoveryOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The type is Public at namespace level, so code in any referencing assembly can declare
    ''' variables of it, not only the class that raises the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EventNotificationStatusOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EventNotificationStatusOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A handler whose e parameter is typed Object can still be attached through relaxed
    ''' conversion, because the exchange-rate argument widens to Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub SetExchangeRateOperationCompletedEventHandler(ByVal sender As Object, ByVal e As SetExchangeRateOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A variable of this type that holds Nothing throws NullReferenceException when called
    ''' directly, whereas RaiseEvent on an event with no handlers does nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub SetRestrictionOperationCompletedEventHandler(ByVal sender As Object, ByVal e As SetRestrictionOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The same method can be added twice, and it then runs twice for one lock completion; removing
    ''' it once takes off only the last copy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub LockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LockUnitOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Handlers run on whatever thread invokes the delegate, so a handler that updates state shared
    ''' with other threads must guard it itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub AdjustTimeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As AdjustTimeOperationCompletedEventArgs)
    
    ''' <summary>
    ''' An instance can bind a Shared method, with no target object, or an instance method, where
    ''' the delegate keeps that object alive while it is referenced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RefreshSalesTotalOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RefreshSalesTotalOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Start, end and cancel of a cash-in each have a separate handler type, so a method with the
    ''' exact argument type of one cannot be attached to the other two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartCashinOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartCashinOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The end of a cash-in has its own argument type, so a handler written for it cannot read its
    ''' e as if it were the start or cancel argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EndCashinOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndCashinOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A handler for the cancel can be attached by AddressOf alone; VB builds the
    ''' CashinCancelOperationCompletedEventHandler instance from the target event's type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CashinCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CashinCancelOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A ByVal e can be reassigned inside one handler without the next handler in the list seeing a
    ''' different reference.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetSettingFileOperationCompletedEventHandler(ByVal sender As Object, ByVal e As GetSettingFileOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Enable and disable of a denomination take separate argument types, so one handler for both
    ''' must either take parameters wide enough for both argument types or be attached twice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EnableDenomOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EnableDenomOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Delegate.Combine of a DisableDenomOperationCompletedEventHandler with a delegate of another
    ''' type throws ArgumentException at run time, even when the signatures match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub DisableDenomOperationCompletedEventHandler(ByVal sender As Object, ByVal e As DisableDenomOperationCompletedEventArgs)
    
    ''' <summary>
    ''' GetInvocationList on a combined instance returns the attached methods one by one, so each
    ''' can be called inside its own Try block.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ChangeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Both parameters are passed ByVal, so no handler can replace the sender or arguments seen by
    ''' the methods after it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ChangeCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeCancelOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A lambda with the wrong number of parameters cannot be assigned here; VB accepts either
    ''' exactly two parameters or none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CashoutOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CashoutOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Method and Target on an instance give the bound method and its object, which can help when
    ''' tracing which handler ran for a collect completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CollectOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CollectOperationCompletedEventArgs)
    
    ''' <summary>
    ''' One delegate can be attached to the return-cash event from several places; each AddHandler
    ''' adds another entry to the invocation list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ReturnCashOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnCashOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Instances compare equal by target and method, so two separately created delegates for the
    ''' same Shared method match when removing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CounterClearOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CounterClearOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The sender is Object, so a handler attached to several download sources must check its type
    ''' before casting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartDownloadOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartDownloadOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The log-read argument type is fixed by the delegate, so a change to its class affects every
    ''' handler compiled against this signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartLogreadOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartLogreadOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Replenishment from the entrance and from the cassette use distinct handler types even where
    ''' the step names match, so handlers for one path cannot be attached to events of the other
    ''' without relaxed conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartReplenishmentFromEntranceOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartReplenishmentFromEntranceOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The end of an entrance replenishment keeps its own handler type apart from the start, so the
    ''' two events are wired separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EndReplenishmentFromEntranceOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndReplenishmentFromEntranceOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A cancel of an entrance replenishment is reported through this type only; a handler for the
    ''' cassette path cannot receive it without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ReplenishmentFromEntranceCancelOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ReplenishmentFromEntranceCancelOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The start of a cassette replenishment has a separate type from the entrance start, even
    ''' though both begin a replenishment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartReplenishmentFromCassetteOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartReplenishmentFromCassetteOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Of the two replenishment paths, only the entrance one declares a cancel handler type; the
    ''' cassette path ends here with its end step.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub EndReplenishmentFromCassetteOperationCompletedEventHandler(ByVal sender As Object, ByVal e As EndReplenishmentFromCassetteOperationCompletedEventArgs)
    
    ''' <summary>
    ''' An inventory handler that needs to run asynchronously must start that work itself, because
    ''' the invoker waits for each Sub to return.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub InventoryOperationCompletedEventHandler(ByVal sender As Object, ByVal e As InventoryOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Captured variables in a lambda attached here are shared with the enclosing method, so later
    ''' changes to them are seen when the handler runs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub AutoRebootChangeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As AutoRebootChangeOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Detach a rollback handler when its owner is done with it, or the event source keeps that
    ''' owner reachable through the invocation list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RollbackOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RollbackOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A method with parameters (Object, Object) can be bound here through relaxed conversion,
    ''' losing the specific argument type inside the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RomVersionOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RomVersionOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Opening and closing the exit cover have distinct handler types, so one cannot be passed
    ''' where the other is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub OpenExitCoverOperationCompletedEventHandler(ByVal sender As Object, ByVal e As OpenExitCoverOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The close handler type matches its open counterpart in shape only; a variable of one type
    ''' cannot hold an instance of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CloseExitCoverOperationCompletedEventHandler(ByVal sender As Object, ByVal e As CloseExitCoverOperationCompletedEventArgs)
    
    ''' <summary>
    ''' The argument type is declared per operation, so this call has a handler signature of its own
    ''' despite its broad name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RASSpecialAPIOperationCompletedEventHandler(ByVal sender As Object, ByVal e As RASSpecialAPIOperationCompletedEventArgs)
    
    ''' <summary>
    ''' An exception thrown from a reset handler propagates out of the invoke call, so the code
    ''' raising the event sees it unless the handler catches it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ResetOperationCompletedEventHandler(ByVal sender As Object, ByVal e As ResetOperationCompletedEventArgs)
    
    ''' <summary>
    ''' A power-control handler runs synchronously on the invoking thread, so a long handler delays
    ''' every handler after it in the list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PowerControlOperationCompletedEventHandler(ByVal sender As Object, ByVal e As PowerControlOperationCompletedEventArgs)
    
    ''' <summary>
    ''' Like every delegate here, this one is a plain Sub of sender and e, so any method with those
    ''' two parameter types can be bound directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub LanguageChangeOperationCompletedEventHandler(ByVal sender As Object, ByVal e As LanguageChangeOperationCompletedEventArgs)
    
End Namespace
