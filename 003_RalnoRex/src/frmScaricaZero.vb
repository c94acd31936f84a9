''' <summary>
''' Modal dialog that asks for a required reason, with today's date and time filled in on load. On
''' OK, the reason is stored in m_causale for the caller to read. Cancel leaves m_causale unchanged.
''' </summary>
Public Class frmScaricaZero
    Public m_causale As String = String.Empty
    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Static keeps its value across activations, so the form is formatted only on the first
        ' activation.
        Static blnFirstTime As Boolean = False

        If Not blnFirstTime Then
            Call mdlWindowsUI.uiFormatForm(Me, True, False)
            blnFirstTime = True
        End If
    End Sub
    Private Sub frmScaricaZero_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtData.Text = Today()
        txtOra.Text = TimeOfDay()
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An empty reason keeps the dialog open. Setting DialogResult is what closes a modal form.
        If txtCausale.Text = String.Empty Then
            MsgBoxExt("Attenzione, insereire una causale!", True, True, False, Nothing, "")
            txtCausale.Focus()
            Exit Sub
        End If
        m_causale = txtCausale.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        txtCausale.Focus()
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub
End Class
