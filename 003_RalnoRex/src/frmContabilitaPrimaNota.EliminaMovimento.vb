' Handles user actions on this accounting-entry form: deleting the loaded entry, opening the
' chart-of-accounts dialog, and unlocking the protocol field or the "iva" grid column on
' double-click. Deletion needs two confirmations. It then removes the entry identified by
' m_MC_GUID, removes a linked invoice chosen by the movement type's first letter, and clears the
' form.
Imports SF20_NET
Imports System.Windows.Forms
Partial Public Class frmContabilitaPrimaNota
    Inherits System.Windows.Forms.Form

    Private Sub btnEliminaMovimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaMovimento.Click
        ' When no entry is loaded, m_MC_GUID is Nothing, so the handler warns and deletes nothing.
        If m_MC_GUID = Nothing Then
            MsgBoxExt("Attenzione, selezionare una registrazione per l'eliminazione.", True, False, False, Nothing, "")
            Exit Sub
        End If
        If MsgBoxExt("Attenzione, eliminare la registrazione?", False, False, True, Nothing, "") = DialogResult.No Then
            Exit Sub
        End If
        ' This is a second confirmation, and answering No to either prompt stops before any data
        ' is removed.
        If MsgBoxExt("Attenzione, eliminando questa registrazione non sarà possibile ripristinare i dati. Vuoi porocedere con l'eliminazione?", False, False, True, Nothing, "") = DialogResult.No Then
            Exit Sub
        End If
        EliminaMC(m_MC_GUID)
        ' The first letter is compared case-insensitively. "A" deletes a purchase invoice and "V"
        ' a sales invoice, while any other type deletes only the entry. For example, "vendita"
        ' gives "V", which calls EliminaFatturaVendita.
        If UCase(Mid(txtTipoMovimento.Text, 1, 1)) = "A" Then
            EliminaFatturaAcquisto()
        End If
        If UCase(Mid(txtTipoMovimento.Text, 1, 1)) = "V" Then
            EliminaFatturaVendita()
        End If
        MsgBoxExt("Registrazione, eliminato con successo.", False, False, False, Nothing, "")
        ' The form is cleared only after the invoice checks, because they read txtTipoMovimento.
        CancellaDati(True)
        dtDataRegistrazione.Focus()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnPdc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdc.Click
        My.Forms.frmContabilitaPDC.ShowDialog()
        ' Disposing the default My.Forms instance makes the next access create a fresh dialog.
        My.Forms.frmContabilitaPDC.Dispose()
    End Sub

    Private Sub txtProtocollo_DoubleClick(sender As Object, e As EventArgs) Handles txtProtocollo.DoubleClick
        txtProtocollo.ReadOnly = False
    End Sub

    Private Sub txtProtocollo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtProtocollo.Validating
        ' When ValidateControl returns True, setting e.Cancel keeps focus in the field.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    Private Sub dgIVA_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgIVA.CellDoubleClick
        If e.ColumnIndex = dgIVA.Columns("iva").Index Then
            dgIVA.Columns("iva").ReadOnly = False
            ' The yellow background marks the unlocked column as editable.
            dgIVA.Columns("iva").DefaultCellStyle.BackColor = Color.LightYellow
        End If
    End Sub
End Class
