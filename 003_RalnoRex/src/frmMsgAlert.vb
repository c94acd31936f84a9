''' <summary>
''' A short notice in the bottom right corner of the screen that doesn't stop the caller: it
''' closes by itself after a few seconds, unless permanent, or when clicked.
''' </summary>
Public Class frmMsgAlert

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' sType is "info", "warning", "error" or "success" and gives the colour.
    ''' </summary>
    Public Sub setAlert(sText As String, sType As String, bolPermanent As Boolean)
        lblText.Text = sText
        Select Case LCase(sType)
            Case "warning"
                Me.BackColor = Color.FromArgb(230, 126, 0)
            Case "error"
                Me.BackColor = Color.FromArgb(192, 0, 0)
            Case "success"
                Me.BackColor = Color.FromArgb(0, 150, 60)
        End Select

        ' Alerts already on screen stay where they are; a new one goes above them.
        Dim nAperti As Integer = Application.OpenForms.OfType(Of frmMsgAlert).Count
        Dim rArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Location = New Point(rArea.Right - Me.Width - 10, rArea.Bottom - (Me.Height + 10) * (nAperti + 1))

        If Not bolPermanent Then tTimer.Start()
        Me.Show()
    End Sub

    ' Dispose rather than Close: Mono refuses to close a window while another screen is modal.
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        tTimer.Stop()
        Me.Dispose()
    End Sub

    Private Sub lblText_Click(sender As Object, e As EventArgs) Handles lblText.Click, MyBase.Click
        Me.Dispose()
    End Sub
End Class
