Partial Public Class frmReportIncassiGiornalieri

    ''' <summary>
    ''' Rebuilds the grid for the chosen report: documents (with the cashier summary), articles,
    ''' totals by document type, by user or by payment.
    ''' </summary>
    Private Sub InitCompila()
        ' Until bolFirstOpen is True, which the timer tick sets, every filter change returns here
        ' without querying. This includes the selections made while the form loads.
        If Not bolFirstOpen Then Exit Sub
        ' Indexes 0 and 1 both list documents, and only index 0 adds the cashier summary. Indexes
        ' 2 to 4 group the filtered documents by one field each.
        Select Case cmbTipoReport.SelectedIndex
            Case 0
                CompilaDocumenti()
                getRiepilogoCassieri()
            Case 1
                CompilaDocumenti()
            Case 2
                ' No join is needed because the document type is a column of Documenti itself.
                CompilaRaggruppato("Documenti.tipoDocumento", "", "Documenti.totale")
            Case 3
                ' The LEFT JOIN keeps documents whose id_usr matches no user. They group under a
                ' null tVoce, which MostraRighe shows as empty text.
                CompilaRaggruppato("Utenti.Utente", " LEFT JOIN Utenti ON Documenti.id_usr=Utenti.id_sys", "Documenti.totale")
            Case 4
                ' The INNER JOIN yields one row per payment. COUNT therefore counts payments, a
                ' document paid two ways adds to two groups, and documents without payment rows
                ' drop out.
                CompilaRaggruppato("Documenti_Pagamenti.CodicePagamento", " INNER JOIN Documenti_Pagamenti ON Documenti_Pagamenti.id_doc=Documenti.id_sys", "Documenti_Pagamenti.Importo")
        End Select
    End Sub

    ''' <summary>Quantity and amount sold per article in the filtered documents.</summary>
    Private Sub CompilaArticoli()
        ' Numero>=0 opens the WHERE clause so that setSQLFilter can append its " AND ..."
        ' conditions. GROUP BY must come after them.
        Dim strSQL As String = "SELECT Documenti_Item.Articolo, SUM(Documenti_Item.Quantita) AS tQuantita, SUM(Documenti_Item.importo) AS tImporto" _
            & " FROM Documenti_Item INNER JOIN Documenti ON Documenti_Item.id_rif=Documenti.id_sys WHERE Documenti.Numero>=0"
        ' With these arguments, split-bill (DIV) documents are excluded, and no clause is added
        ' for suspended invoices.
        setSQLFilter(strSQL, False, True, True)
        strSQL &= " GROUP BY Documenti_Item.Articolo ORDER BY SUM(Documenti_Item.importo) DESC"
        Dim dt As DataTable = getDataTable(strSQL, "Table", Nothing, True)
        MostraRighe(dt, "ARTICOLI")
    End Sub

    ''' <summary>Count and total of the filtered documents grouped by sCampo.</summary>
    Private Sub CompilaRaggruppato(ByVal sCampo As String, ByVal sJoin As String, ByVal sImporto As String)
        ' sCampo, sJoin and sImporto are pasted into the SQL as text, so callers must pass column
        ' and join expressions, not values.
        Dim strSQL As String = "SELECT " & sCampo & " AS tVoce, COUNT(*) AS tQuantita, SUM(" & sImporto & ") AS tImporto FROM Documenti" & sJoin & " WHERE Documenti.Numero>=0"
        setSQLFilter(strSQL, False, True, True)
        ' PRE and VER are dropped only in the grouped totals, on top of the types setSQLFilter
        ' always excludes. Groups come largest amount first.
        strSQL &= " AND Documenti.tipoDocumento<>'PRE' AND Documenti.tipoDocumento<>'VER' GROUP BY " & sCampo & " ORDER BY SUM(" & sImporto & ") DESC"
        MostraRighe(getDataTable(strSQL, "Table", Nothing, True), "TOTALE")
    End Sub

    ''' <summary>One grid row per result row (text, quantity, amount) and the total at the end.</summary>
    Private Sub MostraRighe(ByVal dt As DataTable, ByVal sTotale As String)
        Dim nTotale As Decimal = 0
        dgDati.Rows.Clear()
        For Each r As DataRow In dt.Rows
            ' A null SUM counts as zero, so the running total stays a plain Decimal.
            Dim nImporto As Decimal = If(IsDBNull(r(2)), 0D, CDec(r(2)))
            ' Cells are filled by position. The quantity goes in the fifth column with two
            ' decimals, the label upper-cased in the seventh and the amount in the eighth.
            dgDati.Rows.Add("", "", "", "", FormatNumber(r(1), 2), "", r(0).ToString.ToUpper, FormatCurrency(nImporto, 2))
            nTotale += nImporto
        Next
        ' An empty spacer row separates the data from the total.
        dgDati.Rows.Add()
        ' The total is summed here, not in SQL. Rows of 10.50 and 4.25 give 14.75.
        dgDati.Rows.Add("", "", "", "", "", "", sTotale, FormatCurrency(nTotale, 2))
        ' The total is the last row just added, so it takes the total colours.
        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor
        dgDati.Columns("Data").Visible = False
        dgDati.Columns("Ora").Visible = False
        dgDati.Columns("Tavolo").Visible = False
        dgDati.Columns("TipoDocumento").Visible = False
        dgDati.Columns("Numero").HeaderText = "Quantità"
        dgDati.ClearSelection()
    End Sub

    ''' <summary>The closing report: the takings grid as a PDF.</summary>
    Private Function StampaPdfChiusura() As String
        ' The title names only dtData1's date, not the end of the range.
        Return StampaGrid(dgDati, "CHIUSURA DEL " & dtData1.Text, lblTitolo.Text, Nothing, False, True, False, 0, False, False)
    End Function

    ' The mall sales service (GS Retail) and the OWW e-mail have no address or parameters
    ' anywhere in the program: nothing is sent.
    Private Function getParamsGSRetail() As Boolean
        ' This returns True only when store id, user and password are all non-empty. And evaluates
        ' all three comparisons, which has no side effects here.
        Return m_gs_retail_store_id <> String.Empty And m_gs_retail_user <> String.Empty And m_gs_retail_password <> String.Empty
    End Function

    Private Sub sendGSRetail()
        MsgBoxExt("Servizio GS Retail non configurato.")
    End Sub

    Private Sub sendEmailOWW()
        MsgBoxExt("Servizio email OWW non configurato.")
    End Sub

