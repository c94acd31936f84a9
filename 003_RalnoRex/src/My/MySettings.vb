' Provides the application's persisted settings through one shared, synchronized instance returned
' by Default. In a Windows Forms build, the first read of Default attaches a shutdown handler
' once, and at shutdown that handler saves only when the application's save-on-exit flag is set.
Option Strict On
Option Explicit On


Namespace My

    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized marks the instance so access to its properties is locked, and it returns
        ''' the base type, so the CType is required under Option Strict.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' The flag is read at shutdown, not when the handler was attached, so a change made
            ' while the program runs still takes effect.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        ''' <summary>
        ''' Mono's settings provider writes a setting that was read but never set with no value, so
        ''' each one gets its own value again first, which Mono then serializes for the save.
        ''' </summary>
        Public Overrides Sub Save()
            For Each oValore As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                oValore.PropertyValue = oValore.PropertyValue
            Next
            MyBase.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                ' Checked outside the lock so later reads skip locking, then again inside it so
                ' two threads racing here cannot both attach the handler and save twice at
                ' shutdown.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace
