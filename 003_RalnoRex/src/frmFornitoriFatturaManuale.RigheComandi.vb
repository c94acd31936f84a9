' Manages the line grid and the command buttons of a form for entering a supplier document by
' hand. m_Tipo "F" stores prices as positive amounts and "N" as negative ones. Grid clicks edit
' quantity, VAT and purchase price through a numeric keypad dialog or delete a row, and double
' clicks link a row to an article in Documenti_Item. BoolModifica gates editing, and btnNuovo
' resets the whole form; it is also called after a deletion. Saving validates the fields, may
' collect accounting accounts, then calls SalvaFornitore and SalvaFattura and offers a PDF.
' connDB, txtID, MC_GUID and m_Tipo are shared across these steps.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports SD = System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class frmFornitoriFatturaManuale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when BoolModifica is True and the click is on a data row, since header clicks give
    ''' RowIndex -1. Keypad columns are edited through a modal dialog, so the grid itself stays
    ''' read-only for them.
    ''' </summary>
    Private Sub dgArticoli_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgArticoli.CellClick
        Dim SQLString As String = String.Empty


        ' Resetting on every click means only the CodiceArticolo and Descrizione columns become
        ' editable, and only right after one of them is clicked.
        dgArticoli.ReadOnly = True

        If BoolModifica = True Then

            If e.RowIndex >= 0 Then
                If e.ColumnIndex = dgArticoli.Columns("imgScelta").Index Then
                    ' A removed row cannot match any of the later column checks, because
                    ' e.ColumnIndex is the delete-image column, but the totals below are still
                    ' recalculated so they reflect the removal.
                    Call deleteRow(e.RowIndex)
                End If
                If e.ColumnIndex = dgArticoli.Columns("CodiceArticolo").Index Then
                    dgArticoli.ReadOnly = False


                    dgArticoli.Item("CodiceArticolo", e.RowIndex).Selected = True

                End If
                If e.ColumnIndex = dgArticoli.Columns("Descrizione").Index Then
                    dgArticoli.ReadOnly = False
                    dgArticoli.Item("Descrizione", e.RowIndex).Selected = True

                End If
                If e.ColumnIndex = dgArticoli.Columns("Quantita").Index Then
                    Dim tastiera As New frmTastieraNumerica
                    tastiera.m_Title = "Quantità"
                    tastiera.m_Decimal = Me.m_Decimal
                    ' The keypad is seeded with the current cell value, and the result is written
                    ' back formatted to m_Decimal places; for example, 2.5 with m_Decimal 2
                    ' becomes "2.50".
                    tastiera.m_Value = dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value
                    tastiera.txtDisplay.Select()
                    If tastiera.ShowDialog = Windows.Forms.DialogResult.OK Then
                        dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(tastiera.m_Value, Me.m_Decimal)
                    End If
                    tastiera.Dispose()
                End If
                If e.ColumnIndex = dgArticoli.Columns("Iva").Index Then
                    Dim tastiera As New frmTastieraNumerica
                    tastiera.m_Title = "Iva"
                    tastiera.m_Decimal = Me.m_Decimal
                    tastiera.m_Value = dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value
                    tastiera.txtDisplay.Select()
                    If tastiera.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' VAT is stored as an integer, and CInt rounds halves to the even number,
                        ' so 21.5 becomes 22 and 22.5 also becomes 22.
                        dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value = CInt(tastiera.m_Value)
                    End If
                    tastiera.Dispose()
                End If
                If e.ColumnIndex = dgArticoli.Columns("PrezzoA").Index Then
                    Dim tastiera As New frmTastieraNumerica
                    tastiera.m_Title = "Prezzo Acquisto"
                    tastiera.m_Decimal = Me.m_Decimal

                    ' The keypad always shows a positive price because "N" rows hold negative
                    ' prices. The cell must hold a value that CDec can convert.
                    tastiera.m_Value = Math.Abs(CDec(dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value))

                    tastiera.txtDisplay.Select()
                    If tastiera.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The sign is re-applied from the document type: entering 10 stores
                        ' "10.00" for "F" and "-10.00" for "N". Any other m_Tipo leaves the cell
                        ' unchanged.
                        If m_Tipo = "F" Then
                            dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(tastiera.m_Value, Me.m_Decimal)
                        End If
                        If m_Tipo = "N" Then
                            dgArticoli.Item(e.ColumnIndex, e.RowIndex).Value = FormatNumber(-tastiera.m_Value, Me.m_Decimal)
                        End If
                    End If
                    tastiera.Dispose()
                End If

                ' Runs after any click on a data row while editing is enabled, even when no value
                ' changed.
                Call CalcolaTotali(False)

            End If
        End If
    End Sub


    ''' <summary>
    ''' Double click on CodiceArticolo links an unlinked row to an article, and double click on
    ''' Descrizione opens the linked article. Exceptions from either branch are shown in a message
    ''' box.
    ''' </summary>
    Private Sub dgArticoli_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellDoubleClick

        If dgArticoli.CurrentRow Is Nothing OrElse e.RowIndex < 0 Then
            Exit Sub
        End If

        'Richiamo maschera articolo
        Try
        If e.ColumnIndex = dgArticoli.Columns("CodiceArticolo").Index Then
            ' Only rows with an empty article code open the import dialog, which receives every
            ' value of the row.
            If dgArticoli.Item("CodiceArticolo", e.RowIndex).Value = String.Empty Then
                frmImportArticoloFA.m_id_riga_doc = dgArticoli.Item("id_sys", e.RowIndex).Value
                frmImportArticoloFA.m_id_fornitore = txtFornitore.Tag
                frmImportArticoloFA.m_codice_fornitore = dgArticoli.Item("CodiceFornitore", e.RowIndex).Value
                frmImportArticoloFA.m_descrizione_articolo = dgArticoli.Item("Descrizione", e.RowIndex).Value
                frmImportArticoloFA.m_quantita_articolo = dgArticoli.Item("Quantita", e.RowIndex).Value
                frmImportArticoloFA.m_prezzo_acquisto = dgArticoli.Item("PrezzoA", e.RowIndex).Value
                frmImportArticoloFA.m_iva_articolo = dgArticoli.Item("Iva", e.RowIndex).Value
                frmImportArticoloFA.m_importo_articolo = dgArticoli.Item("Importo", e.RowIndex).Value
                If frmImportArticoloFA.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgArticoli.Item("CodiceArticolo", e.RowIndex).Value = frmImportArticoloFA.result_codice_articolo
                    dgArticoli.Item("id_art", e.RowIndex).Value = frmImportArticoloFA.result_id_art
                    ' On OK the link is written to the database immediately by row id_sys, not at
                    ' save time, and the row is coloured light green to mark it as linked.
                    AggiornaRigaFattura(dgArticoli.Item("id_sys", e.RowIndex).Value, frmImportArticoloFA.result_id_art)
                    dgArticoli.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                End If
                ' Through the form's default instance, the next access to frmImportArticoloFA
                ' creates a new form, so no state from this run is carried over.
                frmImportArticoloFA.Dispose()
            End If
        End If

        If e.ColumnIndex = dgArticoli.Columns("Descrizione").Index Then
            ' A cell holding Nothing makes ToString raise an exception, which the Catch below
            ' reports.
            Dim id_art As String = dgArticoli.Item("id_art", e.RowIndex).Value.ToString
            Dim codice_Articolo As String = dgArticoli.Item("CodiceArticolo", e.RowIndex).Value.ToString
            Dim codice_Fornitore As String = dgArticoli.Item("CodiceFornitore", e.RowIndex).Value.ToString

            ' Both the article code and the supplier code must be present. Or evaluates both
            ' sides, which is harmless here because both are plain strings.
            If codice_Articolo = String.Empty Or codice_Fornitore = String.Empty Then
                MsgBoxExt("Attenzione, il codice articolo non risulta ancora legato con un articolo!", True, True, False, Nothing, "")
                Exit Sub
            End If

            ' The article form is opened only when id_art is numeric, so a blank id is silently
            ' ignored.
            If IsNumeric(id_art) = True Then
                frmArticoli.txtID.Text = id_art
                frmArticoli.ShowDialog()
                frmArticoli.Dispose()
            End If
        End If
        Catch ex As Exception
            MsgBoxExt(ex.Message, False, False, False, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets id_art on the Documenti_Item row whose id_sys equals id_row, using clsSqlDB over the
    ''' shared connDB.
    ''' </summary>
    Private Sub AggiornaRigaFattura(id_row As Long, id_art As Long,
                                    Optional ByVal prezzoA As Decimal = -1,
                                    Optional ByVal Importo As Decimal = -1)

        Dim sSQL As New clsSqlDB
        sSQL.sqlConnection = connDB
        sSQL.sqlTable = "Documenti_Item"
        sSQL.sqlSetField("id_art", id_art, clsSqlDB.sqlTipoDati.Numerico)
        sSQL.sqlSetWhere("id_sys", id_row, clsSqlDB.sqlTipoDati.Testo)
        sSQL.sqlUpdate(False)
    End Sub

    ''' <summary>
    ''' Val turns a blank or non-numeric id into 0, so a blank id_sys counts as a row never saved.
    ''' Such a row is only removed from the grid. A saved row is first deleted from Documenti_Item,
    ''' and the prompt text is localised through getLanguage.
    ''' </summary>
    Private Sub deleteRow(nRow As Integer)
        Dim sqlSC As New SqlCommand
        Dim idRow As String
        Dim idArt As String
        Dim sqlString As Object = String.Empty

        idRow = Val(dgArticoli.Item(dgArticoli.Columns("id_sys").Index, nRow).Value)
        idArt = Val(dgArticoli.Item(dgArticoli.Columns("id_art").Index, nRow).Value)

        sqlString = "Attenzione, eliminare definitivamente la riga selezionata?"

        getLanguage("key_message_elimina_riga_selezionata", sqlString, sqlString, False)
        If idRow = 0 Then
            ' Any answer other than No counts as confirmation.
            If MsgBoxExt(sqlString, False, False, True, Nothing, "") <> DialogResult.No Then
                dgArticoli.Rows.RemoveAt(nRow)
            End If
        Else
            If MsgBoxExt(sqlString, False, False, True, Nothing, "") <> DialogResult.No Then
                sqlSC.Connection = connDB
                sqlSC.CommandText = "DELETE FROM Documenti_Item WHERE id_sys ='" & idRow & "'"
                Try
                    sqlSC.ExecuteNonQuery()
                    ' The grid row is removed only after the DELETE succeeds, so a failed delete
                    ' leaves the grid matching the database.
                    dgArticoli.Rows.RemoveAt(nRow)
                    sqlString = "Record, eliminato con successo!"
                    getLanguage("key_message_record_eliminato", sqlString, sqlString, True)
                    MsgBoxExt(sqlString, True, False, False, Nothing, "")
                Catch
                    MsgBoxExt(Err.Description, False, False, False, Nothing, "")
                End Try
            End If
        End If
    End Sub


    ''' <summary>
    ''' Scans every grid row and returns True on the first row whose positive id_art equals the
    ''' argument. Rows with id_art of 0 or less are skipped, so an id of 0 never matches, and an
    ''' empty grid returns False.
    ''' </summary>
    Private Function ControllaInserimentoArticolo(id_art As Long) As Boolean

        Dim iC As Integer = 0
        For iC = 0 To dgArticoli.RowCount - 1
            If dgArticoli.Item("id_art", iC).Value > 0 Then
                If dgArticoli.Item("id_art", iC).Value = id_art Then
                    Return True
                End If
            End If

        Next
        Return False
    End Function

    ''' <summary>
    ''' Prepares the form for a new document: enables the editing controls, sets BoolModifica and
    ''' clears every header field and the grid. Both dates are set to today.
    ''' </summary>
    Private Sub btnNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovo.Click
        ' ''---controllocampi
        clsControllaCampi.clearError()
        ' ''---end control
        btnSalva.Enabled = True
        btnElimina.Enabled = True
        txtNumero.Enabled = True
        btnRicercaFornitore.Enabled = True
        btnCercaArticolo.Enabled = True
        btnLibero.Enabled = True
        btnCercaPagamento.Enabled = True
        dtData.Enabled = True

        cmbIvaArticoli.SelectedIndex = 1

        BoolModifica = True
        txtID.Clear()
        ' Clearing MC_GUID and txtID keeps a later save or delete from acting on the previous
        ' document's records or accounting entries.
        MC_GUID = ""
        m_protocollo_fattura = 0
        dtDataScadenza.Text = Today
        m_id_fornitore = 0
        dtData.Text = Today
        txtFornitore.Clear()
        txtFornitore.Tag = String.Empty
        txtNumero.Clear()
        txtImponibile.Clear()
        txtTotale.Clear()
        txtAcconto.Clear()
        txtTipoPagamento.Clear()

        cmbPagato.SelectedIndex = 1
        txtNazione.Text = "IT"
        txtPartitaIva.Clear()
        txtCodFiscale.Clear()
        txtEmailPec.Clear()

        ' Index 0 makes Salva skip the self-invoice number and date checks.
        cmbAutofattura.SelectedIndex = 0
        txtAFData.Clear()
        txtAFNumero.Clear()

        dgArticoli.Rows.Clear()

        txtFornitore.Focus()
        Call CalcolaTotali(False)
    End Sub

    ''' <summary>
    ''' The guards run in order: the document must be saved, the user must be authorised, the prompt
    ''' must return OK, and the header must be deleted by recordDelete. If any guard fails, nothing
    ''' else is deleted.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        Dim sqlSC As New SqlCommand
        Dim sqlSC_P As New SqlCommand
        Dim sqlSCDoc As New SqlCommand

        If txtID.Text = String.Empty Then
            MsgBoxExt("Attenzione, selezionare o salvare la fattura.", True, True, False, Nothing, "")
            Exit Sub
        End If

        If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) = False Then
            Exit Sub
        End If

        If MsgBoxExt("Attenzione, eliminando la fattura sarà impossibile recuperare i dati!Procedere con l'eliminazione?", False, False, False, Nothing, "") <> DialogResult.OK Then
            Exit Sub
        End If

        If recordDelete(connDB, "Documenti", "id_sys", txtID.Text, True) = False Then
            Exit Sub
        End If

        sqlSC.Connection = connDB
        ' Rows and payments are then deleted by the document id through parameterised commands.
        sqlSC.CommandText = "DELETE FROM Documenti_item WHERE Documenti_item.Id_rif=@Id_rif"
        sqlSC.Parameters.AddWithValue("@Id_rif", txtID.Text)
        sqlSC.ExecuteNonQuery()
        sqlSC.Dispose()
        sqlSC = Nothing

        sqlSC_P.Connection = connDB
        sqlSC_P.CommandText = "DELETE FROM Documenti_Pagamenti WHERE Documenti_Pagamenti.Id_doc=@Id_doc"
        sqlSC_P.Parameters.AddWithValue("@Id_doc", txtID.Text)
        sqlSC_P.ExecuteNonQuery()
        sqlSC_P.Dispose()
        sqlSC_P = Nothing

        ' Accounting entries exist only when the accounting module is on and the document has a
        ' registration GUID.
        If m_modulo_contabilita = True AndAlso MC_GUID <> "" Then
            Call EliminaMC()
        End If


        ' Resetting afterwards clears txtID and MC_GUID, so the deleted document's id is not
        ' reused.
        Call btnNuovo_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Removes the accounting movements by registration GUID and then the schedule entries of the
    ''' document under both reference codes, so entries are removed for either document kind. Quotes
    ''' are doubled so the literal stays valid, for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Sub EliminaMC()
        Dim sSQL As String


        sSQL = "DELETE FROM Movimenti_Contabili WHERE Reg_Guid='" & Replace(MC_GUID, "'", "''") & "'"
        ExecuteQuery(sSQL, True, Nothing)
        sSQL = "DELETE FROM Scadenziario WHERE Scadenziario.Id_rif='" & Replace(txtID.Text, "'", "''") & "' AND Scadenziario.Tab_rif='FATACQ'"
        ExecuteQuery(sSQL, True, Nothing)
        sSQL = "DELETE FROM Scadenziario WHERE Scadenziario.Id_rif='" & Replace(txtID.Text, "'", "''") & "' AND Scadenziario.Tab_rif='NCAACQ'"
        ExecuteQuery(sSQL, True, Nothing)


    End Sub


    ''' <summary>
    ''' Handles deletion with the keyboard. A row with id 0 is left for the grid to remove without a
    ''' prompt, while a saved row needs confirmation.
    ''' </summary>
    Private Sub dgArticoli_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgArticoli.UserDeletingRow
        Dim sqlSC As New SqlCommand
        Dim idRow As String
        Dim sqlString As Object = String.Empty
        idRow = Val(dgArticoli.Item(dgArticoli.Columns("id_sys").Index, e.Row.Index).Value)

        'controllo se riga nuova o esistente
        If idRow = 0 Then
            Exit Sub
        End If

        sqlString = "Attenzione, eliminare definitivamente la riga selezionata?"

        getLanguage("key_message_elimina_riga_selezionata", sqlString, sqlString, False)
        If MsgBox(sqlString, vbQuestion + vbYesNo) = vbNo Then
            ' Cancelling keeps the row in the grid when the user declines or when the DELETE
            ' fails, so the grid never drops a row still stored in the database.
            e.Cancel = True
            Exit Sub
        End If

        sqlSC.Connection = connDB
        sqlSC.CommandText = "DELETE FROM Documenti_Item WHERE id_sys ='" & idRow & "'"
        Try
            sqlSC.ExecuteNonQuery()
            sqlString = "Record, eliminato con successo!"

            getLanguage("key_message_record_eliminato", sqlString, sqlString, True)
            frmMsgBox.lblText.Text = sqlString
            frmMsgBox.ShowDialog()

        Catch
            e.Cancel = True
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        ' Passing True means a successful save offers to print a PDF.
        Call Salva(True)
    End Sub

    ''' <summary>
    ''' Each check exits early with a message. The checks run in order: form fields, at least one
    ''' row, VAT number, PEC address, self-invoice fields and the sign of the total. Then come the
    ''' optional accounting dialog, the supplier and finally the document.
    ''' </summary>
    Private Sub Salva(Optional bolStampa As Boolean = True)
        Dim sqlString As Object = String.Empty
        Dim sqlDB As New clsSqlDB

        'Controllo Campi
        If clsControllaCampi.controllaDati = False Then
            sqlString = "Attenzione controllare i seguenti campi:"
            getLanguage("key_message_controlla_campi", sqlString, sqlString, False)
            MsgBoxExt(sqlString & vbCrLf & vbCrLf & clsControllaCampi.getError, False, False, False, Nothing, "")
            Exit Sub
        End If

        If dgArticoli.RowCount < 1 Then
            sqlString = "Attenzione, inserire almeno un'articolo nella lista."
            getLanguage("key_message_ins_art_in_lista", sqlString, sqlString, False)
            frmMsgBox.lblText.Text = sqlString
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        ' The VAT check runs when a VAT number is entered, or when both the VAT number and the
        ' fiscal code are empty. A blank VAT number with a fiscal code skips the check.
        If (txtPartitaIva.Text <> String.Empty Or txtCodFiscale.Text = String.Empty) Then
            If CheckPartitaIVA(txtPartitaIva.Text, False, True) = False Then
                Exit Sub
            End If
        End If


        If txtEmailPec.Text <> String.Empty Then
            If IsValidEmailFormat(txtEmailPec.Text) = False Then
                MsgBoxExt("Attenzione, controllare l'email pec inserita!", False, False, False, Nothing, "")
                Exit Sub
            End If
        End If

        ' Any selection past index 0 requires both the self-invoice number and its date.
        If cmbAutofattura.SelectedIndex > 0 Then
            If txtAFNumero.Text = String.Empty Then
                MsgBoxExt("Attenzione, controllare id numero autofattura!", False, False, False, Nothing, "")
                Exit Sub
            End If

            If txtAFData.Text = String.Empty Then
                MsgBoxExt("Attenzione, controllare data autofattura!", False, False, False, Nothing, "")
                Exit Sub
            End If
        End If


        ' For "N" the total must be below zero, so -120.00 passes and 0 is rejected. Every other
        ' type accepts zero or more. txtTotale must hold text that CDec can convert.
        If m_Tipo = "N" Then
            If CDec(txtTotale.Text) >= CDec(0) Then
                sqlString = "Attenzione, il campo Totale deve essere un valore minore di zero!"
                getLanguage("key_totale_fattura_deve_essere_maggiore", sqlString, sqlString, False)
                MsgBoxExt(sqlString, False, False, False, Nothing, "")
                Exit Sub
            End If
        Else
            If CDec(txtTotale.Text) < CDec(0) Then
                sqlString = "Attenzione, il campo Totale deve essere un valore positivo!"
                getLanguage("key_totale_fattura_deve_essere_maggiore", sqlString, sqlString, False)
                MsgBoxExt(sqlString, False, False, False, Nothing, "")
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The accounting dialog receives the type code NCA or FAQ, the three totals, the supplier
        ' id and the current GUID. Cancelling it aborts the save before anything is written, and
        ' the cursor is restored on that exit.
        If m_modulo_contabilita = True Then
            If m_Tipo = "N" Then
                frmClientiFatturaManualeConti.m_tipo_fattura = "NCA"
            Else
                frmClientiFatturaManualeConti.m_tipo_fattura = "FAQ"
            End If
            frmClientiFatturaManualeConti.n_totale_imponibile = CDec(txtImponibile.Text)
            frmClientiFatturaManualeConti.n_totale_iva = CDec(txtIva.Text)
            frmClientiFatturaManualeConti.n_totale_totale = CDec(txtTotale.Text)
            frmClientiFatturaManualeConti.nIdCliente = CLng(txtFornitore.Tag)
            frmClientiFatturaManualeConti.MC_GUID = MC_GUID
            If frmClientiFatturaManualeConti.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The confirmed account table is kept in oTableContabilita for use by the save
                ' routines.
                oTableContabilita = frmClientiFatturaManualeConti.oTableContabilita
                frmClientiFatturaManualeConti.Dispose()
            Else
                MsgBoxExt("Attenzione, confermare i conti per salvare la fattura!", False, False, False, Nothing, "")
                frmClientiFatturaManualeConti.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If


        ' The supplier is saved before the document. Only the document save result decides whether
        ' the save continues.
        Call SalvaFornitore()
        ' A document header that is not saved has been reported, and none of its rows was written.
        If Not SalvaFattura() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.Default

        If bolStampa = True Then
            sqlString = "Documento salvato con successo!" & vbCrLf & vbCrLf & "Vuoi stamparlo in formato pdf?"
            If MsgBoxExt(sqlString, False, False, True, Nothing, "") = Windows.Forms.DialogResult.OK Then
                ' The PDF is built from the id in txtID, which must hold a numeric document id
                ' once saving has completed.
                Call StampaFatturaAcquistoPDF(CLng(txtID.Text), "", True, False)
            End If

        Else
            sqlString = "Documento salvato con successo!"
            MsgBoxExt(sqlString, True, False, False, Nothing, "")
        End If

    End Sub


End Class
