' Builds grouped revenue and cost reports into the form's grids, and imports purchase invoice
' files. Each Compila method builds a SQL query, loads it with getDataTable and rebuilds one
' DataGridView from scratch, with rows sorted by descending summed amount. Cost queries filter on
' the two date pickers directly, while revenue queries pass their base query to setSQLFilter
' before GROUP BY is appended. XmlImportFattureAcquisto reads each chosen file and skips names
' that getExistUuid finds already stored as a purchase invoice. It passes new ones to
' SaveReceivingInvoice and calls Compila once if at least one save succeeded.
Partial Public Class frmReportControlloGestione
    Inherits System.Windows.Forms.Form

    Private Sub CompilaCostiFornitore()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Data As Date
        Dim dTotale As Decimal = 0
        Dim Elemento As DataRow

        Data = FormatDateTime(txtDataDal.Value, DateFormat.ShortDate)
        Data = FormatDateTime(txtDataAl.Value, DateFormat.ShortDate)

        ' Formatting with yyyyMMdd and InvariantCulture gives the same year-month-day literal
        ' whatever the machine's regional settings, and BETWEEN includes both bounds. Grouping by
        ' id_for as well as the name keeps two suppliers with the same RagioneSociale on separate
        ' rows. COUNT(Documenti.id_sys) is the number of documents per supplier.
        strSQL = "SELECT Documenti.id_for, Fornitori.RagioneSociale AS Fornitore, COUNT(Documenti.id_sys) As Conteggio, SUM(Documenti.Totale) As Totale " & _
            " FROM Documenti INNER JOIN Fornitori On Documenti.id_for=Fornitori.id_sys" & _
            " WHERE Documenti.Data BETWEEN '" & txtDataDal.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & txtDataAl.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
            " GROUP BY Documenti.id_for, Fornitori.RagioneSociale ORDER BY SUM(Documenti.Totale) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        ' Clearing first makes each call replace the grid's content instead of appending to the
        ' rows of a previous run.
        Me.dgCostiFornitore.Rows.Clear()
        For Each Elemento In dtTable.Rows
            ' Values go in column order: key, name, count as text, and total as currency with two
            ' decimals.
            dgCostiFornitore.Rows.Add(Elemento.Item("id_for"), _
                                      Elemento.Item("Fornitore"), _
                                      Elemento.Item("Conteggio").ToString, _
                                      FormatCurrency(Elemento.Item("Totale"), 2))
            dTotale += Elemento.Item("totale")
        Next

        dtTable.Dispose()

        ' The refill leaves no row highlighted, so nothing looks chosen before the user clicks.
        Me.dgCostiFornitore.ClearSelection()
        Me.dgCostiFornitore.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()

        Exit Sub
    End Sub

    Private Sub CompilaFatturatoReparti()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Elemento As DataRow

        ' The comma joins with equality conditions act as inner joins, so item lines whose article
        ' or category is missing drop out. tCount is the sum of quantities, not a count of lines.
        strSQL = "Select Categorie.id_sys, Categorie.Descrizione As Categoria, " & _
            " SUM(Documenti_item.Quantita) As tCount, SUM(Documenti_item.Importo) As tImporto" & _
            " FROM Documenti, Documenti_item, Articoli, Categorie" & _
            " WHERE Documenti.id_sys=Documenti_item.id_rif And Articoli.id_sca=Categorie.id_sys And Documenti_item.id_art=Articoli.id_sys"

        ' setSQLFilter is called while the query still ends in its WHERE conditions, and GROUP BY
        ' is appended only afterwards, so any condition it adds lands before grouping.
        setSQLFilter(strSQL, False, True, False, True)

        strSQL += " GROUP BY Categorie.id_sys, Categorie.Descrizione ORDER BY SUM(Documenti_item.Importo) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        Me.dgFatturatoReparti.Rows.Clear()
        For Each Elemento In dtTable.Rows
            ' The category name is upper-cased for display only; the id in the first column stays
            ' as read.
            dgFatturatoReparti.Rows.Add(Elemento.Item("id_sys"), _
                                        Elemento.Item("Categoria").ToString.ToUpper, _
                                        Elemento.Item("tCount").ToString, _
                                        FormatCurrency(Elemento.Item("tImporto"), 2))
        Next

        dtTable.Dispose()

        Me.dgFatturatoReparti.ClearSelection()
        Me.dgFatturatoReparti.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()

        Exit Sub
    End Sub

    Private Sub CompilaFatturatoCentroCosti()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Elemento As DataRow

        ' Grouping only by Centro_Costo merges every category that shares a cost centre into one
        ' row, and the query returns no separate id.
        strSQL = "SELECT Categorie.Centro_Costo, " & _
            " SUM(Documenti_item.Quantita) As tCount, SUM(Documenti_item.Importo) As tImporto" & _
            " FROM Documenti, Documenti_item, Articoli, Categorie" & _
            " WHERE Documenti.id_sys=Documenti_item.id_rif And Articoli.id_sca=Categorie.id_sys And Documenti_item.id_art=Articoli.id_sys"

        setSQLFilter(strSQL, False, True, False, True)

        strSQL += " GROUP BY Categorie.Centro_Costo ORDER BY SUM(Documenti_item.Importo) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        Me.dgFatturatoCentroCosti.Rows.Clear()
        For Each Elemento In dtTable.Rows
            ' With no id in the result, the centre name fills both the key column and the name
            ' column.
            dgFatturatoCentroCosti.Rows.Add(Elemento.Item("Centro_Costo").ToString.ToUpper, _
                                            Elemento.Item("Centro_Costo").ToString.ToUpper, _
                                            Elemento.Item("tCount").ToString, _
                                            FormatCurrency(Elemento.Item("tImporto"), 2))
        Next

        dtTable.Dispose()

        Me.dgFatturatoCentroCosti.ClearSelection()
        Me.dgFatturatoCentroCosti.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()

        Exit Sub
    End Sub

    Private Sub CompilaArticoliVenduti()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Elemento As DataRow

        ' Grouping by both article id and name gives one row per article even when two articles
        ' share a name.
        strSQL = "Select Articoli.id_sys, Articoli.Articolo, " & _
            " SUM(Documenti_item.Quantita) As tCount, SUM(Documenti_item.Importo) As tImporto" & _
            " FROM Documenti, Documenti_item, Articoli, Categorie" & _
            " WHERE Documenti.id_sys=Documenti_item.id_rif And Articoli.id_sca=Categorie.id_sys And Documenti_item.id_art=Articoli.id_sys"

        setSQLFilter(strSQL, False, True, False, True)

        strSQL += " GROUP BY Articoli.id_sys, Articoli.Articolo ORDER BY SUM(Documenti_item.Importo) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        Me.dgFatturatoProdotti.Rows.Clear()
        For Each Elemento In dtTable.Rows
            dgFatturatoProdotti.Rows.Add(Elemento.Item("id_sys"), _
                                         Elemento.Item("Articolo").ToString.ToUpper, _
                                         Elemento.Item("tCount").ToString, _
                                         FormatCurrency(Elemento.Item("tImporto"), 2))
        Next

        dtTable.Dispose()

        Me.dgFatturatoProdotti.ClearSelection()
        Me.dgFatturatoProdotti.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()

        Exit Sub
    End Sub

    Private Sub CompilaCostiReparti()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Data As Date
        Dim dTotale As Decimal = 0
        Dim Elemento As DataRow

        Data = FormatDateTime(txtDataDal.Value, DateFormat.ShortDate)
        Data = FormatDateTime(txtDataAl.Value, DateFormat.ShortDate)

        ' Explicit INNER JOINs, including Fornitori, leave out documents without a matching
        ' supplier, and lines with zero or negative quantity or amount are excluded.
        ' COUNT(Quantita) counts item lines, not units: three lines of quantity 2 give Conteggio
        ' 3.
        strSQL = "SELECT Categorie.id_sys, Categorie.Descrizione As Categoria, COUNT(Documenti_item.Quantita) As Conteggio, SUM(Documenti_item.Importo) As Totale " & _
            " FROM Documenti INNER JOIN Fornitori On Documenti.id_for=Fornitori.id_sys" & _
            " INNER JOIN Documenti_item On Documenti.id_sys =Documenti_item.id_rif" & _
            " INNER JOIN Articoli On Documenti_item.id_art=Articoli.id_sys" & _
            " INNER JOIN Categorie On Articoli.id_sca=Categorie.id_sys" & _
            " WHERE Documenti_item.Quantita>0 AND Documenti_item.Importo>0"
        strSQL &= " AND Documenti.Data BETWEEN '" & txtDataDal.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & txtDataAl.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        strSQL &= " GROUP BY Categorie.id_sys, Categorie.Descrizione ORDER BY SUM(Documenti_item.Importo) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        Me.dgCostiReparti.Rows.Clear()
        For Each Elemento In dtTable.Rows
            dgCostiReparti.Rows.Add(Elemento.Item("id_sys"), _
                                            Elemento.Item("Categoria").ToString.ToUpper, _
                                            Elemento.Item("Conteggio").ToString, _
                                            FormatCurrency(Elemento.Item("Totale"), 2))
            dTotale += Elemento.Item("totale")
        Next

        dtTable.Dispose()

        Me.dgCostiReparti.ClearSelection()
        Me.dgCostiReparti.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()
        Exit Sub
    End Sub

    Private Sub CompilaCostiProdotti()
        Dim dtTable As DataTable
        Dim strSQL As String
        Dim Data As Date
        Dim dTotale As Decimal = 0
        Dim Elemento As DataRow

        Data = FormatDateTime(txtDataDal.Value, DateFormat.ShortDate)
        Data = FormatDateTime(txtDataAl.Value, DateFormat.ShortDate)

        ' Grouping uses the article id and description stored on the item line, with no join to
        ' Articoli. Lines still appear when the article is absent from Articoli, and one id_art
        ' with two different descriptions gives two rows.
        strSQL = "SELECT Documenti_item.id_art, Documenti_item.Articolo, COUNT(Documenti_item.Quantita) As Conteggio, SUM(Documenti_item.Importo) As Totale " & _
            " FROM Documenti INNER JOIN Fornitori On Documenti.id_for=Fornitori.id_sys" & _
            " INNER JOIN Documenti_item On Documenti.id_sys =Documenti_item.id_rif" & _
            " WHERE Documenti_item.Quantita>0 AND Documenti_item.Importo>0"
        strSQL &= " AND Documenti.Data BETWEEN '" & txtDataDal.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & txtDataAl.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        strSQL &= " GROUP BY Documenti_item.id_art, Documenti_item.Articolo ORDER BY SUM(Documenti_item.Importo) DESC"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)

        Me.dgCostiProdotti.Rows.Clear()
        For Each Elemento In dtTable.Rows
            dgCostiProdotti.Rows.Add(Elemento.Item("id_art"), _
                                            Elemento.Item("Articolo").ToString.ToUpper, _
                                            Elemento.Item("Conteggio").ToString, _
                                            FormatCurrency(Elemento.Item("Totale"), 2))
            dTotale += Elemento.Item("totale")
        Next

        dtTable.Dispose()

        Me.dgCostiProdotti.ClearSelection()
        Me.dgCostiProdotti.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)
        Me.Refresh()

        Exit Sub
    End Sub

    Private Sub XmlImportFattureAcquisto()
        ' The WebClient serves only to read the chosen local non-signed files as text.
        Dim wClient As Net.WebClient = New Net.WebClient
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim Files() As String
        Dim strData As String = String.Empty
        Dim intCount As Integer = 0
        Dim blnSave As Boolean = False
        ' A one-row table reused for every file: only the XML and the file name are filled, and
        ' the VAT number and date columns stay empty.
        Dim table As DataTable = New DataTable()

        table.Columns.Add("sdi_xml")
        table.Columns.Add("sdi_guid")
        table.Columns.Add("partita_iva_fornitore")
        table.Columns.Add("data")

        OpenFileDialog1.Title = "Importa Fattura Acquisto.xml"
        OpenFileDialog1.Filter = "Fatture .xml; p7m|*.xml; *.p7m"
        OpenFileDialog1.Multiselect = True
        ' The dialog result is not checked; on Cancel FileNames is an empty array, so the loop
        ' does not run.
        OpenFileDialog1.ShowDialog()

        Files = OpenFileDialog1.FileNames
        OpenFileDialog1.Dispose()

        Try
        For intCount = 0 To Files.Length - 1
            Dim strFile As String

            strFile = Files(intCount).ToString
            If strFile <> String.Empty Then
                Dim fileName As String = System.IO.Path.GetFileName(strFile)

                Me.lblLog.Text = "import file " & fileName
                Me.lblLog.Refresh()
                ' Duplicates are detected by file name alone. A duplicate gets a warning and the
                ' loop goes on to the next file.
                If Not getExistUuid(fileName) Then
                    ' WebClient accepts a local path here and returns the whole file as one
                    ' string, which becomes the sdi_xml column. A signed .p7m file is a binary
                    ' envelope: its content is the XML, and a broken envelope gives no XML, so
                    ' the save below reports the file.
                    If fileName.ToLower.EndsWith(".p7m") Then
                        ' Resetting first means a failed decode saves an empty string rather than
                        ' the previous file's content.
                        strData = String.Empty
                        Try
                            Dim oFirmata As New System.Security.Cryptography.Pkcs.SignedCms
                            oFirmata.Decode(System.IO.File.ReadAllBytes(strFile))
                            ' With detectEncodingFromByteOrderMarks set to True, a byte order mark
                            ' in the content takes precedence over UTF-8.
                            strData = New System.IO.StreamReader(New System.IO.MemoryStream(oFirmata.ContentInfo.Content), System.Text.Encoding.UTF8, True).ReadToEnd
                        Catch ex As System.Security.Cryptography.CryptographicException
                        End Try
                    Else
                        strData = wClient.DownloadString(strFile)
                    End If

                    ' Clearing keeps Rows(0) always the current file's row.
                    table.Rows.Clear()
                    table.Rows.Add(strData, fileName, String.Empty, String.Empty)
                    ' Any result above zero counts as saved, so a single successful file is enough
                    ' to trigger the refresh below.
                    If SaveReceivingInvoice(table.Rows(0), fileName) > 0 Then
                        blnSave = True
                    End If
                Else
                    MsgBoxExt("Attenzione, la Fattura di Acquisto risulta già importata!" & vbNewLine & vbNewLine & fileName, False, False, False, Nothing, "")
                End If
            End If
        Next
        Finally
            ' The Finally releases the WebClient even when a file throws; the exception then
            ' leaves the method, skipping the refresh and the log reset.
            wClient.Dispose()
        End Try

        ' Compila runs once after all files rather than after each save, so the grids are rebuilt
        ' a single time.
        If blnSave = True Then
            Compila()
            MsgBoxExt("Fatture di Acquisto importate con successo.", False, False, False, Nothing, "")
        End If
        Me.lblLog.Text = String.Empty
        Exit Sub
    End Sub

    Private Function getExistUuid(ByVal Uuid As String) As Boolean
        Dim blnRitorno As Boolean = False
        Dim dtTable As DataTable
        Dim strSQL As String

        ' Doubling single quotes keeps a file name with an apostrophe a valid literal, and only
        ' rows with TipoDocumento 'FAC' count as existing purchase invoices.
        strSQL = "Select id_sys FROM Documenti " & _
            " WHERE sdi_uuid='" & Replace(Uuid, "'", "''") & "' AND TipoDocumento='FAC'"

        dtTable = getDataTable(strSQL, "Table", Nothing, True)
        ' One or more matching rows mean the file is already imported; the id values themselves
        ' are not used.
        If dtTable.Rows.Count > 0 Then
            blnRitorno = True
        End If
        dtTable.Dispose()

        Return blnRitorno
    End Function

End Class
