' Saves a manually entered sales document from the form into the database: the header in
' Documenti, one Documenti_Item row per grid line, a Documenti_Pagamenti row and, when the
' accounting module is on, accounting entries plus one payment-schedule row. SalvaFattura drives
' the whole save; the key it writes into txtID.Text becomes the foreign key for items, payment and
' schedule rows. SalvaMovimentiContabili and SalvaScadenziario share MC_GUID and the m_bErroreMC
' flag, so the schedule is written only after every accounting insert succeeded. EliminaMC clears
' the rows tied to the current MC_GUID and document id, and the order in which it runs relative to
' the MC_GUID reassignment decides which rows go. CheckFatturePA validates the customer's
' recipient code, tax code, VAT number and country, SalvaCliente writes those back to Clienti, and
' DeletePagamenti removes a document's payment rows.
Imports System.Data.SqlClient

Partial Public Class frmClientiFatturaManuale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the header, then the items, then the payment row, then the accounting data, in that
    ''' order, because each later step needs the document key that the header save puts in
    ''' txtID.Text.
    ''' </summary>
    Private Sub SalvaFattura()

        Dim oDB As New clsSqlDB
        Dim newGuid As String = Guid.NewGuid.ToString
        Dim bAggiorna As Boolean = False

        ' A non-empty txtID means an existing document is being edited, so its old accounting and
        ' schedule rows are deleted first, while MC_GUID still holds the previous save's value.
        If txtID.Text <> "" Then
            EliminaMC()
        End If

        ' A number is generated only when the user left it blank; getNumeroDocumento gets the year
        ' of the document date, the type code ("FAT" for "F", "NDV" for "D", "NCV" for any other
        ' m_Tipo) and the selected register.
        If m_Tipo = "F" Then
            If txtNumero.Text = String.Empty Then
                txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(dtData.Text), "FAT", cmbRegistro.Text)
            End If
        ElseIf m_Tipo = "D" Then
            If txtNumero.Text = String.Empty Then
                txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(dtData.Text), "NDV", cmbRegistro.Text)
            End If
        Else
            If txtNumero.Text = String.Empty Then
                txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(dtData.Text), "NCV", cmbRegistro.Text)
            End If
        End If

        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti"
        oDB.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        ' The stored type code maps "N" to "NCV", "D" to "NDV" and any other m_Tipo to "FAT".
        If m_Tipo = "N" Then
            oDB.sqlSetField("tipoDocumento", "NCV", clsSqlDB.sqlTipoDati.Testo)
        ElseIf m_Tipo = "D" Then
            oDB.sqlSetField("tipoDocumento", "NDV", clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("tipoDocumento", "FAT", clsSqlDB.sqlTipoDati.Testo)
        End If
        oDB.sqlSetField("Data", dtData.Text, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("DataRegistrazione", dtData.Text, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("Ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Registro", cmbRegistro.Text, clsSqlDB.sqlTipoDati.Testo)
        ' The customer key kept in txtDestinatario.Tag goes into both id_cli and id_pre.
        oDB.sqlSetField("id_cli", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_pre", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
        ' The combo's index is stored, not its text; index 0 is the case in which item prices are
        ' passed through PrezzoIvato further down.
        oDB.sqlSetField("IvaArticoli", cmbIvaArticoli.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("tipoPagamento", cmbTipoPagamento.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Aliquota", 10, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)

        oDB.sqlSetField("id_tav", 0, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("GuidRicevutaFiscale", String.Empty, clsSqlDB.sqlTipoDati.Testo)

        ' CDec raises an exception on empty or non-numeric text, which stops the save before the
        ' header is written.
        oDB.sqlSetField("Imponibile", CDec(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", CDec(txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("iva", CDec(txtIva.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("natura_iva", cmbNaturaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Coperti", 0, clsSqlDB.sqlTipoDati.Numerico)
        ' Paid is true only when the combo text is "SI" in any letter case.
        If cmbPagato.Text.ToUpper = "SI" Then
            oDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
        Else
            oDB.sqlSetField("Pagato", False, clsSqlDB.sqlTipoDati.Booleano)
        End If
        oDB.sqlSetField("SplitPayment", False, clsSqlDB.sqlTipoDati.Booleano)

        oDB.sqlSetField("CIG", txtCIG.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CUP", txtCUP.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("tipoFatturazione", m_tipo_fatturazione, clsSqlDB.sqlTipoDati.Numerico)
        ' Index 0 stores an empty reference; any later index stores the combo's visible text.
        If cmbTipoFattura.SelectedIndex > 0 Then
            oDB.sqlSetField("RiferimentoAmministrazione", cmbTipoFattura.Text, clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("RiferimentoAmministrazione", "", clsSqlDB.sqlTipoDati.Testo)
        End If

        ' A new GUID is generated on every save, so an edited document gets a fresh MC_GUID; the
        ' old value was already used by the EliminaMC call above, and the accounting rows written
        ' later take this new one.
        If m_modulo_contabilita Then
            oDB.sqlSetField("MC_Guid", newGuid, clsSqlDB.sqlTipoDati.Testo)
            MC_GUID = newGuid
        End If

        ' bAggiorna records that the header was updated rather than inserted, so the payment row
        ' is later updated by id_doc instead of being added a second time.
        If txtID.Text = Nothing Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
            bAggiorna = True
        End If
        ' On a header error the save stops before any item, payment or accounting row is touched;
        ' otherwise txtID takes sqlID and serves as the key for every later row.
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        Else
            txtID.Text = oDB.sqlID
        End If
        'Salvo gli articoli dell'ordine
        Dim oTableIva As DataTable = getDataTable("SELECT * FROM Reparti_Iva", "Table", Nothing, True)
        Dim nRiga As Integer = 0
        ' Each grid row gets its own clsSqlDB instance, so fields set for one row never carry over
        ' to the next.
        For nRiga = 0 To dgArticoli.Rows.Count - 1
            oDB = New clsSqlDB
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Documenti_Item"
            oDB.sqlSetField("id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("id_art", dgArticoli(dgArticoli.Columns("id_art").Index, nRiga).Value.ToString, clsSqlDB.sqlTipoDati.Numerico)
            ' The department id is always written as 1.
            oDB.sqlSetField("id_rep", 1, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Articolo", dgArticoli(dgArticoli.Columns("Descrizione").Index, nRiga).Value, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Quantita", dgArticoli(dgArticoli.Columns("Quantita").Index, nRiga).Value.ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("UM", dgArticoli(dgArticoli.Columns("UM").Index, nRiga).Value.ToString, clsSqlDB.sqlTipoDati.Testo)

            Dim nPrezzo As Decimal = 0
            Dim nImporto As Decimal = 0
            Dim nIva As Decimal = 0

            ' The rate text from the grid is converted to Decimal using the current culture.
            nIva = dgArticoli(dgArticoli.Columns("Iva").Index, nRiga).Value.ToString

            ' With accounting on, the rate is looked up in Reparti_Iva with an invariant-culture
            ' filter, so 22 gives "iva=22" and 4.5 gives "iva=4.5"; the first match's id_sys
            ' becomes id_iva, and no match stores 0.
            If m_modulo_contabilita Then
                'recupero l'iva
                Dim aRows() As DataRow = oTableIva.Select("iva=" & nIva.ToString(System.Globalization.CultureInfo.InvariantCulture) & "")
                If aRows.Length > 0 Then
                    oDB.sqlSetField("iva", nIva, clsSqlDB.sqlTipoDati.Numerico)
                    oDB.sqlSetField("id_iva", aRows(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
                Else
                    oDB.sqlSetField("Iva", nIva, clsSqlDB.sqlTipoDati.Numerico)
                    oDB.sqlSetField("id_iva", 0, clsSqlDB.sqlTipoDati.Numerico)
                End If
            Else
                oDB.sqlSetField("Iva", nIva, clsSqlDB.sqlTipoDati.Numerico)
            End If
            ' With index 0 the grid price goes through PrezzoIvato together with the row's rate
            ' and 5 or 2 as the third argument, chosen by whether m_Attivita_Piva equals the
            ' hard-coded value; Importo is that converted price times the quantity.
            If cmbIvaArticoli.SelectedIndex = 0 Then
                If m_Attivita_Piva = "12345678903" Then
                    nPrezzo = PrezzoIvato(CDec(dgArticoli.Item("PrezzoV", nRiga).Value.ToString), nIva, 5)
                Else
                    nPrezzo = PrezzoIvato(CDec(dgArticoli.Item("PrezzoV", nRiga).Value.ToString), nIva, 2)
                End If
                nImporto = nPrezzo * CDec(dgArticoli.Item("Quantita", nRiga).Value.ToString)
                oDB.sqlSetField("Prezzo", nPrezzo, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlSetField("Importo", nImporto, clsSqlDB.sqlTipoDati.Numerico)
            Else
                ' Otherwise the grid price is stored unchanged, e.g. PrezzoV 10 and Quantita 3
                ' give Prezzo 10 and Importo 30.
                nPrezzo = CDec(dgArticoli.Item("PrezzoV", nRiga).Value.ToString)
                nImporto = CDec(dgArticoli.Item("PrezzoV", nRiga).Value.ToString) * CDec(dgArticoli.Item("Quantita", nRiga).Value.ToString)

                oDB.sqlSetField("Prezzo", nPrezzo, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlSetField("Importo", nImporto, clsSqlDB.sqlTipoDati.Numerico)
            End If
            oDB.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)

            Dim nIdDoc As Long = 0
            ' A row is inserted when its id_sys cell is empty or evaluates to 0, and the new key
            ' is written back into the grid so the next save updates that row; nIdDoc is 0 for an
            ' insert and the existing key for an update.
            If dgArticoli.Item(dgArticoli.Columns("id_sys").Index, nRiga).Value = Nothing Or Val(dgArticoli.Item(dgArticoli.Columns("id_sys").Index, nRiga).Value) = 0 Then
                oDB.sqlInsert(False)
                dgArticoli.Item(dgArticoli.Columns("id_sys").Index, nRiga).Value = oDB.sqlID
                nIdDoc = 0
            Else
                oDB.sqlSetWhere("id_sys", dgArticoli(dgArticoli.Columns("id_sys").Index, nRiga).Value, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlUpdate(False)
                nIdDoc = CLng(dgArticoli(dgArticoli.Columns("id_sys").Index, nRiga).Value)
            End If

            ' Stock movements are recorded for every row unless m_Attivita_Piva equals the second
            ' hard-coded value; each gets the purchase cost read for the article and the sale
            ' price nPrezzo after any conversion above.
            If m_Attivita_Piva <> "98765432109" Then
                Dim nCosto As Decimal = getArticoloPrezzoAcquisto(dgArticoli.Item("id_art", nRiga).Value.ToString)
                SalvaMovimentiArticoli("S", Now, Val(txtID.Text), "FATTURA", dgArticoli.Item("id_art", nRiga).Value.ToString, txtDestinatario.Text, nCosto, nPrezzo, dgArticoli.Item("Quantita", nRiga).Value.ToString, "", "", nIdDoc, "FAT", False, "", True, "", 0L)
            End If
        Next
        'salvo il tipo pagamento
        oDB = New clsSqlDB
        ' Exactly one payment row per document, keyed by id_doc, holding the selected payment code
        ' and the total as text.
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti_Pagamenti"
        oDB.sqlSetField("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("CodicePagamento", cmbTipoPagamento.SelectedValue, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Importo", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
        If bAggiorna = False Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If

        oDB = Nothing

        ' Accounting entries are written only for "F" and "N" documents, and only when
        ' oTableContabilita has rows; "D" documents never get entries or a schedule row here.
        If m_modulo_contabilita Then
            If m_Tipo = "F" Then
                'salvo i movimenti contabili
                If oTableContabilita.Rows.Count > 0 Then
                    SalvaMovimentiContabili()
                    If Not m_bErroreMC Then SalvaScadenziario()
                End If
            End If
            If m_Tipo = "N" Then
                'salvo i movimenti contabili
                If oTableContabilita.Rows.Count > 0 Then
                    SalvaMovimentiContabili()
                    If Not m_bErroreMC Then SalvaScadenziario()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Set by SalvaMovimentiContabili and read by SalvaFattura to decide whether SalvaScadenziario
    ''' runs.
    ''' </summary>
    Private m_bErroreMC As Boolean = False
    ''' <summary>
    ''' Writes one Movimenti_Contabili row per oTableContabilita row, all sharing MC_GUID, the
    ''' registration number, the document number and the date; only Ordine, account, account type
    ''' and the debit and credit amounts differ between rows.
    ''' </summary>
    Private Sub SalvaMovimentiContabili()
        Dim oDB As New clsSqlDB
        ' Reset at the start so an error from an earlier call does not block the schedule on this
        ' one.
        m_bErroreMC = False
        Dim nRow As Integer = 0
        Dim nid_Mc As Integer = 0
        Dim nReg_Numero As Integer = 0

        Dim odtCausale As New DataTable

        'elimino i movimenti precedenti
        If MC_GUID <> String.Empty Then
            ' By this point SalvaFattura has already replaced MC_GUID with the new GUID, so this
            ' call deletes the schedule rows for this document id along with any rows already
            ' under the new GUID.
            EliminaMC()
        End If

        ' One registration number for the year of the document date is fetched once and shared by
        ' every row of this posting.
        nReg_Numero = getNumeroMC(connDB, dtData.Value.Year)

        ' Credit notes use the "NCV" causale and every other type "FVE"; when the lookup finds
        ' nothing, the rows fall back to "FVE" / "Fattura Vendita".
        If m_Tipo = "N" Then
            odtCausale = getDataTable("SELECT * FROM Causali_Contabili WHERE codice='NCV'", "Table", Nothing, True)

        Else

            odtCausale = getDataTable("SELECT * FROM Causali_Contabili WHERE codice='FVE'", "Table", Nothing, True)

        End If

        'salvo il movimento di vendita
        For nRow = 0 To oTableContabilita.Rows.Count - 1
            oDB = New clsSqlDB
            nid_Mc = Val(oTableContabilita.Rows(nRow)("id_mov"))

            oDB.sqlConnection = connDB
            oDB.sqlTable = "Movimenti_Contabili"

            oDB.sqlSetField("Reg_Guid", MC_GUID, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Reg_Anno", Year(dtData.Value).ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Reg_Data", dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Reg_Numero", nReg_Numero, clsSqlDB.sqlTipoDati.Numerico)
            ' Ordine runs 1, 2, 3… in oTableContabilita order and is stored as text.
            oDB.sqlSetField("Ordine", nRow + 1, clsSqlDB.sqlTipoDati.Testo)

            If odtCausale.Rows.Count > 0 Then
                oDB.sqlSetField("Cod_Causale", odtCausale.Rows(0)("Codice"), clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Desc_Causale", odtCausale.Rows(0)("Causale"), clsSqlDB.sqlTipoDati.Testo)
            Else
                oDB.sqlSetField("Cod_Causale", "FVE", clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Desc_Causale", "Fattura Vendita", clsSqlDB.sqlTipoDati.Testo)
            End If

            oDB.sqlSetField("Descrizione", "Fattura Vendita", clsSqlDB.sqlTipoDati.Testo)
            ' The same document number is used both as the numeric document number and as the
            ' protocol text.
            oDB.sqlSetField("Doc_Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Doc_Protocollo", txtNumero.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Anno", Year(dtData.Value).ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Doc_Data", dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Conto", oTableContabilita.Rows(nRow)("Conto"), clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Conto_Tipo", oTableContabilita.Rows(nRow)("Tipo"), clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Id_Cliente", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Id_Fornitore", "", clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("RagioneSociale", txtDestinatario.Text, clsSqlDB.sqlTipoDati.Testo)

            oDB.sqlSetField("Iva_Numero_Reg", "1", clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Iva_Tipo_Reg", "Vendite", clsSqlDB.sqlTipoDati.Testo)

            oDB.sqlSetField("Apertura", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' Debit and credit amounts are copied straight from oTableContabilita, without any
            ' check here that they balance.
            oDB.sqlSetField("Dare", oTableContabilita.Rows(nRow)("Dare"), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Avere", oTableContabilita.Rows(nRow)("Avere"), clsSqlDB.sqlTipoDati.Numerico)

            oDB.sqlSetField("Id_Utente", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)

            oDB.sqlInsert(False)
            If oDB.sqlErrorNumber <> 0 Then
                MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
                ' Rows already inserted are removed, and the causale link below is skipped.
                EliminaMC()
                m_bErroreMC = True
                Exit Sub
            Else
                Dim id_sys As Integer = oDB.sqlID
            End If

        Next

        ' The document is linked to the causale through MC_GUID, and only when the causale row was
        ' found.
        If odtCausale.Rows.Count > 0 Then
            ExecuteQuery("UPDATE Documenti SET IdCausale='" & odtCausale.Rows(0)("id_sys").ToString & "' WHERE MC_GUID='" & MC_GUID & "'", True, Nothing)
        End If
        oDB = Nothing
    End Sub

    ''' <summary>
    ''' Adds a single installment, "Rata 1/1", for the whole total dated on the document date;
    ''' Tab_rif is "NCVVEN" for credit notes and "FATVEN" otherwise, the two values EliminaMC
    ''' deletes.
    ''' </summary>
    Private Sub SalvaScadenziario()
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Scadenziario"
        If m_Tipo = "N" Then
            oDB.sqlSetField("Tab_rif", "NCVVEN", clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("Tab_rif", "FATVEN", clsSqlDB.sqlTipoDati.Testo)
        End If
        oDB.sqlSetField("Id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Data", dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("Rata", "Rata " & 1 & "/" & 1, clsSqlDB.sqlTipoDati.Testo)
        ' The total text is formatted to two decimal places before being stored.
        oDB.sqlSetField("Importo", FormatNumber(txtTotale.Text, 2), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)
        ' Paid is decided here by SelectedIndex = 1, whereas the header uses the combo text "SI".
        If cmbPagato.SelectedIndex = 1 Then
            oDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
        Else
            oDB.sqlSetField("Pagato", False, clsSqlDB.sqlTipoDati.Booleano)
        End If

        oDB.sqlInsert(False)
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' Uses MC_GUID and txtID as they are at call time; called before SalvaFattura assigns the new
    ''' GUID, it removes the previous save's accounting rows, and it always clears this document's
    ''' schedule rows for both the invoice and credit-note Tab_rif values.
    ''' </summary>
    Private Sub EliminaMC()
        'lo cerco e lo cancello
        ExecuteQuery("DELETE FROM Movimenti_Contabili WHERE Reg_Guid='" & MC_GUID & "'", True, Nothing)
        ExecuteQuery("DELETE FROM Scadenziario WHERE Scadenziario.Id_rif='" & txtID.Text.Replace("'", "''") & "' AND Scadenziario.Tab_rif='" & "FATVEN" & "'", True, Nothing)
        ExecuteQuery("DELETE FROM Scadenziario WHERE Scadenziario.Id_rif='" & txtID.Text.Replace("'", "''") & "' AND Scadenziario.Tab_rif='" & "NCVVEN" & "'", True, Nothing)
    End Sub

    ''' <summary>
    ''' Checks the customer's identifiers in a fixed order and returns False, with a message, at the
    ''' first rule that fails; the order matters because an earlier branch can accept or reject
    ''' before later checks run.
    ''' </summary>
    Private Function CheckFatturePA() As Boolean
        'controllo che siano inseriti correttamente: CodiceDestinatario e l'email PEC
        If txtCodFiscale.TextLength > 0 Then
            ' A tax code that is neither 11 nor 16 characters long asks for confirmation instead
            ' of failing outright; only a non-OK answer rejects.
            If Not (txtCodFiscale.TextLength = 11 Or txtCodFiscale.TextLength = 16) Then
                If MsgBoxExt("Attenzione, controllare la lunghezza del codice fiscale inserito!" & vbCrLf & vbCrLf & "Vuoi continuare lo stesso?", False, False, False, Nothing, "") <> DialogResult.OK Then
                    Return False
                End If
            End If
        End If
        ' "XXXXXXX" together with a VAT number is accepted at once, skipping the length, tax-code
        ' and country checks below.
        If txtCodiceDestinatario.Text = "XXXXXXX" And txtPartitaIva.Text.Length > 0 Then
            'forse è una fattura Extra-Europea
            Return True
        ElseIf txtPartitaIva.Text = String.Empty And txtCodiceDestinatario.Text = "0000000" And txtCodFiscale.TextLength = 16 AndAlso Not CheckCodiceFiscale(txtCodFiscale.Text, True) Then
            ' Reached when there is no VAT number, the code is "0000000" and a 16-character tax
            ' code fails CheckCodiceFiscale.
            MsgBoxExt("Attenzione, controllare il codice fiscale inserito!", False, False, False, Nothing, "")
            Return False
        ElseIf Not (txtCodiceDestinatario.TextLength = 6 Or txtCodiceDestinatario.TextLength = 7) Then
            ' Any recipient code other than 6 or 7 characters is rejected.
            MsgBoxExt("Attenzione, controllare la lunghezza del codice destinatario!", False, False, False, Nothing, "")
            Return False
        ElseIf txtCodiceDestinatario.Text = "0000000" And Not (txtPartitaIva.TextLength = 11 Or txtCodFiscale.TextLength = 11 Or txtCodFiscale.TextLength = 16) Then
            ' "0000000" is accepted only with an 11-character VAT number or an 11- or 16-character
            ' tax code.
            MsgBoxExt("Attenzione, inserire o il codice destinatario oppure una email pec valida!", False, False, False, Nothing, "")
            txtCodiceDestinatario.Focus()
            Return False
        ElseIf txtNazione.Text.Length <> 2 Then
            ' The country code must be exactly two characters, so "IT" passes and "ITA" fails.
            MsgBoxExt("Attenzione, controllare il codice della Nazione!", False, False, False, Nothing, "")
            txtNazione.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the recipient code, email, VAT number, tax code and country to Clienti, inserting
    ''' when the form has no customer key yet and updating that key otherwise.
    ''' </summary>
    Private Sub SalvaCliente()
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Clienti"
        oDB.sqlSetField("CodiceUfficio", txtCodiceDestinatario.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Email", txtEmailPec.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("PartitaIva", txtPartitaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CodFiscale", txtCodFiscale.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Nazione", txtNazione.Text, clsSqlDB.sqlTipoDati.Testo)
        If txtDestinatario.Tag = Nothing Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' The key is stored back in txtDestinatario.Tag, which SalvaFattura later writes as
            ' id_cli and id_pre.
            txtDestinatario.Tag = oDB.sqlID
        End If
        oDB = Nothing
    End Sub
    ''' <summary>
    ''' Deletes every payment row of the current document through a parameterized command;
    ''' ExecuteNonQuery needs connDB to be open already.
    ''' </summary>
    Private Sub DeletePagamenti()
        Dim cmd As New SqlCommand()
        cmd.Connection = connDB
        cmd.CommandText = "DELETE FROM Documenti_Pagamenti WHERE id_doc = @id_doc"
        cmd.Parameters.AddWithValue("@id_doc", txtID.Text)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub
End Class
