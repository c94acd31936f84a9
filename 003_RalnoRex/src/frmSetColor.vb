''' <summary>
''' Chooses the back and fore colour of a category button; the preview shows them together.
''' </summary>
Public Class frmSetColor
    ''' <summary>
    ''' The dialog overwrites these as soon as a colour is picked, even if it then closes with
    ''' Cancel, so only the dialog result tells whether the choice was confirmed.
    ''' </summary>
    Public m_back_color As Color = Color.White
    Public m_fore_color As Color = Color.Black

    Private Sub frmSetColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Anteprima()
    End Sub

    ''' <summary>
    ''' Shows both fields on the preview label; it runs on load and after each colour dialog.
    ''' </summary>
    Private Sub Anteprima()
        lblAnteprima.BackColor = m_back_color
        lblAnteprima.ForeColor = m_fore_color
    End Sub

#Region "Pulsanti"
    Private Sub btnSfondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSfondo.Click
        ' The dialog opens on the current colour; a cancelled dialog keeps the old colour, and the
        ' preview is refreshed in both cases.
        cdColor.Color = m_back_color
        If cdColor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then m_back_color = cdColor.Color
        Anteprima()
    End Sub

    Private Sub btnTesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTesto.Click
        cdColor.Color = m_fore_color
        If cdColor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then m_fore_color = cdColor.Color
        Anteprima()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region
End Class
