' Handles one stock movement document (load, unload or return) on this form. It fills article rows
' from the articoli table, keeps the grids in step with the Magazzino_Articoli rows, and saves or
' deletes the Magazzino_Documenti header. Saving writes the header first, puts the returned id in
' txtID_SYS, and only then saves the article and return grids. The m_TIPO flag picks the VAT
' column, the price used for the amount, the movement type deleted and the search dialog. The
' m_modified flag is cleared after a reset or a save.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmArticoliCaricoScarico
    Inherits System.Windows.Forms.Form

    'COLONNE GRID
    'Articoli
    '   0     1          2         3           4        5   6         7       8          9            10          11      12      13    14            15      16          17
    ' id_sys,id_art,    Codice,   Descrizione,    IVA, UM,   PrezzoA,  Sconto,  PrezzoV,   pezzi,   Importono, Scadenza, Diff_art_ordine 
    'Articoli
    '   0             1         2          3
    'ID_SYS        ID_ART        CODICE        DESCRIZIONE

    Private Sub SelezionaArticoloBarcode(nRow As Integer, sBarcode As String, Optional bSelezionaQuantita As Boolean = True)
        Dim rs As DataTable = New DataTable
        Dim TipoScadenza As Integer = 0

        ' If getDataTable raises an error, rs keeps the empty table created above, so Rows.Count
        ' is 0 and no cell is written.
        On Error Resume Next
        ' Single quotes in the code are doubled so that they stay inside the SQL string literal.
        rs = getDataTable("SELECT * FROM articoli WHERE articoli.Barcode='" & Replace(sBarcode, "'", "''") & "' OR articoli.CodiceFornitore ='" & Replace(sBarcode, "'", "''") & "'", "Table", Nothing, True)
        If rs.Rows.Count > 0 Then

            dgArticoli.Item(dgArticoli.Columns("id_art").Index, nRow).Value = rs.Rows(0)("id_sys").ToString
            dgArticoli.Item(dgArticoli.Columns("Codice").Index, nRow).Value = rs.Rows(0)("Barcode").ToString
            dgArticoli.Item(dgArticoli.Columns("Progressivo").Index, nRow).Value = rs.Rows(0)("ProgressivoEdicola").ToString
            ' The unit is appended in brackets, so an article "latte" with UM "LT" shows as "LATTE
            ' (LT)".
            dgArticoli.Item(dgArticoli.Columns("Descrizione").Index, nRow).Value = rs.Rows(0)("Articolo").ToString.ToUpper() & " (" & rs.Rows(0)("UM").ToString & ")"
            ' A load uses the purchase VAT column IvaA, and every other type uses Iva.
            If UCase(m_TIPO) = "C" Then
                dgArticoli.Item(dgArticoli.Columns("Iva").Index, nRow).Value = rs.Rows(0)("IvaA") & "%"
            Else
                dgArticoli.Item(dgArticoli.Columns("Iva").Index, nRow).Value = rs.Rows(0)("Iva") & "%"
            End If
            ' The purchase price keeps five decimals, while the sale price and the amount are
            ' rounded to two.
            dgArticoli.Item(dgArticoli.Columns("prezzoA").Index, nRow).Value = FormatNumber(rs.Rows(0)("PrezzoA"), 5)
            dgArticoli.Item(dgArticoli.Columns("prezzoV").Index, nRow).Value = FormatNumber(rs.Rows(0)("Listino1"), 2)
            dgArticoli.Item(dgArticoli.Columns("quantita").Index, nRow).Value = 1
            dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = ""
            dgArticoli.Item(dgArticoli.Columns("progressivo").Index, nRow).Value = rs.Rows(0)("progressivoEdicola").ToString
            ' The quantity is 1, so the amount is one unit price: the purchase price for a load
            ' and Listino1 otherwise.
            If UCase(m_TIPO) = "C" Then
                dgArticoli.Item(dgArticoli.Columns("Importo").Index, nRow).Value = FormatNumber(rs.Rows(0)("PrezzoA"), 2)
            Else
                dgArticoli.Item(dgArticoli.Columns("Importo").Index, nRow).Value = FormatNumber(rs.Rows(0)("Listino1"), 2)
            End If
            dgArticoli.Item(dgArticoli.Columns("Disponibilita").Index, nRow).Value = rs.Rows(0)("Disponibilita")
            If bSelezionaQuantita Then dgArticoli.Item(dgArticoli.Columns("quantita").Index, nRow).Selected = True

            'SCADENZA 
            TipoScadenza = Val(rs.Rows(0)("TipoScadenza").ToString)
            ' TipoScadenza maps to a number of days after the document date: 1→7, 2→10, 3→15,
            ' 4→30, 5→60, 6→90, 7→365. Any other value leaves the cell empty. For example, type 3
            ' on 1 March gives 16 March.
            If TipoScadenza = 1 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 7, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 2 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 10, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 3 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 15, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 4 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 30, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 5 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 60, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 6 Then  'Breve scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 90, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
            If TipoScadenza = 7 Then  'Lunga scadenza
                Dim sScad As Date = DateAdd(DateInterval.Day, 365, dtData.Value)
                dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = sScad
            End If
        End If
        'GESTISCO LA SCHEDA «SCADENZE»
        If UCase(m_TIPO) = "S" Then
            dgArticoli.Item(dgArticoli.Columns("scadenza").Index, nRow).Value = ""
        End If
        rs.Dispose()
    End Sub
    ''' <summary>
    ''' Fills return row nRow from the article with id_sys = id_art, offering its whole stock as the
    ''' quantity to return. The same stock value is also written to row nRow of dgArticoli.
    ''' </summary>
    Private Sub SelezionaArticoloReso(nRow As Integer, id_art As Integer, Optional bSelezionaQuantita As Boolean = True)
        Dim cmd As SqlCommand = New SqlCommand
        Dim rs As SqlDataReader = Nothing
        Dim nQnt As Integer = 0

        On Error GoTo GestioneErrore
        cmd.Connection = connDB
        cmd.CommandText = "SELECT * FROM articoli WHERE articoli.id_sys='" & id_art & "'"
        rs = cmd.ExecuteReader
        If rs.Read Then
            ' A null column, such as the stock of a new article, leaves its cell as it is.
            On Error Resume Next
            dgReso.Item(dgReso.Columns("id_art2").Index, nRow).Value = rs("id_sys").ToString
            dgReso.Item(dgReso.Columns("Codice2").Index, nRow).Value = rs("Barcode").ToString
            dgReso.Item(dgReso.Columns("Descrizione2").Index, nRow).Value = rs("Articolo").ToString
            dgReso.Item(dgReso.Columns("prezzoA2").Index, nRow).Value = FormatNumber(rs("PrezzoA"), 2)
            dgReso.Item(dgReso.Columns("prezzoV2").Index, nRow).Value = FormatNumber(rs("Listino1"), 2)

            ' The stock text converts implicitly to Integer. A negative stock such as "-3" is
            ' clamped to 0, so the return never proposes a negative quantity.
            nQnt = rs("Disponibilita").ToString
            If nQnt < 0 Then nQnt = 0
            dgArticoli.Item(dgArticoli.Columns("Disponibilita").Index, nRow).Value = nQnt
            dgReso.Item(dgReso.Columns("quantita2").Index, nRow).Value = nQnt
            dgReso.Item(dgReso.Columns("progressivo2").Index, nRow).Value = rs("progressivoEdicola").ToString

            If bSelezionaQuantita Then dgReso.Item(dgReso.Columns("quantita2").Index, nRow).Selected = True
        End If
        rs.Close()
        cmd.Dispose()
        Exit Sub
