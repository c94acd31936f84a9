''' <summary>
''' Prima Nota: a clean entry on opening, the saving of a registration, and its deletion with the
''' purchase or sales invoice it came from.
''' </summary>
Partial Public Class frmContabilitaPrimaNota

    Private Sub frmContabilitaPrimaNota_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static mBln As Boolean = False
        If mBln = False Then
            uiFormatForm(Me, True, False)
            mBln = True
        End If
    End Sub

    Private Sub frmContabilitaPrimaNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CancellaDati(True)
    End Sub

    ''' <summary>
    ''' Clears the entry: the counterpart, document, payment, cost centre and the VAT and account
    ''' lines; bolTutto also the causale and a new registration date.
    ''' </summary>
    Private Sub CancellaDati(bolTutto As Boolean)
        For Each txt As TextBox In {txtDescrizioneMC, txtRagioneSociale, txtCodiceDestinatario, txtPartitaIva, txtProtocollo, txtNumero, txtPagamentoDescrizione, txtPagamentoCodice, txtCentroDescrizione, txtCodiceCentro, txtNumRegistro}
            txt.Clear()
            txt.Tag = String.Empty
        Next
        dtDataDocumento.Value = Today
        dtDataScadenza.Value = Today
        dgIVA.Rows.Clear()
        dgMC.Rows.Clear()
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
        ExecuteQueryParametri("DELETE FROM Movimenti_Contabili WHERE Reg_Guid=@p0", sGuid)
    End Sub

    ''' <summary>
    ''' Deletes the documents booked by this registration, with their lines, payments and due
    ''' dates, for the given document types.
    ''' </summary>
    Private Sub EliminaDocumentiMC(sTipi As String, sScadenze As String)
        Dim dtDocumenti As New DataTable("Table")
        Try
            dtDocumenti = getDataTableParametri("SELECT id_sys FROM Documenti WHERE MC_Guid=@p0 AND tipoDocumento IN (" & sTipi & ")", m_MC_GUID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dtDocumenti.Rows
            ExecuteQueryParametri("DELETE FROM Documenti_Item WHERE id_doc=@p0", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Documenti_Pagamenti WHERE id_doc=@p0", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Scadenziario WHERE id_rif=@p0 AND Tab_rif IN (" & sScadenze & ")", r("id_sys"))
            ExecuteQueryParametri("DELETE FROM Documenti WHERE id_sys=@p0", r("id_sys"))
        Next
    End Sub

    Private Sub EliminaFatturaAcquisto()
        EliminaDocumentiMC("'FAC','NCA'", "'FATACQ','NCAACQ'")
    End Sub

    Private Sub EliminaFatturaVendita()
        EliminaDocumentiMC("'FAT','NCV','NDV'", "'FATVEN','NCVVEN'")
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SALVA MOVIMENTO: the account lines become the registration's rows of Movimenti_Contabili
    ''' (one number per registration and year), when debit and credit are equal. A registration
    ''' saved again keeps its GUID and number and replaces its rows.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If Val(txtCausaleCodice.Tag & "") = 0 Then
            MsgBoxExt("Attenzione, selezionare la causale contabile.", True, False, False, Nothing, "")
            Exit Sub
        End If
        dgMC.EndEdit()
        Dim aRighe As List(Of DataGridViewRow) = dgMC.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow AndAlso o.Cells("Conto").Value & "" <> "" AndAlso (DecimaleDB(o.Cells("Dare").Value) <> 0 Or DecimaleDB(o.Cells("Avere").Value) <> 0)).ToList
        Dim nDare As Decimal = aRighe.Sum(Function(o) DecimaleDB(o.Cells("Dare").Value))
        Dim nAvere As Decimal = aRighe.Sum(Function(o) DecimaleDB(o.Cells("Avere").Value))
        If aRighe.Count = 0 OrElse nDare <> nAvere Then
            MsgBoxExt("Attenzione, il totale Dare (" & FormatNumber(nDare, 2) & ") e il totale Avere (" & FormatNumber(nAvere, 2) & ") non coincidono.", True, False, False, Nothing, "")
            Exit Sub
        End If
        Dim nNumero As Integer = 0
        If m_MC_GUID <> String.Empty Then
            Dim sNumero As String = String.Empty
            getRecord("Movimenti_Contabili", "Reg_Guid", m_MC_GUID, "MAX(Reg_Numero)", sNumero)
            nNumero = CInt(Val(sNumero))
            EliminaMC(m_MC_GUID)
        Else
            m_MC_GUID = Guid.NewGuid.ToString
        End If
        If nNumero = 0 Then nNumero = getNumeroMC(connDB, dtDataRegistrazione.Value.Year)
        Dim sTipo As String = UCase(Mid(txtTipoMovimento.Text, 1, 1))
        Dim nOrdine As Integer = 0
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
            If oDB.sqlErrorNumber <> 0 Then
                MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If
            oRow.Cells("id_mov").Value = oDB.sqlID
        Next
        MsgBoxExt("Registrazione n. " & nNumero & " salvata con successo.", False, False, False, Nothing, "")
        CancellaDati(True)
        dtDataRegistrazione.Focus()
    End Sub

    ''' <summary>
    ''' The counterpart: a supplier for purchases and payments, else a customer.
    ''' </summary>
    Private Sub btnRicercaDestinatario_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        Dim sTipo As String = UCase(Mid(txtTipoMovimento.Text, 1, 1))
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
        If Val(sId) > 0 And Val(sId) <> Val(txtCausaleCodice.Tag & "") Then CompilaCausale(CLng(Val(sId)))
    End Sub

    Private Sub txtCausaleCodice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCausaleCodice.KeyDown
        If e.KeyCode = Keys.F2 Then btnRicercaCausale_Click(sender, e)
    End Sub

    Private Sub dgMC_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgMC.CurrentCellDirtyStateChanged
        If dgMC.IsCurrentCellDirty Then dgMC.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
End Class
