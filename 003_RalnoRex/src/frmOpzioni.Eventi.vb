Partial Class frmOpzioni
    Inherits System.Windows.Forms.Form

    Private Sub frmOpzioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The printer lists are filled first so that MostraImpostazioni can select a saved printer
        ' among their items.
        CompilaStampanti()
        MostraImpostazioni()
    End Sub

    ''' <summary>The title shows the saved settings again, as a report's title fills it again.</summary>
    Private Sub lblTitolo_Click(sender As Object, e As EventArgs) Handles lblTitolo.Click
        ' Reloads My.Settings into the controls, discarding edits not yet saved.
        MostraImpostazioni()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' Saves before Close, while the controls still hold the values.
        SalvaImpostazioni()
        Me.Close()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    Private Sub btnImportArticoli_Click(sender As Object, e As EventArgs) Handles btnImportArticoli.Click
        ' The items form is never shown: it runs only its CSV import, and Using disposes it
        ' afterwards.
        Using frm As New frmArticoli
            frm.ImportCsvArticoli()
        End Using
    End Sub

    Private Sub btnImportFIT_Click(sender As Object, e As EventArgs) Handles btnImportFIT.Click
        ' The default instance is disposed after use, so the next access creates a fresh one.
        frmImportCeiSystems.ShowDialog()
        frmImportCeiSystems.Dispose()
    End Sub

    ''' <summary>A grid colour: the back colour on its panel, the text colour on its label.</summary>
    Private Sub pnlBack_Click(sender As Object, e As EventArgs) Handles pnlBack1.Click, pnlBack2.Click
        ' The dialog opens on the current colour; Cancel leaves the panel unchanged.
        ColorDialog1.Color = CType(sender, Panel).BackColor
        If ColorDialog1.ShowDialog(Me) = DialogResult.OK Then CType(sender, Panel).BackColor = ColorDialog1.Color
    End Sub

    Private Sub lblFore_Click(sender As Object, e As EventArgs) Handles lblFore1.Click, lblFore2.Click
        ColorDialog1.Color = CType(sender, Label).ForeColor
        If ColorDialog1.ShowDialog(Me) = DialogResult.OK Then CType(sender, Label).ForeColor = ColorDialog1.Color
    End Sub

    Private Sub txtImporti_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtCassaMaxImporto.Validating, txtFidelityPunti.Validating, txtMaggiorazione.Validating
        ' One handler for the three amount boxes: sender tells which box to check as currency with
        ' 2 decimals.
        ValidateControl(ValidateTipoDati.Valuta, sender, 2)
    End Sub

    Private Sub txtLogoutUtenteSecondi_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtLogoutUtenteSecondi.Validating
        ValidateControl(ValidateTipoDati.Numerico, sender, 0)
    End Sub

    Private Sub txtPrintBarodeIp_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtPrintBarodeIp.Validating
        ' A blank address is allowed. A bad one only raises a warning: e.Cancel is not set, so the
        ' text stays and focus moves on.
        If txtPrintBarodeIp.Text.Trim <> String.Empty AndAlso Not getIpIsValid(txtPrintBarodeIp.Text) Then MsgAlert("Attenzione, valore non valido: " & txtPrintBarodeIp.Text, "warning")
    End Sub

End Class
