''' <summary>
''' Shows the customer card top-ups (positive movements joined with customer data) between two
''' chosen dates in a grid, newest first, ending with a total row, and can print or export that
''' grid. Compila builds the query and refills the grid. It runs on the first activation with both
''' dates set to today, and again whenever a date picker is validated, changed or confirmed with
''' Enter. bolWebAppFilter is public and only changes the query when Compila runs, so it must be set
''' before the first activation to affect the initial load.
''' </summary>
Public Class frmReportRicaricheCard

    Public bolWebAppFilter As Boolean = False
    Private m_TotaleGrid As Decimal = 0
    Private bolFirstOpen As Boolean = False

    Private Sub frmReportRicaricheCard_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not bolFirstOpen Then
            uiFormatForm(Me, True, False)
            'imposto i valori di default
            dtData1.Value = Today
            dtData2.Value = Today
            Compila()
        End If
        ' Set after the check so that later activations (for example returning from another
        ' window) keep the user's dates instead of resetting them to today.
        bolFirstOpen = True
    End Sub

    Private Sub frmReportRicaricheCard_Load(sender As Object, e As EventArgs) Handles Me.Load
        'gestione edizione bilingua
        setLanguage()
        uiFormatGrid(dgDati)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
    End Sub

    Private Sub setLanguage()
    End Sub

    ''' <summary>
    ''' The end date gets one day added and is compared with "&lt;", so every movement on the last
    ''' chosen day is included whatever its time. For example, if both pickers show the same day,
    ''' the range runs from that day up to, but not including, the next day.
    ''' </summary>
    Private Sub Compila()
        Dim dt As New DataTable
        Dim strSQL As String = String.Empty
        Dim decTotale As Decimal = 0
        'eseguo la ricerca
        strSQL = "SELECT * FROM Clienti_Movimenti, Clienti WHERE Clienti_Movimenti.id_cli=Clienti.id_sys " _
               & "AND Clienti_Movimenti.Data >= '" & dtData1.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' " _
               & "AND Clienti_Movimenti.Data < '" & dtData2.Value.AddDays(1).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' " _
               & "AND Clienti_Movimenti.Importo>0 "
        'filtro per ralverix webapp
        If Trim(getAttivitaPartitaIva()) = "01234567890" And bolWebAppFilter Then
            ' This is added only when the trimmed getAttivitaPartitaIva result equals the fixed
            ' string and bolWebAppFilter is set. It keeps type 'R' rows whose GuidMovimento is
            ' shorter than 36 characters.
            strSQL &= "AND LEN(GuidMovimento) < 36 AND tipo='R'"
        End If
        ' This is appended last so that ORDER BY follows every WHERE condition, including the
        ' optional one above.
        strSQL &= " ORDER BY Data DESC"
        dt = getDataTable(strSQL, "Table", Nothing, True)
        ' This also removes the spacer and total rows from the previous run, so totals are never
        ' repeated.
        dgDati.Rows.Clear()
        For Each dr As DataRow In dt.Rows
            dgDati.Rows.Add(dr("id_sys").ToString, dr("Data").ToString, dr("NTessera").ToString _
                            , dr("Cognome").ToString & " " & dr("Nome").ToString _
                            , FormatCurrency(dr("Importo").ToString, 2))
            decTotale += (FormatNumber(dr("Importo").ToString, 2))
        Next
        dt.Dispose()
        ' An empty spacer row comes first, then the total row. For example, top-ups of 15.00 and
        ' 20.00 give TOTALE RICARICHE 35.00.
        dgDati.Rows.Add()
        dgDati.Rows.Add("", "", "", "TOTALE RICARICHE", FormatCurrency(decTotale, 2))
        ' The total row is the last row added, so Count - 1 points to it.
        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightYellow
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub dtData1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating
        Compila()
    End Sub

    Private Sub dtData2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData2.Validating
        Compila()
    End Sub

    Private Sub dtData1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtData1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If
    End Sub

    Private Sub dtData2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtData2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Compila()
        End If
    End Sub

    Private Sub txtCliente_TextChanged(sender As System.Object, e As System.EventArgs)
        Compila()
    End Sub

    Private Sub dtData1_ValueChanged(sender As Object, e As EventArgs) Handles dtData1.ValueChanged
        If dtData1.Focus Then Compila()
    End Sub

    Private Sub dtData2_ValueChanged(sender As Object, e As EventArgs) Handles dtData2.ValueChanged
        If dtData2.Focus Then Compila()
    End Sub

    Private Sub BtnStampaPDF_Click(sender As Object, e As EventArgs) Handles btnStampaPDF.Click
        ' The five width values match the five grid columns.
        StampaGrid(dgDati, lblTitolo.Text, "Data dal " & dtData1.Text & " al " & dtData2.Text, {35, 35, 10, 10, 10}, False, True, True, 0, False, False, True)
    End Sub

    Private Sub BtnEsporta_Click(sender As Object, e As EventArgs) Handles btnEsporta.Click
        ' Slashes are removed from the date texts so they can be used in the file name.
        ExportGridToExcel(Me, dgDati, "ricariche_fidelity_" & Replace(dtData1.Text, "/", "") & "_" & Replace(dtData2.Text, "/", ""), True, True)
    End Sub

End Class
