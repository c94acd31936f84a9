''' <summary>
''' Prima Nota: a clean entry on opening, the saving of a registration, and its deletion with the
''' purchase or sales invoice it came from.
''' </summary>
Partial Public Class frmContabilitaPrimaNota

    Private Sub frmContabilitaPrimaNota_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The Static flag keeps its value between activations of this form instance, so
        ' uiFormatForm runs only on the first activation and not each time the user comes back to
        ' the form.
        Static mBln As Boolean = False
        If mBln = False Then
            uiFormatForm(Me, True, False)
            mBln = True
        End If
    End Sub

    Private Sub frmContabilitaPrimaNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A full reset on opening leaves m_MC_GUID empty, so the first save creates a new
        ' registration instead of replacing an existing one.
        CancellaDati(True)
    End Sub

    ''' <summary>
    ''' Reopens the registration sGuid: its header, its account rows and the VAT rows of the
    ''' document it booked (Documenti_Item of the Documenti with that MC_Guid).
    ''' </summary>
    Public Sub CompilaMovimento(sGuid As String)
        ' The LEFT JOIN keeps account rows whose Conto has no Conti_Economici match, with id_con
        ' and Sottoconto then null. Ordering by id_sys returns the rows in insert order, which is
        ' the grid order btnSalva_Click wrote them in.
        Dim dt As DataTable = getDataTableParametri("SELECT Movimenti_Contabili.*, Conti_Economici.id_sys AS id_con, Conti_Economici.Descrizione AS Sottoconto FROM Movimenti_Contabili LEFT JOIN Conti_Economici ON Movimenti_Contabili.Conto=Conti_Economici.Codice WHERE Reg_Guid=@p0 ORDER BY Movimenti_Contabili.id_sys", sGuid)
        ' An unknown GUID leaves the form as it was: nothing is cleared and m_MC_GUID is not set.
        If dt.Rows.Count = 0 Then Exit Sub
        ' The header fields come from the first row alone, because btnSalva_Click writes the same
        ' header values on every row of one registration.
        Dim r As DataRow = dt.Rows(0)
        Dim sId As String = String.Empty
        getRecord("Causali_Contabili", "Codice", r("Cod_Causale").ToString, "id_sys", sId)
        ' The causale boxes are filled after CompilaCausale, so they show the stored code,
        ' description, movement type and register number even if that call sets them. An unknown
        ' code leaves sId empty and Val turns it into 0.
        CompilaCausale(CLng(Val(sId)))
        txtCausaleCodice.Text = r("Cod_Causale").ToString
        txtCausaleDescrizione.Text = r("Desc_Causale").ToString
        txtTipoMovimento.Text = r("Iva_Tipo_Reg").ToString
        txtNumRegistro.Text = r("Iva_Numero_Reg").ToString
        ' With m_MC_GUID set, a later save takes the existing-registration branch of
        ' btnSalva_Click, keeping the number and replacing the rows.
        m_MC_GUID = sGuid
        ' The registration date is set before the row loop because each row's balance is read for
        ' this date's year.
        dtDataRegistrazione.Value = CDate(r("Reg_Data"))
        txtDescrizioneMC.Text = r("Descrizione").ToString
        ' The counterpart follows the stored ids, not the movement type: a positive Id_Fornitore
        ' loads the supplier, otherwise the customer. Val turns a null Id_Cliente into 0.
        If Val(r("Id_Fornitore").ToString) > 0 Then CompilaFornitore(CLng(r("Id_Fornitore"))) Else CompilaCliente(CLng(Val(r("Id_Cliente").ToString)))
        txtNumero.Text = r("Doc_Numero").ToString
        txtProtocollo.Text = r("Doc_Protocollo").ToString
        ' A null Doc_Data leaves the document date picker at its previous value.
        If Not IsDBNull(r("Doc_Data")) Then dtDataDocumento.Value = CDate(r("Doc_Data"))
        dgMC.Rows.Clear()
        For Each r In dt.Rows
            ' Tipo2 is "Avere" when the stored credit is non-zero and "Dare" otherwise.
            ' dgMC_CellBeginEdit then lets only that side be edited, so a reloaded row keeps its
            ' amount on the same side.
            dgMC.Rows.Add(Nothing, r("id_sys"), r("id_con"), r("Conto"), r("Sottoconto"), r("Conto_Tipo"), "", getSaldoConto(r("Conto").ToString, dtDataRegistrazione.Value.Year),
                          If(DecimaleDB(r("Avere")) <> 0, "Avere", "Dare"), FormatNumber(DecimaleDB(r("Dare")), 2), FormatNumber(DecimaleDB(r("Avere")), 2))
        Next
        dgIVA.Rows.Clear()
        ' The VAT rows come from the document linked by MC_Guid to this registration, the same
        ' link SalvaIva writes.
        For Each r In getDataTableParametri("SELECT Documenti_Item.* FROM Documenti_Item INNER JOIN Documenti ON Documenti_Item.id_rif=Documenti.id_sys WHERE Documenti.MC_Guid=@p0 ORDER BY Documenti_Item.id_sys", sGuid).Rows
            ' A null imponibile is rebuilt from the gross amount and rate: importo 122 at iva 22
            ' gives 122 × 100 / 122 = 100, and the VAT shown is 122 − 100 = 22.
            Dim nImponibile As Decimal = If(IsDBNull(r("imponibile")), DecimaleDB(r("importo")) * 100 / (100 + DecimaleDB(r("iva"))), DecimaleDB(r("imponibile")))
            Dim sCodiceIva As String = String.Empty
            getRecord("Reparti_Iva", "id_sys", r("id_iva").ToString, "Codice", sCodiceIva)
            dgIVA.Rows.Add(Nothing, r("id_iva"), sCodiceIva, r("Articolo"), DecimaleDB(r("iva")), FormatNumber(nImponibile, 2), FormatNumber(DecimaleDB(r("importo")) - nImponibile, 2), FormatNumber(DecimaleDB(r("importo")), 2))
        Next
    End Sub

    ''' <summary>
    ''' Clears the entry: the counterpart, document, payment, cost centre and the VAT and account
    ''' lines; bolTutto also the causale and a new registration date.
    ''' </summary>
    Private Sub CancellaDati(bolTutto As Boolean)
        ' Every listed box also loses its Tag, because the Tags hold the ids found by lookup
        ' (counterpart, cost centre) that the save reads.
        For Each txt As TextBox In {txtDescrizioneMC, txtRagioneSociale, txtCodiceDestinatario, txtPartitaIva, txtProtocollo, txtNumero, txtPagamentoDescrizione, txtPagamentoCodice, txtCentroDescrizione, txtCodiceCentro, txtNumRegistro}
            txt.Clear()
            txt.Tag = String.Empty
        Next
        dtDataDocumento.Value = Today
        dtDataScadenza.Value = Today
        dgIVA.Rows.Clear()
        dgMC.Rows.Clear()
        ' Only a full reset clears the causale and m_MC_GUID. A partial clear keeps them, so a
        ' save after it still replaces the same registration's rows.
        If bolTutto Then
            txtCausaleCodice.Clear()
            txtCausaleCodice.Tag = String.Empty
            txtCausaleDescrizione.Clear()
            txtTipoMovimento.Clear()
            dtDataRegistrazione.Value = Today
            m_MC_GUID = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Deletes the lines of a registration.
    ''' </summary>
    Private Sub EliminaMC(sGuid As String)
        ' All rows of the registration go, whatever their count. The documents it booked are left
        ' for EliminaDocumentiMC.
        ExecuteQueryParametri("DELETE FROM Movimenti_Contabili WHERE Reg_Guid=@p0", sGuid)
    End Sub

    ''' <summary>
    ''' Deletes the documents booked by this registration, with their lines, payments and due
    ''' dates, for the given document types.
    ''' </summary>
    Private Sub EliminaDocumentiMC(sTipi As String, sScadenze As String)
        ' Starting with an empty table means a failed query shows its message and the loop then
        ' deletes nothing.
        Dim dtDocumenti As New DataTable("Table")
        Try
            ' sTipi is placed in the IN list as an already-quoted list such as "'FAC','NCA'" from
            ' the two callers below. The GUID is read from m_MC_GUID, so it must be set before
            ' this runs.
            dtDocumenti = getDataTableParametri("SELECT id_sys FROM Documenti WHERE MC_Guid=@p0 AND tipoDocumento IN (" & sTipi & ")", m_MC_GUID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dtDocumenti.Rows
            ' A document's lines, payments and due dates are removed before the Documenti row
            ' itself. Due dates are matched by id_rif and limited to the Tab_rif tags in
            ' sScadenze.
            ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_rif=@p0", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Documenti_Pagamenti WHERE id_doc=@p0", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Scadenziario WHERE id_rif=@p0 AND Tab_rif IN (" & sScadenze & ")", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Documenti WHERE id_sys=@p0", r("id_sys"))
        Next
    End Sub

    Private Sub EliminaFatturaAcquisto()
        ' Covers the purchase document types FAC and NCA, with their due dates tagged FATACQ or
        ' NCAACQ.
        EliminaDocumentiMC("'FAC','NCA'", "'FATACQ','NCAACQ'")
    End Sub

    Private Sub EliminaFatturaVendita()
        ' Covers the sales types FAT, NCV and NDV, but removes due dates only under the FATVEN and
        ' NCVVEN tags.
        EliminaDocumentiMC("'FAT','NCV','NDV'", "'FATVEN','NCVVEN'")
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SALVA MOVIMENTO: the account lines become the registration's rows of Movimenti_Contabili
    ''' (one number per registration and year), when debit and credit are equal, and its VAT rows
    ''' the invoice's (a sales one with no number takes the next). A registration saved again keeps
    ''' its GUID and number and replaces its rows.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' The causale's id lives in the Tag, so a code typed but never resolved still counts as
        ' missing.
        If Val(txtCausaleCodice.Tag & "") = 0 Then
            MsgBoxExt("Attenzione, selezionare la causale contabile.", True, False, False, Nothing, "")
            Exit Sub
        End If
        ' EndEdit commits a cell that is still being edited, so the totals below include its
        ' value.
        dgMC.EndEdit()
        ' Kept rows are those that are not the new-row placeholder, have an account code and have
        ' a non-zero debit or credit. Only these are summed and saved.
        Dim aRighe As List(Of DataGridViewRow) = dgMC.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow AndAlso o.Cells("Conto").Value & "" <> "" AndAlso (DecimaleDB(o.Cells("Dare").Value) <> 0 Or DecimaleDB(o.Cells("Avere").Value) <> 0)).ToList
        Dim nDare As Decimal = aRighe.Sum(Function(o) DecimaleDB(o.Cells("Dare").Value))
        Dim nAvere As Decimal = aRighe.Sum(Function(o) DecimaleDB(o.Cells("Avere").Value))
        ' Rows of Dare 122 against Avere 100 and 22 give 122 on both sides and pass. No kept rows
        ' also fails, with both totals shown as zero.
        If aRighe.Count = 0 OrElse nDare <> nAvere Then
            MsgBoxExt("Attenzione, il totale Dare (" & FormatNumber(nDare, 2) & ") e il totale Avere (" & FormatNumber(nAvere, 2) & ") non coincidono.", True, False, False, Nothing, "")
            Exit Sub
        End If
        Dim nNumero As Integer = 0
        ' An existing registration keeps its number: the largest Reg_Numero stored under its GUID
        ' is read before its rows are deleted and rewritten.
        If m_MC_GUID <> String.Empty Then
            Dim sNumero As String = String.Empty
            getRecord("Movimenti_Contabili", "Reg_Guid", m_MC_GUID, "MAX(Reg_Numero)", sNumero)
            nNumero = CInt(Val(sNumero))
            EliminaMC(m_MC_GUID)
        Else
            ' A new registration gets a fresh GUID here. All its rows and its VAT document share
            ' this GUID.
            m_MC_GUID = Guid.NewGuid.ToString
        End If
        ' The number is still 0 for a new registration, or when the stored rows gave none; then
        ' getNumeroMC supplies one for the registration year.
        If nNumero = 0 Then nNumero = getNumeroMC(connDB, dtDataRegistrazione.Value.Year)
        Dim sTipo As String = UCase(Mid(txtTipoMovimento.Text, 1, 1))
        ' A sales entry with no document number takes the next FAT number for the document year.
        ' This happens only when the VAT grid counts more than one row, including any placeholder.
        If sTipo = "V" And txtNumero.Text = String.Empty And dgIVA.Rows.Count > 1 Then txtNumero.Text = getNumeroDocumento(connDB, "Documenti", "numero", "data", dtDataDocumento.Value.Year, "FAT", "").ToString
        Dim nOrdine As Integer = 0
        ' Each kept grid row becomes one Movimenti_Contabili row, and nOrdine numbers them 1, 2, 3
        ' in grid order.
        For Each oRow As DataGridViewRow In aRighe
            nOrdine += 1
            Dim oDB As New clsSqlDB
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Movimenti_Contabili"
            oDB.sqlSetField("Reg_Guid", m_MC_GUID, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Reg_Anno", dtDataRegistrazione.Value.Year, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Reg_Data", dtDataRegistrazione.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Reg_Numero", nNumero, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Ordine", nOrdine, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Cod_Causale", txtCausaleCodice.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Desc_Causale", txtCausaleDescrizione.Text, clsSqlDB.sqlTipoDati.Testo)
            ' An empty description falls back to the causale description, so every row has one.
            oDB.sqlSetField("Descrizione", If(txtDescrizioneMC.Text <> String.Empty, txtDescrizioneMC.Text, txtCausaleDescrizione.Text), clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Numero", Val(txtNumero.Text), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Doc_Protocollo", txtProtocollo.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Doc_Anno", dtDataDocumento.Value.Year, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Doc_Data", dtDataDocumento.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
            oDB.sqlSetField("Conto", oRow.Cells("Conto").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Conto_Tipo", oRow.Cells("Tipo").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Id_Cliente", If(sTipo = "V" Or sTipo = "I", Val(txtCodiceDestinatario.Tag & ""), 0), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Id_Fornitore", If(sTipo = "A" Or sTipo = "P", Val(txtCodiceDestinatario.Tag & ""), 0), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("RagioneSociale", txtRagioneSociale.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Iva_Numero_Reg", txtNumRegistro.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Iva_Tipo_Reg", txtTipoMovimento.Text, clsSqlDB.sqlTipoDati.Testo)
            oDB.sqlSetField("Apertura", 0, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Dare", DecimaleDB(oRow.Cells("Dare").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Avere", DecimaleDB(oRow.Cells("Avere").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Id_Utente", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlInsert(False)
            ' The first failed insert stops the save: rows already inserted stay, SalvaIva is not
            ' run and the form is not cleared.
            If oDB.sqlErrorNumber <> 0 Then
                MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The new row id is written back into the grid row.
            oRow.Cells("id_mov").Value = oDB.sqlID
        Next
        If sTipo = "A" Or sTipo = "V" Then SalvaIva(sTipo = "A")
        MsgBoxExt("Registrazione n. " & nNumero & " salvata con successo.", False, False, False, Nothing, "")
        ' Clearing after the save empties m_MC_GUID, so the next save starts a new registration.
        CancellaDati(True)
        dtDataRegistrazione.Focus()
    End Sub

    ''' <summary>
    ''' The VAT rows of a purchase or sales registration: the rows of the invoice it books
    ''' (Documenti FAC or FAT with the registration's MC_Guid), one Documenti_Item per VAT row, where
    ''' the invoice screens and the deletion of the registration find them.
    ''' </summary>
    Private Sub SalvaIva(bolAcquisto As Boolean)
        dgIVA.EndEdit()
        ' Only VAT rows with a positive VAT id in id_sys are kept. If none remain, no document is
        ' written, and a document saved earlier stays as it was.
        Dim aIva As List(Of DataGridViewRow) = dgIVA.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow AndAlso Val(o.Cells("id_sys").Value & "") > 0).ToList
        If aIva.Count = 0 Then Exit Sub
        Dim sId As String = String.Empty
        ' The document is found by MC_Guid: an empty sId means a new Documenti row is inserted,
        ' otherwise that row is updated.
        getRecord("Documenti", "MC_Guid", m_MC_GUID, "id_sys", sId)
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Documenti"
        ' Both purchase and sales entries are stored as FAC or FAT, never as credit or debit
        ' notes.
        oDB.sqlSetField("tipoDocumento", If(bolAcquisto, "FAC", "FAT"), clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Data", dtDataDocumento.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("DataRegistrazione", dtDataRegistrazione.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("Numero", Val(txtNumero.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Protocollo", Val(txtProtocollo.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField(If(bolAcquisto, "id_for", "id_cli"), Val(txtCodiceDestinatario.Tag & ""), clsSqlDB.sqlTipoDati.Numerico)
        ' The header totals are sums over the kept rows. Rows 100/22/122 and 50/5/55 give
        ' Imponibile 150, Iva 27 and Totale 177.
        oDB.sqlSetField("Imponibile", aIva.Sum(Function(o) DecimaleDB(o.Cells("Imponibile").Value)), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Iva", aIva.Sum(Function(o) DecimaleDB(o.Cells("Iva").Value)), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", aIva.Sum(Function(o) DecimaleDB(o.Cells("Importo").Value)), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("MC_Guid", m_MC_GUID, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("IdCausale", txtCausaleCodice.Tag & "", clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("IdCentroCosto", Val(txtCodiceCentro.Tag & ""), clsSqlDB.sqlTipoDati.Numerico)
        If sId = String.Empty Then
            oDB.sqlInsert(False)
            sId = oDB.sqlID.ToString
        Else
            oDB.sqlSetWhere("id_sys", sId, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        ' Lines are replaced wholesale: all are deleted by document id and reinserted from the
        ' grid, so a row removed from the grid is removed from the document.
        ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_rif=@p0", Val(sId))
        For Each oRow As DataGridViewRow In aIva
            oDB = New clsSqlDB
            oDB.sqlConnection = connDB
            oDB.sqlTable = "Documenti_Item"
            oDB.sqlSetField("id_rif", Val(sId), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("id_iva", Val(oRow.Cells("id_sys").Value & ""), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("Articolo", oRow.Cells("Descrizione").Value & "", clsSqlDB.sqlTipoDati.Testo)
            ' Each VAT row becomes a line of quantity 1 priced at its taxable amount, so price
            ' times quantity equals imponibile, which CompilaMovimento reads back directly.
            oDB.sqlSetField("Quantita", 1, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("iva", DecimaleDB(oRow.Cells("Aliquota").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("prezzo", DecimaleDB(oRow.Cells("Imponibile").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("imponibile", DecimaleDB(oRow.Cells("Imponibile").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlSetField("importo", DecimaleDB(oRow.Cells("Importo").Value), clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlInsert(False)
        Next
    End Sub

    ''' <summary>
    ''' The counterpart: a supplier for purchases and payments, else a customer.
    ''' </summary>
    Private Sub btnRicercaDestinatario_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        ' These temporary boxes receive the id and text chosen in the search dialog and are
        ' disposed at the end.
        Dim txtId As New TextBox, txtTesto As New TextBox
        Dim sTipo As String = UCase(Mid(txtTipoMovimento.Text, 1, 1))
        ' Types A and P search suppliers. Any other type, including an empty one, searches
        ' customers.
        If sTipo = "A" Or sTipo = "P" Then
            If SceltaFornitore(Me, txtId, txtTesto) Then CompilaFornitore(Val(txtId.Text))
        ElseIf SceltaCliente(Me, txtId, txtTesto, False, False) Then
            CompilaCliente(Val(txtId.Text))
        End If
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnRicercaCentro_Click(sender As Object, e As EventArgs) Handles btnRicercaCentro.Click
        Dim txtId As New TextBox
        If SceltaCentroCosto(Me, txtId, txtCentroDescrizione, txtCodiceCentro.Text) Then
            txtCodiceCentro.Tag = txtId.Text
            Dim sCodice As String = String.Empty
            ' The chosen centre's code is read from Conti_Economici by its id, so cost centres are
            ' rows of that table.
            getRecord("Conti_Economici", "id_sys", txtId.Text, "Codice", sCodice)
            txtCodiceCentro.Text = sCodice
        End If
        txtId.Dispose()
    End Sub

    ''' <summary>
    ''' A causale typed by its code loads its accounts.
    ''' </summary>
    Private Sub txtCausaleCodice_Validated(sender As Object, e As EventArgs) Handles txtCausaleCodice.Validated
        If txtCausaleCodice.Text = String.Empty Then Exit Sub
        Dim sId As String = String.Empty
        getRecord("Causali_Contabili", "Codice", txtCausaleCodice.Text, "id_sys", sId)
        ' The causale reloads only when the code matches a causale other than the one already held
        ' in the Tag. Leaving the box unchanged therefore does not reset its accounts.
        If Val(sId) > 0 And Val(sId) <> Val(txtCausaleCodice.Tag & "") Then CompilaCausale(CLng(Val(sId)))
    End Sub

    Private Sub txtCausaleCodice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCausaleCodice.KeyDown
        ' F2 on the causale code opens the same search as its button.
        If e.KeyCode = Keys.F2 Then btnRicercaCausale_Click(sender, e)
    End Sub

    Private Sub dgMC_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgMC.CurrentCellDirtyStateChanged
        ' Committing as soon as a cell is dirty makes the new value take effect at once, not only
        ' when the user leaves the cell.
        If dgMC.IsCurrentCellDirty Then dgMC.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' STAMPA MOVIMENTO: the registration's account rows as a PDF, its VAT rows' totals under the
    ''' title.
    ''' </summary>
    Private Sub btnStampaMovimento_Click(sender As Object, e As EventArgs) Handles btnStampaMovimento.Click
        ' The printed totals count every VAT row except the placeholder, with no id_sys filter as
        ' in SalvaIva.
        Dim aIva As List(Of DataGridViewRow) = dgIVA.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow).ToList
        Dim sNumero As String = String.Empty
        ' The title number is the one stored under m_MC_GUID, so it reflects the saved
        ' registration rather than the grid.
        getRecord("Movimenti_Contabili", "Reg_Guid", m_MC_GUID, "MAX(Reg_Numero)", sNumero)
        StampaGrid(dgMC, "PRIMA NOTA N. " & sNumero & " DEL " & dtDataRegistrazione.Value.ToShortDateString & " - " & txtCausaleDescrizione.Text.ToUpper,
                   txtRagioneSociale.Text & " DOC. " & txtNumero.Text & " DEL " & dtDataDocumento.Value.ToShortDateString & " - IMPONIBILE " & FormatNumber(aIva.Sum(Function(o) DecimaleDB(o.Cells("Imponibile").Value)), 2) &
                   " IVA " & FormatNumber(aIva.Sum(Function(o) DecimaleDB(o.Cells("Iva").Value)), 2) & " TOTALE " & FormatNumber(aIva.Sum(Function(o) DecimaleDB(o.Cells("Importo").Value)), 2))
    End Sub

    ''' <summary>
    ''' Enter moves to the next field; F2 opens the search of the box, as on the causale; Canc
    ''' empties a locked code box.
    ''' </summary>
    Private Sub Campi_KeyDown(sender As Object, e As KeyEventArgs) Handles dtDataDocumento.KeyDown, dtDataRegistrazione.KeyDown, txtDescrizioneMC.KeyDown, txtNumero.KeyDown, txtCodiceDestinatario.KeyDown, txtCodiceCentro.KeyDown, txtPagamentoCodice.KeyDown
        ' Enter moves focus to the next control in tab order, wrapping around at the end.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        ' Delete empties a read-only code box. Codici_TextChanged then clears its Tag and
        ' description.
        If e.KeyCode = Keys.Delete AndAlso TypeOf sender Is TextBox AndAlso CType(sender, TextBox).ReadOnly Then CType(sender, TextBox).Clear()
        If e.KeyCode = Keys.F2 Then Ricerca(sender)
    End Sub

    ''' <summary>
    ''' The search of a code box; on the document number, the counterpart's invoices, whose
    ''' registration reopens.
    ''' </summary>
    Private Sub Ricerca(sender As Object)
        ' Each code box opens its own search. Any box other than txtNumero stops after that.
        If sender Is txtCausaleCodice Then btnRicercaCausale_Click(sender, EventArgs.Empty)
        If sender Is txtCodiceDestinatario Then btnRicercaDestinatario_Click(sender, EventArgs.Empty)
        If sender Is txtCodiceCentro Then btnRicercaCentro_Click(sender, EventArgs.Empty)
        If sender Is txtPagamentoCodice Then btnRicercaPagamento_Click(sender, EventArgs.Empty)
        If sender IsNot txtNumero Then Exit Sub
        Dim txtId As New TextBox
        ' The invoice search is filtered by the counterpart id in the Tag, or by 0 when none is
        ' set.
        Dim nId As Long = CLng(Val(txtCodiceDestinatario.Tag & ""))
        ' Type A entries look in purchase invoices (FAC); every other type looks in sales invoices
        ' (FAT).
        If If(UCase(Mid(txtTipoMovimento.Text, 1, 1)) = "A", SceltaFatturaAcquisto(Me, txtId, Nothing, "FAC", nId), SceltaFattura(Me, txtId, Nothing, "FAT", nId)) Then
            Dim sGuid As String = String.Empty
            getRecord("Documenti", "id_sys", txtId.Text, "MC_Guid", sGuid)
            ' Only an invoice booked by a registration, one with a non-empty MC_Guid, reopens that
            ' registration; other invoices change nothing.
            If sGuid <> String.Empty Then CompilaMovimento(sGuid)
        End If
        txtId.Dispose()
    End Sub

    Private Sub Date_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtDataDocumento.Validating, dtDataRegistrazione.Validating
        ' e.Cancel takes ValidateControl's result, so a true return keeps the focus on the date.
        e.Cancel = ValidateControl(ValidateTipoDati.Data, sender, 2)
    End Sub

    Private Sub txtNumero_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNumero.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    ''' <summary>
    ''' The code boxes are locked: entering an empty one opens its search.
    ''' </summary>
    Private Sub Codici_Enter(sender As Object, e As EventArgs) Handles txtCausaleCodice.Enter, txtCodiceCentro.Enter, txtCodiceDestinatario.Enter, txtPagamentoCodice.Enter
        ' Entering an empty code box opens its search at once. Filled boxes keep their value until
        ' cleared with Delete.
        If CType(sender, TextBox).Text = String.Empty Then Ricerca(sender)
    End Sub

    ''' <summary>
    ''' A code box emptied takes its description and id with it.
    ''' </summary>
    Private Sub Codici_TextChanged(sender As Object, e As EventArgs) Handles txtCausaleCodice.TextChanged, txtCodiceCentro.TextChanged, txtCodiceDestinatario.TextChanged, txtPagamentoCodice.TextChanged
        ' The handler runs on every change but acts only when the box becomes empty. Clearing the
        ' Tag drops the id that the save and the Validated handlers read.
        If CType(sender, TextBox).Text <> String.Empty Then Exit Sub
        CType(sender, TextBox).Tag = String.Empty
        If sender Is txtCausaleCodice Then txtCausaleDescrizione.Clear()
        If sender Is txtCodiceCentro Then txtCentroDescrizione.Clear()
        If sender Is txtPagamentoCodice Then txtPagamentoDescrizione.Clear()
        If sender Is txtCodiceDestinatario Then txtRagioneSociale.Clear()
        If sender Is txtCodiceDestinatario Then txtPartitaIva.Clear()
    End Sub

    Private Sub txtCodiceDestinatario_Validated(sender As Object, e As EventArgs) Handles txtCodiceDestinatario.Validated
        ' Only a typed code not yet resolved is loaded: a set Tag, or a code that Val reads as 0,
        ' exits. Typing 15 on a purchase entry loads supplier 15.
        If txtCodiceDestinatario.Tag & "" <> "" OrElse Val(txtCodiceDestinatario.Text) = 0 Then Exit Sub
        Dim sTipo As String = UCase(Mid(txtTipoMovimento.Text, 1, 1))
        ' As with the search button, A and P mean a supplier and any other type means a customer.
        If sTipo = "A" Or sTipo = "P" Then CompilaFornitore(CLng(Val(txtCodiceDestinatario.Text))) Else CompilaCliente(CLng(Val(txtCodiceDestinatario.Text)))
    End Sub

    Private Sub txtCodiceCentro_Validated(sender As Object, e As EventArgs) Handles txtCodiceCentro.Validated
        ' A typed centre code is resolved only while the Tag is empty. Both the id and the
        ' description are read from Conti_Economici by Codice.
        If txtCodiceCentro.Tag & "" <> "" OrElse txtCodiceCentro.Text = String.Empty Then Exit Sub
        Dim sId As String = String.Empty, sDescrizione As String = String.Empty
        getRecord("Conti_Economici", "Codice", txtCodiceCentro.Text, "id_sys", sId)
        getRecord("Conti_Economici", "Codice", txtCodiceCentro.Text, "Descrizione", sDescrizione)
        txtCodiceCentro.Tag = sId
        txtCentroDescrizione.Text = sDescrizione
    End Sub

    Private Sub txtPagamentoCodice_Validated(sender As Object, e As EventArgs) Handles txtPagamentoCodice.Validated
        ' The description is looked up only when empty, which Codici_TextChanged ensures whenever
        ' the code is cleared.
        If txtPagamentoDescrizione.Text <> String.Empty Then Exit Sub
        Dim sDescrizione As String = String.Empty
        getRecord("Tipo_Pagamenti", "Codice", txtPagamentoCodice.Text, "Descrizione", sDescrizione)
        txtPagamentoDescrizione.Text = sDescrizione
    End Sub

    ''' <summary>
    ''' A new row's picture cell holds no value, as on the goods-in screen.
    ''' </summary>
    Private Sub Griglie_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgIVA.RowsAdded, dgMC.RowsAdded
        ' Column 0 of every new row in both grids is set to Nothing.
        CType(sender, DataGridView).Item(0, e.RowIndex).Value = Nothing
    End Sub

    ''' <summary>
    ''' An account row takes its amount on the side its Tipo names.
    ''' </summary>
    Private Sub dgMC_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgMC.CellBeginEdit
        Dim sColonna As String = dgMC.Columns(e.ColumnIndex).Name
        ' Editing Dare or Avere is cancelled unless the row's Tipo2 names that column. A row with
        ' Tipo2 "Avere" accepts only a credit amount.
        If sColonna = "Dare" Or sColonna = "Avere" Then e.Cancel = dgMC.Item("Tipo2", e.RowIndex).Value & "" <> sColonna
    End Sub

    ''' <summary>
    ''' Entering the amount of a VAT row proposes the taxable amount plus its VAT at the row's rate
    ''' (the VAT itself unless it was unlocked for typing).
    ''' </summary>
    Private Sub dgIVA_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgIVA.CellBeginEdit
        ' Only starting to edit the Importo column recalculates; other columns edit as they are.
        If e.ColumnIndex <> dgIVA.Columns("Importo").Index Then Exit Sub
        Dim oRow As DataGridViewRow = dgIVA.Rows(e.RowIndex)
        ' With Imponibile 100 and Aliquota 22, a locked Iva column becomes 22.00 and Importo is
        ' proposed as 122.00. When Iva is editable, the typed VAT is kept and added instead.
        If dgIVA.Columns("Iva").ReadOnly Then oRow.Cells("Iva").Value = FormatNumber(DecimaleDB(oRow.Cells("Imponibile").Value) * DecimaleDB(oRow.Cells("Aliquota").Value) / 100, 2)
        oRow.Cells("Importo").Value = FormatNumber(DecimaleDB(oRow.Cells("Imponibile").Value) + DecimaleDB(oRow.Cells("Iva").Value), 2)
    End Sub
End Class
