Imports System.Data.SqlClient

Partial Public Class frmReportFatturePA

    ''' <summary>
    ''' The sales (FAT, NCE) or purchase (FAC) invoices of the chosen year with their e-invoice
    ''' state (sdi_uuid, sdi_stato); m_tipo_report "A" lists the purchases.
    ''' </summary>
    Private Sub CompilaElenco()
        Dim bolAcquisti As Boolean = m_tipo_report = "A"
        Dim sSQL As String = If(bolAcquisti,
            "SELECT Documenti.*, Fornitori.RagioneSociale AS Destinatario FROM Documenti LEFT JOIN Fornitori ON Documenti.id_for=Fornitori.id_sys WHERE Documenti.tipoDocumento='FAC'",
            "SELECT Documenti.*, Clienti.Cognome AS Destinatario, Clienti.Nome AS DestinatarioNome, Clienti.CodiceUfficio FROM Documenti LEFT JOIN Clienti ON Documenti.id_cli=Clienti.id_sys WHERE Documenti.tipoDocumento IN ('FAT','NCE')")
        sSQL &= " AND Documenti.Data BETWEEN @p0 AND @p1"
        If cmbPagate.SelectedIndex = 1 Then sSQL &= " AND NOT Documenti.Pagato=1"
        If cmbPagate.SelectedIndex = 2 Then sSQL &= " AND Documenti.Pagato=1"
        Dim nAnno As Integer = If(IsNumeric(cmbAnno.Text), CInt(cmbAnno.Text), Today.Year)
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL & " ORDER BY Documenti.Data DESC, Documenti.Numero DESC", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", New Date(nAnno, 1, 1))
            da.SelectCommand.Parameters.AddWithValue("@p1", New Date(nAnno, 12, 31))
            da.Fill(dt)
        End Using
        dgDati.Rows.Clear()
        For Each r As DataRow In dt.Rows
            Dim sDestinatario As String = r("Destinatario").ToString
            If dt.Columns.Contains("DestinatarioNome") Then sDestinatario = (sDestinatario & " " & r("DestinatarioNome").ToString).Trim
            Dim i As Integer = dgDati.Rows.Add()
            With dgDati.Rows(i)
                .Cells("id_doc").Value = r("id_sys")
                .Cells("uuid").Value = r("sdi_uuid").ToString
                .Cells("TipoDocumento").Value = r("tipoDocumento").ToString
                .Cells("Data").Value = If(IsDBNull(r("Data")), "", CDate(r("Data")).ToShortDateString)
                .Cells("Numero").Value = r("Numero").ToString
                .Cells("id_des").Value = If(bolAcquisti, r("id_for"), r("id_cli"))
                .Cells("Destinatario").Value = sDestinatario.ToUpper
                .Cells("Codice").Value = If(dt.Columns.Contains("CodiceUfficio"), r("CodiceUfficio").ToString, "")
                .Cells("Totale").Value = FormatCurrency(If(IsDBNull(r("Totale")), 0D, r("Totale")), 2)
                .Cells("SplitPayment").Value = If(IsDBNull(r("SplitPayment")), False, CBool(r("SplitPayment")))
                .Cells("Pagato").Value = If(IsDBNull(r("Pagato")), False, CBool(r("Pagato")))
                .Cells("Stato").Value = r("sdi_stato").ToString
            End With
        Next
        lblTitolo.Text = If(bolAcquisti, "FATTURE ACQUISTO ", "FATTURE VENDITA ") & nAnno
        dgDati.ClearSelection()
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        tTimer.Enabled = False
        If cmbAnno.SelectedIndex < 0 Then cmbAnno.Text = CStr(Today.Year)
        If cmbPagate.SelectedIndex < 0 Then cmbPagate.SelectedIndex = 0
        CompilaElenco()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Close()
    End Sub

    Private Sub btnFatture_Click(sender As Object, e As EventArgs) Handles btnFattureVendita.Click, btnFattureAcquisto.Click
        m_tipo_report = If(sender Is btnFattureAcquisto, "A", "V")
        CompilaElenco()
    End Sub

    Private Sub cmbFiltri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnno.SelectedIndexChanged, cmbPagate.SelectedIndexChanged
        If CType(sender, Control).Focused Then CompilaElenco()
    End Sub

    Private Sub btnStmpaGrid_Click(sender As Object, e As EventArgs) Handles btnStmpaGrid.Click
        StampaGrid(dgDati, lblTitolo.Text, "", Nothing, True, True, True, 0, False, False, True)
    End Sub

    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        ExportGridToExcel(Me, dgDati, "fatture_pa_" & cmbAnno.Text, True, True)
    End Sub

    ''' <summary>A purchase invoice opens in its editor, as the management report opens it.</summary>
    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        If e.RowIndex < 0 OrElse m_tipo_report <> "A" Then Exit Sub
        Dim frmTmp As New frmFornitoriFatturaManuale
        frmTmp.m_Id_DOC = CLng(dgDati.Item("id_doc", e.RowIndex).Value)
        frmTmp.ShowDialog()
        frmTmp.Dispose()
    End Sub

End Class
