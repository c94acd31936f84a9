' Lists stock items whose expiry date falls within a chosen range, joined with their warehouse
' document, article and supplier, and optionally narrowed to suppliers whose name starts with the
' typed text. Load translates the captions, sets both dates to today and fills the grid through
' Compila. A change in the supplier text, validation of either date picker, or Enter in a picker
' runs Compila again, which clears dgDati and refills it. Compila runs on the shared connection
' connDB, which must already be open when ExecuteReader is called. The two buttons hand the grid
' as shown to a print routine and an Excel export.
Partial Public Class frmReportScadenze

#Region " Eventi form "

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' A Static local keeps its value between calls, so uiFormatForm runs on the first
        ' activation only and not each time the form regains focus.
        Static blnLoad As Boolean = False
        If blnLoad = False Then
            uiFormatForm(Me, True, False)
            blnLoad = True
        End If

    End Sub

    Private Sub frmReportScadenze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetLanguage()
        ' The designer caption stays unless a connection name is set.
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        dtData1.Value = Today
        dtData2.Value = Today
        Call Compila()
    End Sub

#End Region

#Region " Sub Set Language "

    Private Sub SetLanguage()

        ' Column captions come with an Italian default, while label captions pass an empty one.
        ' Each column name used here must exist in dgDati, or reading HeaderText fails.
        getLanguage("key_title_report_scadenze", lblTitolo.Text, "", True)
        getLanguage("key_caption_data_dal", lblDalGiorno.Text, "", False)
        getLanguage("key_caption_al_giorno", lblAl.Text, "", False)
        getLanguage("key_caption_fornitore", LblFornitore.Text, "", False)
        getLanguage("key_column_data_scadenza", dgDati.Columns("Data").HeaderText, "Data Scadenza", False)
        getLanguage("key_column_fornitore", dgDati.Columns("Fornitore").HeaderText, "Fornitore", False)
        getLanguage("key_column_articolo", dgDati.Columns("Articolo").HeaderText, "Articolo", False)
        getLanguage("key_column_codice_articolo", dgDati.Columns("CodiceArticolo").HeaderText, "Codice Articolo", False)
        getLanguage("key_column_prezzoa", dgDati.Columns("PrezzoA").HeaderText, "Prezzo A", False)
        getLanguage("key_column_prezzov", dgDati.Columns("PrezzoV").HeaderText, "Prezzo V", False)
        getLanguage("key_column_qcarico", dgDati.Columns("QC").HeaderText, "Q.tà Carico", False)
        getLanguage("key_column_qmagazzino", dgDati.Columns("QM").HeaderText, "Q.tà Magazzino", False)

    End Sub
#End Region

#Region " Sub e Function "

    Private Sub Compila()
        Dim SQL As New SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader

        ' Converting to a short date string and back drops the time of day. Both bounds therefore
        ' fall at midnight.
        Dim Data1 As Date = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        Dim Data2 As Date = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        SQL.Connection = connDB
        ' The joins are written in the WHERE clause. SELECT * returns every column of the four
        ' tables, and the reader later picks them out by name.
        SQL.CommandText = "SELECT * FROM Magazzino_Documenti, Magazzino_Articoli, Articoli, Fornitori " & _
                          "WHERE Magazzino_Articoli.id_rif=Magazzino_Documenti.id_sys " & _
                          "AND Magazzino_Documenti.id_des=Fornitori.id_sys " & _
                          "AND Magazzino_Articoli.id_art=Articoli.id_sys " & _
                          "AND Magazzino_Articoli.Scadenza BETWEEN @Data1 AND @Data2"
        SQL.Parameters.AddWithValue("@Data1", Data1)
        SQL.Parameters.AddWithValue("@Data2", Data2)

        ' The supplier filter is added only when text is present. An empty box lists every
        ' supplier.
        If txtFornitore.Text <> String.Empty Then
            txtFornitore.Text.Replace("'", "")
            SQL.CommandText &= " AND Fornitori.RagioneSociale LIKE @Fornitore"
            ' The trailing % gives a prefix match, so "Ros" matches "Rossi srl".
            SQL.Parameters.AddWithValue("@Fornitore", txtFornitore.Text & "%")
        End If

        ' ORDER BY is appended last, so it follows the optional filter and the SQL stays valid.
        SQL.CommandText &= " ORDER BY Magazzino_Articoli.Scadenza"

        Dr = SQL.ExecuteReader
        Try
        dgDati.Rows.Clear()
        Do While Dr.Read
            ' Values are added by position, so their order must match the grid's column order. The
            ' third value joins barcode and progressive with a space. Prices are shown with two
            ' decimals, so 3.5 shows as 3.50.
            dgDati.Rows.Add(FormatDateTime(CDate(Dr("Scadenza").ToString), DateFormat.ShortDate), _
                            Dr("RagioneSociale").ToString, _
                            Dr("Barcode").ToString & " " & Dr("ProgressivoEdicola").ToString, _
                            Dr("Articolo").ToString, _
                            FormatNumber(Dr("PrezzoA").ToString, 2), _
                            FormatNumber(Dr("PrezzoV").ToString, 2), _
                            Dr("Quantita").ToString, _
                            Dr("Disponibilita").ToString)
        Loop
        Finally
            ' The reader is closed and the command disposed even if filling the grid throws.
            Dr.Close()
            SQL.Dispose()
        End Try
    End Sub

#End Region

#Region " Controlli form "

    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub txtFornitore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFornitore.TextChanged
        ' Each keystroke runs a new query.
        Call Compila()
    End Sub

    Private Sub dtData1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating
        Call Compila()
    End Sub

    Private Sub dtData2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtData2.Validating
        Call Compila()
    End Sub

    Private Sub dtData1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtData1.KeyDown
        If e.KeyCode = Keys.Enter Then Call Compila()
    End Sub

    Private Sub dtData2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtData2.KeyDown
        If e.KeyCode = Keys.Enter Then Call Compila()
    End Sub

    Private Sub BtnStampaPDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStampaPDF.Click
        ' The form title and the date range as displayed by the pickers become the printout's
        ' heading.
        StampaGrid(dgDati, Text, "Data dal " & dtData1.Text & " al " & dtData2.Text, Nothing, False, True, True, 0, False, False, True)
    End Sub
    Private Sub BtnEsporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsporta.Click
        ' Slashes are removed from the date texts so they can sit in the file name, e.g.
        ' dd/MM/yyyy becomes ddMMyyyy.
        ExportGridToExcel(Me, dgDati, "prenotazioni_" & Replace(dtData1.Text, "/", "") & "_" & Replace(dtData2.Text, "/", ""), True, True)
    End Sub
#End Region

    Private Sub picLogo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picLogo.Click

    End Sub
End Class
