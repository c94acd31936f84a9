''' <summary>
''' The program's on-screen keyboard. ApriTastieraRalveRixNew shows its default instance beside
''' a form (m_Owner); each key types into that form's active control, so the keyboard itself
''' never needs the focus.
''' </summary>
Public Class frmTastiera
    Public m_Owner As Form
    Public m_Maiuscolo As Boolean = False

    Private ReadOnly m_righe() As String = {"1234567890", "QWERTYUIOP", "ASDFGHJKL'", "ZXCVBNM,.-"}

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub frmTastiera_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each sRiga As String In m_righe
            For Each c As Char In sRiga
                Dim btn As New Button
                btn.Text = c
                btn.Size = New Size(62, 52)
                btn.Margin = New Padding(3)
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                btn.BackColor = Color.White
                btn.ForeColor = Color.FromArgb(0, 55, 80)
                btn.Font = New Font("Verdana", 14.25!, FontStyle.Bold)
                btn.Cursor = Cursors.Hand
                AddHandler btn.Click, AddressOf btnTasto_Click
                pnlTasti.Controls.Add(btn)
            Next
            pnlTasti.SetFlowBreak(pnlTasti.Controls(pnlTasti.Controls.Count - 1), True)
        Next
        setMaiuscolo()
    End Sub

    Private Sub setMaiuscolo()
        btnMaiuscolo.BackColor = If(m_Maiuscolo, Color.FromArgb(0, 55, 80), Color.FromArgb(74, 141, 175))
        For Each btn As Control In pnlTasti.Controls
            btn.Text = If(m_Maiuscolo, btn.Text.ToUpper, btn.Text.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' The control that has the focus in the owner, looked for inside user controls too.
    ''' </summary>
    Private Function getControlloAttivo() As Control
        If m_Owner Is Nothing OrElse m_Owner.IsDisposed Then Return Nothing
        Dim ctl As Control = m_Owner.ActiveControl
        Do While TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
            ctl = CType(ctl, ContainerControl).ActiveControl
        Loop
        Return ctl
    End Function

    ''' <summary>
    ''' Run once the owner's modal loop has started: Mono disables every other window then, so the
    ''' keyboard is enabled again; and it moves above (or below) the field it types into where it
    ''' covers it and the screen leaves room.
    ''' </summary>
    Public Sub Posiziona()
        If Me.IsDisposed Then Exit Sub
        Me.Enabled = False : Me.Enabled = True
        Dim ctl As Control = getControlloAttivo()
        If ctl Is Nothing Then Exit Sub
        Dim rCampo As Rectangle = ctl.RectangleToScreen(ctl.ClientRectangle)
        Dim rArea As Rectangle = Screen.FromControl(ctl).WorkingArea
        If Not rCampo.IntersectsWith(Me.Bounds) Then Exit Sub
        If rCampo.Top - rArea.Top >= Me.Height Then
            Me.Top = rCampo.Top - Me.Height
        ElseIf rArea.Bottom - rCampo.Bottom >= Me.Height Then
            Me.Top = rCampo.Bottom
        End If
    End Sub

    Public Sub Scrivi(sText As String)
        Dim ctl As Control = getControlloAttivo()
        If TypeOf ctl Is TextBoxBase Then
            If Not CType(ctl, TextBoxBase).ReadOnly Then CType(ctl, TextBoxBase).SelectedText = sText
        ElseIf ctl IsNot Nothing Then
            ctl.Text &= sText
        End If
    End Sub

#Region "Tasti"
    Private Sub btnTasto_Click(sender As Object, e As EventArgs)
        Scrivi(CType(sender, Button).Text)
    End Sub

    Private Sub btnSpazio_Click(sender As Object, e As EventArgs) Handles btnSpazio.Click
        Scrivi(" ")
    End Sub

    Private Sub btnCanc_Click(sender As Object, e As EventArgs) Handles btnCanc.Click
        Dim ctl As Control = getControlloAttivo()
        If TypeOf ctl Is TextBoxBase Then
            Dim txt As TextBoxBase = CType(ctl, TextBoxBase)
            If txt.ReadOnly Then Exit Sub
            If txt.SelectionLength = 0 And txt.SelectionStart > 0 Then txt.Select(txt.SelectionStart - 1, 1)
            txt.SelectedText = String.Empty
        ElseIf ctl IsNot Nothing AndAlso ctl.Text.Length > 0 Then
            ctl.Text = ctl.Text.Substring(0, ctl.Text.Length - 1)
        End If
    End Sub

    ''' <summary>
    ''' A new line in a multi-line box; elsewhere the next field, as the TAB key.
    ''' </summary>
    Private Sub btnInvio_Click(sender As Object, e As EventArgs) Handles btnInvio.Click
        Dim ctl As Control = getControlloAttivo()
        If TypeOf ctl Is TextBoxBase AndAlso CType(ctl, TextBoxBase).Multiline Then
            Scrivi(vbCrLf)
        ElseIf ctl IsNot Nothing Then
            m_Owner.SelectNextControl(ctl, True, True, True, True)
        End If
    End Sub

    Private Sub btnMaiuscolo_Click(sender As Object, e As EventArgs) Handles btnMaiuscolo.Click
        m_Maiuscolo = Not m_Maiuscolo
        setMaiuscolo()
    End Sub

    ' Dispose rather than Close: Mono refuses to close a window while another screen is modal.
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Dispose()
    End Sub
#End Region

End Class