#Region "Handlers"

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' The timer is disabled first so this first build runs once. Setting bolFirstOpen then
        ' lets InitCompila query.
        tTimer.Enabled = False
        bolFirstOpen = True
        InitCompila()
        picProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Clicking the title also refreshes.
    ''' </summary>
    Private Sub btnAggiorna_Click(sender As Object, e As EventArgs) Handles btnAggiorna.Click, lblTitolo.Click
        InitCompila()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Close()
    End Sub

    ''' <summary>
    ''' Every filter combo shares this handler, so any change rebuilds the grid.
    ''' </summary>
    Private Sub cmbFiltri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCassa.SelectedIndexChanged, cmbChiusuraFiscale.SelectedIndexChanged, cmbOperatore.SelectedIndexChanged, cmbTipoReport.SelectedIndexChanged, cmbTurno.SelectedIndexChanged, cmbVisualizzaAsporto.SelectedIndexChanged
        InitCompila()
    End Sub

    Private Sub dtData_KeyDown(sender As Object, e As KeyEventArgs) Handles dtData1.KeyDown, dtData2.KeyDown
        If e.KeyCode = Keys.Enter Then InitCompila()
    End Sub

    ''' <summary>
    ''' Leaving a date picker rebuilds too, so a typed date applies without pressing Enter.
    ''' </summary>
    Private Sub dtData_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating, dtData2.Validating
        InitCompila()
    End Sub

    Private Sub btnStampaPdf_Click(sender As Object, e As EventArgs) Handles btnStampaPdf.Click
        StampaGrid(dgDati, lblTitolo.Text, "Data dal " & dtData1.Text & " al " & dtData2.Text & " - " & cmbTipoReport.Text, Nothing, False, True, True, 0, False, False, True)
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' Slashes are stripped from the dates, so dd/MM/yyyy becomes incassi_ddMMyyyy_ddMMyyyy.
        ExportGridToExcel(Me, dgDati, "incassi_" & Replace(dtData1.Text, "/", "") & "_" & Replace(dtData2.Text, "/", ""), True, True)
    End Sub

    ''' <summary>The fiscal reading (X report) of the till's register.</summary>
    Private Sub btnLetturaFiscale_Click(sender As Object, e As EventArgs) Handles btnLetturaFiscale.Click
        Dim oReg As Object = getRegistratoreCassa(1)
        ' Without a register object this ends silently. oReg is late-bound, so CashReadFiscalClose
        ' is resolved at run time.
        If oReg Is Nothing Then Exit Sub
        If Not oReg.CashReadFiscalClose() Then MsgBoxExt("Registratore di cassa non raggiungibile")
    End Sub

    ''' <summary>The grid on the pre-bill printer (80 mm).</summary>
    Private Sub btnStampa80m_Click(sender As Object, e As EventArgs) Handles btnStampa80m.Click
        Dim oPrint As New clsPrint80mm
        ' The value "Stampante Predefinita" leaves clsPrint80mm's printer name unchanged.
        If My.Settings.StampantePreconto <> "Stampante Predefinita" Then oPrint.m_printer_name = My.Settings.StampantePreconto
        oPrint.PrintIntestazioneAzienda(1, 9)
        oPrint.PrintRow(lblTitolo.Text.ToUpper, 1, 10, True)
        oPrint.PrintRow(dtData1.Text & " - " & dtData2.Text, 1, 9)
        oPrint.PrintRow("", 0, 9)
        For Each r As DataGridViewRow In dgDati.Rows
            ' If(...,"") turns empty cells into empty text before ToString.
            Dim sImporto As String = If(r.Cells("Importo").Value, "").ToString
            Dim sTesto As String = (If(r.Cells("Numero").Value, "").ToString & " " & If(r.Cells("Utente").Value, "").ToString).Trim
            ' The text is cut to 30 characters and the amount right-aligned in 12, giving
            ' 42-character lines, for example "3.00 COLA" padded to 30 and then the amount.
            If sTesto.Length > 30 Then sTesto = sTesto.Substring(0, 30)
            ' The last flag is True for rows with an empty id_sys, the same flag the title row
            ' passes.
            oPrint.PrintRow(sTesto.PadRight(30) & sImporto.PadLeft(12), 0, 9, r.Cells("id_sys").Value Is Nothing OrElse r.Cells("id_sys").Value.ToString = String.Empty)
        Next
        Try
            ' Print errors are shown as a message rather than thrown.
            oPrint.Print(1)
        Catch ex As Exception
            MsgBoxExt(ex.Message)
        End Try
    End Sub

#End Region

End Class
