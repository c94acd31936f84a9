' Handles the client form's accounting, fidelity card, category and tag panels. Clicking the paid
' checkbox of an unpaid document, after a permission check and a confirmation, marks it paid in
' the Documenti table through AggiornaStatoPagamento and then recomputes the client's debt from
' the grid. Tags exist only as buttons inside flpTag: AddTag creates them, getTagExist blocks
' duplicates, getTag joins their texts and CompilaTag splits a stored string back into buttons.
' Clearing txtID while duplicating a card also hides the duplicate button through
' txtID_TextChanged.
Imports System.ComponentModel

Partial Public Class frmClienti
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione Movimento Contabile"
    Private Sub dgMovimentoContabile_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMovimentoContabile.CellClick
        If e.ColumnIndex = dgMovimentoContabile.Columns("ConPagato").Index AndAlso e.RowIndex >= 0 Then '//Click sulla casella del checkBox.
            Dim id_doc As Long = dgMovimentoContabile("id_doc", e.RowIndex).Value
            ' A checked cell converts to -1 as a Long, so the test below only lets documents not
            ' yet paid go on.
            Dim bPagato As Long = dgMovimentoContabile("ConPagato", e.RowIndex).Value
            Dim i As Integer = 0, decSaldoAvere As Decimal : decSaldoAvere = 0

            If bPagato <> -1 AndAlso mdlApplication.getAutorizzazioneUtente(mdlApplication.m_Key_Frm_GestioneSospesi, True, True) Then '//Verifico e abilito solo gli importi del DARE.
                If MsgBoxExt("Attenzione, vuoi pagare il documento selezionato?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                    '//Aggiorno lo stato del pagamento del documento.
                    AggiornaStatoPagamento(id_doc)

                    ' The cell is set before the loop so the document just paid drops out of the
                    ' debt total.
                    dgMovimentoContabile("ConPagato", e.RowIndex).Value = True '//Pagamento effetuato

                    '//Calcolo il Saldo Avere del Cliente in sessione.
                    For i = 0 To dgMovimentoContabile.Rows.Count - 1 Step 1
                        ' Debt is the sum of ConImporto over unpaid rows, e.g. unpaid 50 and 20
                        ' with a paid 30 give 70.
                        If dgMovimentoContabile("ConPagato", i).Value = False Then
                            decSaldoAvere = decSaldoAvere + dgMovimentoContabile("ConImporto", i).Value
                        End If
                    Next
                    lblSaldoAvere.Text = "Debito Cliente: " & FormatCurrency(decSaldoAvere, 2)

                    MsgBoxExt("Pagamento sospeso effettuato con successo!", True, True, False, Nothing, "")
                End If
            End If
        End If
    End Sub

    Private Sub AggiornaStatoPagamento(ByVal id_doc As Long)
        ' A zero or negative id skips the update, so nothing is written.
        If id_doc > 0 Then
            Dim oSql As New clsSqlDB
            With oSql
                .sqlConnection = connDB
                .sqlTable = "Documenti"

                '//Eseguo l'aggiornamento del STATO DEL PAGAMENTO sulla tabella [Documenti] associando anche un GUID sulla ricevuta di pagamento.
                .sqlSetField("Pagato", CType(True, String), clsSqlDB.sqlTipoDati.Booleano)
                ' Each payment gets a fresh GUID, so paying the same document again replaces the
                ' earlier receipt identifier.
                .sqlSetField("GuidRicevutaFiscale", System.Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)

                ' Only the Documenti row whose id_sys equals id_doc is updated.
                .sqlSetWhere("id_sys", id_doc, clsSqlDB.sqlTipoDati.Numerico)
                .sqlUpdate(False)
            End With
        End If
    End Sub
#End Region

#Region "Dichiarazione Movimento Fidelity"
    Private Sub btnStampaMovimentiCard_Click(sender As Object, e As EventArgs) Handles btnStampaMovimentiCard.Click
        ' At least two rows are required; a single row is treated as nothing to print.
        If dgMovimentoFidelity.Rows.Count > 1 Then
            Call StampaGrid(dgMovimentoFidelity, "Movimenti Fidelity Card - " & txtFidelityCard.Text, "", Nothing, False, True, True, 0, False, False, True)
        Else
            MsgBoxExt("Attenzione, non ci sono movimenti da stampare!", True, True, False, Nothing, "")
        End If
    End Sub
#End Region

#Region "Dichiarazione Categorie dei clienti"
    Private Sub btnGestioneCategoria_Click(sender As Object, e As EventArgs) Handles btnGestioneCategoria.Click
        frmClientiCategorie.ShowDialog()
        ' Disposing the default instance after the modal dialog closes lets the next click open a
        ' new form.
        frmClientiCategorie.Dispose()
    End Sub
#End Region

#Region "Compilazione automatica tipo fidelity card"
    Private Sub cmbTipoFidelityCard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoFidelityCard.SelectedIndexChanged
        ' The Focused check limits the automatic expiry to changes the user makes in the combo,
        ' and an expiry already entered is kept.
        If cmbTipoFidelityCard.Focused = True And txtFidelityCardScadenza.Text = String.Empty Then
            ' The expiry becomes one year from today, e.g. a card set up today expires on this
            ' date next year, converted to text.
            txtFidelityCardScadenza.Text = Today.AddYears(1)
        End If
    End Sub
#End Region

#Region "Duplica Fidelity Card"
    Private Sub btnDuplicaFidelityCard_Click(sender As Object, e As EventArgs) Handles btnDuplicaFidelityCard.Click
        If txtID.Text <> String.Empty AndAlso txtFidelityCard.Text <> String.Empty Then
            If MsgBoxExt("Vuoi creare una nuova fidelity card per il cliente selezionato?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                ' Clearing txtID raises txtID_TextChanged, which hides the duplicate button; the
                ' other client fields stay filled.
                txtID.Clear()
                txtFidelityCard.Clear()

                '//Svuoto la griglia 
                dgMovimentoContabile.Rows.Clear()
                dgMovimentoFidelity.Rows.Clear()

                txtFidelityCard.Focus()
                MsgBoxExt("Associa la nuova fidelity card e confermare con il comando salva.", False, False, False, Nothing, "")
            End If
        End If
    End Sub
#End Region

    Private Sub txtID_TextChanged(sender As Object, e As EventArgs) Handles txtID.TextChanged
        If txtID.Text <> String.Empty Then
            btnDuplicaFidelityCard.Visible = True
        Else
            btnDuplicaFidelityCard.Visible = False
        End If
    End Sub

#Region "Dichiarazione gestione Tag Clienti"
    ''' <summary>
    ''' The same handler runs on a click of the button and on a click of the tag panel's empty area.
    ''' </summary>
    Private Sub btnRicercaTag_Click(sender As Object, e As EventArgs) Handles btnRicercaTag.Click, flpTag.Click
        Dim txtCliente As New TextBox, txtTag As New TextBox
        ' A tag is added only when SceltaClienteTag returns True, using the text it left in
        ' txtTag.
        If SceltaClienteTag(frmCassa, txtCliente, txtTag) = True Then
            AddTag(txtTag.Text)
        End If
        txtTag.Dispose()
    End Sub

    Private Sub btnElencoTag_Click(sender As Object, e As EventArgs) Handles btnElencoTag.Click
        frmClientiCategorie.ShowDialog()
        frmClientiCategorie.Dispose()
    End Sub

    Private Sub AddTag(ByVal sTag As String)
        ' Empty text and tags already present are ignored, so one tag never appears twice.
        If sTag <> String.Empty AndAlso Not getTagExist(sTag) Then
            Dim btnTag As New Button
            ' The tag is held in both Tag and Text; getTag and getTagExist read Text.
            btnTag.Tag = sTag
            btnTag.Text = sTag
            btnTag.FlatStyle = FlatStyle.Flat
            btnTag.BackColor = Color.FromArgb(0, 103, 192)
            btnTag.ForeColor = Color.White
            btnTag.Visible = True
            btnTag.AutoSize = False
            btnTag.Width = 120
            btnTag.Cursor = Cursors.Hand
            ' Clicking a tag button asks whether to remove it instead of selecting it.
            AddHandler btnTag.Click, AddressOf deleteTag
            flpTag.Controls.Add(btnTag)
        End If
    End Sub

    Private Function getTag() As String
        Dim i As Integer = 0, sTag As String = String.Empty
        For i = 0 To flpTag.Controls.Count - 1 Step 1
            ' Every tag is followed by a semicolon, e.g. VIP and Bar give "VIP;Bar;".
            sTag = sTag & flpTag.Controls(i).Text & ";"
        Next
        Return sTag
    End Function

    Private Function getTagExist(ByVal sTag As String) As Boolean
        Dim i As Integer = 0, bTag As Boolean = False
        For i = 0 To flpTag.Controls.Count - 1 Step 1
            ' The comparison ignores case, so "vip" matches an existing "VIP".
            If sTag.ToUpper = flpTag.Controls(i).Text.ToUpper Then
                bTag = True
                Exit For
            End If
        Next

        Return bTag
    End Function

    Private Function deleteTag(ByVal sender As Object, ByVal e As EventArgs) As String
        If MsgBoxExt("Attenzione, vuoi eliminare il tag " & sender.text & "?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            ' Disposing the button takes it out of flpTag, so later getTag and getTagExist calls
            ' no longer see it.
            sender.Dispose()
        End If
    End Function

    Private Sub CompilaTag(ByVal sTag As String)
        Dim i As Integer = 0, sArray() As String = {sTag}

        If sTag.Contains(",") Then sArray = Split(sTag, ",")
        ' When both separators appear, the semicolon split replaces the comma split.
        If sTag.Contains(";") Then sArray = Split(sTag, ";")

        ' A trailing separator leaves an empty last item, e.g. "VIP;Bar;" gives "VIP", "Bar" and
        ' "", and AddTag skips the empty one.
        For i = 0 To sArray.Length - 1 Step 1
            AddTag(sArray(i).ToString)
        Next
    End Sub
#End Region

    Private Sub txtDataNascita_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDataNascita.Validating
        ' A True result from ValidateControl cancels validation and keeps focus on the birth date
        ' field.
        e.Cancel = ValidateControl(ValidateTipoDati.Data, sender, 2)
    End Sub

#Region "Richiamo report delle prenotazioni del cliente."
    Private Sub btnPrenotazioni_Click(sender As Object, e As EventArgs)
        With frmReportPrenotazioni
            ' Val returns 0 when txtID is empty or not numeric.
            .m_id_cliente = Val(txtID.Text)
            .ShowDialog()
            .Dispose()
        End With
    End Sub
#End Region


End Class
