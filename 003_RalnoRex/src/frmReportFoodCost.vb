''' <summary>
''' Builds a food cost report in the grid dgDati from the links between each sold item (id_rif) and
''' the component articles it uses. For each linked item there is a header row, then one row per
''' component costed as quantity times the link price, then a blank separator row. The header row is
''' then extended with sale price, total cost, margin and food cost percentage. Compila builds the
''' grid on the first activation, and again after a double-click opens the article editor. Printing
''' and Excel export pass the finished grid to shared helpers.
''' </summary>
Public Class frmReportFoodCost

    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag limits the automatic build
    ''' and formatting to the first activation.
    ''' </summary>
    Private bolFirstOpen As Boolean = False
    Public bolTraining As Boolean = False

#Region "UI"

    Private Sub frmReportFoodCost_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not bolFirstOpen Then
            uiFormatForm(Me, True, False)
            Compila()
        End If
        bolFirstOpen = True
    End Sub

    Private Sub frmReportFoodCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setLanguage()
        If MSQL_Name <> String.Empty Then
            Me.lblConnection.Text = MSQL_Name
        End If
    End Sub

    Private Sub setLanguage()
    End Sub

#End Region


    Private Sub Compila()

        Dim strTotal As String = String.Empty
        ' Holds one "k_" & id_rif key per item already handled, so each group is built once even
        ' though every link row of the group is visited.
        Dim colRigheStampate As New Collection
        Dim Index As Integer = 0
        Dim cout As Integer = 0


        Me.Cursor = Cursors.WaitCursor
        Me.dgDati.Rows.Clear()

        Dim dtFiltered As DataTable
        ' Each returned row is one component link: id_rif is the item being costed, id_art the
        ' component joined to Articoli for its name and unit, and Prezzo the price on the link
        ' itself.
        dtFiltered = getDataTable("SELECT Articoli_Legami_Scarico.id_sys, Articoli_Legami_Scarico.id_rif, Articoli_Legami_Scarico.id_art, Articoli.barcode, " & _
            " Articoli.Articolo, Articoli_Legami_Scarico.quantita, Articoli.Um, " & _
            " Articoli.PrezzoA, Articoli_Legami_Scarico.Prezzo " & _
            "FROM Articoli_Legami_Scarico, Articoli " & _
            "WHERE Articoli_Legami_Scarico.id_art=Articoli.id_sys " & _
            "ORDER BY Articoli_Legami_Scarico.Id_rif", "Table", Nothing, True)

        For Each dr1 As DataRow In dtFiltered.Rows

            Dim id_rif As Long = dr1.Item("id_rif")

            'metto una chiave sulla collection
            If Not colRigheStampate.Contains("k_" & id_rif) Then

                Dim totcosto As Decimal = 0

                colRigheStampate.Add("k_" & id_rif, "k_" & id_rif)

                'stampo il titolo del gruppo solo se ho legami 
                Dim strArticolo As String = getArticolo(id_rif).ToUpper
                ' The item's own price, used below as the sale price for margin and percentage.
                Dim prezzo As Decimal = getArticoloPrezzo(id_rif, 1)

                ' If the item name comes back empty, no rows are added, but the key is already
                ' stored, so the item's remaining link rows are still skipped.
                If strArticolo <> String.Empty Then

                    'stampo inizio con righa con il HEADER del Movimento
                    Index = Me.dgDati.Rows.Add(New Object() {id_rif, 0, getArticolo(id_rif).ToUpper})
                    dgDati.Rows(Index).DefaultCellStyle.BackColor = m_grid_group_backcolor
                    dgDati.Rows(Index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                    'recupera gli articoli legati a questo movimento
                    Dim FilteredRows() As DataRow = dtFiltered.Select("id_rif = " & id_rif)
                    For cout = 0 To FilteredRows.Length - 1
                        Dim row2 As DataRow = FilteredRows(cout)
                        ' Line cost is quantity times the link Prezzo rounded to 5 decimals, e.g.
                        ' 0.2 × 3.5 = 0.70000.
                        Me.dgDati.Rows.Add(New Object() {id_rif, row2.Item("id_art").ToString, "   " & row2.Item("quantita").ToString & " " & row2.Item("UM").ToString.ToUpper & " - " & row2.Item("Articolo").ToString.ToUpper, FormatNumber((CDbl(row2.Item("quantita").ToString) * CDbl(row2.Item("Prezzo").ToString)), 5)})
                        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                        ' The total adds the same rounded values shown in the rows, e.g. 0.70000 +
                        ' 0.05 × 12 = 1.30000.
                        totcosto = totcosto + (FormatNumber((CDbl(row2.Item("quantita").ToString) * CDbl(row2.Item("Prezzo").ToString)), 5))
                    Next

                    Dim fc As Decimal = 0
                    Dim margine As Decimal = 0

                    ' Guards the division. With a price of zero or less, margin and food cost are
                    ' shown as 0.
                    If prezzo > 0 Then

                        ' Food cost is cost as a percentage of price, e.g. 100 × 1.3 / 5 = 26.00,
                        ' and the margin is 5 − 1.3 = 3.70.
                        fc = CDec(FormatNumber((100 * totcosto) / prezzo, 2))
                        margine = CDec(FormatCurrency(prezzo - totcosto, 2))

                    End If


                    ' += on the cell value joins the totals text onto the upper-cased item name
                    ' already in the header.
                    dgDati("Articolo", Index).Value += " - PREZZO VENDITA € " & FormatNumber(prezzo, 2) & "- COSTO € " & FormatNumber(totcosto, 2) & " - MARGINE € " & margine & " - FOOD COST " & fc & "%"

                    ' A row carrying only id_rif separates this group from the next.
                    Me.dgDati.Rows.Add(New Object() {id_rif})
                    dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White

                End If

            End If

        Next

        Me.dgDati.ClearSelection()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Appends conditions to the caller's query through ByRef. Every clause starts with AND, so
    ''' strSQL must already contain a WHERE.
    ''' </summary>
    Private Sub setSQLFilter(ByRef strSQL As String, Optional ByVal bolSoloPagamentiSospesi As Boolean = False, Optional ByVal bolEscludiDivisioneConti As Boolean = True, Optional ByVal bolVisualizzaFattureSospese As Boolean = True)

        Dim dt1 As Date
        Dim dt2 As Date

        strSQL = strSQL & " AND Documenti.ChiusuraCassaData BETWEEN '" & dt1 & "' AND  '" & dt2 & "'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'DEL'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'FAC'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'ODA'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'PRI'"
        strSQL = strSQL & " AND Documenti.Note<>'NOCONTAB'"
        If bolEscludiDivisioneConti Then strSQL = strSQL & " AND Documenti.tipoDocumento<>'DIV'" 'devo nacondere solo le stampa intermedie e mantenere lo scontrino fiscale

        If Not bolTraining Then strSQL = strSQL & " AND Documenti.tipoDocumento<>'TIC'" 'escludo i ticket se non sono in modalita training

        ' In suspended-only mode only FAT documents with a non-empty GuidRicevutaFiscale are kept.
        ' Otherwise bolVisualizzaFattureSospese decides whether those documents are removed.
        If Not bolSoloPagamentiSospesi Then
            If Not bolVisualizzaFattureSospese Then strSQL = strSQL & " AND NOT (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)" 'filtro su non si fatture sospese 
        Else
            strSQL = strSQL & "AND (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)" 'filtro su non si fatture sospese 
        End If

    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click

        Me.Close()

    End Sub

    Private Sub dtData1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter rebuilds the whole grid from the database.
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If

    End Sub

    Private Sub dtData2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If
    End Sub

    Private Sub btnStampaPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampaPDF.Click
        ' Prints the grid with the form's title label as the heading.
        StampaGrid(Me.dgDati, Me.lblTitolo.Text, "", New Single() {90, 10}, False, True, True, 0, False, False, True)
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        ExportGridToExcel(Me, Me.dgDati, "rep_foodcost", True, True)
    End Sub

    Private Sub dgDati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick

        Dim id_sys As Integer = 0

        ' A double-click on a header cell gives RowIndex −1. The failing read is skipped, id_sys
        ' stays 0, and no editor opens.
        On Error Resume Next
        id_sys = Val(dgDati.Item("id_sys", e.RowIndex).Value)

        If id_sys > 0 Then
            Dim x As New frmArticoli
            x.txtID.Text = id_sys
            x.ShowDialog()
            x.Dispose()
            ' Rebuilds after the editor closes so changed prices or links show in the report.
            Call Compila()
        End If

    End Sub
End Class
