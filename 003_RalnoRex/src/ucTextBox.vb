''' <summary>
''' Text box control where Tipo picks which side icon is shown and may turn the field into a
''' read-only date. Entering the field opens the on-screen keyboard routine unless keyboard display
''' is off or the field is read-only, which type 3 causes.
''' </summary>
Public Class ucTextBox
    Private m_show_tastiera As Boolean = True
    ''' <summary>
    ''' CInt(0) is stored as the string "0", which shows no icon.
    ''' </summary>
    Private m_tipo As String = CInt(0)

    Public Property Tipo() As String
        Get
            Return m_tipo
        End Get
        Set(ByVal value As String)
            m_tipo = value
            Me.picCombo.Visible = False
            Me.picSearch.Visible = False
            Me.picCalendario.Visible = False

            ' The string is converted to a number for comparison, so "1" matches, while
            ' non-numeric text throws.
            If m_tipo = 1 Then Me.picCombo.Visible = True
            If m_tipo = 2 Then Me.picSearch.Visible = True
            If m_tipo = 3 Then
                Me.picCalendario.Visible = True
                Me.txtText.Text = Today
                Me.txtText.ReadOnly = True
            End If

        End Set
    End Property

    Public Property ShowTastiera() As Boolean
        Get
            Return m_show_tastiera
        End Get
        Set(ByVal value As Boolean)
            m_show_tastiera = value
        End Set
    End Property

    Private Sub txtText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.Enter
        If m_show_tastiera And Not Me.txtText.ReadOnly Then
            Me.txtText.Focus()
            ApriTastieraRalveRixNew(Me.ParentForm, False, False)
        End If
    End Sub
    Private Sub picCombo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCombo.Click

    End Sub
End Class
