''' <summary>
''' Prima Nota: a clean entry on opening, and the deletion of a registration with the purchase
''' or sales invoice it came from.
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
        ExecuteQuery("DELETE FROM Movimenti_Contabili WHERE Reg_Guid='" & Replace(sGuid, "'", "''") & "'", True, Nothing)
    End Sub

    ''' <summary>
    ''' Deletes the documents booked by this registration, with their lines, payments and due
    ''' dates, for the given document types.
    ''' </summary>
    Private Sub EliminaDocumentiMC(sTipi As String, sScadenze As String)
        For Each r As DataRow In getDataTable("SELECT id_sys FROM Documenti WHERE MC_Guid='" & Replace(m_MC_GUID, "'", "''") & "' AND tipoDocumento IN (" & sTipi & ")", "Table", Nothing, True).Rows
            ExecuteQuery("DELETE FROM Documenti_Item WHERE id_doc=" & r("id_sys"), True, Nothing)
            ExecuteQuery("DELETE FROM Documenti_Pagamenti WHERE id_doc=" & r("id_sys"), True, Nothing)
            ExecuteQuery("DELETE FROM Scadenziario WHERE id_rif=" & r("id_sys") & " AND Tab_rif IN (" & sScadenze & ")", True, Nothing)
            ExecuteQuery("DELETE FROM Documenti WHERE id_sys=" & r("id_sys"), True, Nothing)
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
End Class
