''' <summary>
''' A WinForms report of production quantities and amounts over a date range, grouped by article, by
''' client and article, or by internal production movements. Compila is the single routine that
''' builds the SQL from the grouping combo, the date pickers, the text filters and the platform
''' combo, then fills dgDati and the total label. Almost every control event ends in Compila. Text
''' and combo handlers run it only when their control has focus, and the date handlers run it only
''' while tTimer is disabled. Double-clicking a row opens frmClientiOrdine for that row's ID and
''' then rebuilds the grid.
''' </summary>
Public Class frmProduzioneRepProduzione
    Private bolFirstOpen As Boolean = False

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' uiFormatForm runs only on the first activation; later activations leave the layout
        ' unchanged.
        If (bolFirstOpen = False) Then
            Call uiFormatForm(Me, True, False)
            bolFirstOpen = True
        End If
    End Sub

    Private Sub frmProduzioneRepProduzione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Connessione aperta
        If (MSQL_Name <> String.Empty) Then lblConnection.Text = MSQL_Name

        ' Pulsanti
        Call setLanguage()
        dtDataDal.Value = Today
        dtDataAl.Value = Today

        cmbRaggruppamento.SelectedIndex = 0
        cmbPiattaforma.SelectedIndex = 0
    End Sub

    Private Sub setLanguage()
    End Sub


    ''' <summary>
    ''' Three query shapes are chosen by cmbRaggruppamento.SelectedIndex: 0 is by article, 1 is by
    ''' client and article, and 2 is by internal production. For 0 and 1, the base query stops
    ''' inside WHERE so the shared block below can append filters before GROUP BY. Index 2 builds
    ''' its complete statement, GROUP BY included, inside its own branch.
    ''' </summary>
    Private Sub Compila()
        Dim strSQL As String = String.Empty
        Dim dTable, dTableArt As DataTable
        Dim nCount As Integer = 0
        Dim sngTotale As Decimal = 0
        Dim sngImporto As Decimal = 0

        Me.Cursor = Cursors.WaitCursor
        dgDati.Rows.Clear()
        lblOrdiniCorso.Visible = False

        'RAGGRUPPAMENTO X ARTICOLI
        If (cmbRaggruppamento.SelectedIndex = 0) Then
            ' Only items of 'ODL' documents with a positive id_art are counted, joined to their
            ' document and the document's client.
            strSQL = "SELECT Documenti_Item.id_art, Documenti_Item.Articolo," &
            " SUM(Documenti_Item.Quantita) AS Quantita, SUM(Documenti_Item.Importo) AS Importo " &
            " FROM Documenti, Documenti_Item, Clienti " &
            " WHERE Documenti.id_cli = Clienti.id_sys " &
            " AND Documenti_Item.id_rif = Documenti.id_sys " &
            " AND Documenti.tipoDocumento = 'ODL' " &
            " AND Documenti_Item.id_art >0"
        End If

        'RAGGRUPPAMENTO X CLIENTI
        If (cmbRaggruppamento.SelectedIndex = 1) Then
            ' Same joins as the article grouping, with client id and name added so the later GROUP
            ' BY can split totals per client.
            strSQL = "SELECT Documenti.id_cli, Clienti.Cognome, Clienti.Nome, Documenti_Item.id_art, Documenti_Item.Articolo," &
            " SUM(Documenti_Item.Quantita) AS Quantita, SUM(Documenti_Item.Importo) AS Importo " &
            " FROM Documenti, Documenti_Item, Clienti " &
            " WHERE Documenti.id_cli = Clienti.id_sys " &
            " AND Documenti_Item.id_rif = Documenti.id_sys " &
            " AND Documenti.tipoDocumento = 'ODL' " &
            " AND Documenti_Item.id_art >0"
        End If

        'RAGGRUPPAMENTO X PRODUZIONE INTERNA
        If (cmbRaggruppamento.SelectedIndex = 2) Then
            'recupera carico produzione interna in magazzino
            strSQL = "SELECT Magazzino_Articoli.id_art, Articoli.Articolo, " &
            " SUM(Magazzino_Articoli.Quantita) AS Quantita, SUM(Magazzino_Articoli.Quantita*Magazzino_Articoli.prezzoA) AS Importo " &
            " FROM Magazzino_Articoli, Articoli" &
            " WHERE Magazzino_Articoli.id_art = Articoli.id_sys " &
            " AND  Magazzino_Articoli.TipoMovimento = 'PRO' " &
            " AND Magazzino_Articoli.id_art >0" &
            " AND Magazzino_Articoli.Data BETWEEN '" & dtDataDal.Value.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dtDataAl.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & " 23:59'"
            ' The production grouping applies only the article filter; txtCliente and
            ' cmbPiattaforma are ignored here. Single quotes are doubled so the text stays inside
            ' the LIKE literal. The upper bound is dtDataAl's date with " 23:59" appended, while
            ' the lower bound keeps dtDataDal's time.
            If (txtArticolo.Text <> String.Empty) Then strSQL &= " AND (Articoli.Articolo LIKE '%" & txtArticolo.Text.Replace("'", "''") & "%')"

            dgDati.Columns("Cliente").Visible = False

            strSQL &=
            " GROUP BY Magazzino_Articoli.id_art, Articoli.Articolo"
            strSQL &=
            " ORDER BY SUM(Magazzino_Articoli.Quantita) DESC, Articoli.Articolo"

        End If


        ' This block serves only groupings 0 and 1, whose WHERE clause is still open at this
        ' point. Every condition must be appended before GROUP BY is added.
        If (cmbRaggruppamento.SelectedIndex < 2) Then
            ' Both bounds use the full timestamp of each picker, time of day included.
            strSQL &= " AND Documenti_Item.data_produzione BETWEEN '" & dtDataDal.Value.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dtDataAl.Value.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
            ' The client filter matches the surname and first name joined by a space, so part of
            ' either name or "surname name" matches.
            If (txtCliente.Text <> String.Empty) Then strSQL &= " AND ((Clienti.Cognome + ' ' + Clienti.Nome) LIKE '%" & txtCliente.Text.Replace("'", "''") & "%')"
            If (txtArticolo.Text <> String.Empty) Then strSQL &= " AND (Documenti_Item.Articolo LIKE '%" & txtArticolo.Text.Replace("'", "''") & "%')"
            ' Platform index 0 adds no Canale condition. Indexes 1 to 3 restrict to Canale '1',
            ' '2' and '3' respectively.
            If (cmbPiattaforma.SelectedIndex = 1) Then strSQL &= " AND Documenti.Canale='1'"
            If (cmbPiattaforma.SelectedIndex = 2) Then strSQL &= " AND Documenti.Canale='2'"
            If (cmbPiattaforma.SelectedIndex = 3) Then strSQL &= " AND Documenti.Canale='3'"

            If (cmbRaggruppamento.SelectedIndex = 0) Then

                dgDati.Columns("Cliente").Visible = False

                strSQL &=
                " GROUP BY Documenti_Item.id_art, Documenti_Item.Articolo"
                strSQL &=
                " ORDER BY SUM(Documenti_Item.Quantita) DESC, Documenti_Item.Articolo"
            Else

                dgDati.Columns("Cliente").Visible = True

                ' The client grouping has no ORDER BY, so row order is whatever the database
                ' returns.
                strSQL &=
                " GROUP BY Documenti.id_cli, Clienti.Cognome, Clienti.Nome, Documenti_Item.id_art, Documenti_Item.Articolo"
            End If
        End If

        'tabella articoli
        dTableArt = getDataTable("SELECT * FROM Articoli", "Table", Nothing, True)

        dTable = getDataTable(strSQL, "Table", Nothing, True)
        For Each dRow As DataRow In dTable.Rows
            nCount = nCount + 1

            ' The Importo summed by the SQL is not shown. sngImporto is reset to zero, so this
            ' branch runs for every row and recomputes the amount from Listino3. For example,
            ' Quantita 4 with Listino3 2.50 gives 10.00. If no article has a matching id_sys, the
            ' amount stays 0.
            sngImporto = 0
            If (sngImporto = 0) Then
                'Importo senza iva Prezzi D
                Dim drArt() As DataRow
                drArt = dTableArt.Select("id_sys=" & dRow("id_art").ToString)

                If (drArt.Length > 0) Then
                    sngImporto = CDbl(dRow("Quantita").ToString) * CDbl(drArt(0)("Listino3").ToString)
                End If
            End If

            'Aggiungi Item
            If (cmbRaggruppamento.SelectedIndex = 0) Or (cmbRaggruppamento.SelectedIndex = 2) Then
                ' The two groupings without a client fill the first two cells with 0 and an empty
                ' string. A double-click on such a row stops at the zero ID check in
                ' SelezionaDocumento.
                dgDati.Rows.Add(New Object() {0, String.Empty, dRow("id_art").ToString, dRow("Articolo").ToString.ToUpper, dRow("Quantita").ToString, FormatCurrency(sngImporto, 2)})
            Else
                dgDati.Rows.Add(New Object() {dRow("id_cli").ToString, dRow("Cognome").ToString & " " & dRow("Nome").ToString, dRow("id_art").ToString, dRow("Articolo").ToString.ToUpper, dRow("Quantita").ToString, FormatCurrency(sngImporto, 2)})
            End If

            ' The total sums the recomputed per-row amounts, so it always equals the sum of the
            ' Importo cells shown.
            sngTotale = sngTotale + sngImporto

        Next
        dTable.Dispose()
        dTableArt.Dispose()

        'Totale e messaggio ordini non trovati
        dgDati.ClearSelection()
        ' lblOrdiniCorso was hidden at the start and reappears only when the query returned no
        ' rows.
        If dgDati.Rows.Count = 0 Then lblOrdiniCorso.Visible = True
        lblCount.Text = "Produzione per un totale di " & FormatCurrency(sngTotale, 2)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    'Ricerca
    Private Sub dtData_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDataDal.ValueChanged
        If (tTimer.Enabled = False) Then
            Compila()
        End If
    End Sub

    Private Sub dtData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtDataDal.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Compila()
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes it fire once. It also lets the date ValueChanged handlers,
    ''' which skip Compila while tTimer is enabled, resume rebuilding.
    ''' </summary>
    Private Sub tTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        tTimer.Enabled = False
        Compila()
        picProgress.Visible = False
    End Sub

    Private Sub cmbRaggruppamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRaggruppamento.SelectedIndexChanged
        ' The Focused check ignores programmatic changes such as the SelectedIndex set in Load.
        ' Only user selections rebuild the grid.
        If (cmbRaggruppamento.Focused) Then
            Compila()
        End If
    End Sub

    Private Sub cmbPiattaforma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPiattaforma.SelectedIndexChanged
        If (cmbPiattaforma.Focused) Then
            Call Compila()
        End If
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        Dim strFiltroSottoTitolo As String = String.Empty
        Dim strFiltroCliente As String = String.Empty

        Dim strTitolo As String = "Report Produzione Giornaliera"
        ' The subtitle collects each non-empty filter as a " | label value" segment. txtArticolo
        ' is labelled "Ordine" in the printout.
        If (cmbRaggruppamento.Text <> String.Empty) Then strFiltroSottoTitolo = " | Raggrupamento " + cmbRaggruppamento.Text
        If (cmbPiattaforma.Text <> String.Empty) Then strFiltroSottoTitolo += " | Piattaforma " + cmbPiattaforma.Text
        If (txtArticolo.Text <> String.Empty) Then strFiltroSottoTitolo += " | Ordine " + txtArticolo.Text
        If (txtCliente.Text <> String.Empty) Then strFiltroSottoTitolo += " | Cliente " + txtCliente.Text

        ' The Single array has five values for the groupings without a client column and six for
        ' the client grouping.
        If (cmbRaggruppamento.SelectedIndex = 0) Or (cmbRaggruppamento.SelectedIndex = 2) Then
            Call StampaGrid(dgDati, strTitolo, "Data " & dtDataDal.Value & " - " & dtDataAl.Value & strFiltroSottoTitolo, New Single() {6.0, 20.0, 6.0, 6.0, 0}, True, True, True, 0, False, False, True)
        Else
            Call StampaGrid(dgDati, strTitolo, "Data " & dtDataDal.Value & " - " & dtDataAl.Value & strFiltroSottoTitolo, New Single() {20.0, 6.0, 20.0, 6.0, 6.0, 0}, True, True, True, 0, False, False, True)
        End If
    End Sub

    Private Sub btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        Call Compila()
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        If (txtCliente.Focused) Then
            Call Compila()
        End If
    End Sub

    Private Sub txtArticolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArticolo.TextChanged
        If (txtArticolo.Focused) Then
            Call Compila()
        End If
    End Sub

    Private Sub dgDati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        Call SelezionaDocumento(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Header clicks pass a negative row index and are ignored.
    ''' </summary>
    Private Sub SelezionaDocumento(ByVal nRowIndex As Integer)
        If (nRowIndex < 0) Then Exit Sub

        ' Val turns an empty or non-numeric ID cell into 0, which stops here so no dialog opens.
        Dim nId As Long = Val(dgDati("ID", nRowIndex).Value)
        If (nId = 0) Then Exit Sub

        My.Forms.frmClientiOrdine.txtID.Text = nId
        Call My.Forms.frmClientiOrdine.ShowDialog()
        ' The default form instance is disposed after the dialog closes. The next access through
        ' My.Forms creates a fresh one, and the grid is rebuilt in case the order changed.
        My.Forms.frmClientiOrdine.Dispose()
        Call Compila()
    End Sub

    Private Sub btnPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrecedente.Click
        ' Setting Value raises dtDataDal.ValueChanged, which may already run Compila when the
        ' timer is off. The explicit call follows regardless.
        dtDataDal.Value = dtDataDal.Value.AddDays(-1)
        Call Compila()
    End Sub

    Private Sub btnSuccessivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuccessivo.Click
        dtDataDal.Value = dtDataDal.Value.AddDays(1)
        Call Compila()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        Call ExportGridToExcel(Me, dgDati, "", True, True)

    End Sub

    Private Sub btnRicercaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaCliente.Click
        ' The two temporary TextBoxes receive the chosen client's id and name from SceltaCliente.
        Dim txtIdCliente As New TextBox
        Dim txtRagioneSociale As New TextBox

        ' On a successful choice, the id is kept in txtCliente.Tag and the name in
        ' txtCliente.Text. Otherwise both are cleared, so the client filter is removed before the
        ' rebuild.
        If (SceltaCliente(Me, txtIdCliente, txtRagioneSociale, False, False)) Then
            txtCliente.Tag = txtIdCliente.Text
            txtCliente.Text = txtRagioneSociale.Text
        Else
            txtCliente.Tag = String.Empty
            txtCliente.Text = String.Empty
        End If

        Call Compila()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 and Button1 step the end date back or forward by one day, mirroring the
        ' start-date buttons.
        dtDataAl.Value = dtDataAl.Value.AddDays(-1)
        Call Compila()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dtDataAl.Value = dtDataAl.Value.AddDays(+1)
        Call Compila()
    End Sub


    Private Sub dtDataAl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDataAl.ValueChanged
        If (tTimer.Enabled = False) Then
            Compila()
        End If
    End Sub
End Class
