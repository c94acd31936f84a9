''' <summary>
''' Customer card: loads the customer named by m_id_cliente (or starts a new one), its
''' statement and its fidelity movements, and joins the buttons the card offers.
''' </summary>
Partial Public Class frmClienti

    ''' <summary>
    ''' Activated fires every time the form regains focus, but the Static flag keeps its value
    ''' between calls on this form, so uiFormatForm runs only on the first activation.
    ''' </summary>
    Private Sub frmClienti_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static mBln As Boolean = False
        If mBln = False Then
            uiFormatForm(Me, True, False)
            mBln = True
        End If
    End Sub

    Private Sub frmClienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The payment top-up button is shown only when m_create_fidelity is set.
        btnFidelityPagamento.Visible = m_create_fidelity
        ' A positive m_id_cliente loads that customer; zero or a negative value clears the card
        ' for a new customer through the same handler the new button uses.
        If m_id_cliente > 0 Then
            CompilaCliente(m_id_cliente)
        Else
            tsbNuovo_Click(sender, e)
        End If
        ' Filling the fields counts as no edit, so a card that was just loaded or cleared closes
        ' through btnChiudi_Click without the unsaved-changes prompt.
        m_modified = False
    End Sub

    ''' <summary>
    ''' Fills the card from the Clienti row, the same fields Salva writes.
    ''' </summary>
    Private Sub CompilaCliente(id_cliente As Long)
        Dim dt As New DataTable("Table")
        Try
            ' If the query throws, dt stays the empty table made above, so the row check below
            ' ends the method and the fields are left as they were.
            dt = getDataTableParametri("SELECT * FROM Clienti WHERE id_sys=@p0", id_cliente)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtID.Text = r("id_sys").ToString
        txtFidelityCard.Text = r("NTessera").ToString
        ' The stored value is the combo's SelectedIndex, as Salva writes it; NULL maps to -1,
        ' meaning no card type.
        cmbTipoFidelityCard.SelectedIndex = If(IsDBNull(r("TipoFidelityCard")), -1, CInt(r("TipoFidelityCard")))
        ' The Tag holds the id as a number from Val, so an empty or NULL id_rif gives 0. Salva
        ' later writes Tag.ToString back to id_rif.
        txtRiferiementoFattura.Tag = Val(r("id_rif").ToString)
        ' The name lookup is done only for a positive id. With id 0, the text box keeps whatever
        ' it showed before.
        If Val(r("id_rif").ToString) > 0 Then getRecord("Clienti", "id_sys", r("id_rif").ToString, "Cognome + ' ' + Nome", txtRiferiementoFattura.Text)
        txtCategoria.Tag = Val(r("id_cat").ToString)
        txtCognome.Text = r("Cognome").ToString
        txtNome.Text = r("Nome").ToString
        txtIndirizzo.Text = r("Indirizzo").ToString
        txtCap.Text = r("Cap").ToString
        txtCittà.Text = r("Citta").ToString
        txtProvincia.Text = r("Provincia").ToString
        txtRiferimentoCliente.Text = r("Riferimento").ToString
        txtNazione.Text = r("Nazione").ToString
        txtPartitaIva.Text = r("PartitaIva").ToString
        txtCodFiscale.Text = r("CodFiscale").ToString
        txtPrefisso.Text = r("Prefisso").ToString
        txtTelefono.Text = r("Telefono").ToString
        txtTelefono2.Text = r("Telefono2").ToString
        txtEmail.Text = r("Email").ToString
        txtFidelityCardPassword.Text = r("Password").ToString
        txtSconto.Text = DecimaleDB(r("Sconto"))
        txtCodiceDestinatarioSDI.Text = r("CodiceUfficio").ToString
        ' Val of an empty string is 0, so a NULL flag selects the combo's first item. A stored
        ' value beyond the combo's items makes the SelectedIndex assignment throw.
        cmbNewsletter.SelectedIndex = Val(r("Newsletter").ToString)
        cmbDelivery.SelectedIndex = Val(r("Delivery").ToString)
        cmbDeliveryListino.SelectedIndex = DecimaleDB(r("Listino"))
        cmbBalckList.SelectedIndex = Val(r("BlackList").ToString)
        txtNote.Text = r("Note").ToString
        cmbDisattivato.SelectedIndex = Val(r("Disattivato").ToString)
        ' A NULL date shows as an empty box, and Salva writes that box back through its DataOra
        ' field.
        txtFidelityCardScadenza.Text = If(IsDBNull(r("ScadenzaFidelityCard")), "", CDate(r("ScadenzaFidelityCard")).ToShortDateString)
        txtConto.Tag = Val(r("id_con").ToString)
        If Val(r("id_con").ToString) > 0 Then getRecord("Conti_Economici", "id_sys", r("id_con").ToString, "Descrizione", txtConto.Text)
        txtDataNascita.Text = If(IsDBNull(r("DataNascita")), "", CDate(r("DataNascita")).ToShortDateString)
        ' The tag panel is emptied before it is rebuilt, so loading another customer does not keep
        ' the previous customer's tags.
        flpTag.Controls.Clear()
        If r("tag").ToString <> String.Empty Then CompilaTag(r("tag").ToString)
        ' Both grid loaders read txtID, which was set from id_sys above. The ID must therefore be
        ' filled before these calls.
        CompilaMovimentiContabili()
        CompilaMovimentiFidelity()
    End Sub

    ''' <summary>
    ''' The card's movements, newest first.
    ''' </summary>
    Private Sub CompilaMovimentiFidelity()
        dgMovimentoFidelity.Rows.Clear()
        ' With no saved customer (an empty or zero ID), the grid stays empty and no query runs.
        If Val(txtID.Text) = 0 Then Exit Sub
        Dim dt As New DataTable("Table")
        Try
            ' On failure dt remains empty, so the loop below adds nothing.
            dt = getDataTableParametri("SELECT id_sys, Data, tipo, Importo, punti, Minuti FROM Clienti_Movimenti WHERE id_cli=@p0 ORDER BY Data DESC, id_sys DESC", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dt.Rows
            ' Any tipo other than "R" is shown as SCARICO, including "S" and NULL. The values must
            ' follow the grid's column order.
            dgMovimentoFidelity.Rows.Add(r("id_sys"), r("Data"), If(r("tipo").ToString = "R", "RICARICA", "SCARICO"), FormatCurrency(DecimaleDB(r("Importo")), 2), DecimaleDB(r("punti")), DecimaleDB(r("Minuti")))
        Next
    End Sub

    Private Sub tsbNuovo_Click(sender As Object, e As EventArgs)
        For Each ctl As TextBox In {txtID, txtFidelityCard, txtCognome, txtNome, txtIndirizzo, txtCap, txtCittà, txtProvincia, txtRiferimentoCliente, txtPartitaIva, txtCodFiscale,
                                    txtTelefono, txtTelefono2, txtEmail, txtFidelityCardPassword, txtSconto, txtCodiceDestinatarioSDI, txtNote, txtFidelityCardScadenza, txtConto, txtDataNascita,
                                    txtRiferiementoFattura, txtCategoria}
            ctl.Clear()
        Next
        ' Salva calls Tag.ToString on these three boxes, so each Tag is reset to 0 rather than
        ' left empty.
        txtRiferiementoFattura.Tag = 0
        txtCategoria.Tag = 0
        txtConto.Tag = 0
        txtNazione.Text = "IT"
        txtPrefisso.Text = "+39"
        txtSconto.Text = "0"
        ' With no card type selected, Salva's card-number, email and phone checks for card holders
        ' do not apply.
        cmbTipoFidelityCard.SelectedIndex = -1
        For Each cmb As ComboBox In {cmbNewsletter, cmbDelivery, cmbDeliveryListino, cmbBalckList, cmbDisattivato}
            ' Each flag combo starts on its first item. A combo with no items gets -1.
            cmb.SelectedIndex = If(cmb.Items.Count > 0, 0, -1)
        Next
        flpTag.Controls.Clear()
        dgMovimentoContabile.Rows.Clear()
        dgMovimentoFidelity.Rows.Clear()
        m_modified = False
    End Sub

    ''' <summary>
    ''' Points card: takes points off the card (a negative points movement).
    ''' </summary>
    Private Sub FidelityScaricaPunti()
        Dim frmKey As New frmTastieraNumerica
        frmKey.m_Title = "Scarico Punti"
        frmKey.btnPercentuale.Visible = False
        frmKey.btnPer.Visible = False
        frmKey.ShowDialog()
        Dim decPunti As Decimal = frmKey.m_Value
        frmKey.Dispose()
        ' Zero means the keypad returned no value, so nothing is asked or recorded.
        If decPunti = 0 Then Exit Sub
        If MsgBoxExt("Vuoi confermare lo scarico di punti " & decPunti & " ?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The sign typed is ignored: 15 and -15 both become -15 points. The grid reloads only when
        ' the call reports success.
        If setClienteFidelityCardRicarica(Val(txtID.Text), 0, -Math.Abs(decPunti), 0) Then CompilaMovimentiFidelity()
    End Sub

    ''' <summary>
    ''' Top-up slip on the pre-bill receipt printer.
    ''' </summary>
    Private Sub StampaRicaricaFidelityCard(sCard As String, sCognome As String, sNome As String, sRiferimento As String, nEuro As Decimal, nMinuti As Decimal, sDescrizione As String)
        Dim oClsPrint80mm As New clsPrint80mm
        ' The slip goes to the default printer unless the pre-bill printer setting names a
        ' different one.
        If My.Settings.StampantePreconto <> "Stampante Predefinita" Then oClsPrint80mm.m_printer_name = My.Settings.StampantePreconto
        oClsPrint80mm.PrintIntestazioneAzienda(1, 9, False, 0, False, False, False)
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("RICARICA FIDELITY CARD N. " & sCard, 1, 10, True, 0, False, "")
        oClsPrint80mm.PrintRow((sCognome & " " & sNome).ToUpper, 1, 10, False, 0, False, "")
        If sRiferimento <> String.Empty Then oClsPrint80mm.PrintRow(sRiferimento.ToUpper, 1, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        ' Euro and minutes lines are printed only when non-zero, so a minutes-only top-up has no
        ' euro line.
        If nEuro <> 0 Then oClsPrint80mm.PrintRow("RICARICA " & FormatCurrency(nEuro, 2), 1, 12, True, 0, False, "")
        If nMinuti <> 0 Then oClsPrint80mm.PrintRow("MINUTI " & nMinuti, 1, 12, True, 0, False, "")
        If sDescrizione <> String.Empty Then oClsPrint80mm.PrintRow(sDescrizione, 1, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow(Now.ToString, 1, 9, False, 0, False, "")
        oClsPrint80mm.Print(1)
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        tsbTastiera_Click(sender, e)
    End Sub

    Private Sub btnPrenotazioni_Hook(sender As Object, e As EventArgs) Handles btnPrenotazioni.Click
        btnPrenotazioni_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Invoice (F), credit note (N) or debit note (D) for this customer.
    ''' </summary>
    Private Sub ApriDocumento(sTipo As String)
        ' A customer not yet saved (ID empty or 0) cannot have documents, so nothing opens.
        If Val(txtID.Text) = 0 Then Exit Sub
        Dim frm As New frmClientiFatturaManuale
        frm.m_Tipo = sTipo
        frm.m_id_cliente = Val(txtID.Text)
        frm.ShowDialog()
        frm.Dispose()
        ' The accounts grid and its totals are reloaded because the dialog may have added a
        ' document.
        CompilaMovimentiContabili()
    End Sub

    Private Sub btnFattura_Click(sender As Object, e As EventArgs) Handles btnFattura.Click
        ApriDocumento("F")
    End Sub

    Private Sub btnNotaCredito_Click(sender As Object, e As EventArgs) Handles btnNotaCredito.Click
        ApriDocumento("N")
    End Sub

    Private Sub btnNotaDebito_Click(sender As Object, e As EventArgs) Handles btnNotaDebito.Click
        ApriDocumento("D")
    End Sub

    Private Sub btnPreventivo_Click(sender As Object, e As EventArgs) Handles btnPreventivo.Click
        If Val(txtID.Text) = 0 Then Exit Sub
        Dim frm As New frmClientiPreventivi
        frm.m_id_cliente = Val(txtID.Text)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnStmpaGrid_Click(sender As Object, e As EventArgs) Handles btnStmpaGrid.Click
        StampaGrid(dgMovimentoContabile, "Movimenti Contabili - " & txtCognome.Text & " " & txtNome.Text, "", Nothing, False, True, True, 0, False, False, True)
    End Sub

    ''' <summary>
    ''' The customer whose data go on the invoices issued to this one.
    ''' </summary>
    Private Sub btnSceltaCliente_Click(sender As Object, e As EventArgs) Handles btnSceltaCliente.Click
        SceltaCliente(Me, txtRiferiementoFattura, txtRiferiementoFattura, False, False)
        ' Val turns whatever the picker left in the Tag into a number, with 0 when it is empty.
        ' Salva's id_rif field then gets numeric text.
        txtRiferiementoFattura.Tag = Val(txtRiferiementoFattura.Tag)
    End Sub

    Private Sub txtPartitaIva_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPartitaIva.Validating
        ' A failed VAT check cancels validation, which keeps focus in the box until the number
        ' passes.
        e.Cancel = Not CheckPartitaIVA(txtPartitaIva.Text, False, True)
    End Sub

    Private Sub txtSconto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtSconto.Validating
        ' Unlike the VAT check, ValidateControl's result is used directly as the cancel flag.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    Private Sub frmClienti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Salva uses clsControllaCampi, so it is released only once the form has closed.
        clsControllaCampi.Dispose()
        clsControllaCampi = Nothing
    End Sub

    Private Sub frmClienti_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the close button's handler, so the unsaved-changes prompt still
        ' applies.
        If e.KeyCode = Keys.Escape Then btnChiudi_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Enter in these boxes goes on to the next field.
    ''' </summary>
    Private Sub txtFidelityCard_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFidelityCard.KeyDown, txtFidelityCardPassword.KeyDown, txtCodiceDestinatarioSDI.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Suppressing the key stops Enter from reaching the box before focus moves on.
        e.SuppressKeyPress = True
        SelectNextControl(sender, True, True, True, True)
    End Sub

    ''' <summary>
    ''' A card number is refused when another customer holds it.
    ''' </summary>
    Private Sub txtFidelityCard_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFidelityCard.Validating
        Dim sId As String = String.Empty
        ' An empty number skips the lookup. sId then stays empty, Val gives 0, and validation
        ' passes.
        If txtFidelityCard.Text <> String.Empty Then getRecord("Clienti", "NTessera", txtFidelityCard.Text, "id_sys", sId)
        ' A number held by no customer, or by this same customer, is accepted.
        If Val(sId) = 0 OrElse sId = txtID.Text Then Exit Sub
        MsgBoxExt("Attenzione, la fidelity card " & txtFidelityCard.Text & " è già associata ad un altro cliente!", True)
        e.Cancel = True
    End Sub

    Private Sub txtFidelityCardPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFidelityCardPassword.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.PasswordNumerica, sender, 0)
    End Sub

    Private Sub btnEliminaFidelity_Click(sender As Object, e As EventArgs) Handles btnEliminaFidelity.Click
        ' With no card number the method returns at once, because OrElse skips the confirmation.
        If txtFidelityCard.Text = String.Empty OrElse MsgBoxExt("Vuoi togliere la fidelity card " & txtFidelityCard.Text & " al cliente?", False, False, True) <> DialogResult.OK Then Exit Sub
        For Each txt As TextBox In {txtFidelityCard, txtFidelityCardPassword, txtFidelityCardScadenza}
            txt.Clear()
        Next
        cmbTipoFidelityCard.SelectedIndex = -1
        ' Only the fields are cleared here; the change reaches the database on the next save, so
        ' the card is marked modified.
        m_modified = True
    End Sub

    ''' <summary>
    ''' The card's credit and state, in the fidelity card window the till opens.
    ''' </summary>
    Private Sub btnFidelityCard_Click(sender As Object, e As EventArgs) Handles btnFidelityCard.Click
        ' A window opens only for a saved customer who has a card number.
        If Val(txtID.Text) = 0 OrElse txtFidelityCard.Text = String.Empty Then Exit Sub
        Dim frm As New frmClientiFidelityCard
        frm.m_id_cliente = Val(txtID.Text)
        frm.ShowDialog()
        frm.Dispose()
        ' The window may have added movements, so the fidelity grid is reloaded.
        CompilaMovimentiFidelity()
    End Sub

    Private Sub btnFidelityPagamento_Click(sender As Object, e As EventArgs) Handles btnFidelityPagamento.Click
        FidelityCaricaEuroPagamenti()
    End Sub

    ''' <summary>
    ''' Opens the customer that has the VAT number typed, as the invoice screen does.
    ''' </summary>
    Private Sub btnFindPiva_Click(sender As Object, e As EventArgs) Handles btnFindPiva.Click
        Dim sId As String = String.Empty
        If txtPartitaIva.Text.Trim = String.Empty Then Exit Sub
        getRecord("Clienti", "PartitaIva", txtPartitaIva.Text.Trim, "id_sys", sId)
        ' A match replaces the card's fields and both grids with that customer's data. No match
        ' leaves the form untouched.
        If Val(sId) > 0 Then CompilaCliente(CLng(Val(sId))) Else MsgBoxExt("Cliente non trovato!", True, True, False, Nothing, "")
    End Sub

    Private Sub btnImportExcel_Click(sender As Object, e As EventArgs) Handles btnImportExcel.Click
        ImportAnagraficaClientiSeldeDex()
    End Sub

    Private Sub btnReportRicariche_Click(sender As Object, e As EventArgs) Handles btnReportRicariche.Click
        ' The report runs on the form's default instance with the web-app filter set before it is
        ' shown.
        frmReportRicaricheCard.bolWebAppFilter = True
        frmReportRicaricheCard.ShowDialog()
        frmReportRicaricheCard.Dispose()
    End Sub

    ''' <summary>
    ''' The customer's unpaid documents (mdlPrint's summary of the open account).
    ''' </summary>
    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        If Val(txtID.Text) = 0 Then Exit Sub
        ' ISNULL makes a NULL Pagato count as unpaid. Zero-total and 'DEL' documents are left out,
        ' as in the accounts grid, and rows come oldest first.
        StampaAnteprimaFatturaFormatoPDF(Val(txtID.Text), getDataTableParametri("SELECT Documenti.id_sys AS id_doc, Documenti.Totale, Documenti.Numero, Documenti.Data, Clienti.NTessera AS Card FROM Documenti INNER JOIN Clienti ON Documenti.id_cli=Clienti.id_sys WHERE Documenti.id_cli=@p0 AND ISNULL(Documenti.Pagato,0)=0 AND Documenti.Totale<>0 AND Documenti.tipoDocumento<>'DEL' ORDER BY Documenti.Data", Val(txtID.Text)))
    End Sub

    Private Sub btnWhatsApp_Click(sender As Object, e As EventArgs) Handles btnWhatsApp.Click
        frmMarketingWhatsApp.w_cliente = (txtCognome.Text & " " & txtNome.Text).Trim
        ' The first phone number is used when present, otherwise the second.
        frmMarketingWhatsApp.w_numero = FormatTelefonoText(If(txtTelefono.Text <> String.Empty, txtTelefono.Text, txtTelefono2.Text))
        frmMarketingWhatsApp.ShowDialog()
        frmMarketingWhatsApp.Dispose()
    End Sub

    ''' <summary>
    ''' WhatsApp needs a phone number.
    ''' </summary>
    Private Sub txtTelefono_TextChanged(sender As Object, e As EventArgs) Handles txtTelefono.TextChanged, txtTelefono2.TextChanged
        ' The button is enabled while either phone box has text, and this handler runs for both
        ' boxes.
        btnWhatsApp.Enabled = txtTelefono.Text <> String.Empty OrElse txtTelefono2.Text <> String.Empty
    End Sub

    ''' <summary>
    ''' The document of the row, with its lines.
    ''' </summary>
    Private Sub dgMovimentoContabile_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMovimentoContabile.CellDoubleClick
        ' A double-click on the header row gives index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim frm As New frmScontrino
        ' Appending "" turns a null cell into an empty string, so Val yields 0 instead of failing.
        frm.m_Id_DOC = Val(dgMovimentoContabile("id_doc", e.RowIndex).Value & "")
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
