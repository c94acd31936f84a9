''' <summary>
''' Shows, for a chosen date range, the summed quantity and amount of document items whose article
''' text contains MANCIA, with one row per cash closure number and closure date, plus overall
''' totals, PDF and Excel export, and a detail dialog on double-click. Compila builds the query,
''' lets setSQLFilter append the date range and document-type conditions before grouping, binds the
''' result to dgDati and sums the grid rows. It runs on the first activation and again whenever
''' either date picker is validated or gets Enter. bolTraining is read both by the filter and by the
''' detail dialog.
''' </summary>
Public Class frmReportMance

    ''' <summary>
    ''' Set after the first activation, so returning from the detail dialog doesn't reset the dates
    ''' or rerun the query.
    ''' </summary>
    Private bolFirstOpen As Boolean = False
    ''' <summary>
    ''' Set by the caller before showing the form. When False, documents of type 'TIC' are filtered
    ''' out.
    ''' </summary>
    Public bolTraining As Boolean = False

    Private Sub frmReportMance_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Not bolFirstOpen Then
            uiFormatForm(Me, True, False)

            ' The default range covers the whole current year, whatever the short date culture.
            dtData1.Value = New Date(Today.Year, 1, 1)
            dtData2.Value = New Date(Today.Year, 12, 31)
            ' Runs after both pickers are set, because setSQLFilter reads the range straight from
            ' them.
            Compila()
        End If
        bolFirstOpen = True
    End Sub

    Private Sub frmReportMance_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        setLanguage()
        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If
    End Sub

    Private Sub setLanguage()

    End Sub


    Private Sub Compila()
        Dim strSQL As String = String.Empty, dtSDT As DataTable
        Dim dtRecordset As DataTable, intI As Integer, numQta As Long, numTot As Decimal

        Me.Cursor = Cursors.WaitCursor

        Dim data_1 As Date = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        Dim data_2 As Date = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        ' Items are joined to their document through id_sys = id_rif. LIKE '%MANCIA%' matches the
        ' word anywhere in the article text, and id_art > 0 keeps only items tied to an article.
        strSQL = "SELECT Documenti.ChiusuraCassa, Documenti.ChiusuraCassaData AS ChiusuraData, " & _
                        "SUM(Documenti_item.Quantita) AS Quantita, SUM(Documenti_item.Importo) AS Totale " & _
                        "FROM Documenti, Documenti_item " & _
                        "WHERE Documenti.id_sys=Documenti_item.id_rif AND (Documenti_item.Articolo LIKE '%MANCIA%') " & _
                        " AND (id_art>0)"
        ' The filter must be appended before GROUP BY because its clauses extend the WHERE. With
        ' these arguments 'DIV' documents are kept and no condition on suspended invoices is
        ' added.
        setSQLFilter(strSQL, False, False, True)
        strSQL &= " GROUP BY Documenti.ChiusuraCassa, Documenti.ChiusuraCassaData"
        strSQL &= " ORDER BY ChiusuraCassaData DESC"

        dtRecordset = getDataTable(strSQL, "Table", Nothing, True)
        dgDati.DataSource = dtRecordset
        dgDati.Refresh()

        'allargo la cella per visualizzare anche l'ultima colonna
        dgDati.Columns("ChiusuraCassa").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' ChiusuraData is the SELECT alias of ChiusuraCassaData, and these column lookups fail if
        ' an alias is renamed.
        dgDati.Columns("ChiusuraData").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgDati.Columns("Quantita").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgDati.Columns("Quantita").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dgDati.Columns("Totale").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgDati.Columns("Totale").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' C2 formats with the current culture's currency symbol and two decimals.
        dgDati.Columns("Totale").DefaultCellStyle.Format = "C2"

        dtRecordset.Dispose()
        dtRecordset = Nothing

        intI = 0

        numQta = 0
        numTot = 0
        ' The totals are summed from the bound grid rows, not from the query. For example, rows
        ' with Quantita 3 and 2 and Totale 5.00 and 4.50 give 5 and 9.50. With no rows the loop is
        ' skipped and the label shows 0 and 0.00.
        For intI = 0 To dgDati.RowCount - 1
            numQta += dgDati.Item("Quantita", intI).Value
            numTot += dgDati.Item("Totale", intI).Value
        Next

        lblTotale.Text = "Totali: " & numQta & " X € " & FormatNumber(numTot, 2)

        dgDati.ClearSelection()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Impostazione filtri di ricerca....
    ''' </summary>
    ''' <param name="strSQL"></param>
    ''' <remarks></remarks>
    Private Sub setSQLFilter(ByRef strSQL As String, Optional ByVal bolSoloPagamentiSospesi As Boolean = False, _
                             Optional ByVal bolEscludiDivisioneConti As Boolean = True, _
                             Optional ByVal bolVisualizzaFattureSospese As Boolean = True)

        Dim data1 As Date = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        Dim data2 As Date = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        ' The dates go in as yyyyMMdd text, which the database reads in any date format. BETWEEN
        ' includes both end days.
        strSQL &= " AND Documenti.ChiusuraCassaData BETWEEN '" & data1.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & data2.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        ' Each excluded type is a separate condition, so a document is kept only if it matches
        ' none of them.
        strSQL &= " AND Documenti.tipoDocumento<>'DEL'"
        strSQL &= " AND Documenti.tipoDocumento<>'FAC'"
        strSQL &= " AND Documenti.tipoDocumento<>'ODA'"
        strSQL &= " AND Documenti.tipoDocumento<>'PRI'"
        ' Under standard SQL comparison, a row whose Note is NULL also fails this test and is left
        ' out.
        strSQL &= " AND Documenti.Note<>'NOCONTAB'"

        If bolEscludiDivisioneConti Then
            strSQL &= " AND Documenti.tipoDocumento<>'DIV'"
        End If

        If Not bolTraining Then
            strSQL &= " AND Documenti.tipoDocumento<>'TIC'"
        End If

        ' Three outcomes. With bolSoloPagamentiSospesi set, only 'FAT' documents with a non-empty
        ' GuidRicevutaFiscale remain. Without it, and with bolVisualizzaFattureSospese False,
        ' those documents are excluded. Otherwise nothing is added.
        If bolSoloPagamentiSospesi = False Then
            If bolVisualizzaFattureSospese = False Then
                strSQL = strSQL & " AND NOT (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
            End If
        Else
            strSQL &= "AND (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
        End If

    End Sub

    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving either picker requeries. The KeyDown handlers do the same on Enter without leaving
    ''' the control.
    ''' </summary>
    Private Sub dtData1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating
        Compila()
    End Sub

    Private Sub dtData2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData2.Validating
        Compila()
    End Sub

    Private Sub dtData1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtData1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If
    End Sub

    Private Sub dtData2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtData2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If
    End Sub

    ''' <summary>
    ''' Stampa pdf del grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnStampaPDF_Click(sender As System.Object, e As System.EventArgs) Handles btnStampaPDF.Click
        ' The subtitle takes the pickers' displayed text, so it follows the short date format on
        ' screen.
        StampaGrid(dgDati, lblTitolo.Text, "Data dal " & dtData1.Text & " al " & dtData2.Text, {10.0F, 10.0F, 10.0F, 10.0F}, False, True, True, 0, False, False, True)
    End Sub

    ''' <summary>
    ''' Esporta su excel
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEsporta_Click(sender As System.Object, e As System.EventArgs) Handles btnEsporta.Click
        ' Slashes are stripped from the displayed dates so the file name holds only digits and
        ' underscores.
        ExportGridToExcel(Me, dgDati, "stat_mance_" & Replace(dtData1.Text, "/", "") & "_" & _
                          Replace(dtData2.Text, "/", ""), True, True)
    End Sub

    Private Sub dgDati_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        'VISUALIZZO UNO O PIU' SCONTRINI CHE GLI APPARTENGONO... 
        If e.RowIndex < 0 Then Exit Sub
        ' From here any failing line is skipped and the next one runs, so the dialog can open with
        ' some fields left unset.
        On Error Resume Next
        Dim lst_scontrino As New frmScontrinoSconti
        lst_scontrino.m_mance = True
        ' Both bounds take the same closure date, so the dialog covers that one day, narrowed
        ' further by the closure number.
        lst_scontrino.m_data_1 = dgDati.Item("ChiusuraData", e.RowIndex).Value
        lst_scontrino.m_data_2 = dgDati.Item("ChiusuraData", e.RowIndex).Value
        lst_scontrino.m_view_training = bolTraining
        lst_scontrino.m_numero_chiusura_fiscale = CLng(dgDati.Item("ChiusuraCassa", e.RowIndex).Value)
        lst_scontrino.ShowDialog()
        ' A form shown with ShowDialog isn't disposed on close, so it is released here after it
        ' returns.
        lst_scontrino.Dispose()
    End Sub


    Private Sub dgDati_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellContentClick

    End Sub
End Class
