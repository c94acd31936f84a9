Imports System.Data.SqlClient

Partial Public Class frmReportFatturePA

    ''' <summary>
    ''' The sales invoices and credit notes (FAT, NCV) or purchase invoices (FAC) of the chosen year
    ''' with their e-invoice state (sdi_uuid, sdi_stato), in the state chosen (FT, or none, all; a
    ''' sales invoice with no state is still to be sent, FI); m_tipo_report "A" lists the purchases.
    ''' </summary>
    Private Sub CompilaElenco()
        ' Any value of m_tipo_report other than "A", empty included, lists sales documents.
        Dim bolAcquisti As Boolean = m_tipo_report = "A"
        ' The two queries return different columns: only the sales one has DestinatarioNome and
        ' CodiceUfficio, which the loop below detects with dt.Columns.Contains. The LEFT JOIN
        ' keeps documents with no matching supplier or customer, and their Destinatario is then
        ' DBNull, which shows as an empty name.
        Dim sSQL As String = If(bolAcquisti,
            "SELECT Documenti.*, Fornitori.RagioneSociale AS Destinatario FROM Documenti LEFT JOIN Fornitori ON Documenti.id_for=Fornitori.id_sys WHERE Documenti.tipoDocumento='FAC'",
            "SELECT Documenti.*, Clienti.Cognome AS Destinatario, Clienti.Nome AS DestinatarioNome, Clienti.CodiceUfficio FROM Documenti LEFT JOIN Clienti ON Documenti.id_cli=Clienti.id_sys WHERE Documenti.tipoDocumento IN ('FAT','NCV')")
        ' The range runs from 1 January to 31 December of the year worked out below.
        sSQL &= " AND Documenti.Data BETWEEN @p0 AND @p1"
        ' Index 0 adds no payment filter, 1 keeps unpaid documents and 2 keeps paid ones.
        If cmbPagate.SelectedIndex = 1 Then sSQL &= " AND NOT Documenti.Pagato=1"
        If cmbPagate.SelectedIndex = 2 Then sSQL &= " AND Documenti.Pagato=1"
        ' Only indexes 0 to 4 filter by state, so no selection (-1) or a later entry lists every
        ' state. A NULL or empty sdi_state counts as 'FI'. @p2 gets the first two characters of
        ' the shown text, so entries must begin with the state code.
        If cmbStato.SelectedIndex >= 0 And cmbStato.SelectedIndex < 5 Then sSQL &= " AND ISNULL(NULLIF(Documenti.sdi_stato,''),'FI')=@p2"
        ' Year text that is not a number falls back to the current year.
        Dim nAnno As Integer = If(IsNumeric(cmbAnno.Text), CInt(cmbAnno.Text), Today.Year)
        Dim dt As New DataTable
        ' Fill opens and closes the connection itself, and Using disposes both objects even when
        ' the query fails.
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL & " ORDER BY Documenti.Data DESC, Documenti.Numero DESC", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", New Date(nAnno, 1, 1))
            da.SelectCommand.Parameters.AddWithValue("@p1", New Date(nAnno, 12, 31))
            da.SelectCommand.Parameters.AddWithValue("@p2", Mid(cmbStato.Text, 1, 2))
            da.Fill(dt)
        End Using
        ' The grid is rebuilt from scratch on every call, so rows from the previous filter never
        ' remain.
        dgDati.Rows.Clear()
        For Each r As DataRow In dt.Rows
            Dim sDestinatario As String = r("Destinatario").ToString
            ' Surname and name are joined and trimmed, so a customer with no name shows only the
            ' surname, with no trailing space.
            If dt.Columns.Contains("DestinatarioNome") Then sDestinatario = (sDestinatario & " " & r("DestinatarioNome").ToString).Trim
            Dim i As Integer = dgDati.Rows.Add()
            With dgDati.Rows(i)
                .Cells("id_doc").Value = r("id_sys")
                .Cells("uuid").Value = r("sdi_uuid").ToString
                .Cells("TipoDocumento").Value = r("tipoDocumento").ToString
                .Cells("Data").Value = If(IsDBNull(r("Data")), "", CDate(r("Data")).ToShortDateString)
                ' Received invoices are stored with Numero 0 and the supplier's number in Note
                ' (NC- or ND- for TD04/TD05), so for purchases Note is shown whenever Numero is 0
                ' or not numeric.
                .Cells("Numero").Value = If(bolAcquisti AndAlso Val(r("Numero").ToString) = 0, r("Note"), r("Numero")).ToString
                .Cells("id_des").Value = If(bolAcquisti, r("id_for"), r("id_cli"))
                .Cells("Destinatario").Value = sDestinatario.ToUpper
                .Cells("Codice").Value = If(dt.Columns.Contains("CodiceUfficio"), r("CodiceUfficio").ToString, "")
                ' A NULL total shows as 0, formatted in the current culture with 2 decimals.
                .Cells("Totale").Value = FormatCurrency(If(IsDBNull(r("Totale")), 0D, r("Totale")), 2)
                .Cells("SplitPayment").Value = If(IsDBNull(r("SplitPayment")), False, CBool(r("SplitPayment")))
                .Cells("Pagato").Value = If(IsDBNull(r("Pagato")), False, CBool(r("Pagato")))
                .Cells("Stato").Value = r("sdi_stato").ToString
            End With
        Next
        lblTitolo.Text = If(bolAcquisti, "FATTURE ACQUISTO ", "FATTURE VENDITA ") & nAnno
        ' The count comes from the rows already filtered, so with another state chosen it is 0 and
        ' the label is hidden.
        Dim nScartate As Integer = dt.Select("sdi_stato='FS'").Length
        lblFattureScartate.Text = "SCARTATE " & nScartate
        lblFattureScartate.Visible = nScartate > 0
        dgDati.ClearSelection()
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' One-shot startup load. Defaults are set first, and their change events do not reload
        ' because the combos are not focused.
        tTimer.Enabled = False
        If cmbAnno.SelectedIndex < 0 Then cmbAnno.Text = CStr(Today.Year)
        If cmbPagate.SelectedIndex < 0 Then cmbPagate.SelectedIndex = 0
        CompilaElenco()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Close()
    End Sub

    Private Sub btnFatture_Click(sender As Object, e As EventArgs) Handles btnFattureVendita.Click, btnFattureAcquisto.Click
        ' Any sender other than btnFattureAcquisto switches to sales ("V").
        m_tipo_report = If(sender Is btnFattureAcquisto, "A", "V")
        CompilaElenco()
    End Sub

    Private Sub cmbFiltri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnno.SelectedIndexChanged, cmbPagate.SelectedIndexChanged, cmbStato.SelectedIndexChanged
        ' The Focused check limits reloads to user changes. Code that sets an index must call
        ' CompilaElenco itself, as the timer and lblFattureScartate_Click do.
        If CType(sender, Control).Focused Then CompilaElenco()
    End Sub

    Private Sub btnStmpaGrid_Click(sender As Object, e As EventArgs) Handles btnStmpaGrid.Click
        StampaGrid(dgDati, lblTitolo.Text, "", Nothing, True, True, True, 0, False, False, True)
    End Sub

    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        ExportGridToExcel(Me, dgDati, "fatture_pa_" & cmbAnno.Text, True, True)
    End Sub

    ''' <summary>
    ''' An invoice opens in its editor, as the management report opens a purchase invoice: a sales
    ''' one as an invoice (F) or a credit note (N).
    ''' </summary>
    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        ' A RowIndex of -1 is the header row.
        If e.RowIndex < 0 Then Exit Sub
        If m_tipo_report = "A" Then
            Dim frmTmp As New frmFornitoriFatturaManuale
            frmTmp.m_Id_DOC = CLng(dgDati.Item("id_doc", e.RowIndex).Value)
            frmTmp.ShowDialog()
            frmTmp.Dispose()
        Else
            Dim frmTmp As New frmClientiFatturaManuale
            ' NCV opens as a credit note ("N"). Every other sales type opens as an invoice ("F").
            frmTmp.m_Tipo = If(dgDati.Item("TipoDocumento", e.RowIndex).Value.ToString = "NCV", "N", "F")
            frmTmp.m_Id_DOC = CLng(dgDati.Item("id_doc", e.RowIndex).Value)
            frmTmp.ShowDialog()
            frmTmp.Dispose()
        End If
        ' The list is reloaded after the editor closes, so saved changes show at once.
        CompilaElenco()
    End Sub

    ''' <summary>
    ''' The export screen of the chosen sales invoice, which writes its XML file.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' Purchases have no export, and only the first selected row is used.
        If dgDati.SelectedRows.Count = 0 OrElse m_tipo_report = "A" Then Exit Sub
        Dim frm As New frmFatturaPA
        frm.m_id_fat = CLng(dgDati.SelectedRows(0).Cells("id_doc").Value)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>The folder of the XML files, as the export shows it.</summary>
    Private Sub btnFileXML_Click(sender As Object, e As EventArgs) Handles btnFileXML.Click
        Process.Start(m_Local_Dir_Fatture_Pa)
    End Sub

    ''' <summary>
    ''' Received XML files become purchase invoices (SaveReceivingInvoice), as the management report
    ''' imports them: a file whose name an invoice already carries as sdi_uuid is skipped.
    ''' </summary>
    Private Sub btnImportaXML_Click(sender As Object, e As EventArgs) Handles btnImportaXML.Click
        Dim dlg As New OpenFileDialog With {.Title = "Importa Fattura Acquisto.xml", .Filter = "Fatture .xml|*.xml", .Multiselect = True}
        Dim dt As New DataTable
        ' These columns are the fields SaveReceivingInvoice reads. Left empty, the VAT number and
        ' date are filled from the XML there. With no data_ricezione column, reading it throws
        ' inside that Try, and sdi_data takes the document date.
        For Each sColonna As String In {"sdi_xml", "sdi_guid", "partita_iva_fornitore", "data"}
            dt.Columns.Add(sColonna)
        Next
        ' The dialog result is not checked. After Cancel, FileNames is empty and the loop does
        ' nothing.
        dlg.ShowDialog()
        For Each sFile As String In dlg.FileNames
            ' The file name is stored as sdi_guid and saved by SaveReceivingInvoice as sdi_uuid,
            ' so a match here means the same file was imported before.
            If getDataTableParametri("SELECT id_sys FROM Documenti WHERE sdi_uuid=@p0 AND TipoDocumento='FAC'", IO.Path.GetFileName(sFile)).Rows.Count > 0 Then
                MsgBoxExt("Attenzione, la Fattura di Acquisto risulta già importata!" & vbNewLine & vbNewLine & IO.Path.GetFileName(sFile), False, False, False, Nothing, "")
                Continue For
            End If
            ' A single-row table is reused, so it is cleared to make Rows(0) the current file.
            dt.Rows.Clear()
            dt.Rows.Add(IO.File.ReadAllText(sFile), IO.Path.GetFileName(sFile), String.Empty, String.Empty)
            ' The returned id is ignored. A file rejected for a different administration reference
            ' creates no document and shows no message.
            SaveReceivingInvoice(dt.Rows(0))
        Next
        dlg.Dispose()
        ' This switches the list to purchases so the imported invoices are visible.
        btnFatture_Click(btnFattureAcquisto, EventArgs.Empty)
    End Sub

    ''' <summary>An electronic invoice file printed as a PDF (StampaPDFDaXml).</summary>
    Private Sub btnXmlToPdf_Click(sender As Object, e As EventArgs) Handles btnXmlToPdf.Click
        Dim dlg As New OpenFileDialog With {.Title = "Fattura Elettronica .xml", .Filter = "Fatture .xml|*.xml", .InitialDirectory = m_Local_Dir_Fatture_Pa}
        If dlg.ShowDialog() = DialogResult.OK Then StampaPDFDaXml(IO.File.ReadAllText(dlg.FileName))
        dlg.Dispose()
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        pnlFilter.Visible = True
        pnlFilter.BringToFront()
    End Sub

    Private Sub btnChiudiPopup_Click(sender As Object, e As EventArgs) Handles btnChiudiPopup.Click
        pnlFilter.Visible = False
    End Sub

    ''' <summary>
    ''' ESPORTA FATTURE: the XML file of each sales invoice and credit note of the period, with the
    ''' popup's administration reference, customer and, when chosen, paid state.
    ''' </summary>
    Private Sub btnExportInit_Click(sender As Object, e As EventArgs) Handles btnExportInit.Click
        ' The end bound is 23:59:59 of the chosen end day, so documents with a time part on that
        ' day are included. Empty text boxes give '%%', which matches everything, including
        ' customers with NULL names. A cmbPagato index of -1 disables the paid filter. Otherwise
        ' Pagato must equal the index, so 0 means unpaid and 1 means paid.
        Dim dt As DataTable = getDataTableParametri("SELECT Documenti.id_sys FROM Documenti LEFT JOIN Clienti ON Documenti.id_cli=Clienti.id_sys WHERE Documenti.tipoDocumento IN ('FAT','NCV') AND Documenti.Data BETWEEN @p0 AND @p1" &
            " AND ISNULL(Documenti.RiferimentoAmministrazione,'') LIKE @p2 AND (ISNULL(Clienti.Cognome,'') + ' ' + ISNULL(Clienti.Nome,'')) LIKE @p3 AND (@p4 < 0 OR ISNULL(Documenti.Pagato,0)=@p4)",
            txtDataDal.Value.Date, txtDataAl.Value.Date.AddDays(1).AddSeconds(-1), "%" & txtRiferimentoAmministrazione.Text & "%", "%" & txtRagioneSociale.Text & "%", cmbPagato.SelectedIndex)
        For Each r As DataRow In dt.Rows
            getXmlFatturaElettronica(r("id_sys").ToString, True, False)
        Next
        pnlFilter.Visible = False
        ' The count shown is the number of documents selected by the query.
        MsgBoxExt("Fatture esportate: " & dt.Rows.Count & vbNewLine & m_Local_Dir_Fatture_Pa, False, False, False, Nothing, "")
    End Sub

    Private Sub lblFattureScartate_Click(sender As Object, e As EventArgs) Handles lblFattureScartate.Click
        ' This sets the state combo to its fifth entry and reloads explicitly, because the change
        ' handler ignores a combo that is not focused.
        cmbStato.SelectedIndex = 4
        CompilaElenco()
    End Sub

End Class
