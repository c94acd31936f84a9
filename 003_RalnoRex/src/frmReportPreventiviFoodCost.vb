''' <summary>
''' Builds a food-cost report for the quotes whose ids are given in m_id_preventivi, with one tab
''' for the quotes and one for the stock they need. When the timer fires, Compila loads each quote,
''' asks getCostiPreventivo for its cost and fills dgPreventivi with revenue, cost and margin,
''' followed by a spacer row and a totals row. Selecting the second tab runs CompilaMagazzino, which
''' reads the quote ids back from dgPreventivi. So Compila must have run first. The print and export
''' buttons and the PDF double-click act on whichever grid the selected tab shows.
''' </summary>
Public Class frmReportPreventiviFoodCost
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Comma-separated list of quote ids, filtered in Compila before it reaches the SQL text.
    ''' </summary>
    Public m_id_preventivi As String

    Private bolFirstOpen As Boolean = False

#Region "FORM EVENTS"

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Static, so the form is formatted on its first activation only, not every time it regains
        ' focus.
        Static bolFormat As Boolean = False

        If Not bolFormat Then
            'Configura grafica della form
            uiFormatForm(Me, True, False)
            bolFormat = True
        End If
    End Sub

    Private Sub frmReportPreventiviFoodCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name

    End Sub

#End Region

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()

    End Sub

    Private Sub tTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        ' The timer disables itself first, so each time it is enabled the report is built once.
        tTimer.Enabled = False

        Compila()

        picProgress.Visible = False

    End Sub

    Private Sub Compila()
        Dim sqlQuery As String = String.Empty
        Dim dt As New DataTable
        Dim intRiga As Integer = 0
        Dim dblMargine As Decimal = 0
        Dim dblTotMargine As Decimal = 0
        Dim strIdPreventivi As String = String.Empty

        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        'Accetto solo identificativi numerici
        For Each strId As String In Split(m_id_preventivi, ",")
            ' Keeps only numeric entries and rewrites each through CLng, so "12, 7,abc" becomes
            ' "12, 7".
            If IsNumeric(strId) Then strIdPreventivi &= If(strIdPreventivi = String.Empty, "", ", ") & CLng(strId).ToString
        Next

        ' With CONCAT_NULL_YIELDS_NULL off, a NULL Cognome or Nome still yields the other name
        ' instead of a NULL Cliente. Costi starts as a 0.0 placeholder column that the loop below
        ' fills for each row.
        sqlQuery = "SET CONCAT_NULL_YIELDS_NULL  OFF; " & _
                   "SELECT Preventivi.id_sys, Preventivi.Data, Preventivi.Numero, Preventivi.Oggetto, " & _
                   " (Cognome + ' ' + Nome) AS Cliente, Preventivi.ModalitaPagamento, Preventivi.Stato, " & _
                   " Preventivi.Acconto, 0.0 AS Costi, Preventivi.Totale FROM Preventivi, Clienti " & _
                   "WHERE Preventivi.id_cli=clienti.id_sys " & _
                   "AND Preventivi.id_sys IN (" & strIdPreventivi & ")"

        ' Newest quotes first; quotes sharing a date are ordered by descending number.
        sqlQuery += " ORDER BY Preventivi.Data DESC, Preventivi.Numero DESC"

        dt = getDataTable(sqlQuery, "Table", Nothing, True)

        ' Cleared so that running the report again does not append duplicate rows.
        dgPreventivi.Rows.Clear()

        For Each miorow As DataRow In dt.Rows

            'Estraggo il costo del preventivo
            miorow("Costi") = getCostiPreventivo(miorow("id_sys"))

            ' Margin as a percentage of cost, not of revenue: Totale 150 and Costi 100 give (100 -
            ' 15000 / 100) * -1 = 50%. Costi of 0 leaves the percentage at 0.
            Dim dblMarginePerc As Decimal = 0
            If miorow("Costi") <> 0 Then dblMarginePerc = (100 - ((miorow("Totale") * 100) / miorow("Costi"))) * -1

            ' The absolute margin shown is Totale minus Costi, e.g. 150 - 100 = 100.00 alongside
            ' the 50% above.
            intRiga = dgPreventivi.Rows.Add(miorow("id_sys"), _
                                            FormatDateTime(miorow("Data"), DateFormat.ShortDate), _
                                            miorow("Numero").ToString, _
                                            miorow("Oggetto").ToString, _
                                            miorow("Cliente").ToString.ToUpper, _
                                            miorow("Stato").ToString.ToUpper, _
                                            FormatCurrency(miorow("Totale"), 2), _
                                            FormatCurrency(miorow("Costi"), 2), _
                                            FormatCurrency(miorow("Totale") - miorow("Costi"), 2), _
                                            FormatNumber(dblMarginePerc, 2) & "%")

            'Calcolio percentuale margine (ricavi - costi)
            dblTotMargine += dblMarginePerc

            'Margine Assoluto
            dblMargine += miorow("Totale") - miorow("Costi")
        Next

        'Aggiungo la riga per il totale
        intRiga = dgPreventivi.Rows.Add

        ' A blank 1x1 bitmap replaces the image column's default placeholder picture on this
        ' spacer row.
        dgPreventivi.Rows(intRiga).Cells("imgPdf").Value = New System.Drawing.Bitmap(1, 1)

        ' Totals row. Its quote id cell stays empty, which CompilaMagazzino and the double-click
        ' handler rely on to skip it.
        intRiga = dgPreventivi.Rows.Add

        dgPreventivi.Rows(intRiga).Cells("imgPdf").Value = New System.Drawing.Bitmap(1, 1)

        ' A plain average of the per-quote percentages, not weighted by cost: quotes at 50% and
        ' 30% give 40%.
        dgPreventivi.Rows(intRiga).Cells("MarginePercentuale").Value = FormatNumber(dblTotMargine / dt.Rows.Count, 2) & "%"
        dgPreventivi.Rows(intRiga).Cells("Margine").Value = FormatCurrency(dblMargine, 2)

        dgPreventivi.Rows(intRiga).DefaultCellStyle.BackColor = Color.LightYellow

        ' Counts only the quotes from the query, not the spacer and totals rows.
        lblCount.Text = "Preventivi N. " & dt.Rows.Count

        dt.Dispose()

        'Tolgo selezione riga
        dgPreventivi.ClearSelection()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs on every switch to the second tab, so the stock view reflects the quotes currently in
    ''' dgPreventivi.
    ''' </summary>
    Private Sub tabPreventivo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPreventivo.SelectedIndexChanged

        If tabPreventivo.SelectedIndex = 1 Then
            CompilaMagazzino()
        End If
    End Sub

    ''' <summary>
    ''' Lists the products sold in the listed quotes, then their ingredients, with required
    ''' quantity, stock, cost and a red stock value where stock falls short.
    ''' </summary>
    Private Sub CompilaMagazzino()
        Dim ir As Integer = 0, sqlQuery As String = String.Empty
        Dim dtListaMag As DataTable, dtListaScarico As DataTable
        Dim intRiga As Integer = 0

        Me.Cursor = Cursors.WaitCursor

        ' Cleared first because the method runs again on each selection of the tab.
        dgMagazzino.Rows.Clear()

        'Cerco la lista dei preventivi
        For ir = 0 To dgPreventivi.Rows.Count - 1
            Try
                ' The spacer and totals rows have no id, so ToString on the empty value throws.
                ' The Catch skips those rows, leaving only real quote ids.
                sqlQuery += dgPreventivi.Rows(ir).Cells("id_pre").Value.ToString & ", "
            Catch ex As Exception

            End Try
        Next

        ' With no quote rows there is nothing to query, so the cursor is restored before leaving.
        If sqlQuery = String.Empty Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Drops the trailing ", ", turning "12, 7, " into "12, 7".
        sqlQuery = Mid(sqlQuery, 1, sqlQuery.Length - 2)

        'Estraggo tutti gli articoli a magazzino
        intRiga = dgMagazzino.Rows.Add("ELENCO PRODOTTI")

        dgMagazzino.Rows(intRiga).DefaultCellStyle.BackColor = Color.LightYellow
        dgMagazzino.Rows(intRiga).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Sums the quantity of each article over all selected quotes. MAX(PrezzoA) is used because
        ' PrezzoA is not in the GROUP BY. Quantities 3 and 2 give 5.
        dtListaMag = getDataTable("SELECT Preventivi_Item.id_art, " & _
                                     "Articoli.Articolo, Articoli.Disponibilita, " & _
                                     "SUM(Preventivi_Item.Quantita) As Quantita, " & _
                                     "MAX(Articoli.PrezzoA) As PrezzoA, " & _
                                     "Articoli.Um " & _
                                     "FROM Preventivi_Item " & _
                                     "INNER JOIN Articoli On Preventivi_Item.id_art = Articoli.Id_sys " & _
                                     "WHERE Preventivi_Item.id_pre IN (" & sqlQuery & ") " & _
                                     "GROUP BY Preventivi_Item.id_art, Articoli.Articolo, " & _
                                     " Articoli.Disponibilita, Articoli.Um " & _
                                     "ORDER BY SUM(Preventivi_Item.Quantita) DESC", "Table", Nothing, True)

        For Each myRowMag As DataRow In dtListaMag.Rows

            intRiga = dgMagazzino.Rows.Add

            dgMagazzino.Rows(intRiga).Cells("MagArticolo").Value = myRowMag("Articolo").ToString.ToUpper
            dgMagazzino.Rows(intRiga).Cells("MagStock").Value = FormatNumber(myRowMag("Disponibilita"), 2)
            dgMagazzino.Rows(intRiga).Cells("MagQuantita").Value = FormatNumber(myRowMag("Quantita"), 2)
            dgMagazzino.Rows(intRiga).Cells("MagUm").Value = myRowMag("Um").ToString.ToUpper
            ' Cost is total quantity times purchase price: 5 at 4.00 gives 20.00.
            dgMagazzino.Rows(intRiga).Cells("MagCosto").Value = FormatCurrency(myRowMag("Quantita") * myRowMag("PrezzoA"), 2)

            ' The formatted texts are converted back with CDec to compare stock with the need.
            ' Stock 3.00 against 5.00 required turns the stock cell dark red.
            If CDec(dgMagazzino.Rows(intRiga).Cells("MagStock").Value) < CDec(dgMagazzino.Rows(intRiga).Cells("MagQuantita").Value) Then
                dgMagazzino.Rows(intRiga).Cells("MagStock").Style.ForeColor = Color.DarkRed
            End If

        Next

        ' Empty row separating the product section from the ingredient section.
        dgMagazzino.Rows.Add()

        intRiga = dgMagazzino.Rows.Add("ELENCO INGREDIENTI")

        dgMagazzino.Rows(intRiga).DefaultCellStyle.BackColor = Color.LightYellow
        dgMagazzino.Rows(intRiga).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ''DETTAGLIO INGREDIENTI E LEGAMI SCARICO
        dtListaScarico = getDataTable("SELECT Articoli_Legami_Scarico.id_art, " & _
                                         "Articoli.Articolo, Articoli.Disponibilita, " & _
                                         "SUM(Preventivi_Item.Quantita * Articoli_Legami_Scarico.Quantita) As Quantita, " & _
                                         "MAX(Articoli.PrezzoA) As PrezzoA, " & _
                                         "Articoli.Um " & _
                                         "FROM Preventivi_Item " & _
                                         "INNER JOIN Articoli_Legami_Scarico On Preventivi_Item.id_art = Articoli_Legami_Scarico.id_rif " & _
                                         " INNER JOIN Articoli On Articoli_Legami_Scarico.id_art = Articoli.Id_sys " & _
                                         "WHERE Preventivi_Item.id_pre IN (" & sqlQuery & ") " & _
                                         "GROUP BY Articoli_Legami_Scarico.id_art, Articoli.Articolo, " & _
                                         "Articoli.Disponibilita, Articoli.Um " & _
                                         "ORDER BY SUM(Preventivi_Item.Quantita * Articoli_Legami_Scarico.Quantita) DESC", "Table", Nothing, True)

        For Each myRowScarico As DataRow In dtListaScarico.Rows

            intRiga = dgMagazzino.Rows.Add

            dgMagazzino.Rows(intRiga).Cells("MagArticolo").Value = myRowScarico("Articolo").ToString.ToUpper
            dgMagazzino.Rows(intRiga).Cells("MagStock").Value = FormatNumber(myRowScarico("Disponibilita"), 2)
            dgMagazzino.Rows(intRiga).Cells("MagQuantita").Value = FormatNumber(myRowScarico("Quantita"), 2)
            dgMagazzino.Rows(intRiga).Cells("MagUm").Value = myRowScarico("Um").ToString.ToUpper
            dgMagazzino.Rows(intRiga).Cells("MagCosto").Value = FormatCurrency(myRowScarico("Quantita") * myRowScarico("PrezzoA"), 2)

            ' Same shortfall check as for products, applied to the ingredient rows.
            If CDec(dgMagazzino.Rows(intRiga).Cells("MagStock").Value) < CDec(dgMagazzino.Rows(intRiga).Cells("MagQuantita").Value) Then
                dgMagazzino.Rows(intRiga).Cells("MagStock").Style.ForeColor = Color.DarkRed
            End If

        Next

        dtListaMag.Dispose()
        dtListaScarico.Dispose()

        dgMagazzino.ClearSelection()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnStampaPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampaPDF.Click
        If tabPreventivo.SelectedIndex = 0 Then
            ' The Single array has 10 entries, one for each value written per quote row.
            StampaGrid(dgPreventivi, "FoodCost Preventivi", "", New Single() {10, 10, 40, 40, 10, 10, 10, 10, 10, 0}, True, True, True, 0, False, False, True)
        End If
        If tabPreventivo.SelectedIndex = 1 Then
            ' Five entries here, matching the five Mag columns filled for each stock row.
            StampaGrid(dgMagazzino, "FoodCost Analisi Magazzino", "", New Single() {60, 10, 10, 10, 10}, True, True, True, 0, False, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Exports whichever grid the selected tab is showing.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If tabPreventivo.SelectedIndex = 0 Then
            ExportGridToExcel(Me, dgPreventivi, "", True, True)
        End If
        If tabPreventivo.SelectedIndex = 1 Then
            ExportGridToExcel(Me, dgMagazzino, "", True, True)
        End If
    End Sub

    Private Sub dgPreventivi_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPreventivi.CellDoubleClick
        Dim id_pre As Long = 0

        Try
            ' Header clicks (RowIndex -1) throw and are caught, while the spacer and totals rows
            ' hold no id. Either way id_pre stays 0 and nothing is printed.
            id_pre = dgPreventivi("id_pre", e.RowIndex).Value
        Catch ex As Exception

        End Try

        If id_pre <> 0 Then
            'LANCIO STAMPA PDF 
            If e.ColumnIndex = dgPreventivi.Columns("imgPdf").Index Then
                StampaPreventivoClientePDF(id_pre, "", True)
            End If
        End If
    End Sub
End Class