' Any error before the cell filling closes the reader if it is open, frees the command and shows
' the error text.
GestioneErrore:
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        cmd.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' A row added to the grid starts with an empty first cell, which the column layout above lists
    ''' as id_sys.
    ''' </summary>
    Private Sub dgArticoli_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgArticoli.RowsAdded
        '-- setto a null il contenuto della prima cella della riga aggiunta.
        dgArticoli.Item(0, e.RowIndex).Value = Nothing
    End Sub
#Disable Warning IDE1006 ' Stili di denominazione
    ''' <summary>
    ''' Only a click on the imgScelta column opens the article picker. The picker writes the chosen
    ''' id into the hidden txtID box, which is then used to fill the clicked row.
    ''' </summary>
    Private Sub dgArticoli_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgArticoli.CellClick
#Enable Warning IDE1006 ' Stili di denominazione
        Dim sReturn As Object = String.Empty
        Dim txtID As New TextBox
        Dim txtDESCR As New TextBox
        If e.ColumnIndex = Me.dgArticoli.Columns("imgScelta").Index Then
            ' An article already in the grid is rejected with a message, so each article appears
            ' in at most one row.
            If SceltaArticoloMagazzino(Me, txtID, txtDESCR, "") = True Then
                If ControllaInserimentoArticolo(CLng(txtID.Text)) = True Then
                    sReturn = "Attenzione, l'Articolo esiste già nella lista."
                    getLanguage("key_message_art_esistente_nella_lista", sReturn, sReturn, False)
                    frmMsgBox.lblText.Text = sReturn
                    frmMsgBox.ShowDialog()
                    Exit Sub
                End If

                ' Picking on the last row first adds a new row, so an empty row stays available
                ' below the filled one.
                If (e.RowIndex = dgArticoli.RowCount - 1) Then
                    dgArticoli.Rows.Add()
                End If

                SelezionaArticolo(e.RowIndex, CInt(txtID.Text), True, 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans every grid row and returns True at the first row whose id_art equals id_art. It
    ''' returns False when no row matches or the grid is empty.
    ''' </summary>
    Private Function ControllaInserimentoArticolo(id_art As Long) As Boolean
        Dim i As Integer = 0
        On Error Resume Next

        For i = 0 To dgArticoli.RowCount - 1
            If (dgArticoli.Item("id_art", i).Value.ToString <> "") Then
                If dgArticoli.Item("id_art", i).Value = id_art Then
                    Return True
                End If
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Resets the form to an unsaved document dated today. It empties both grids and zeroes the
    ''' totals, and also serves as the reset step after a delete or a save.
    ''' </summary>
    Private Sub btnNuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNuovo.Click

        On Error Resume Next

        ' The field validator's errors are cleared before the fields are emptied.
        clsControllaCampi.clearError()

        txtID_SYS.Clear()
        m_modified = False
        dgArticoli.Rows.Clear()
        dgReso.Rows.Clear()

        dtData.Text = Today
        txtDestinatario.Tag = String.Empty
        txtDestinatario.Clear()
        txtIndirizzo.Clear()
        txtCap.Clear()
        txtCittà.Clear()
        txtProvincia.Clear()
        txtNumero.Clear()
        txtRiferimento.Clear()
        txtRiferimentoData.Text = Today
        txtNote.Clear()

        txtPezzi.Text = FormatNumber(Val(0), 0)
        txtImponibile.Text = FormatCurrency(Val(0), 2)
        txtTotale.Text = FormatCurrency(Val(0), 2)

        tabDati.SelectedIndex = 0
        txtDestinatario.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the current document after the user's delete permission is checked. The header row
    ''' goes first, then its article rows of the matching type, then each listed article's stock is
    ''' refreshed, and finally the form is reset.
    ''' </summary>
    Private Sub btnElimina_Click(sender As System.Object, e As System.EventArgs) Handles btnElimina.Click

        Dim cmd As SqlCommand = New SqlCommand
        Dim ii As Integer
        If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) = False Then Exit Sub

        ' The comparison is case sensitive. Any value other than "C", including "R", deletes
        ' article rows of type 'S'.
        If m_TIPO = "C" Then
            If recordDelete(connDB, "Magazzino_Documenti", "id_sys", txtID_SYS.Text, True) Then

                cmd.Connection = connDB
                cmd.CommandText = "DELETE FROM Magazzino_Articoli WHERE Magazzino_Articoli.Id_rif=@id_rif AND Magazzino_Articoli.tipo='C'"
                cmd.Parameters.AddWithValue("@id_rif", txtID_SYS.Text)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing


                ' The loop reads rows ii-1, that is rows 0 to RowCount-2, so the last grid row is
                ' skipped. With RowCount 4, rows 0, 1 and 2 are refreshed. The refresh runs after
                ' the Magazzino_Articoli rows are deleted.
                For ii = 1 To dgArticoli.RowCount - 1
                    AggiornaQntArticoli(CInt(dgArticoli.Item(dgArticoli.Columns("id_art").Index, ii - 1).Value))
                Next

                btnNuovo_Click(sender, e)
            End If

        Else
            If recordDelete(connDB, "Magazzino_Documenti", "id_sys", txtID_SYS.Text, True) Then

                cmd.Connection = connDB
                cmd.CommandText = "DELETE FROM Magazzino_Articoli WHERE Magazzino_Articoli.Id_rif=@id_rif AND Magazzino_Articoli.tipo='S'"
                cmd.Parameters.AddWithValue("@id_rif", txtID_SYS.Text)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing

                For ii = 1 To dgArticoli.RowCount - 1
                    AggiornaQntArticoli(CInt(dgArticoli.Item(dgArticoli.Columns("id_art").Index, ii - 1).Value))
                Next

                btnNuovo_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks before a stored grid row is removed and deletes its Magazzino_Articoli record. A row
    ''' whose id_sys is empty or 0 has no record, so it is removed from the grid without a question.
    ''' </summary>
    Private Sub dgArticoli_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgArticoli.UserDeletingRow
        Dim cmd As SqlCommand = New SqlCommand
        Dim sRow As String = 0
        Dim sMsg As Object = String.Empty
        sRow = Val(dgArticoli.Item(dgArticoli.Columns("id_sys").Index, e.Row.Index).Value)
        If sRow = 0 Then Exit Sub
        
        sMsg = "Attenzione, eliminare definitivamente la riga selezionata?"
        getLanguage("key_message_elimina_riga_selezionata", sMsg, sMsg, False)

        If MsgBox(sMsg, vbQuestion + vbYesNo) = vbNo Then
            ' Answering No cancels the event, so the row stays in the grid.
            e.Cancel = True
            Exit Sub
        End If

        cmd.Connection = connDB
        cmd.CommandText = "DELETE FROM Magazzino_Articoli WHERE id_sys ='" & sRow & "'"
        Try
            cmd.ExecuteNonQuery()
            sMsg = "Record, eliminato con successo!"
            getLanguage("key_message_record_eliminato", sMsg, sMsg, True)
            frmMsgBox.lblText.Text = sMsg
            frmMsgBox.ShowDialog()
        Catch
            ' If the database delete fails, the grid row is kept, so the grid and the table still
            ' match.
            e.Cancel = True
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the form, then inserts or updates the document header and saves both grids. It
    ''' then either resets the form or reloads the saved document, as the user chooses.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Dim clsSqlDocs As New clsSqlDB
        Dim sMsg As Object = String.Empty
        Dim sIndirizzoDestinazione As String
        If clsControllaCampi.controllaDati = False Then
            sMsg = "Attenzione controllare i seguenti campi:"
            getLanguage("key_message_controllare_campi", sMsg, sMsg, False)

            frmMsgBox.lblText.Text = sMsg
            frmMsgBox.ShowDialog()
            Exit Sub
        End If
        '-- controllo numero righe griglia.
        If dgArticoli.RowCount < 2 Then
            sMsg = "Attenzione, inserire almeno un'articolo nella lista."
            getLanguage("key_message_ins_art_in_lista", sMsg, sMsg, False)
            frmMsgBox.lblText.Text = sMsg
            frmMsgBox.ShowDialog()
            Exit Sub
        End If
        ' An empty number is filled by getNumeroDocumento for the year of the document date.
        If txtNumero.Text = String.Empty Then txtNumero.Text =
            getNumeroDocumento(connDB, "magazzino_documenti", "numero", "data", dtData.Value.Year, "", "")

        clsSqlDocs.sqlConnection = connDB
        clsSqlDocs.sqlTable = "Magazzino_Documenti"
        clsSqlDocs.sqlSetField("tipo", UCase(m_TIPO), clsSqlDB.sqlTipoDati.Testo)
        clsSqlDocs.sqlSetField("data", dtData.Text, clsSqlDB.sqlTipoDati.DataOra)
        clsSqlDocs.sqlSetField("numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
        clsSqlDocs.sqlSetField("id_des", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
        ' The four address fields are joined with "|", and an empty field keeps its slot, for
        ' example "a||c|d".
        sIndirizzoDestinazione = txtIndirizzo.Text & "|" & txtCap.Text & "|" & txtCittà.Text & "|" & txtProvincia.Text
        clsSqlDocs.sqlSetField("indirizzo_destinazione", sIndirizzoDestinazione, clsSqlDB.sqlTipoDati.Testo)
        clsSqlDocs.sqlSetField("riferimento", txtRiferimento.Text, clsSqlDB.sqlTipoDati.Testo)
        clsSqlDocs.sqlSetField("fattura", cmbFattura.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        clsSqlDocs.sqlSetField("riferimento_data", txtRiferimentoData.Text.ToString, clsSqlDB.sqlTipoDati.DataOra)
        clsSqlDocs.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)

        ' The taxable amount is taken from the total at a fixed 22% rate.
        clsSqlDocs.sqlSetField("Imponibile", ScorporaIva(txtTotale.Text, 22, 2), clsSqlDB.sqlTipoDati.Numerico)
        ' This is the total minus the taxable amount; for example, a total of 122 stores 22.
        clsSqlDocs.sqlSetField("Iva", Math.Round(CDbl(txtTotale.Text) - CDbl(ScorporaIva(txtTotale.Text, 22, 2)), 2), clsSqlDB.sqlTipoDati.Numerico)
        clsSqlDocs.sqlSetField("Totale", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)

        'VERIFICO L'INSERIMENTO DEL DOCUMENTO
        If txtID_SYS.Text = Nothing Then
            ' In the demonstration version, a new document is never inserted and the save stops
            ' here.
            If getVersioneDimostrativa() Then Exit Sub
            clsSqlDocs.sqlInsert(False)
        Else
            clsSqlDocs.sqlSetWhere("id_sys", txtID_SYS.Text, clsSqlDB.sqlTipoDati.Numerico)
            clsSqlDocs.sqlUpdate(False)
        End If
        'VERIFICO SE HO SALVATO 
        If Val(clsSqlDocs.sqlErrorNumber) <> 0 Then
            MsgBox(clsSqlDocs.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The id from the insert or update is stored before SalvaGridArticoli and SalvaReso run.
        txtID_SYS.Text = clsSqlDocs.sqlID
        SalvaGridArticoli()
        SalvaReso()
        ' When the document comes from an order (m_ODA > 0), that order's Stato_Ordine is set to
        ' 'C'.
        If m_ODA > 0 Then 'CLIENTI
            ExecuteQuery("UPDATE Documenti SET Stato_Ordine = 'C' WHERE id_sys=" & m_ODA, True, Nothing)
        End If
        clsSqlDocs = Nothing

        m_modified = False
        sMsg = "Salvataggio effettuato con successo" & vbCrLf & vbCrLf & "Vuoi rimanere su questa registrazione?"
        getLanguage("key_message_rimanere_sulla_registrazione", sMsg, sMsg, False)
        ' Any answer other than OK starts a new document. OK reloads the saved document by type
        ' and recomputes the totals.
        If MsgBoxExt(sMsg, False, False, False, Nothing, "") <> DialogResult.OK Then
            txtDestinatario.Tag = ""
            btnNuovo_Click(sender, e)
        Else
            If UCase(m_TIPO) = "C" Then
                'CARICA I DATI DEL CARICO
                CompilaCarico(False)
            Else
                'CARICA I DATI DELLO SCARICO
                CompilaScarico(False)
            End If
            CalcolaTotali(False)
        End If
    End Sub

    Private Sub txtRiferimentoData_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cancel takes the result of ValidateControl for a date check on txtRiferimentoData.
        e.Cancel = ValidateControl(ValidateTipoDati.Data, txtRiferimentoData, 2)
    End Sub

    ''' <summary>
    ''' Opens the search dialog for the current type: load movements for "C", and unload movements
    ''' for "S" or "R". A chosen document is then loaded into the form.
    ''' </summary>
    Private Sub btnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca.Click

        If UCase(m_TIPO) = "C" Then
            If SceltaMovimentiCarico(Me, txtID_SYS, txtNumero) = True Then
                'CARICA I DATI DEL CARICO
                CompilaCarico(False)
            End If
        End If
        If UCase(m_TIPO) = "S" Or UCase(m_TIPO) = "R" Then
            If SceltaMovimentiScarico(Me, txtID_SYS, txtNumero, 0, False) = True Then
                'CARICA I DATI DELLO SCARICO
                CompilaScarico(False)
            End If
        End If

        ' The totals are recomputed whether or not a document was chosen.
        CalcolaTotali(False)
    End Sub
End Class
