' Checks an invoice form, collects payment through the cash or POS device that the chosen payment
' type maps to, then saves the customer and the invoice and can print it. Salva first runs
' CheckFatturePA, then the VAT, PEC, total and field checks, then the payment step. Any failed
' check or unconfirmed payment exits before anything is written to the database. A new invoice
' (empty txtID) is inserted with its lines, references and discount item; an existing one has its
' Documenti and Documenti_Pagamenti rows updated. Then the electronic invoice XML is built,
' printing runs if requested, and the two Validating handlers keep number and discount input in
' range.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bolStampa defaults to True and is later overwritten with the result of StampaFattura, so the
    ''' closing message depends on whether printing reported success, not only on whether it was
    ''' requested.
    ''' </summary>
    Private Sub Salva(Optional ByVal bolStampa As Boolean = True)

        Dim objDB As New clsSqlDB
        ' strError is reused for each message and is handed to getLanguage with a key before it is
        ' shown.
        Dim strError As Object = String.Empty

        If CheckFatturePA() Then

            ' The VAT number check is skipped when there is no partita IVA but a codice fiscale is
            ' given, or when the country is not IT. For example, txtNazione "de" becomes "DE" and
            ' skips CheckPartitaIVA. If none of these conditions holds, nothing further runs and
            ' nothing is saved.
            If ((txtPartitaIva.Text = String.Empty And txtCodFiscale.Text <> String.Empty) OrElse txtNazione.Text.ToUpper <> "IT") OrElse CheckPartitaIVA(txtPartitaIva.Text, False, True) Then

                ' The PEC address is optional and is only checked for format when filled in.
                If txtEmailPec.Text <> String.Empty Then
                    If Not mdlGenerale.IsValidEmailFormat(txtEmailPec.Text) Then
                        mdlGenerale.MsgBoxExt("Attenzione, controllare l'email pec inserita!", False, False, False, Nothing, "")
                        Exit Sub
                    End If
                End If

                ' CDec needs txtTotale to hold a parseable number. A total of 0 or less stops the
                ' save before any payment device is started.
                If CDec(txtTotale.Text) <= 0 Then
                    strError = "Attenzione, il campo Totale Fattura deve essere un valore maggiore di zero!"
                    mdlLanguage.getLanguage("key_totale_fattura_deve_essere_maggiore", strError, strError, False)
                    mdlGenerale.MsgBoxExt(strError, False, False, False, Nothing, "")
                    Exit Sub
                End If

                ' controllaDati runs the shared field checks, and getError supplies the list of
                ' offending fields shown under the heading.
                If Not clsControllaCampi.controllaDati() Then

                    strError = "Attenzione controllare i seguenti campi:"
                    mdlLanguage.getLanguage("key_message_controlla_campi", strError, strError, False)
                    mdlGenerale.MsgBoxExt(strError & vbCrLf & vbCrLf & clsControllaCampi.getError, False, False, False, Nothing, "")
                    Exit Sub

                End If

                ' Each isPay* test works from the payment text and its Tag. A device step that
                ' does not confirm the payment exits the sub, so no customer or invoice data is
                ' written for an unpaid sale.
                If mdlGenerale.isPayCashmatic(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    ' Devices get the total formatted to two decimals together with the form's
                    ' m_dtPagamenti table.
                    If Not mdlCashMatic.cashmaticInitPagamento(FormatNumber(txtTotale.Text, 2), m_dtPagamenti, False) Then Exit Sub

                End If

                ' The extra total > 0 condition always holds here, because non-positive totals
                ' were rejected above.
                If mdlGenerale.isPayMisterUp(txtTipoPagamento.Text, txtTipoPagamento.Tag) And txtTotale.Text > 0 Then

                    If Not MisterUpInitPagamento(FormatNumber(txtTotale.Text, 2), m_dtPagamenti, False) Then Exit Sub

                End If

                ' Dialog-based devices receive the amount and the payments table before
                ' ShowDialog. Any result other than OK disposes the form and aborts the save.
                ' Disposing on both paths releases the modal form either way.
                If mdlGenerale.isPayCashlogy(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    frmCashLogy.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashLogy.m_dtPagamenti = m_dtPagamenti

                    If frmCashLogy.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashLogy.Dispose()

                        Exit Sub

                    End If

                    frmCashLogy.Dispose()

                End If

                ' The Glory, Glory API, VNE and CPI branches follow the same set-values, show,
                ' dispose pattern as the Cashlogy branch.
                If mdlGenerale.isPayGlory(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    frmCashGlory.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashGlory.m_dtPagamenti = m_dtPagamenti

                    If frmCashGlory.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashGlory.Dispose()

                        Exit Sub

                    End If

                    frmCashGlory.Dispose()

                End If

                If mdlGenerale.isPayGloryApi(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    frmCashGloryV2.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashGloryV2.m_dtPagamenti = m_dtPagamenti

                    If frmCashGloryV2.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashGloryV2.Dispose()

                        Exit Sub

                    End If

                    frmCashGloryV2.Dispose()

                End If

                If mdlGenerale.isPayVNE(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    frmCashVNE.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashVNE.m_dtPagamenti = m_dtPagamenti

                    If frmCashVNE.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashVNE.Dispose()

                        Exit Sub

                    End If

                    frmCashVNE.Dispose()

                End If

                If mdlGenerale.isPayCPI(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    frmCashCPI.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashCPI.m_dtPagamenti = m_dtPagamenti

                    If frmCashCPI.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashCPI.Dispose()

                        Exit Sub

                    End If

                    frmCashCPI.Dispose()

                End If

                If mdlGenerale.isPayDitron(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    ' The Ditron form is the only dialog that also receives the payment id taken
                    ' from the Tag.
                    frmCashDitron.m_PagamentoID = txtTipoPagamento.Tag
                    frmCashDitron.m_ValoreDaPagare = FormatNumber(txtTotale.Text, 2)
                    frmCashDitron.m_dtPagamenti = m_dtPagamenti

                    If frmCashDitron.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        frmCashDitron.Dispose()

                        Exit Sub

                    End If

                    frmCashDitron.Dispose()

                End If

                ' The Ingenico, VivaWallet and SatisPay calls get the payment Tag as an extra
                ' argument, and a False result aborts the save.
                If mdlGenerale.isPayIngenico(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    If Not mdlCashMatic.IngenicoPosInitPagamento(FormatNumber(txtTotale.Text, 2), m_dtPagamenti, txtTipoPagamento.Tag) Then Exit Sub

                End If

                If mdlGenerale.isPayVivaWallet(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    If Not mdlCashMatic.VivaWalletPosInitPagamento(FormatNumber(txtTotale.Text, 2), m_dtPagamenti, txtTipoPagamento.Tag, False) Then Exit Sub

                End If

                If mdlGenerale.isPaySatisPay(txtTipoPagamento.Text, txtTipoPagamento.Tag) Then

                    If Not mdlCashMatic.SatisPayPosInitPagamento(FormatNumber(txtTotale.Text, 2), m_dtPagamenti, txtTipoPagamento.Tag) Then Exit Sub

                End If

                ' The wait cursor is set only after every interactive step, because the writes
                ' below show no prompts.
                Me.Cursor = Cursors.WaitCursor

                'SALVO CLIENTE----------------------------------------------------------------------------------------------------
                SalvaCliente()
                '-----------------------------------------------------------------------------------------------------------------
                If txtID.Text = String.Empty Then

                    'ESEGUO INSERT FATTURA

                    SalvaFattura()

                    ' A failed header insert leaves no id, and nothing more is written.
                    If txtID.Text = String.Empty Then
                        ' The cursor must be reset here, because this early exit skips the reset
                        ' after printing.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' On a reprint only the header is written. Article rows, references and the
                    ' discount item are left alone.
                    If Not m_RistampaFattura Then

                        ' An invoice built from suspended customer documents stores references to
                        ' those documents instead of article lines.
                        If Not m_FatturaDaSospesiClienti Then
                            SalvaArticoli()
                        Else
                            SalvaRiferimenti()
                        End If

                        'SALVO ITEM SCONTO
                        If IsNumeric(txtSconto.Text) Then

                            ' The IsNumeric guard keeps CDec from throwing. A zero discount adds
                            ' no item.
                            If CDec(txtSconto.Text) <> 0 Then

                                ' This uses the id that SalvaFattura just put into txtID.
                                SalvaItemSconto(txtID.Text, txtSconto.Text)

                            End If

                        End If

                    End If

                Else

                    'ESEGUO UPDATE FATTURA

                    If txtTipoPagamento.Text.ToUpper <> "PERSONALIZZATO" Then

                        ' Reached only when the payment type is not PERSONALIZZATO; for that type
                        ' an existing invoice keeps its stored header and payment rows.
                        ' TipoFatturazione stores the combo's index, not its text.
                        objDB = New clsSqlDB
                        objDB.sqlConnection = connDB
                        objDB.sqlTable = "Documenti"
                        objDB.sqlSetField("TipoFatturazione", CStr(cmbTipoFattura.SelectedIndex), clsSqlDB.sqlTipoDati.Numerico)
                        ' The customer link is only overwritten when a positive id is present, so
                        ' a blank field keeps the stored id_cli.
                        If Val(txtIdCliente.Text) > 0 Then objDB.sqlSetField("id_cli", txtIdCliente.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetField("tipoPagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Numerico)
                        ' Val turns an empty or non-numeric Tag into 0.
                        objDB.sqlSetField("id_pre", Val(txtRiferimentoPreferenze.Tag), clsSqlDB.sqlTipoDati.Numerico)
                        ' Only the exact text "SI" counts as true for Pagato and SplitPayment;
                        ' anything else is stored as False.
                        If cmbPagato.Text = "SI" Then objDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano) Else objDB.sqlSetField("Pagato", False, clsSqlDB.sqlTipoDati.Booleano)
                        If cmbSplitPayment.Text = "SI" Then objDB.sqlSetField("SplitPayment", True, clsSqlDB.sqlTipoDati.Booleano) Else objDB.sqlSetField("SplitPayment", False, clsSqlDB.sqlTipoDati.Booleano)
                        objDB.sqlSetField("CIG", txtCIG.Text, clsSqlDB.sqlTipoDati.Testo)
                        objDB.sqlSetField("CUP", txtCUP.Text, clsSqlDB.sqlTipoDati.Testo)
                        objDB.sqlSetField("Imponibile", txtImponibile.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetField("Iva", txtIva.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetField("Sconto", txtSconto.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetField("Totale", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
                        ' IvaArticoli is always set to True on update.
                        objDB.sqlSetField("IvaArticoli", True, clsSqlDB.sqlTipoDati.Booleano)
                        objDB.sqlSetWhere("id_sys", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlUpdate(False)

                        objDB = New clsSqlDB
                        objDB.sqlConnection = connDB
                        objDB.sqlTable = "Documenti_Pagamenti"
                        ' The WHERE clause matches on id_doc, so every payment row of the document
                        ' receives the same code and amount.
                        objDB.sqlSetField("CodicePagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Testo)
                        ' With split payment the stored amount is the taxable imponibile instead
                        ' of the total. For example, imponibile 100 plus IVA 22 gives Importo 100
                        ' rather than 122.
                        If cmbSplitPayment.Text = "SI" Then objDB.sqlSetField("Importo", txtImponibile.Text, clsSqlDB.sqlTipoDati.Numerico) Else objDB.sqlSetField("Importo", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlSetWhere("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
                        objDB.sqlUpdate(False)

                    End If

                End If

                ' The XML is regenerated for both new and updated invoices, using the numeric id
                ' now in txtID.
                getXmlFatturaElettronica(Val(txtID.Text), True, False)

                If bolStampa Then
                    ' From here on bolStampa means "printed", not "print requested".
                    bolStampa = StampaFattura()
                End If

                ' m_modified is cleared before the final messages, so the form treats its data as
                ' saved even if the user declines them.
                m_modified = False

                Me.Cursor = Cursors.Default


                ' With the "Driver Windows PDF" setting no closing message appears, and
                ' DialogResult is not set here.
                If My.Settings.StampaFattura <> "Driver Windows PDF" Then


                    If bolStampa Then

                        strError = "La Fattura è stata stampata correttamente?"

                        mdlLanguage.getLanguage("key_message_fatt_stamp_correttamente", strError, strError, False)

                        ' Only an OK answer sets the form's DialogResult, which closes it when it
                        ' is shown modally.
                        If mdlGenerale.MsgBoxExt(strError, False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then

                            Me.DialogResult = Windows.Forms.DialogResult.OK

                        End If
                    Else

                        ' This message goes to MsgBoxExt without a getLanguage lookup.
                        strError = "La Fattura è stata salvata con successo!"

                        If mdlGenerale.MsgBoxExt(strError, True, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then

                            Me.DialogResult = Windows.Forms.DialogResult.OK

                        End If

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks the fields one by one and stops at the first failure, focusing the field where it can
    ''' and returning False. Only the codice fiscale length warning can be overridden by the user.
    ''' </summary>
    Private Function CheckFatturePA() As Boolean

        ' At least one of surname or name must be filled in.
        If txtCognome.Text = String.Empty And txtNome.Text = String.Empty Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare il nome o la ragione sociale del cliente!", False, False, False, Nothing, "")
            txtCognome.Focus()
            Return False

        End If

        If txtIndirizzo.Text.Trim = String.Empty Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare il campo indirizzo!", False, False, False, Nothing, "")
            txtIndirizzo.Focus()
            Return False

        End If

        ' The CAP must be exactly 5 characters and numeric. "00100" passes, while "1234" fails the
        ' length check.
        If txtCap.Text.Length <> 5 Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare la lunghezza del Cap!", False, False, False, Nothing, "")
            txtCap.Focus()
            Return False

        End If

        If Not IsNumeric(txtCap.Text) Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare la validità del Cap!", False, False, False, Nothing, "")
            txtCap.Focus()
            Return False

        End If

        If txtCittà.Text.Trim = String.Empty Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare il campo città!", False, False, False, Nothing, "")
            txtCittà.Focus()
            Return False

        End If

        ' The province must be exactly two characters, for example "RM".
        If txtProvincia.Text.Length <> 2 Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare la lunghezza della provincia!", False, False, False, Nothing, "")
            txtProvincia.Focus()
            Return False

        End If

        If txtCodFiscale.TextLength > 0 Then
            ' Lengths 11 and 16 pass silently. Any other length asks the user, and only OK
            ' continues.
            If Not (txtCodFiscale.TextLength = 11 Or txtCodFiscale.TextLength = 16) Then

                If mdlGenerale.MsgBoxExt("Attenzione, controllare la lunghezza del codice fiscale inserito!" & vbCrLf & vbCrLf & "Vuoi continuare lo stesso?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then
                    Return False
                End If

            End If
        End If

        ' A "XXXXXXX" recipient code with a partita IVA returns True at once, which skips the
        ' codice fiscale, recipient code and country checks below.
        If txtCodiceDestinatario.Text = "XXXXXXX" And txtPartitaIva.Text.Length > 0 Then

            Return True

        End If


        ' AndAlso binds more loosely than And, so CheckCodiceFiscale runs only when there is no
        ' partita IVA, the code is "0000000" and the codice fiscale has 16 characters.
        If txtPartitaIva.Text = String.Empty And txtCodiceDestinatario.Text = "0000000" And txtCodFiscale.TextLength = 16 AndAlso Not (CheckCodiceFiscale(txtCodFiscale.Text, True)) Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare il codice fiscale inserito!", False, False, False, Nothing, "")
            Return False


        End If

        ' With index 1 ("NO", no split payment) the code must be exactly 7 characters.
        If cmbSplitPayment.SelectedIndex = 1 Then

            If txtCodiceDestinatario.TextLength <> 7 Then
                mdlGenerale.MsgBoxExt("Attenzione, codice destinatario errato." & vbCrLf & vbCrLf & "Controllare la lunghezza (7 caratteri) del codice destinatario!", False, False, False, Nothing, "")
                Return False
            End If
        Else
            ' With split payment ("SI") the code must be 6 or 7 characters and not all zeros. So
            ' "0000000" is rejected here even after the codice fiscale check above passes.
            If (txtCodiceDestinatario.TextLength <> 6 And txtCodiceDestinatario.TextLength <> 7) Or (txtCodiceDestinatario.Text = "000000" Or txtCodiceDestinatario.Text = "0000000") Then
                mdlGenerale.MsgBoxExt("Attenzione, codice destinatario errato." & vbCrLf & vbCrLf & "Controllare la lunghezza (6-7 caratteri) del codice destinatario!", False, False, False, Nothing, "")
                Return False
            End If
        End If

        ' The country code must be two characters, for example "IT".
        If txtNazione.Text.Length <> 2 Then

            mdlGenerale.MsgBoxExt("Attenzione, controllare il codice della Nazione!", False, False, False, Nothing, "")
            txtNazione.Focus()
            Return False

        End If

        Return True

    End Function

    Private Sub txtNumero_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNumero.Validating

        ' A True result from ValidateControl cancels validation, so focus stays on the field.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)

    End Sub

    Private Sub txtSconto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSconto.Validating
        ' A read-only discount field is not checked or recalculated.
        If txtSconto.ReadOnly Then Exit Sub
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 2)

        ' Non-numeric input is replaced with zero formatted to two decimals, so the check below
        ' always works with a number.
        If Not IsNumeric(txtSconto.Text) Then
            txtSconto.Text = FormatNumber(0, 2)
        End If

        If IsNumeric(txtSconto.Text) Then
            ' A discount larger than the total is rejected and reset. For example, total 50 and
            ' discount 60 gives the warning and a discount of 0. CalcolaTotali then recomputes the
            ' totals from the accepted value.
            If CDec(txtSconto.Text) > CDec(txtTotale.Text) Then
                MsgBoxExt("Attenzione, sconto non valido!", True, True, False, Nothing, "")

                txtSconto.Text = FormatNumber(0, 2)
            End If

            CalcolaTotali()
        End If

    End Sub

End Class
