' A Windows Forms report that lists work orders ('ODL' documents) with a delivery date in a chosen
' range, totalled per customer and article. Compila builds one grouped SQL query from the date
' pickers, the customer and article boxes and the two combos. It then fills in customer names from
' a preloaded Clienti table and prices from Articoli, and writes each row to dgDati. Most control
' changes call Compila again. Printing and Excel export read the grid as the last Compila left it.
Imports SpreadsheetGear
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Newtonsoft.Json

Public Class frmProduzioneRepOrdini
    ''' <summary>
    ''' Lets uiFormatForm run only on the first activation, so returning from dialogs doesn't format
    ''' the form again.
    ''' </summary>
    Dim bolFirstOpen As Boolean = False

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstOpen = False Then
            uiFormatForm(Me, True, False)
            bolFirstOpen = True
        End If
    End Sub


    Private Sub frmProduzioneReportOrdini_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If
        setLanguage()
        ' Default range is the whole current calendar year.
        Me.dtDataDal.Value = New Date(Date.Today.Year, 1, 1)
        Me.dtDataAl.Value = New Date(Date.Today.Year, 12, 31)
        ' Index 0 on both combos means no platform filter and full ordered quantities.
        Me.cmbPiattaforma.SelectedIndex = 0
        Me.cmbSpediti.SelectedIndex = 0
    End Sub

    Private Sub setLanguage()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid, the empty-result label and the totals label from scratch, using the
    ''' current filter controls.
    ''' </summary>
    Private Sub Compila()
        Dim strSQL As String = String.Empty
        Dim drwDati As DataTable, drwArticoli As DataTable, drwDati2 As DataTable
        Dim cntRecord As Integer = 0
        Dim cntItem As Integer = 0
        Dim decTotaleImponibile As Decimal = 0

        Me.Cursor = Cursors.WaitCursor
        Me.dgDati.Rows.Clear()
        Me.lblOrdiniCorso.Visible = False

        ' Whole tables are loaded once per run, so each grouped row can look up its name and price
        ' in memory with DataTable.Select instead of running another query.
        drwDati = getDataTable("SELECT * FROM Clienti", "Table", Nothing, True)
        drwArticoli = getDataTable("SELECT * FROM Articoli", "Table", Nothing, True)

        ' Cognome and Nome come back as empty placeholders, which gives the result table columns
        ' to fill later from Clienti.
        strSQL = "SELECT Documenti.id_cli, '' AS Cognome, '' AS Nome, Documenti_Item.id_art, Documenti_Item.Articolo, " & _
                 " SUM(Documenti_Item.Quantita) AS Quantita, SUM(Documenti_Item.QuantitaSpedita) AS QuantitaSpedita, " & _
                 " SUM(Documenti_Item.Quantita * Documenti_Item.Prezzo) AS Importo " & _
                 " FROM Documenti " & _
                 " INNER JOIN Documenti_item ON Documenti.id_sys=Documenti_item.id_rif" & _
                 " WHERE Documenti.tipoDocumento='ODL' " & _
                 " AND Documenti_Item.id_art >0 AND Documenti.id_cli >0"
        ' BETWEEN includes both ends; the dates are written into the text as yyyyMMdd HH:mm:ss.
        strSQL &= " AND Documenti.data_consegna BETWEEN '" & Me.dtDataDal.Value.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & Me.dtDataAl.Value.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
        If Me.txtCliente.Text <> String.Empty Then
            ' The customer id comes from Tag, set by btnRicercaCliente. Val turns an empty or
            ' non-numeric Tag into 0.
            strSQL &= " AND Documenti.id_cli =" & Val(Me.txtCliente.Tag)
        End If
        If Me.txtArticolo.Text <> String.Empty Then
            ' Single quotes are doubled so the text stays inside the SQL literal. It matches
            ' anywhere in Articolo.
            strSQL &= " AND (Documenti_Item.Articolo LIKE '%" & Me.txtArticolo.Text.Replace("'", "''") & "%')"
        End If
        ' Platform indices 1 to 3 map to Canale '1' to '3'. Index 0 adds no filter.
        If Me.cmbPiattaforma.SelectedIndex = 1 Then
            strSQL &= " AND Documenti.Canale='1'"
        End If
        If Me.cmbPiattaforma.SelectedIndex = 2 Then
            strSQL &= " AND Documenti.Canale='2'"
        End If
        If Me.cmbPiattaforma.SelectedIndex = 3 Then
            strSQL &= " AND Documenti.Canale='3'"
        End If
        ' "Shipped" (index 2) keeps only documents with id_ddt set. "Not shipped" (index 1) adds
        ' no SQL filter; it works by subtraction in the loop.
        If Me.cmbSpediti.SelectedIndex = 2 Then
            strSQL &= " AND Documenti.id_ddt>0"
        End If
        strSQL &= " GROUP BY Documenti.id_cli,  Documenti_Item.id_art, Documenti_Item.Articolo"
        strSQL &= " ORDER BY Documenti.id_cli, SUM(Documenti_Item.Quantita) DESC, Documenti_Item.Articolo"
        drwDati2 = getDataTable(strSQL, "Table", Nothing, True)
        For Each sdrwDati2 As DataRow In drwDati2.Rows
            Dim decTotale As Decimal = 0.0
            ' Relies on VB's implicit conversion from the string form of the value.
            Dim decQTA As Decimal = sdrwDati2("Quantita").ToString
            If Me.cmbSpediti.SelectedIndex = 1 Then
                ' Remaining quantity, e.g. ordered 10 and shipped 4 gives 6.
                decQTA = sdrwDati2("Quantita").ToString - sdrwDati2("QuantitaSpedita").ToString
            End If
            If Me.cmbSpediti.SelectedIndex = 2 Then
                decQTA = sdrwDati2("QuantitaSpedita").ToString
            End If
            ' The row value is quantity times the article's Listino3, not the SQL Importo. For
            ' example, 6 × 12.50 gives 75.00. If the article isn't found, it stays 0.
            If decTotale = 0 Then
                Dim dRowsArticolo() As DataRow = drwArticoli.Select("id_sys=" & sdrwDati2("id_art").ToString)
                If dRowsArticolo.Length > 0 Then
                    decTotale = decQTA * dRowsArticolo(0).Item("Listino3").ToString
                End If
            End If

            ' If no customer row matches, the name stays blank.
            If sdrwDati2("id_cli").ToString > 0 Then
                Dim dRows() As DataRow = drwDati.Select("id_sys=" & sdrwDati2("id_cli").ToString)
                If dRows.Length > 0 Then
                    sdrwDati2("Cognome") = dRows(0).Item("Cognome")
                    sdrwDati2("Nome") = dRows(0).Item("Nome")
                End If
            End If
            cntRecord = cntRecord + 1
            Me.dgDati.Rows.Add(
                sdrwDati2("id_cli").ToString,
                sdrwDati2("Cognome").ToString.ToUpper & " " & sdrwDati2("Nome").ToString.ToUpper,
                sdrwDati2("id_art").ToString,
                sdrwDati2("Articolo").ToString.ToUpper,
                decQTA,
                FormatCurrency(decTotale, 2)
            )
            ' Running totals feed the summary label after the loop.
            cntItem = cntItem + decQTA
            decTotaleImponibile += decTotale
        Next

        drwDati.Dispose()
        drwArticoli.Dispose()
        drwDati2.Dispose()

        ' Re-sorting on the Cliente column replaces the order from the SQL ORDER BY.
        Me.dgDati.Sort(Me.dgDati.Columns("Cliente"), System.ComponentModel.ListSortDirection.Ascending)
        Me.dgDati.ClearSelection()
        ' The "no orders" label is shown only when the query returned nothing.
        If Me.dgDati.Rows.Count = 0 Then
            Me.lblOrdiniCorso.Visible = True
        End If

        Me.lblCount.Text = "Ordini per un totale di " & FormatCurrency(decTotaleImponibile, 2) & " | Quantita " & cntItem

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub dtData_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDataDal.ValueChanged, dtDataAl.ValueChanged
        ' While tTimer is enabled, date changes don't rebuild; the timer tick does it once.
        If tTimer.Enabled = False Then
            Call Compila()
        End If
    End Sub

    Private Sub dtData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtDataDal.KeyDown, dtDataAl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Compila()
        End If
    End Sub

    Private Sub tTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        ' The timer disables itself first, so it fires only once and date changes made during
        ' Compila aren't suppressed afterwards.
        Me.tTimer.Enabled = False
        Call Compila()
        Me.picProgress.Visible = False
    End Sub

    Private Sub cmbPiattaforma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPiattaforma.SelectedIndexChanged
        ' Reacts only to user changes, so setting SelectedIndex in code (as in Load) doesn't
        ' trigger a rebuild.
        If Me.cmbPiattaforma.Focused Then
            Call Compila()
        End If
    End Sub

    Private Sub cmbSpediti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSpediti.SelectedIndexChanged
        If Me.cmbSpediti.Focused Then
            Call Compila()
        End If
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        Dim decTotale As String = String.Empty
        Dim decSconti As String = String.Empty
        Dim strTitolo As String = "Report Ordini Clienti"
        If Me.txtCliente.Text <> String.Empty Then
            strTitolo = "Report Ordini " & Me.txtCliente.Text
        End If
        ' For indices 0 to 2, this replaces the customer-only title set just above.
        If Me.cmbSpediti.SelectedIndex = 0 Then
            strTitolo = "Report Ordini TOTALI Clienti -" & Me.txtCliente.Text
        End If
        If Me.cmbSpediti.SelectedIndex = 1 Then
            strTitolo = "Report Ordini NON SPEDITI Clienti - " & Me.txtCliente.Text
        End If
        If Me.cmbSpediti.SelectedIndex = 2 Then
            strTitolo = "Report Ordini SPEDITI Clienti - " & Me.txtCliente.Text
        End If
        ' Six widths, one for each of the six grid columns added in Compila.
        StampaGrid(Me.dgDati, strTitolo.ToUpper, "DATA DAL " & Me.dtDataDal.Value & " AL " & Me.dtDataAl.Value & " - " & Me.lblCount.Text.ToUpper, New Single() {20, 6, 20, 6, 6, 0}, True, True, True, 0, False, False, True)
    End Sub

    Private Sub btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        Compila()
    End Sub

    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        Call SelezionaArticolo(e.RowIndex)
    End Sub

    Private Sub SelezionaArticolo(ByVal nRowIndex As Integer)
        If nRowIndex >= 0 Then
            ' Val turns an empty or non-numeric codice into 0, which skips opening the article
            ' form.
            Dim lngID As Long = Val(Me.dgDati.Item("codice", nRowIndex).Value)
            If lngID <> 0 Then
                ' The id is passed through txtID before the dialog opens. The form is disposed
                ' after it closes.
                frmArticoli.txtID.Text = lngID
                frmArticoli.ShowDialog()
                frmArticoli.Dispose()
            End If
        End If
    End Sub

    Private Sub btnPrecedente_Click(sender As Object, e As EventArgs) Handles btnPrecedente.Click
        ' If tTimer is disabled, the ValueChanged handler already calls Compila, so the report
        ' rebuilds twice.
        dtDataDal.Value = dtDataDal.Value.AddDays(-1)
        Call Compila()
    End Sub

    Private Sub btnSuccessivo_Click(sender As Object, e As EventArgs) Handles btnSuccessivo.Click
        dtDataDal.Value = dtDataDal.Value.AddDays(1)
        Call Compila()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Button2 and Button1 shift the end date back or forward by one day, the same way as the
        ' start-date buttons.
        dtDataAl.Value = dtDataAl.Value.AddDays(-1)
        Call Compila()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        dtDataAl.Value = dtDataAl.Value.AddDays(1)
        Call Compila()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Call ExportGridToExcel(Me, Me.dgDati, "", True, True)
    End Sub

    ''' <summary>
    ''' Clicking the text box also opens the search. The dialog returns its choice through temporary
    ''' text boxes. Cancelling clears the customer filter before the rebuild.
    ''' </summary>
    Private Sub btnRicercaCliente_Click(sender As Object, e As EventArgs) Handles txtCliente.Click, btnRicercaCliente.Click
        Dim txtClienteID As New TextBox
        Dim txtNomeCliente As New TextBox
        If SceltaCliente(Me, txtClienteID, txtNomeCliente, False, False) = True Then
            Me.txtCliente.Tag = txtClienteID.Text
            Me.txtCliente.Text = txtNomeCliente.Text
        Else
            Me.txtCliente.Tag = String.Empty
            Me.txtCliente.Text = String.Empty
        End If
        Call Compila()
    End Sub

    Private Sub txtArticolo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtArticolo.KeyDown
        ' Enter or Tab applies the article filter.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Call Compila()
        End If
    End Sub
End Class
