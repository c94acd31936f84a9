Partial Public Class frmDashLogin
    ''' <summary>
    ''' A key of the login keypad: a click doesn't take the focus from the PIN box, and the key
    ''' shows no focus frame.
    ''' </summary>
    Friend Class ButtonLogin
        Inherits Button

        Public Sub New()
            Me.SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Class
