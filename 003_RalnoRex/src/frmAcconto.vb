''' <summary>
''' Modal dialog that collects a description and an amount. The caller may preset
''' m_acconto_descrizione before showing it, and Load copies that into the text box. OK copies both
''' validated inputs back into the public fields and returns DialogResult.OK, while the close button
''' returns Cancel. The amount can be typed or entered through the numeric keypad form, and the
''' description button opens an on-screen keyboard.
''' </summary>
Public Class frmAcconto

    Public m_acconto_descrizione As String = String.Empty
    Public m_acconto_importo As Decimal = 0.0D

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, but this Static flag lasts for the
        ' form instance, so uiFormatForm runs only once.
        Static bLoaded As Boolean = False
        If Not bLoaded Then
            uiFormatForm(Me, True, False)
            bLoaded = True
        End If
    End Sub
    Private Sub frmAcconto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty preset leaves the text box as designed.
        If m_acconto_descrizione <> String.Empty Then txtDescrizione.Text = m_acconto_descrizione
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtDescrizione.Text = String.Empty Then
            MsgBoxExt("Attenzione, inserire descrizione!", False, False, False, Nothing, "")
            txtDescrizione.Focus()
            Exit Sub
        End If
        ' This check must come before CDec on the next test, or non-numeric text would throw
        ' there.
        If Not IsNumeric(txtImporto.Text) Then
            MsgBoxExt("Attenzione, inserire importo!", False, False, False, Nothing, "")
            txtImporto.Focus()
            Exit Sub
        End If
        ' Amounts below 1 are rejected, so 0.50 fails and 1 passes.
        If CDec(txtImporto.Text) < 1D Then
            MsgBoxExt("Attenzione, valore importo non valido!", False, False, False, Nothing, "")
            txtImporto.Focus()
            Exit Sub
        End If
        ' The fields are written only after every check passes, so a cancelled dialog leaves the
        ' caller's earlier values intact.
        m_acconto_descrizione = txtDescrizione.Text
        m_acconto_importo = CDec(txtImporto.Text)
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnDescrizione_Click(sender As Object, e As EventArgs) Handles btnDescrizione.Click
        ' Focus is set first so the on-screen keyboard types into the description box.
        txtDescrizione.Focus()
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    Private Sub btnAcconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporto.Click
        My.Forms.frmTastieraNumerica.m_Title = "ACCONTO"
        Dim res As DialogResult = My.Forms.frmTastieraNumerica.ShowDialog()
        ' CDec keeps the cents, so a keypad value of 12.75 appears as 12.75
        ' with two decimals. The value is read before Dispose, and a zero leaves the box
        ' unchanged.
        Dim Valore As Decimal = CDec(My.Forms.frmTastieraNumerica.m_Value)
        My.Forms.frmTastieraNumerica.Dispose()
        If res = DialogResult.OK Then If Valore <> 0 Then txtImporto.Text = FormatNumber(Valore, 2)
    End Sub

    Private Sub txtImporto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtImporto.Validating
        ' ValidateControl's result becomes e.Cancel, so a True result keeps focus on the amount
        ' box.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 2)
    End Sub

End Class
