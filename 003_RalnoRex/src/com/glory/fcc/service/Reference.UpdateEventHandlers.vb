' Declares the handler signatures that a System.Web.Services client proxy uses for its
' per-operation completion events, with one delegate for each remote operation: sealing, unit
' unlocking, event unregistration, update checks, cassette and manual deposit settings, setting
' files and user settings. Each delegate pairs the sending object with an event-args type specific
' to that operation, so a subscriber receives that call's outcome without casting.
Option Strict On
Option Explicit On


Namespace com.glory.fcc.service
    
    ''' <summary>
    ''' To attach a handler, the method's parameters must accept an Object sender and this
    ''' operation's args type; because Option Strict is On, a method that needs a narrowing
    ''' conversion of either parameter is rejected at compile time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub StartSealingOperationCompletedEventHandler(ByVal sender As Object, ByVal e As StartSealingOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UnLockUnitOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UnLockUnitOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UnRegisterEventOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UnRegisterEventOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateCheckOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateCheckOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateDeviceCassetteSettingOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDeviceCassetteSettingOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateManualDepositTotalOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateManualDepositTotalOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateSettingFileOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateSettingFileOperationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UserSettingOperationCompletedEventHandler(ByVal sender As Object, ByVal e As UserSettingOperationCompletedEventArgs)
    
End Namespace
