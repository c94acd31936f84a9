''' <summary>
''' Copies local sales documents, their line items and their payments into a remote SQL Server
''' database, then records locally which rows were sent. A one-shot timer tick starts InitExport,
''' which checks the cloud configuration, opens the shared remote connection and runs the three
''' exports in order. Each export reads only local rows whose GuidCloud is empty or NULL and inserts
''' them one at a time through clsSqlDB on that connection. After each successful insert it writes
''' the computed GuidCloud back to the local row, so a later run resends only rows that failed or
''' are new. All work runs on the UI thread, so progress is shown by forcing repaints of the label,
''' progress bar and log box.
''' </summary>
Public Class frmExportRalveRix

    ''' <summary>
    ''' Opened once by InitExport, lent to every clsSqlDB instance the three exports create, and
    ''' closed in InitExport's Finally block.
    ''' </summary>
    Private connRemoteDB As New SqlClient.SqlConnection

    ''' <summary>
    ''' Remote connection parts, filled by InitExport from application settings except the database
    ''' name, which is fixed.
    ''' </summary>
    Private Remote_Server As String = String.Empty
    Private Remote_Database As String = String.Empty
    Private Remote_User As String = String.Empty
    Private Remote_Password As String = String.Empty

    Private Sub frmExportRalveRix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmExportRalveRix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        uiFormatForm(Me, True, False)
    End Sub

    ''' <summary>
    ''' Runs the whole export once: configuration check, connect, documents, then items, then
    ''' payments, then a success message and close. Any failure before the exports closes the form
    ''' without exporting anything.
    ''' </summary>
    Private Sub InitExport()

        Dim sConnection As String = String.Empty

        ' Both values are also used by the exports, in the GuidCloud, id_poi and id_cassa fields,
        ' so the run stops here if either one is empty.
        If m_Attivita_KeyWaiterless = String.Empty Or m_Attivita_KeyCodiceAttivita = String.Empty Then
            MsgBoxExt("Attenzione, controllare la configurazione cloud!", True, True, False, Nothing, "")
            Me.Close()
            Exit Sub
        End If

        Remote_Server = My.Settings.Remote_Server
        Remote_Database = "CloudExportDb"
        Remote_User = My.Settings.Remote_User
        Remote_Password = My.Settings.Remote_Password

        ' The connection string is built only when the key contains "sync_dn_" in any letter case.
        ' For any other key sConnection stays empty, Open throws, and the Catch below shows the
        ' message and closes the form.
        If m_Attivita_KeyWaiterless.ToLower.Contains("sync_dn_") = True Then
            sConnection = "Data Source=" & Remote_Server &
                ";Initial Catalog=" & Remote_Database &
                ";Persist Security Info=True;" &
                "User ID=" & Remote_User &
                ";Password=" & Remote_Password & ";"
        End If

        connRemoteDB.ConnectionString = sConnection

        ' A failed connection shows the exception text and closes the form before any local row is
        ' read or marked.
        Try
            connRemoteDB.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End Try

        ' Repaints the form, pauses the UI thread for one second, then repaints again, so the form
        ' is drawn before the exports block the thread.
        Me.Refresh()
        System.Threading.Thread.Sleep(1000)
        Me.Refresh()

        ' The order matters for the GuidCloud values, since items and payments build theirs from
        ' their parent document id. Finally closes the connection even if an export throws, but
        ' then the success message below is skipped.
        Try
            ExportRalveRixDocumenti()
            ExportRalveRixDocumentiItem()
            ExportRalveRixPagamenti()
        Finally
            connRemoteDB.Close()
        End Try

        MsgBoxExt("Esportazione dati terminata con successo!", True, True, False, Nothing, "")

        Me.Close()


    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally, and the value reports No to
    ''' the caller.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Sends every unsent document row to the remote Documenti table, one insert per row, and marks
    ''' each sent row locally.
    ''' </summary>
    Private Function ExportRalveRixDocumenti() As Boolean

        Dim dtbDocumenti As DataTable
        Dim iRow As Long

        Dim id_sys As Long
        Dim GuidCloud As String

        Dim nQuery As String

        Me.Cursor = Cursors.WaitCursor

        SetLog("INIZIO EXPORT DOCUMENTI")

        ' GuidCloud empty or NULL marks a row not yet sent. Rows marked by earlier runs are
        ' skipped, and rows that failed stay unmarked and are retried on the next run.
        nQuery = "SELECT * FROM Documenti WHERE GuidCloud='' OR GuidCloud IS NULL"

        dtbDocumenti = getDataTable(nQuery, "Table", Nothing, True)

        ' The bar counts only successful rows, because it is advanced only in the success branch.
        pBar.Minimum = 0
        pBar.Maximum = dtbDocumenti.Rows.Count
        pBar.Value = 0

        lblLogTitolo.Text = "EXPORT DOCUMENTI N. " & dtbDocumenti.Rows.Count
        lblLogTitolo.Refresh()

        For Each r As DataRow In dtbDocumenti.Rows

            iRow += 1

            ' CLng on an empty or non-numeric id_sys throws, which ends this export and skips the
            ' remaining exports.
            id_sys = CLng(r.Item("id_sys").ToString)

            ' The remote key joins the configured key and the local id, e.g. key "sync_dn_x" and
            ' id_sys 42 give "sync_dn_x_42".
            GuidCloud = m_Attivita_KeyWaiterless & "_" & id_sys

            Dim CloudSql As New clsSqlDB
            CloudSql.sqlConnection = connRemoteDB
            CloudSql.sqlTable = "Documenti"

            CloudSql.sqlSetField("id_poi", m_Attivita_KeyWaiterless.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("GuidCloud", GuidCloud, clsSqlDB.sqlTipoDati.Testo)
            ' Val reads the leading number of the code, so "12" gives 12 and a code with no
            ' leading digits gives 0.
            CloudSql.sqlSetField("id_cassa", CStr(Val(m_Attivita_KeyCodiceAttivita)), clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("tipoDocumento", r.Item("tipoDocumento").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Data", r.Item("Data").ToString, clsSqlDB.sqlTipoDati.DataOra)
            CloudSql.sqlSetField("ora", r.Item("ora").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("numero", r.Item("numero").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Registro", r.Item("Registro").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("id_cli", r.Item("id_cli").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("id_for", r.Item("id_for").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("tipoPagamento", r.Item("tipoPagamento").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("corrispettivo", r.Item("corrispettivo").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("imponibile", r.Item("imponibile").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("aliquota", r.Item("aliquota").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("iva", r.Item("iva").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("sconto", r.Item("sconto").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("totale", r.Item("totale").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("pagato", r.Item("pagato").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("ChiusuraTurno", r.Item("ChiusuraTurno").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("ChiusuraCassa", r.Item("ChiusuraCassa").ToString, clsSqlDB.sqlTipoDati.Numerico)

            ' An empty closing date is replaced by the document date. This changes only the row in
            ' the fetched DataTable, not the local database, and the replaced value is what gets
            ' sent.
            If r.Item("ChiusuraCassaData").ToString = String.Empty Then r.Item("ChiusuraCassaData") = r.Item("Data").ToString

            CloudSql.sqlSetField("ChiusuraCassaData", r.Item("ChiusuraCassaData").ToString, clsSqlDB.sqlTipoDati.DataOra)
            CloudSql.sqlSetField("id_tav", r.Item("id_tav").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("asporto", r.Item("asporto").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("GuidRicevutaFiscale", r.Item("GuidRicevutaFiscale").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("id_pre", r.Item("id_pre").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Coperti", r.Item("Coperti").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("SplitPayment", r.Item("SplitPayment").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("id_usr", r.Item("id_usr").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("sdi_data", r.Item("sdi_data").ToString, clsSqlDB.sqlTipoDati.DataOra)
            CloudSql.sqlSetField("sdi_stato", r.Item("sdi_stato").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("sdi_uuid", r.Item("sdi_uuid").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Banca", r.Item("Banca").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("RiferimentoAmministrazione", r.Item("RiferimentoAmministrazione").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("CIG", r.Item("CIG").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("CUP", r.Item("CUP").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Signed", r.Item("Signed").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("IvaArticoli", r.Item("IvaArticoli").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("DataPagamento", r.Item("DataPagamento").ToString, clsSqlDB.sqlTipoDati.DataOra)
            CloudSql.sqlSetField("NotePagamento", r.Item("NotePagamento").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("id_cat", r.Item("id_cat").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("id_con", r.Item("id_con").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Nazione", r.Item("Nazione").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Acconto", r.Item("Acconto").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("natura_iva", r.Item("natura_iva").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("note", r.Item("note").ToString, clsSqlDB.sqlTipoDati.Testo)

            ' Each row gets its own clsSqlDB. Success is judged only by sqlErrorNumber being 0
            ' afterwards.
            CloudSql.sqlInsert(False)

            If CloudSql.sqlErrorNumber = 0 Then
                ' Doubling single quotes keeps the key a valid SQL literal. id_sys is a Long, so
                ' the WHERE clause is always numeric.
                ExecuteQuery("UPDATE Documenti SET [GuidCloud]='" & GuidCloud.Replace("'", "''") & "' WHERE id_sys=" & id_sys, True, Nothing)
                lblLogTitolo.Text = "EXPORT DOCUMENTI N. " & iRow & "/" & dtbDocumenti.Rows.Count
                lblLogTitolo.Refresh()
                pBar.Value += 1
                pBar.Refresh()
            Else
                ' On failure the local row keeps an empty GuidCloud and is picked up again by the
                ' next run. The counter in the label still advances because iRow counts every row.
                SetLog("ERROR DOCUMENTO ID " & id_sys)
            End If

        Next

        dtbDocumenti.Dispose()

        SetLog("FINE EXPORT DOCUMENTI")

        ' Fills the bar at the end, even when some rows failed and were not counted.
        pBar.Value = pBar.Maximum

        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Same pattern as ExportRalveRixDocumenti, applied to Documenti_Item rows.
    ''' </summary>
    Private Function ExportRalveRixDocumentiItem() As Boolean

        Dim dtbDocumentiItem As DataTable
        Dim iRow As Long

        Dim id_sys As Long
        Dim id_rif As Long
        Dim GuidCloud As String

        Me.Cursor = Cursors.WaitCursor

        txtLog.Text += vbCrLf
        SetLog("INIZIO EXPORT DOCUMENTI_ITEM")

        ' The blank line added to the log above separates this section from the documents section.
        dtbDocumentiItem = getDataTable("SELECT * FROM Documenti_Item WHERE GuidCloud='' OR GuidCloud IS NULL", "Table", Nothing, True)

        pBar.Minimum = 0
        pBar.Maximum = dtbDocumentiItem.Rows.Count
        pBar.Value = 0

        lblLogTitolo.Text = "EXPORT DOCUMENTI_ITEM N." & dtbDocumentiItem.Rows.Count
        lblLogTitolo.Refresh()

        For Each r As DataRow In dtbDocumentiItem.Rows

            iRow += 1

            id_sys = CLng(r.Item("id_sys").ToString)
            ' id_rif must be numeric as well. An empty value throws and stops this export and the
            ' payments export.
            id_rif = CLng(r.Item("id_rif").ToString)

            ' The key is built from id_rif, not from the item's own id. When id_rif equals a
            ' document's id_sys, the item therefore carries the same GuidCloud as that document,
            ' e.g. "sync_dn_x_42" for all items of document 42.
            GuidCloud = m_Attivita_KeyWaiterless & "_" & id_rif

            Dim CloudSql As New clsSqlDB
            CloudSql.sqlConnection = connRemoteDB
            CloudSql.sqlTable = "Documenti_Item"

            CloudSql.sqlSetField("id_poi", m_Attivita_KeyWaiterless.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("GuidCloud", GuidCloud, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("id_rif", r.Item("id_rif").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("id_art", r.Item("id_art").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("id_rep", r.Item("id_rep").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Articolo", r.Item("Articolo").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Quantita", r.Item("Quantita").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Prezzo", r.Item("Prezzo").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Importo", r.Item("Importo").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Iva", r.Item("Iva").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Variante", r.Item("Variante").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("CodiceFornitore", r.Item("CodiceFornitore").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("GuidReparto", r.Item("GuidReparto").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("note", r.Item("note").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("TipoSconto1", r.Item("TipoSconto1").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("TipoSconto2", r.Item("TipoSconto2").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Sconto", r.Item("Sconto").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("CodiceListino", r.Item("CodiceListino").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("PrezzoListino", r.Item("PrezzoListino").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlInsert(False)

            If CloudSql.sqlErrorNumber = 0 Then
                ' The local row is still located by its own id_sys, even though the stored key
                ' comes from id_rif.
                ExecuteQuery("UPDATE Documenti_Item SET [GuidCloud]='" & GuidCloud.Replace("'", "''") & "' WHERE id_sys=" & id_sys, True, Nothing)
                lblLogTitolo.Text = "EXPORT DOCUMENTI_ITEM N. " & iRow & "/" & dtbDocumentiItem.Rows.Count
                lblLogTitolo.Refresh()
                pBar.Value += 1
            Else
                SetLog("ERROR DOCUMENTO_ITEM ID " & id_sys)
            End If

        Next

        dtbDocumentiItem.Dispose()

        SetLog("FINE EXPORT DOCUMENTI_ITEM")

        pBar.Value = pBar.Maximum

        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Same pattern as the other two exports, applied to Documenti_Pagamenti rows.
    ''' </summary>
    Private Function ExportRalveRixPagamenti() As Boolean

        Dim dtbDocumentiPagamenti As DataTable
        Dim iRow As Long

        Dim id_sys As Long
        Dim id_doc As Long
        Dim GuidCloud As String

        Me.Cursor = Cursors.WaitCursor

        txtLog.Text += vbCrLf
        SetLog("INIZIO EXPORT DOCUMENTI_PAGAMENTI")

        dtbDocumentiPagamenti = getDataTable("SELECT * FROM Documenti_Pagamenti WHERE GuidCloud='' OR GuidCloud IS NULL", "Table", Nothing, True)

        pBar.Minimum = 0
        pBar.Maximum = dtbDocumentiPagamenti.Rows.Count
        pBar.Value = 0

        lblLogTitolo.Text = "EXPORT DOCUMENTI_PAGAMENTI N." & dtbDocumentiPagamenti.Rows.Count
        lblLogTitolo.Refresh()

        For Each r As DataRow In dtbDocumentiPagamenti.Rows

            iRow += 1

            id_sys = CLng(r.Item("id_sys").ToString)
            id_doc = CLng(r.Item("id_doc").ToString)

            ' Built from id_doc, so a payment's key has the form of its document's key, e.g.
            ' id_doc 42 gives "sync_dn_x_42".
            GuidCloud = m_Attivita_KeyWaiterless & "_" & id_doc

            Dim CloudSql As New clsSqlDB
            CloudSql.sqlConnection = connRemoteDB
            CloudSql.sqlTable = "Documenti_Pagamenti"

            CloudSql.sqlSetField("id_poi", m_Attivita_KeyWaiterless.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("GuidCloud", GuidCloud, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("id_doc", r.Item("id_doc").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("CodicePagamento", r.Item("CodicePagamento").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlSetField("Importo", r.Item("Importo").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("Ticket", r.Item("Ticket").ToString, clsSqlDB.sqlTipoDati.Booleano)
            CloudSql.sqlSetField("TicketQnt", r.Item("TicketQnt").ToString, clsSqlDB.sqlTipoDati.Numerico)
            CloudSql.sqlSetField("TicketCodiceRientro", r.Item("TicketCodiceRientro").ToString, clsSqlDB.sqlTipoDati.Testo)
            CloudSql.sqlInsert(False)

            If CloudSql.sqlErrorNumber = 0 Then
                ExecuteQuery("UPDATE Documenti_Pagamenti SET [GuidCloud]='" & GuidCloud.Replace("'", "''") & "' WHERE id_sys=" & id_sys, True, Nothing)
                lblLogTitolo.Text = "EXPORT DOCUMENTI_PAGAMENTI N. " & iRow & "/" & dtbDocumentiPagamenti.Rows.Count
                lblLogTitolo.Refresh()
                pBar.Value += 1
            Else
                SetLog("ERROR DOCUMENTI_PAGAMENTI ID " & id_sys)
            End If

        Next

        dtbDocumentiPagamenti.Dispose()

        SetLog("FINE EXPORT DOCUMENTI_PAGAMENTI")

        pBar.Value = pBar.Maximum

        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Appends a line stamped with the current time and upper-cases the text. The immediate Refresh
    ''' is needed because the export loops block the UI thread and the box would otherwise not
    ''' repaint until they end.
    ''' </summary>
    Private Sub SetLog(ByVal sText As String)
        txtLog.Text += TimeOfDay & " - " & sText.ToUpper & vbCrLf
        txtLog.Refresh()
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes the tick fire only once, so InitExport is not started again
    ''' while the form is open.
    ''' </summary>
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        tTimer.Enabled = False
        InitExport()
    End Sub
End Class
