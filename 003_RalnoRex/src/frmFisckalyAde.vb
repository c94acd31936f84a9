''' <summary>
''' A modal dialog collects a tax code, a password and a PIN. The caller reads m_ade_codice_fiscale,
''' m_ade_password and m_ade_pin, which are filled only when OK passes its checks and the dialog
''' closes with DialogResult.OK. Escape and the close button both return No, while the cancel button
''' returns Cancel, so callers can tell them apart. Clicking or double-clicking a label focuses its
''' text box before opening the on-screen keyboard.
''' </summary>
Public Class frmFisckalyAde
    Public m_ade_codice_fiscale As String = String.Empty
    Public m_ade_password As String = String.Empty
    Public m_ade_pin As String = String.Empty

    Private Sub frmFisckalyAde_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Setting DialogResult closes a modal form; No matches btnChiudi.
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so this per-instance flag limits the
        ' formatting and font changes to the first activation.
        Static ff As Boolean = False

        If ff = False Then
            Call uiFormatForm(Me, True, False)
            Me.txtAdePassword.Font = New System.Drawing.Font("Verdana", 18, System.Drawing.FontStyle.Bold)
            Me.txtAdePin.Font = New System.Drawing.Font("Verdana", 18, System.Drawing.FontStyle.Bold)
            ff = True
        End If

    End Sub


    Private Sub frmFisckalyAde_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only password and PIN are cleared on load; the tax code box keeps whatever text it
        ' already has.
        Me.txtAdePassword.Text = String.Empty
        Me.txtAdePin.Text = String.Empty
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub btnTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.txtAdePassword.Focus()
        Call ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lblPassword_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPassword.DoubleClick, Label1.DoubleClick
        Me.txtAdePassword.Focus()
        Call ApriTastieraRalveRixNew(Me, False, False)
    End Sub


    Private Sub lblPin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPin.Click
        ' Focus comes first so that this box is the active control when the keyboard opens.
        Me.txtAdePin.Focus()
        Call ApriTastieraRalveRixNew(Me, False, False)

    End Sub


    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        'CONTROLLI
        If Me.txtAdeCodiceFiscale.Text = String.Empty Then
            MsgBoxExt("Attenzione, inserire la codice fiscale!", True, True, False, Nothing, "")
            Me.txtAdeCodiceFiscale.Focus()
            Exit Sub
        End If

        If Me.txtAdePassword.Text = String.Empty Then
            MsgBoxExt("Attenzione, inserire la password!", True, True, False, Nothing, "")
            Me.txtAdePassword.Focus()
            Exit Sub
        End If

        If Me.txtAdePin.Text = String.Empty Then
            MsgBoxExt("Attenzione, inserire il pin!", True, True, False, Nothing, "")
            Me.txtAdePin.Focus()
            Exit Sub
        End If

        ' The fields are set only after all three checks pass; an early exit leaves them unchanged
        ' and keeps the dialog open.
        Me.m_ade_codice_fiscale = Me.txtAdeCodiceFiscale.Text
        Me.m_ade_password = Me.txtAdePassword.Text
        Me.m_ade_pin = Me.txtAdePin.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
End Class
