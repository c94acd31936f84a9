''' <summary>
''' The buttons of the invoice form: save and send, reprint, view, delete, credit note, the
''' customer searches, the payment type and the discount per cent.
''' </summary>
Partial Public Class frmClientiFatture

    Private Sub btnSalvaFattura_Click(sender As Object, e As EventArgs) Handles btnSalvaFattura.Click
        Salva()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        If txtID.Text <> String.Empty Then StampaFattura()
    End Sub

    Private Sub btnDocumentView_Click(sender As Object, e As EventArgs) Handles btnDocumentView.Click
        If txtID.Text <> String.Empty Then StampaFatturaVenditaPDF(CLng(Val(txtID.Text)), "", True, False)
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        ' Nothing can be deleted until the invoice has been saved and has an ID.
        If txtID.Text = String.Empty Then Exit Sub
        If MsgBoxExt("Eliminare la fattura?", False, False, True, Nothing, "") = DialogResult.No Then Exit Sub
        ' Payments and item rows are removed before the document row they point to through id_doc
        ' and id_rif, so no child row is left behind. All three deletes use the same numeric ID.
        ExecuteQueryParametri("DELETE FROM Documenti_Pagamenti WHERE id_doc=@p0", Val(txtID.Text))
        ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_rif=@p0", Val(txtID.Text))
        ExecuteQueryParametri("DELETE FROM Documenti WHERE id_sys=@p0", Val(txtID.Text))
        ' Setting DialogResult to OK ends the modal ShowDialog call and tells the caller that
        ' something changed.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnNotaCredito_Click(sender As Object, e As EventArgs) Handles btnNotaCredito.Click
        If txtID.Text = String.Empty Then Exit Sub
        Dim frm As New frmClientiFatturaManuale
        ' "N" opens the manual invoice form as a credit note linked to this invoice's ID.
        frm.m_Tipo = "N"
        frm.m_id_fatt_nota_credito = CLng(Val(txtID.Text))
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnCercaCliente_Click(sender As Object, e As EventArgs) Handles btnCercaCliente.Click
        ' The temporary TextBoxes only receive the chosen customer's ID and text from
        ' SceltaCliente. Only the ID is used, and both boxes are disposed afterwards.
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaCliente(Me, txtId, txtTesto, False, False) Then CompilaCliente(CLng(Val(txtId.Text)), True)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnCercaClientePreferenze_Click(sender As Object, e As EventArgs) Handles btnCercaClientePreferenze.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaCliente(Me, txtId, txtTesto, False, False) Then CompilaClientePreferenze(CLng(Val(txtId.Text)))
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnGestioneClienti_Click(sender As Object, e As EventArgs) Handles btnGestioneClienti.Click
        ' The default instance of frmClienti opens on the current customer. After Dispose, the
        ' next use creates a fresh instance.
        frmClienti.m_id_cliente = CLng(Val(txtIdCliente.Text))
        frmClienti.ShowDialog()
        frmClienti.Dispose()
        ' After editing, the customer is reloaded so the form shows any changes. Here
        ' CompilaCliente is called without its second argument, unlike the other calls.
        If Val(txtIdCliente.Text) > 0 Then CompilaCliente(CLng(Val(txtIdCliente.Text)))
    End Sub

    ''' <summary>
    ''' Clicking the text box, the list button or the down button all open the same payment chooser.
    ''' </summary>
    Private Sub txtTipoPagamento_Click(sender As Object, e As EventArgs) Handles txtTipoPagamento.Click, btnPagamenti.Click, btnTextDown.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaPagamenti(Me, txtId, txtTesto, "") Then setTextBoxPagamento(txtTipoPagamento, txtId.Text)
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' The discount typed as a per cent of the rows' total.
    ''' </summary>
    Private Sub btnPercentuale_Click(sender As Object, e As EventArgs) Handles btnPercentuale.Click
        Dim frm As New frmTastieraNumerica
        frm.m_Title = "SCONTO %"
        If frm.ShowDialog() = DialogResult.OK Then
            ' The discount is reset and the totals recalculated first, so the per cent applies to
            ' the undiscounted total. For example, a total of 200 at 10 gives 200 * 10 / 100 =
            ' 20.00, and the second CalcolaTotali applies it.
            txtSconto.Text = "0"
            CalcolaTotali()
            txtSconto.Text = FormatNumber(CDec(txtTotale.Text) * CDec(frm.m_Value) / 100, 2)
            CalcolaTotali()
        End If
        frm.Dispose()
    End Sub

    ' A register chosen for a new invoice shows that register's next number.
    Private Sub cmbRegistro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRegistro.SelectedIndexChanged
        ' The Focused check limits this to changes made by the user. Setting the text during Load
        ' does not trigger it. Split drops the earlier suffix, so "Numero (12)" becomes "Numero
        ' (13)" rather than growing.
        If cmbRegistro.Focused AndAlso txtID.Text = String.Empty Then lblNumero.Text = lblNumero.Text.Split("("c)(0).TrimEnd & " (" & getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(txtData.Text), "FAT", cmbRegistro.Text) & ")"
    End Sub

    ' The amount paid is the total, or the taxable alone with split payment (the VAT is not cashed).
    Private Sub cmbSplitPayment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSplitPayment.SelectedIndexChanged, gbDatiFattura.Enter
        ' Entering the invoice data group reruns this too, refreshing the paid amount after the
        ' totals change.
        txtCorrispettivo.Text = If(cmbSplitPayment.Text = "SI", txtImponibile.Text, txtTotale.Text)
    End Sub

    ' The type chosen sets split payment, and the rates it forces give the totals.
    Private Sub cmbTipoFattura_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoFattura.SelectedIndexChanged
        ' Only a change made by the user sets split payment, and index 1 means "SI". Changes made
        ' in code leave split payment as it is, but the totals are still recalculated.
        If cmbTipoFattura.Focused Then cmbSplitPayment.Text = If(cmbTipoFattura.SelectedIndex = 1, "SI", "NO")
        CalcolaTotali()
    End Sub

    ' A company's tax code is its VAT number.
    Private Sub txtCodFiscale_DoubleClick(sender As Object, e As EventArgs) Handles txtCodFiscale.DoubleClick
        If txtCodFiscale.Text = String.Empty Then txtCodFiscale.Text = txtPartitaIva.Text
    End Sub

    Private Sub txtCodiceDestinatario_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodiceDestinatario.KeyDown
        ' Enter moves to the next tab stop and wraps around at the end.
        If e.KeyCode = Keys.Enter Then SelectNextControl(txtCodiceDestinatario, True, True, True, True)
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub

    Private Sub txtMaiuscolo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtProvincia.Validating, txtNazione.Validating, txtCodFiscale.Validating, txtCodiceDestinatario.Validating, txtCIG.Validating
        ' Province, nation, tax code, recipient code and CIG are trimmed and uppercased when focus
        ' leaves them.
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Trim.ToUpper
    End Sub

    Private Sub txtPartitaIva_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPartitaIva.Validating
        ' A blank VAT number is accepted. A non-blank one keeps focus whenever ValidateControl
        ' returns True.
        e.Cancel = txtPartitaIva.Text.Trim <> String.Empty AndAlso ValidateControl(ValidateTipoDati.PartitaIva, txtPartitaIva, 0)
    End Sub

    Private Sub txtCap_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCap.Validating
        ' Unlike the VAT number, the postcode is checked even when blank.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, txtCap, 0)
    End Sub

    ''' <summary>
    ''' The customer whose VAT number is the one typed.
    ''' </summary>
    Private Sub btnFindPiva_Click(sender As Object, e As EventArgs) Handles btnFindPiva.Click
        Dim sId As String = String.Empty
        If txtPartitaIva.Text.Trim = String.Empty Then Exit Sub
        ' getRecord fills sId with the matching id_sys. When there is no match, Val gives 0 and
        ' the not-found message is shown.
        getRecord("Clienti", "PartitaIva", txtPartitaIva.Text.Trim, "id_sys", sId)
        If Val(sId) > 0 Then CompilaCliente(CLng(Val(sId)), True) Else MsgBoxExt("Cliente non trovato!", True, True, False, Nothing, "")
    End Sub

End Class
