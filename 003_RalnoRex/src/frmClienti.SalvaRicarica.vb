' Customer form logic: it fills a grid with the customer's accounting documents and totals, checks
' and writes the customer record, guards deletion and closing, and runs fidelity card top-ups.
' Salva runs every check before any database write, then inserts or updates depending on txtID and
' writes the resulting id back into txtID. CompilaMovimentiContabili, tsbDelete_Click and the
' recharge routines all read that id from txtID. Salva clears m_modified and btnChiudi_Click reads
' it. btnRicarica_Click checks the selection, the card and the user's permission before choosing a
' recharge routine, and both recharge routines shown here end with CompilaMovimentiFidelity when
' they succeed.
Partial Public Class frmClienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the movement grid for the customer in txtID and keeps two running totals.
    ''' decTotaleVendite adds every row that is not a recharge, and decSaldoAvere adds only the
    ''' unpaid ones. For example, rows of 50 paid, 30 unpaid and a 20 recharge give sales of 80 and
    ''' a debt of 30.
    ''' </summary>
    Private Sub CompilaMovimentiContabili()
        Dim objCommand As New SqlClient.SqlCommand
        Dim objReader As SqlClient.SqlDataReader
        Dim intRiga As Integer
        Dim decTotaleVendite As Decimal = 0
        Dim decSaldoAvere As Decimal = 0

        intRiga = 0

        Me.Cursor = Cursors.WaitCursor
        ' Clearing first keeps repeated calls from stacking duplicate rows.
        Me.dgMovimentoContabile.Rows.Clear()

        objCommand.Connection = connDB
        ' The same parameter matches either id_cli or id_pre, so documents linked through id_pre
        ' also appear. The join goes through documenti.id_cli, so each row shows the name of the
        ' document's own customer. Zero-total and 'DEL' documents are left out, and rows are
        ' ordered newest first.
        objCommand.CommandText = "SELECT " & _
        " Documenti.id_sys, Documenti.Data, Documenti.Ora, Documenti.Numero, Documenti.Registro, Documenti.id_cli, " & _
        " Clienti.Cognome, Clienti.Nome, Documenti.tipoDocumento, Documenti.tipoPagamento, " & _
        " Documenti.totale, Documenti.pagato, Documenti.GuidRicevutaFiscale, Documenti.Note" & _
        " FROM Documenti" & _
        " INNER JOIN Clienti ON documenti.id_cli=Clienti.id_sys " & _
        " WHERE (Documenti.id_cli=@id_cli OR Documenti.id_pre=@id_cli) " & _
        " AND Documenti.totale<>0 AND Documenti.tipoDocumento<>'DEL'" & _
        " ORDER BY Documenti.Data DESC, Documenti.id_sys DESC"
        objCommand.Parameters.AddWithValue("@id_cli", txtID.Text)
        objReader = objCommand.ExecuteReader()
        Do While objReader.Read = True

            intRiga += 1

            ' Any code not listed below keeps the default label. Each test compares the
            ' upper-cased code, so lower-case codes map too.
            Dim strDocumento As String = "SCONTRINO"

            If objReader("tipoDocumento").ToString.ToUpper = "SCO" Then
                strDocumento = "SCONTRINO"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "FAT" Then
                strDocumento = "FATTURA"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "RIC" Then
                strDocumento = "RICEVUTA"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "TIC" Then
                strDocumento = "TRAINING"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "NCV" Then
                strDocumento = "NOTA CREDITO"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "NDV" Then
                strDocumento = "NOTA DI DEBITO"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "SOS" Then
                strDocumento = "SOSPESO"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "ODL" Then
                strDocumento = "ORDINE"
            End If

            If objReader("tipoDocumento").ToString.ToUpper = "DEL" Then
                strDocumento = "ELIMINATO"
            End If

            ' A note containing the card marker turns the row into a recharge, whatever its
            ' document code. The match ignores case because of ToUpper.
            If objReader("Note").ToString.ToUpper.Contains("FIDELITY CARD N.") Then
                strDocumento = "RICARICA"
            End If

            ' Rows.Add returns the new row's index, which the styling below uses. The second
            ' column is left empty. Numero and Registro are joined directly, so 12 and "A" become
            ' "12A". Totale is formatted as currency with two decimals.
            Dim intID As Integer = Me.dgMovimentoContabile.Rows.Add(New Object() {objReader("id_sys"), Nothing, objReader("Data"), objReader("Numero") & objReader("Registro"), _
                                                                            strDocumento & " - " & objReader("Cognome").ToString.ToUpper & " " & objReader("Nome").ToString.ToUpper, FormatCurrency(objReader("Totale"), 2), objReader("Pagato")})

            ' Credit notes get the whole row in red. A recharge row never reaches this branch,
            ' because its label was already replaced.
            If strDocumento = "NOTA CREDITO" Then
                Me.dgMovimentoContabile.Rows(intID).DefaultCellStyle.ForeColor = Color.FromArgb(192, 0, 0)
            End If

            ' Recharge rows are shown in green and stay out of both totals. Any other row adds to
            ' the sales total. If Pagato is 0, it also adds to the customer's debt and its amount
            ' cell turns red. Totals are added with the sign stored in the database.
            If objReader("Note").ToString.ToUpper.Contains("FIDELITY CARD N.") Then
                Me.dgMovimentoContabile.Rows(intID).DefaultCellStyle.ForeColor = Color.Green
            Else
                If objReader("Pagato") = 0 Then
                    Me.dgMovimentoContabile.Rows(intID).Cells("ConImporto").Style.ForeColor = Color.FromArgb(192, 0, 0)
                    decSaldoAvere += objReader("Totale")
                End If

                decTotaleVendite += objReader("Totale")
            End If


            ' The form repaints once, at the 100th row, so a long load shows progress.
            If intRiga = 100 Then Me.Refresh()

        Loop
        ' The reader is closed before anything else can use the shared connDB. Without multiple
        ' active result sets, the connection can't run another command while this reader is open.
        objReader.Close()
        objCommand.Dispose()

        Me.dgMovimentoContabile.ClearSelection()

        Me.lblSaldoAvere.Text = "Debito Cliente: " & FormatCurrency(decSaldoAvere, 2)
        Me.lblMovimentiContabili.Text = "Movimenti Contabili: " & FormatCurrency(decTotaleVendite, 2)
        Me.Cursor = Cursors.Default

    End Sub

    'Salva
    Private Sub tsbSalva_Click(sender As System.Object, e As System.EventArgs) Handles btnSalva.Click
        Salva(True)
    End Sub
    ''' <summary>
    ''' When bolMessage is False, the card-number, email and phone checks are skipped, and no
    ''' success message or DialogResult is set. The field check, the recipient code length, the VAT
    ''' number and the account check always run.
    ''' </summary>
    Private Sub Salva(Optional ByVal bolMessage As Boolean = True)

        Dim sqlDB As New clsSqlDB
        Dim msg As Object = String.Empty

        ' An empty recipient code becomes a seven-character default before the length rule, so an
        ' empty field passes. The box keeps that value even if a later check stops the save.
        If Me.txtCodiceDestinatarioSDI.Text = String.Empty Then Me.txtCodiceDestinatarioSDI.Text = "0000000"

        ' On failure the alert shows the text from clsControllaCampi.getError and nothing is
        ' written.
        If clsControllaCampi.controllaDati = False Then
            msg = "Attenzione controllare i seguenti campi:"
            getLanguage("key_message_controlla_campi", msg, msg, False)
            MsgAlert(clsControllaCampi.getError, "info", False, False)
            Exit Sub
        End If

        ' Only lengths 6 and 7 are accepted.
        If Not (txtCodiceDestinatarioSDI.TextLength = 6 Or txtCodiceDestinatarioSDI.TextLength = 7) Then
            MsgAlert("Attenzione, controllare la lunghezza del codice destinatario!", "info", False, False)
            Exit Sub
        End If

        If Not CheckPartitaIVA(Me.txtPartitaIva.Text, False, True) Then
            Exit Sub
        End If

        ' Choosing a card type (SelectedIndex above -1) makes card number, email and phone
        ' required, but only when bolMessage is True. The checks run in this order: card, email
        ' format, email presence, phone. The first failure moves focus to its field and stops.
        If Me.cmbTipoFidelityCard.SelectedIndex > -1 And Me.txtFidelityCard.Text = String.Empty Then
            If bolMessage Then
                MsgBoxExt("Attenzione, inserire una fidelity card!", True, False, False, Nothing, "")
                Me.txtFidelityCard.Focus()
                Exit Sub
            End If
        End If

        ' The email format is checked for any customer with an email, not only card holders.
        If Not (Me.txtEmail.Text = String.Empty) And bolMessage Then
            If Not IsValidEmailFormat(Me.txtEmail.Text) Then
                MsgBoxExt("Attenzione, inserire una email valida per un cliente con la FidelityCard!", True, False, False, Nothing, "")
                Me.txtEmail.Focus()
                Exit Sub
            End If
        End If

        If Me.cmbTipoFidelityCard.SelectedIndex > -1 And Me.txtEmail.Text = String.Empty Then
            If bolMessage Then
                MsgBoxExt("Attenzione, inserire una email valida per un cliente con la FidelityCard!", True, False, False, Nothing, "")
                Me.txtEmail.Focus()
                Exit Sub
            End If
        End If


        If Me.cmbTipoFidelityCard.SelectedIndex > -1 And Me.txtTelefono.Text = String.Empty Then
            If bolMessage Then
                MsgBoxExt("Attenzione, inserire una telefono per un cliente con la FidelityCard!", True, False, False, Nothing, "")
                Me.txtTelefono.Focus()
                Exit Sub
            End If
        End If


        ' With the accounting module on, an account must be chosen before saving.
        If m_modulo_contabilita Then
            If Me.txtConto.Text = String.Empty Then
                MsgBoxExt("Attenzione, selezionare un conto economico!", True, False, False, Nothing, "")
                Me.txtConto.Focus()
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "Clienti"

        ' Each sqlSetField call queues one column, its value and its type for the insert or update
        ' below. Combo boxes are stored by SelectedIndex, so an empty selection stores -1. The Tag
        ' values of txtRiferiementoFattura, txtCategoria and txtConto must not be Nothing, or
        ' ToString throws.
        sqlDB.sqlSetField("NTessera", Me.txtFidelityCard.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("TipoFidelityCard", Me.cmbTipoFidelityCard.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("id_rif", Me.txtRiferiementoFattura.Tag.ToString, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("id_cat", Me.txtCategoria.Tag.ToString, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Cognome", Me.txtCognome.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Nome", Me.txtNome.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Indirizzo", Me.txtIndirizzo.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Cap", Me.txtCap.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Citta", Me.txtCittà.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Provincia", Me.txtProvincia.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Riferimento", Me.txtRiferimentoCliente.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Nazione", Me.txtNazione.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("PartitaIva", Me.txtPartitaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("CodFiscale", Me.txtCodFiscale.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Prefisso", Me.txtPrefisso.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Telefono", Me.txtTelefono.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Telefono2", Me.txtTelefono2.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Email", Me.txtEmail.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Password", Me.txtFidelityCardPassword.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Sconto", Me.txtSconto.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' This column takes the combo's SelectedValue rather than its index.
        sqlDB.sqlSetField("id_sco", Me.cmbScontoId.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("CodiceUfficio", Me.txtCodiceDestinatarioSDI.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Newsletter", Me.cmbNewsletter.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Delivery", Me.cmbDelivery.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Listino", Me.cmbDeliveryListino.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("BlackList", Me.cmbBalckList.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Note", Me.txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Disattivato", Me.cmbDisattivato.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("ScadenzaFidelityCard", Me.txtFidelityCardScadenza.Text, clsSqlDB.sqlTipoDati.DataOra)
        sqlDB.sqlSetField("id_con", Me.txtConto.Tag.ToString, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("tag", getTag.ToString, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("DataNascita", Me.txtDataNascita.Text, clsSqlDB.sqlTipoDati.DataOra)

        ' In VB an empty txtID compares equal to Nothing, so a new customer is inserted. Otherwise
        ' the row with that id_sys is updated.
        If Me.txtID.Text = Nothing Then
            sqlDB.sqlInsert(False)
        Else
            sqlDB.sqlSetWhere("id_sys", Me.txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlUpdate(False)
        End If

        ' On a database error the cursor is restored and m_modified stays set, so closing still
        ' asks for confirmation.
        If sqlDB.sqlErrorNumber <> 0 Then
            Me.Cursor = Cursors.Default
            MsgAlert(sqlDB.sqlErrorDescription, "error", False, False)
            Exit Sub
        End If

        ' After an insert, txtID takes the new id, so the next save updates this record instead of
        ' inserting a second one.
        Me.txtID.Text = sqlDB.sqlID

        Me.m_modified = False

        sqlDB = Nothing

        Me.Cursor = Cursors.Default

        If bolMessage Then
            msg = "Salvataggio effettuato con successo"
            getLanguage("key_message_salvataggio_effettuato_registrazione", msg, msg, False)
            MsgAlert(msg, "success", False, False)

            ' If the form was opened with ShowDialog, setting DialogResult closes it and reports
            ' OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub


    ''' <summary>
    ''' Deletion needs the permission and an empty movement grid. It therefore relies on
    ''' CompilaMovimentiContabili having filled the grid for this customer. After a successful
    ''' delete, tsbNuovo_Click resets the form.
    ''' </summary>
    Private Sub tsbDelete_Click(sender As System.Object, e As System.EventArgs)
        If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then
            If Me.dgMovimentoContabile.RowCount > 0 Then
                Dim msg As Object = "Attenzione, non è possibile eliminare il cliente perchè ci sono movimenti contabili associati!"
                getLanguage("key_nonè_possibile_eliminare_ilcliente", msg, msg, False)
                MsgBoxExt(msg, False, False, False, Nothing, "")
                Exit Sub
            End If
            If recordDelete(connDB, "clienti", "id_sys", Me.txtID.Text, True) Then
                tsbNuovo_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        ' AndAlso means confirmation is asked only when there are unsaved changes.
        If Me.m_modified AndAlso MsgBoxExt("Attenzione, vuoi chiudere senza salvare?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        Me.Close()
    End Sub

    Private Sub tsbTastiera_Click(sender As System.Object, e As System.EventArgs)
        ApriTastieraWindows(Me, True, False)
    End Sub

    ''' <summary>
    ''' This one handler serves several fields. Entering any of them copies the VAT number into an
    ''' empty tax code and selects it, so typing replaces the copy.
    ''' </summary>
    Private Sub txtCodFiscale_Enter(sender As System.Object, e As System.EventArgs) Handles txtCodFiscale.Enter, txtSconto.Enter, txtCodiceDestinatarioSDI.Enter, txtRiferimentoCliente.Enter, txtCategoria.Enter, txtDataNascita.Enter
        If Me.txtPartitaIva.Text <> String.Empty And Me.txtCodFiscale.Text = String.Empty Then
            Me.txtCodFiscale.Text = Me.txtPartitaIva.Text
            Me.txtCodFiscale.SelectAll()
        End If
    End Sub

    Private Sub btnRicarica_Click(sender As Object, e As System.EventArgs) Handles btnRicarica.Click
        Dim msg As Object = String.Empty

        If Me.txtID.Text = String.Empty Then
            msg = "Attenzione, selezionare un cliente per utilizzare la funzione!"
            getLanguage("key_message_selezionare_cliente_ricaricare", msg, msg, False)
            frmMsgBox.lblText.Text = msg
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        If Me.txtFidelityCard.Text = String.Empty Then
            msg = "Attenzione, Fidelity Card assente!"
            getLanguage("key_message_fidelitycard_assente", msg, msg, False)
            frmMsgBox.lblText.Text = msg
            frmMsgBox.ShowDialog()
            Me.txtFidelityCard.Focus()
            Exit Sub
        End If

        If getAutorizzazioneUtente(m_Key_Fun_RicaricaFidelityCard, True, True) = False Then
            Exit Sub
        End If

        ' Two fixed m_Attivita_Piva values always use FidelityCaricaRicarica. For any other value,
        ' FidelityCardTipo 0 does the same and every other setting goes to FidelityScaricaPunti.
        If m_Attivita_Piva = "00000000001" Or m_Attivita_Piva = "00000000002" Then
            FidelityCaricaRicarica()
        Else
            If My.Settings.FidelityCardTipo = 0 Then
                FidelityCaricaRicarica()
            Else
                FidelityScaricaPunti()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads an amount from the numeric keypad and records it in clienti_movimenti. A zero amount
    ''' cancels. The sign chooses the type: 25 is stored as "R" with importo 25, and -15 as "S" with
    ''' importo -15. Each movement gets a fresh GUID.
    ''' </summary>
    Private Sub FidelityCaricaEuroPagamenti()
        Dim msg As Object = String.Empty
        Dim msg_confirm As Object = String.Empty

        Dim frmKey As New frmTastieraNumerica
        frmKey.m_Title = "Ricarica Card"
        frmKey.btnPercentuale.Visible = False
        frmKey.btnPer.Visible = False
        frmKey.ShowDialog()
        ' The value is read before Dispose releases the keypad form.
        Dim decResult As Decimal = frmKey.m_Value
        frmKey.Dispose()


        If decResult = 0 Then Exit Sub

        frmMsgBox.lblText.Text = "Vuoi confermare la ricarica di " & FormatCurrency(decResult, 2) & " ?"

        If frmMsgBox.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        If decResult = 0 Then Exit Sub

        Dim objSql As New clsSqlDB

        objSql.sqlConnection = connDB
        objSql.sqlTable = "clienti_movimenti"
        objSql.sqlSetField("GuidMovimento", System.Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)
        objSql.sqlSetField("id_cli", Me.txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        If decResult > 0 Then
            objSql.sqlSetField("tipo", "R", clsSqlDB.sqlTipoDati.Testo)
        Else
            objSql.sqlSetField("tipo", "S", clsSqlDB.sqlTipoDati.Testo)
        End If

        objSql.sqlSetField("data", Now, clsSqlDB.sqlTipoDati.Testo)
        objSql.sqlSetField("importo", decResult, clsSqlDB.sqlTipoDati.Numerico)
        objSql.sqlInsert(False)

        ' If the insert fails, nothing is logged, printed or refreshed.
        If objSql.sqlErrorNumber <> 0 Then
            MsgBox(objSql.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The action is logged under "RIC-CRD" with the card number, the customer name and the
        ' amount.
        WriteLogUtente(m_Login_Id, Now, 0, "CARD N. " & Me.txtFidelityCard.Text.ToUpper & " - " & Me.txtCognome.Text.ToUpper & " " & Me.txtNome.Text.ToUpper & " - " & FormatCurrency(decResult, 2), "RIC-CRD", 0, String.Empty, 0, String.Empty, 0, 0, 0, 0, "")

        StampaRicaricaFidelityCard(Me.txtFidelityCard.Text, Me.txtCognome.Text, Me.txtNome.Text, Me.txtRiferimentoCliente.Text, decResult, 0, "")

        msg = "Ricarica di "
        msg_confirm = " effettuata con successo"
        getLanguage("key_message_ricarica_di", msg, msg, False)
        getLanguage("key_message_effettuata_successo", msg_confirm, msg_confirm, False)

        MsgBoxExt(msg & FormatCurrency(decResult, 2) & msg_confirm, True, True, False, Nothing, "")

        objSql = Nothing
        CompilaMovimentiFidelity()
    End Sub

    ''' <summary>
    ''' Opens the charge dialog for this customer and takes back separate euro, points and minutes
    ''' amounts. All three at zero means the dialog was cancelled.
    ''' </summary>
    Private Sub FidelityCaricaRicarica()
        Dim msg As Object = String.Empty
        Dim msg_confirm As Object = String.Empty

        Dim form As New frmFidelityCardCarica
        form.m_id_cliente = Val(Me.txtID.Text)
        form.ShowDialog()
        form.Dispose()

        '==========================
        'Ricarica Fidelity Card
        '==========================

        Dim decEuro As Decimal = form.m_result_euro
        Dim decPunti As Decimal = form.m_result_punti
        Dim decMinuti As Decimal = form.m_result_minuti

        If decEuro = 0 And decPunti = 0 And decMinuti = 0 Then Exit Sub


        'Chiedo conferma della ricarica in euro
        If decEuro > 0 Then
            ' Each positive amount needs its own confirmation. Declining any of them stops the
            ' whole recharge before anything is written.
            If MsgBoxExt("Vuoi confermare la ricarica di " & FormatCurrency(decEuro, 2) & " ?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        'Chiedo conferma della ricarica dei minuti
        If decMinuti > 0 Then
            If MsgBoxExt("Vuoi confermare la ricarica dei minuti " & decMinuti & " ?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If


        If decPunti > 0 Then
            If MsgBoxExt("Vuoi confermare la ricarica di punti " & decPunti & " ?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        ' setClienteFidelityCardRicarica does the write. When it returns False, the log, receipt
        ' and refresh below are skipped.
        If setClienteFidelityCardRicarica(Me.txtID.Text, decEuro, decPunti, decMinuti) = False Then
            Exit Sub
        End If

        ' The log entry carries only the euro amount, even when points or minutes were also added.
        WriteLogUtente(m_Login_Id, Now, 0, "CARD N. " & Me.txtFidelityCard.Text.ToUpper & " - " & Me.txtCognome.Text.ToUpper & " " & Me.txtNome.Text.ToUpper & " - " & FormatCurrency(decEuro, 2), "RIC-CRD", 0, String.Empty, 0, String.Empty, 0, 0, 0, 0, "")

        ' The credit is read back after the write, so the receipt shows the balance including this
        ' recharge.
        Dim descrizione_riferimento As String = "SALDO FIDELITY CARD " & FormatNumber(getClienteFidelityCard(Val(Me.txtID.Text), "").fidelity_card_credito, 2)

        ' A receipt is printed only for euro or minutes; a points-only recharge prints nothing.
        If decEuro > 0 Or decMinuti > 0 Then
            StampaRicaricaFidelityCard(Me.txtFidelityCard.Text, Me.txtCognome.Text, Me.txtNome.Text, Me.txtRiferimentoCliente.Text, decEuro, decMinuti, descrizione_riferimento)
        End If

        MsgAlert("Ricarica effettuata con successo.", "success", False, False)


        ' Refreshes the card movements so the new recharge appears.
        CompilaMovimentiFidelity()
    End Sub

End Class
