''' <summary>
''' Asks whether to print: OK prints, Cancel doesn't. m_Color tints the title bar.
''' </summary>
Public Class frmMsgBoxStampanti
    Public m_Color As Color = Color.Empty

    Private Sub frmMsgBoxStampanti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not m_Color.IsEmpty Then pnlTop.BackColor = m_Color
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
