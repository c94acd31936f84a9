' Saves a manually entered supplier document from the form's controls: m_Tipo "N" gives document
' type NCA, anything else FAC. SalvaFattura writes the Documenti header first and puts its id into
' txtID. The Documenti_Item rows (one per grid line) and the Documenti_Pagamenti row all link back
' through that id, so a failed header write stops the save before any of them are written. When
' m_modulo_contabilita is set and oTableContabilita has rows, SalvaMovimentiContabili writes the
' accounting lines under the MC_GUID stamped on the header and sets m_bErroreMC on failure.
' SalvaScadenziario runs only while that flag stays False. SalvaFornitore stores the supplier and
' keeps its id in txtFornitore.Tag, and btnRicerca_Click loads an existing document and recomputes
' its totals.
Partial Public Class frmFornitoriFatturaManuale
    Inherits System.Windows.Forms.Form

    Private Function SalvaFattura() As Boolean
        Dim oDB As New clsSqlDB()
        ' A new GUID is made on every save, so re-saving an existing document gives it a new
        ' MC_Guid as well.
        Dim sGUID As String = Guid.NewGuid.ToString
        Dim bEdit As Boolean = False

        ' A non-empty txtID means the document already exists: EliminaMC runs before the header is
        ' rewritten.
        If txtID.Text <> "" Then
            EliminaMC()
        End If

        'Salvo fattura acquisto
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti"
        oDB.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        If m_Tipo = "N" Then
            oDB.sqlSetField("tipoDocumento", "NCA", clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("tipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
        End If
        oDB.sqlSetField("Data", dtData.Text, clsSqlDB.sqlTipoDati.DataOra)
        ' The time of day is stored through the text type, not as a date.
        oDB.sqlSetField("Ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
        ' Numero is only ever set when an autofattura entry is chosen. The "E" test keeps
        ' exponent-style text, which IsNumeric accepts, away from CInt.
        If IsNumeric(txtNumero.Text) And cmbAutofattura.SelectedIndex > 0 AndAlso Not txtNumero.Text.ToUpper().Contains("E") Then
            oDB.sqlSetField("Numero", CInt(txtNumero.Text), clsSqlDB.sqlTipoDati.Numerico)
        End If
        If cmbAutofattura.SelectedIndex > 0 Then
            ' Val reads only the leading number of the text, so "12/A" gives 12. A number set just
            ' above is not set twice, which the database refuses.
            If Not IsNumeric(txtNumero.Text) OrElse txtNumero.Text.ToUpper().Contains("E") Then oDB.sqlSetField("Numero", Val(txtNumero.Text), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Registro", "/AUT", clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("DataPagamento", txtAFData.Text, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Note", txtAFNumero.Text, clsSqlDB.sqlTipoDati.Testo)
        Else
            ' Outside autofattura the typed number is kept only as Note text and Numero is left
            ' unset.
            oDB.sqlSetField("Note", txtNumero.Text, clsSqlDB.sqlTipoDati.Testo)
        End If
        oDB.sqlSetField("id_for", txtFornitore.Tag, clsSqlDB.sqlTipoDati.Numerico)
        ' Both id_for and id_pre take the same supplier id from the tag.
        oDB.sqlSetField("id_pre", txtFornitore.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("IvaArticoli", cmbIvaArticoli.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("tipoPagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Aliquota", 10, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_tav", 0, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("GuidRicevutaFiscale", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ' CDec raises an exception on empty or non-numeric text, so the three totals must already
        ' hold numbers when saving starts.
        oDB.sqlSetField("Imponibile", CDec(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", CDec(txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("iva", CDec(txtIva.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Coperti", 0, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_con", 0, clsSqlDB.sqlTipoDati.Numerico)
        ' The advance is passed as raw text, unlike the totals above, which go through CDec.
        oDB.sqlSetField("Acconto", txtAcconto.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' An autofattura leaves the three sdi fields empty. Any other document is stamped with the
        ' current time, a fresh GUID and state "FA".
        If cmbAutofattura.SelectedIndex > 0 Then
            oDB.sqlSetField("sdi_data", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("sdi_uuid", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("sdi_stato", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("sdi_data", Now, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("sdi_uuid", Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("sdi_stato", "FA", clsSqlDB.sqlTipoDati.Testo)
        End If
        ' Only "SI", in any letter case, marks the document paid. Any other text saves False.
        If cmbPagato.Text.ToUpper() = "SI" Then
            oDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
        Else
            oDB.sqlSetField("Pagato", False, clsSqlDB.sqlTipoDati.Booleano)
        End If
        oDB.sqlSetField("SplitPayment", False, clsSqlDB.sqlTipoDati.Booleano)
        oDB.sqlSetField("natura_iva", cmbNaturaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("autofattura", cmbAutofattura.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        ' MC_GUID is copied to the form here so that SalvaMovimentiContabili writes its lines, and
        ' its final Documenti update, under the same key as this header.
        If m_modulo_contabilita Then
            oDB.sqlSetField("MC_Guid", sGUID, clsSqlDB.sqlTipoDati.Testo)
            ' An autofattura always gets protocol 0, whatever protocol the form held before.
            If cmbAutofattura.SelectedIndex > 0 Then
                m_protocollo_fattura = 0
            End If
            oDB.sqlSetField("protocollo", m_protocollo_fattura, clsSqlDB.sqlTipoDati.Numerico)
            Me.MC_GUID = sGUID
        End If
        ' Val gives 0 when the tag holds no number, so a missing cost centre is stored as 0.
        oDB.sqlSetField("IdCentroCosto", Val(txtCentroDescrizione.Tag), clsSqlDB.sqlTipoDati.Numerico)
        ' VB compares a string with Nothing as equal to "", so an empty id box inserts a new
        ' header and a filled one updates row id_sys.
        If txtID.Text = Nothing Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
            bEdit = True
        End If

        ' Exit Function leaves the Boolean result at its default, False, so the caller sees a
        ' failed save and no item, payment or accounting rows are written.
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Function
        Else
            ' The returned id becomes the link key used by every item, payment and schedule row
            ' written after this point.
            txtID.Text = CStr(oDB.sqlID)
        End If

        Dim i As Integer = 0
        For i = 0 To dgArticoli.Rows.Count - 1
            'Salvo il corpo del documento
            oDB = New clsSqlDB
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Documenti_Item"
            ' Each item row points back to the header through id_rif.
            oDB.sqlSetField("id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("id_art", dgArticoli(dgArticoli.Columns("id_art").Index, i).Value.ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("id_rep", 1, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Articolo", dgArticoli(dgArticoli.Columns("Descrizione").Index, i).Value, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Quantita", dgArticoli(dgArticoli.Columns("Quantita").Index, i).Value.ToString, clsSqlDB.sqlTipoDati.Numerico)
            Dim nPrezzoL As Decimal = 0
            Dim nPrezzoT As Decimal = 0
            Dim nIva As Decimal = 0
            nIva = CDec(dgArticoli(dgArticoli.Columns("Iva").Index, i).Value.ToString)
            oDB.sqlSetField("Iva", nIva, clsSqlDB.sqlTipoDati.Numerico)
            ' With IvaArticoli index 0, the grid price goes through PrezzoIvato with the row's Iva
            ' and 2 before storing; otherwise it is stored as entered. Importo is that price times
            ' Quantita, so in the plain branch PrezzoA 10 and Quantita 3 give Prezzo 10 and
            ' Importo 30.
            If cmbIvaArticoli.SelectedIndex = 0 Then
                nPrezzoL = PrezzoIvato(CDec(dgArticoli("PrezzoA", i).Value.ToString), nIva, 2)
                nPrezzoT = nPrezzoL * CDec(dgArticoli("Quantita", i).Value.ToString)
                oDB.sqlSetField("Prezzo", nPrezzoL, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlSetField("Importo", nPrezzoT, clsSqlDB.sqlTipoDati.Numerico)
            Else
                nPrezzoL = CDec(dgArticoli("PrezzoA", i).Value.ToString)
                nPrezzoT = CDec(dgArticoli("PrezzoA", i).Value.ToString) * CDec(dgArticoli("Quantita", i).Value.ToString)
                oDB.sqlSetField("Prezzo", nPrezzoL, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlSetField("Importo", nPrezzoT, clsSqlDB.sqlTipoDati.Numerico)
            End If
            oDB.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            ' Rows with no id or id 0 are inserted and get their new id written back into the
            ' grid, so saving again updates them instead of adding duplicates.
            If dgArticoli(dgArticoli.Columns("id_sys").Index, i).Value = Nothing Or Val(dgArticoli(dgArticoli.Columns("id_sys").Index, i).Value) = 0 Then
                oDB.sqlInsert(False)
                dgArticoli(dgArticoli.Columns("id_sys").Index, i).Value = oDB.sqlID
            Else
                oDB.sqlSetWhere("id_sys", dgArticoli(dgArticoli.Columns("id_sys").Index, i).Value, clsSqlDB.sqlTipoDati.Numerico)
                oDB.sqlUpdate(False)
            End If
        Next

        'Salvo il Pagamento
        oDB = New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti_Pagamenti"
        oDB.sqlSetField("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("CodicePagamento", txtTipoPagamento.Tag, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Importo", txtTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' A new document inserts its payment row. An edit updates every Documenti_Pagamenti row
        ' whose id_doc matches, with the current payment code and total.
        If bEdit = False Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_doc", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If

        ' Accounting lines are written only when the module is on and oTableContabilita has at
        ' least one row. The schedule entry is skipped if writing them set m_bErroreMC.
        If m_modulo_contabilita = True Then
            If oTableContabilita.Rows.Count > 0 Then
                'Aggiorno la Contabilità
                SalvaMovimentiContabili()
                If Not m_bErroreMC Then SalvaScadenziario()
            End If
        End If


        oDB = Nothing
        ' True is returned whenever the header write succeeded.
        Return True

    End Function

    ''' <summary>
    ''' Set by SalvaMovimentiContabili when an insert fails and read by SalvaFattura to decide
    ''' whether SalvaScadenziario runs.
    ''' </summary>
    Private m_bErroreMC As Boolean = False
    Private Sub SalvaMovimentiContabili()
        Dim oDB As New clsSqlDB()
        m_bErroreMC = False
        Dim i As Integer = 0
        Dim nID_mov As Integer = 0
        Dim nNumero_MC As Integer = 0
        Dim nProtocollo As Long = 0
        Dim tData As New DataTable

        ' By the time SalvaFattura calls this, it has already set MC_GUID, so EliminaMC runs again
        ' here.
        If MC_GUID <> String.Empty Then EliminaMC()

        ' One registration number for the document's year is shared by every line. Lines are told
        ' apart only by Ordine, which counts from 1.
        nNumero_MC = getNumeroMC(connDB, dtData.Value.Year)

        ' The causale row is looked up by code NCA for credit notes and FAQ otherwise. If none is
        ' found, the FAQ literals below are written instead.
        If m_Tipo = "N" Then
            tData = getDataTable("SELECT * FROM Causali_Contabili WHERE codice='NCA'", "Table", Nothing, True)
        Else
            tData = getDataTable("SELECT * FROM Causali_Contabili WHERE codice='FAQ'", "Table", Nothing, True)
        End If

        ' An autofattura forces protocol 0. A stored protocol of 0 draws a new number for the year
        ' from the FAC documents, and any other stored protocol is reused unchanged.
        If cmbAutofattura.SelectedIndex > 0 Then
            nProtocollo = 0
            m_protocollo_fattura = 0
        ElseIf m_protocollo_fattura = 0 Then
            'Nr Protocollo
            nProtocollo = getNumeroDocumento(connDB, "Documenti", "protocollo", "data", dtData.Value.Year, "FAC", "")
        Else
            nProtocollo = m_protocollo_fattura
        End If

        For i = 0 To oTableContabilita.Rows.Count - 1
            oDB = New clsSqlDB

            nID_mov = CInt(Val(oTableContabilita.Rows(i)("id_mov")))
            'Movimento Contabile
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Movimenti_Contabili"
            oDB.sqlSetField("Reg_Guid", MC_GUID, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Reg_Anno", Year(dtData.Value).ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Reg_Data", dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Reg_Numero", nNumero_MC, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Ordine", i + 1, clsSqlDB.sqlTipoDati.Testo)
            If tData.Rows.Count > 0 Then
                oDB.sqlSetField("Cod_Causale", tData.Rows(0)("Codice"), clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Desc_Causale", tData.Rows(0)("Causale"), clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Iva_Numero_Reg", tData.Rows(0)("Registro"), clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Iva_Tipo_Reg", "Acquisti", clsSqlDB.sqlTipoDati.Testo)
            Else
                oDB.sqlSetField("Cod_Causale", "FAQ", clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Desc_Causale", "Fattura Acquisti", clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Iva_Numero_Reg", "1", clsSqlDB.sqlTipoDati.Testo)
                oDB.sqlSetField("Iva_Tipo_Reg", "Acquisti", clsSqlDB.sqlTipoDati.Testo)
            End If
            oDB.sqlSetField("Descrizione", "Fattura Acquisti", clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Protocollo", nProtocollo, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Anno", Year(dtData.Value).ToString, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Doc_Data", dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Conto", oTableContabilita.Rows(i)("Conto"), clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Conto_Tipo", oTableContabilita.Rows(i)("Tipo"), clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Id_Cliente", "", clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Id_Fornitore", txtFornitore.Tag, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("RagioneSociale", txtFornitore.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Apertura", 0, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Dare", oTableContabilita.Rows(i)("Dare"), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Avere", oTableContabilita.Rows(i)("Avere"), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Id_Utente", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlInsert(False)

            ' The loop stops at the first failed insert. Rows already inserted are removed, and
            ' the Documenti update below is not reached.
            If oDB.sqlErrorNumber <> 0 Then
                MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
                EliminaMC()
                m_bErroreMC = True
                Exit Sub
            Else
                nID_mov = CInt(oDB.sqlID)
            End If
        Next

        ' The causale id and protocol reach the header only when a causale row was found. The row
        ' is matched by the MC_GUID that SalvaFattura stored.
        If tData.Rows.Count > 0 Then
            ExecuteQuery("UPDATE Documenti SET IdCausale='" & tData.Rows(0)("id_sys").ToString & "', Protocollo='" & nProtocollo & "' WHERE MC_GUID='" & Me.MC_GUID & "'", True, Nothing)
        End If

        oDB = Nothing
    End Sub

    Private Sub SalvaScadenziario()
        Dim oDB As New clsSqlDB()

        oDB.sqlConnection = connDB
        oDB.sqlTable = "Scadenziario"
        ' The reference table tag follows m_Tipo in the same way as the document type in
        ' SalvaFattura.
        If m_Tipo = "N" Then
            oDB.sqlSetField("Tab_rif", "NCAACQ", clsSqlDB.sqlTipoDati.Testo)
        Else
            oDB.sqlSetField("Tab_rif", "FATACQ", clsSqlDB.sqlTipoDati.Testo)
        End If
        oDB.sqlSetField("Id_rif", txtID.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Data", dtDataScadenza.Value, clsSqlDB.sqlTipoDati.DataOra)
        ' Always a single installment, "Rata 1/1", for the full total rounded to m_Decimal places
        ' and due on dtDataScadenza.
        oDB.sqlSetField("Rata", "Rata " & CStr(1) & "/" & CStr(1), clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Importo", FormatNumber(txtTotale.Text, m_Decimal), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)
        ' Paid here depends on the combo's index being 1, whereas SalvaFattura tests the combo's
        ' text for "SI".
        If cmbPagato.SelectedIndex = 1 Then
            oDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
        Else
            oDB.sqlSetField("Pagato", False, clsSqlDB.sqlTipoDati.Booleano)
        End If
        oDB.sqlInsert(False)
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If

    End Sub

    Private Sub SalvaFornitore()
        Dim oDB As New clsSqlDB()

        oDB.sqlConnection = connDB
        oDB.sqlTable = "Fornitori"
        oDB.sqlSetField("RagioneSociale", txtFornitore.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("PartitaIva", txtPartitaIva.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("CodFiscale", txtCodFiscale.Text, clsSqlDB.sqlTipoDati.Testo)
        ' A tag of Nothing inserts a new supplier; otherwise the supplier row with that id is
        ' updated.
        If txtFornitore.Tag = Nothing Then
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtFornitore.Tag, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        If oDB.sqlErrorNumber <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' On an error the sub exits before this line, so the tag keeps its previous value.
        txtFornitore.Tag = oDB.sqlID
        oDB = Nothing

    End Sub

    Private Sub DeletePagamenti()
        Dim sSQL As String
        Dim cmd As SqlClient.SqlCommand

        ' The id is sent as a parameter instead of being joined into the SQL text, and every
        ' payment row of the current document is removed.
        sSQL = "DELETE FROM Documenti_Pagamenti WHERE id_doc = @id_doc"
        cmd = New SqlClient.SqlCommand
        cmd.Connection = connDB
        cmd.CommandText = sSQL
        cmd.Parameters.AddWithValue("@id_doc", txtID.Text)

        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    Private Sub btnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca.Click
        ' m_Tipo "F" searches FAC documents, anything else searches NCA. The form is filled only
        ' when a document is chosen.
        If m_Tipo = "F" Then
            If SceltaFatturaAcquisto(Me, txtID, txtNumero, "FAC", 0) Then
                CompilaFattura(False)
            End If
        Else
            If SceltaFatturaAcquisto(Me, txtID, txtNumero, "NCA", 0) Then
                CompilaFattura(False)
            End If
        End If

        ' Totals are recomputed after every search, with the argument True when txtTotale holds a
        ' number and False otherwise.
        If Not IsNumeric(txtTotale.Text) Then
            CalcolaTotali(False)
        Else
            CalcolaTotali(True)
        End If
    End Sub

End Class
