''' <summary>
''' The program's message box. Shown through MsgBoxExt (m_* fields) or as the default instance
''' with lblText set by the caller. It answers OK or Cancel, and OK or No with m_SiNo.
''' </summary>
Public Class frmMsgBox
    ''' <summary>
    ''' Empty title and message keep what the designer or the caller put in the labels.
    ''' </summary>
    Public m_Title As String = String.Empty
    Public m_Message As String = String.Empty
    Public m_TimerClose As Boolean = False
    Public m_SoloConferma As Boolean = False
    Public m_SiNo As Boolean = False
    Public m_Color As Color = Color.Empty

    Private Sub frmMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_Title <> String.Empty Then lblTitle.Text = m_Title
        If m_Message <> String.Empty Then lblText.Text = m_Message
        If Not m_Color.IsEmpty Then
            pnlTop.BackColor = m_Color
            btnOK.BackColor = m_Color
        End If
        If m_SoloConferma Then btnAnnulla.Visible = False
        If m_SiNo Then
            btnOK.Text = "&SI"
            btnAnnulla.Text = "&NO"
        End If
        If m_TimerClose Then tTimer.Start()
    End Sub

#Region "Pulsanti"
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = If(m_SiNo, Windows.Forms.DialogResult.No, Windows.Forms.DialogResult.Cancel)
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        tTimer.Stop()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

End Class
