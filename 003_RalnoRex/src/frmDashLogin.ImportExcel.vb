' Imports a workbook's category classification, articles and stock-deduction links into the
' Categorie, Articoli and Articoli_Legami_Scarico tables, replacing what they held.
' IxreRaImportExcel asks for a file and reads three sheets into DataTables through the reader
' functions below, each of which starts its own Excel instance. Only after that does it empty and
' reseed the tables. It then inserts in a fixed order. Categories come first, then articles, which
' find their child category by the CL1_CL2_CL3 key stored in guidcloud, then links, which find
' both articles by code.
Imports System.IO

Partial Public Class frmDashLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the UI thread. The order of the three insert loops matters:
    ''' articles look up categories and links look up articles, so each stage reads rows the
    ''' previous one wrote.
    ''' </summary>
    Private Sub IxreRaImportExcel()

        Dim cf As New System.Windows.Forms.OpenFileDialog()
        Dim fileName As String = String.Empty
        cf.Filter = "File Excel |*.xlsx;*.xls"
        ' The dialog result is not checked. A cancelled dialog leaves FileName empty, so the test
        ' below ends the import before anything is touched.
        cf.ShowDialog(Me)
        fileName = cf.FileName
        cf.Dispose()

        If fileName = String.Empty Then
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Refresh repaints the form so the wait cursor shows before the long, blocking Excel reads
        ' start.
        Me.Refresh()

        ' #################################################
        ' Lettura da Foglio Excel delle Classificazioni ARTICOLI
        ' #######################################################

        Dim dt As DataTable = IxreRagetCategorieFromFileExcel(fileName)
        ' Each reader opens the same workbook again in a separate Excel instance. An empty
        ' Distinta_base sheet is accepted, since only Nothing rejects it below.
        Dim dtarticoli As DataTable = IxreRagetArticoliFromFileExcel(fileName)
        Dim dtdistinta As DataTable = IxreRagetDistintaFromFileExcel(fileName)

        ' Nothing is cleared unless the workbook could be read.
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse dtarticoli Is Nothing OrElse dtarticoli.Rows.Count = 0 OrElse dtdistinta Is Nothing Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Impossibile leggere il file Excel selezionato.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim xSQL As New clsSqlDB
        ' xPos numbers parent categories in order of first appearance. xPosFiglio numbers children
        ' and restarts only when a new parent is created. With rows (A,x),(A,y),(B,z),(A,w), the
        ' positions are A=1, x=1, y=2, B=2, z=1, w=2.
        Dim xPos As Integer = 0
        ' Counts rejected prices, failed article inserts, unmatched links and failed link inserts.
        ' Category insert errors are shown at once and are not counted.
        Dim xErrori As Integer = 0
        Dim xPosFiglio As Integer = 0

        ' Keys are "K_" plus the uppercased DESCRIZIONE2, so each parent name is inserted once.
        ' Contains is checked first because adding an existing key to a Collection raises an
        ' error.
        Dim connettoreAttuale As Collection = New Collection

        ' Svuoto la tabella Categorie
        ExecuteQuery("DELETE FROM Categorie", True, Nothing)
        ' Resetto la colonna Identity per la ricostruzione delle Categorie
        ExecuteQuery("DBCC CHECKIDENT('Categorie', RESEED, 1)", True, Nothing)

        ' All three tables are emptied after all sheets are read. Reseeding makes new ids start
        ' from the seed instead of continuing from the old rows.
        ExecuteQuery("DELETE FROM Articoli", True, Nothing)
        ExecuteQuery("DBCC CHECKIDENT('Articoli', RESEED, 1)", True, Nothing)
        ExecuteQuery("DELETE FROM Articoli_Legami_Scarico", True, Nothing)
        ExecuteQuery("DBCC CHECKIDENT('Articoli_Legami_Scarico', RESEED, 1)", True, Nothing)

        For Each row As DataRow In dt.Rows

            ' ######################################################
            ' CREO SCARICHI DA CATEGORIE PADRI
            ' ######################################################

            If Not connettoreAttuale.Contains("K_" & row.Item("DESCRIZIONE2").ToString.ToUpper) Then

                ' A parent category is written the first time its DESCRIZIONE2 appears, with
                ' id_rif 0 marking it as top level.
                xPos = xPos + 1
                xPosFiglio = 0
                xSQL = New clsSqlDB
                xSQL.sqlConnection = connDB
                xSQL.sqlTable = "Categorie"
                xSQL.sqlSetField("descrizione", row.Item("DESCRIZIONE2").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                xSQL.sqlSetField("posizione", xPos, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("centro_costo", row.Item("DESCRIZIONE1").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                xSQL.sqlSetField("id_rif", 0, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("id_rep", 0, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
                xSQL.sqlSetField("monitor_comande", 0, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("ecr", 0, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("qr_code", 0, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("gestione_magazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlInsert(False)
                If xSQL.sqlErrorNumber <> 0 Then
                    MsgBox(xSQL.sqlErrorDescription, MsgBoxStyle.Critical)
                End If

                ' Aggiungo il connettore alla Collection
                connettoreAttuale.Add("K_" & row.Item("DESCRIZIONE2").ToString.ToUpper, "K_" & row.Item("DESCRIZIONE2").ToString.ToUpper)

            End If

            ' ######################################################
            ' CREO SCARICHI DA CATEGORIE FIGLIE
            ' ######################################################

            xPosFiglio = xPosFiglio + 1
            xSQL = New clsSqlDB
            xSQL.sqlConnection = connDB
            xSQL.sqlTable = "Categorie"
            xSQL.sqlSetField("descrizione", row.Item("DESCRIZIONE3").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("posizione", xPosFiglio, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("centro_costo", row.Item("DESCRIZIONE1").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ' The parent was inserted on this or an earlier row under the same uppercased name,
            ' and its id becomes the child's id_rif.
            Dim idcat As Long = getCategoriaFromName(row.Item("DESCRIZIONE2").ToString.ToUpper, True)
            xSQL.sqlSetField("id_rif", idcat, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("id_rep", 0, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
            xSQL.sqlSetField("monitor_comande", 0, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("ecr", 0, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("qr_code", 0, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("gestione_magazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
            ' The key joins the three codes with underscores, e.g. CL1 "2", CL2 "5", CL3 "1" gives
            ' "2_5_1". The article loop rebuilds the same key to find this child.
            xSQL.sqlSetField("guidcloud", row.Item("CL1").ToString & "_" & row.Item("CL2").ToString & "_" & row.Item("CL3").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlInsert(False)
            If xSQL.sqlErrorNumber <> 0 Then
                MsgBox(xSQL.sqlErrorDescription, MsgBoxStyle.Critical)
            End If

        Next

        ' ###################################################
        ' Lettura da Foglio Excel delle ARTICOLI
        ' #######################################################

        For Each row As DataRow In dtarticoli.Rows

            xSQL = New clsSqlDB
            xSQL.sqlConnection = connDB
            xSQL.sqlTable = "articoli"

            xSQL.sqlSetField("codice", row("Codice").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("barcode", "", clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("CodiceFornitore", row.Item("CodicePM3").ToString, clsSqlDB.sqlTipoDati.Testo)
            ' Every imported article gets the same position, 999.
            xSQL.sqlSetField("posizione", "999", clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("articolo", row("Descrizione").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("descrizione", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("Um", row.Item("UM").ToString, clsSqlDB.sqlTipoDati.Testo)

            ' An article with no CL3 is attached to child code 1. For example, CL1 "2", CL2 "5"
            ' and an empty CL3 look up "2_5_1".
            If row.Item("CL3").ToString = String.Empty Then
                row.Item("CL3") = "1"
            End If

            ' Single quotes are doubled so the codes stay inside the SQL string literal.
            Dim xTable As DataTable = getDataTable("SELECT * FROM Categorie WHERE GuidCloud='" & row.Item("CL1").ToString.Replace("'", "''") & "_" & row.Item("CL2").ToString.Replace("'", "''") & "_" & row.Item("CL3").ToString.Replace("'", "''") & "'", "Table", Nothing, True)
            If xTable.Rows.Count > 0 Then
                ' id_sca is the matched child category's own id, and id_cat is its parent's id
                ' taken from the child's id_rif.
                xSQL.sqlSetField("id_sca", xTable.Rows(0).Item("id_sys"), clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("id_cat", xTable.Rows(0).Item("id_rif").ToString, clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("Categoria", xTable.Rows(0).Item("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            Else
                ' With no matching category the article is still inserted, using -1 ids and the
                ' category "-".
                xSQL.sqlSetField("id_sca", "-1", clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("id_cat", "-1", clsSqlDB.sqlTipoDati.Numerico)
                xSQL.sqlSetField("Categoria", "-", clsSqlDB.sqlTipoDati.Testo)
            End If

            xSQL.sqlSetField("GestioneMagazzino", 1, clsSqlDB.sqlTipoDati.Numerico)

            xSQL.sqlSetField("iva", "10", clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("ivaA", "10", clsSqlDB.sqlTipoDati.Numerico)

            ' When all four sheet prices are zero, the item asks for a quantity at sale. An empty
            ' price cell counts as zero; an article with a non-numeric one is not written and
            ' counts as an error.
            Dim bolPrezzoErrato As Boolean = False
            For Each col As String In New String() {"Listino1", "Listino2", "Listino3", "Listino4"}
                If row.Item(col).ToString.Trim = String.Empty Then row.Item(col) = "0"
                If Not IsNumeric(row.Item(col).ToString) Then bolPrezzoErrato = True
            Next
            If bolPrezzoErrato Then
                xErrori = xErrori + 1
                ' Continue For skips the insert, so the fields already set on this xSQL are
                ' dropped with it.
                Continue For
            End If
            ' An article is only flagged for quantity entry when all four prices are zero. Because
            ' And evaluates every operand, each CDec runs, which is only safe after the numeric
            ' check above.
            If CDec(row.Item("Listino1").ToString) = 0 And CDec(row.Item("Listino2").ToString) = 0 And CDec(row.Item("Listino3").ToString) = 0 And CDec(row.Item("Listino4").ToString) = 0 Then
                ' Richiedi la quantita
                xSQL.sqlSetField("richiedi_quantita", "1", clsSqlDB.sqlTipoDati.Numerico)
            Else
                xSQL.sqlSetField("richiedi_quantita", "0", clsSqlDB.sqlTipoDati.Numerico)
            End If

            xSQL.sqlSetField("prezzoA", "0", clsSqlDB.sqlTipoDati.Numerico)
            ' Sheet prices are remapped. Sheet Listino2 fills Listino1 and Listino2, sheet
            ' Listino4 fills Listino3 and Listino4, and sheet Listino1 fills Listino5. Sheet
            ' Listino3 only takes part in the zero test. Sheet prices 1, 2, 3, 4 become 2, 2, 4,
            ' 4, 1.
            xSQL.sqlSetField("Listino1", row.Item("Listino2").ToString, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("Listino2", row.Item("Listino2").ToString, clsSqlDB.sqlTipoDati.Numerico)

            ' Se Manca il prezzo del Listino4 lo considero uguale al Listino2
            If row.Item("Listino4").ToString = "0" Then
                ' The test compares text, so it catches cells emptied to "0" above and cells
                ' holding the number zero. Sheet prices 1, 2, 3, 0 therefore store 2, 2, 2, 2, 1.
                row.Item("Listino4") = row.Item("Listino2")
            End If

            xSQL.sqlSetField("Listino3", row.Item("Listino4").ToString, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("Listino4", row.Item("Listino4").ToString, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("Listino5", row.Item("Listino1").ToString, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
            xSQL.sqlSetField("visibile_cliente", True, clsSqlDB.sqlTipoDati.Booleano)
            xSQL.sqlSetField("QntScortaMinima", 0, clsSqlDB.sqlTipoDati.Numerico)


            ' REPARTO fiscale
            xSQL.sqlSetField("reparto_fiscale", 1, clsSqlDB.sqlTipoDati.Numerico)

            ' MENU GIORNO
            xSQL.sqlSetField("MenuGiorno", 0, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("MenuGiornoPrezzoFisso", 0, clsSqlDB.sqlTipoDati.Numerico)

            ' DATA ultima modifica  
            xSQL.sqlSetField("DataModifica", Today, clsSqlDB.sqlTipoDati.DataOra)

            ' NOTE
            xSQL.sqlSetField("Note", "IMPORT EXCEL", clsSqlDB.sqlTipoDati.Testo)

            ' Disponibilita
            xSQL.sqlSetField("Disponibilita", 0, clsSqlDB.sqlTipoDati.Numerico)

            ' Set id_for
            xSQL.sqlSetField("id_for", 0, clsSqlDB.sqlTipoDati.Numerico)

            ' Inserisco
            xSQL.sqlInsert(False)
            ' Unlike the category inserts, article insert errors only raise the count and show no
            ' message.
            If xSQL.sqlErrorNumber <> 0 Then
                xErrori = xErrori + 1
            End If

            xSQL = Nothing

        Next

        ' ##########################################
        ' Import Legami Inventario
        ' ##########################################

        For Each row As DataRow In dtdistinta.Rows

            xSQL = New clsSqlDB
            xSQL.sqlConnection = connDB
            xSQL.sqlTable = "Articoli_Legami_Scarico"

            ' ID_RIF padre
            ' Id_art figlio
            Dim id_rif As Long = getArticoloByCodice(row.Item("CodicePadre").ToString)
            Dim id_art As Long = getArticoloByCodice(row.Item("CodiceFiglio").ToString)
            ' A link whose parent or child code matches no article is not written and counts as
            ' an error.
            If id_rif = 0 OrElse id_art = 0 Then
                xErrori = xErrori + 1
                Continue For
            End If
            xSQL.sqlSetField("id_rif", id_rif, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("id_art", id_art, clsSqlDB.sqlTipoDati.Testo)

            xSQL.sqlSetField("CodiceArticolo", row.Item("CodiceFiglio").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("Descrizione", row.Item("Descrizione").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("Um", row.Item("UM").ToString, clsSqlDB.sqlTipoDati.Testo)
            xSQL.sqlSetField("Quantita", row.Item("Quantita").ToString, clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("Prezzo", "0", clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlSetField("Prezzo_Meno", "0", clsSqlDB.sqlTipoDati.Numerico)
            xSQL.sqlInsert(False)
            If xSQL.sqlErrorNumber <> 0 Then
                xErrori = xErrori + 1
            End If

            xSQL = Nothing

        Next


        ' The DataTables are released only after all three loops have finished with them.
        dt.Dispose()
        dtarticoli.Dispose()
        dtdistinta.Dispose()

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' One summary message reports whether any counted error occurred during the article and
        ' link stages.
        If xErrori = 0 Then
            MsgBox("Importazione Articoli eseguita con successo!", MsgBoxStyle.Information)
        Else
            MsgBox("Importazione Articoli completata con " & xErrori & " errori.", MsgBoxStyle.Exclamation)
        End If

    End Sub
    ''' <summary>
    ''' Reads columns A to F of sheet "Classificazione_categorie" into a table. Returns Nothing when
    ''' no file name is given or the sheet cannot be read.
    ''' </summary>
    Function IxreRagetCategorieFromFileExcel(sFile As String) As DataTable

        ' Each failing statement is skipped and execution continues; any error makes the
        ' function return Nothing.
        On Error Resume Next
        ' Err is cleared so that the later test sees only errors raised inside this function.
        Err.Clear()

        ' Exit Function leaves the return value at its default, Nothing.
        If sFile = String.Empty Then Exit Function

        Dim dt As New DataTable("Categorie")

        dt.Columns.Add("CL1")
        dt.Columns.Add("DESCRIZIONE1")
        dt.Columns.Add("CL2")
        dt.Columns.Add("DESCRIZIONE2")
        dt.Columns.Add("CL3")
        dt.Columns.Add("DESCRIZIONE3")

        ' Late binding starts a new Excel process through COM, with no compile-time reference to
        ' the Excel interop types.
        Dim objEx As Object = CreateObject("Excel.Application")
        ' In Workbooks.Open the second argument, UpdateLinks, is left out, and the third,
        ' ReadOnly, is False.
        Dim objWb As Object = objEx.Workbooks.Open(sFile, , False)

        Dim objWs As Object = objWb.Worksheets("Classificazione_categorie")

        Dim i As Integer = 0

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' Reading starts at row 2 so that the header row is skipped. The last row read equals the
        ' used range's row count, which matches the last row index only when the used range begins
        ' at row 1.
        For i = 2 To objWs.UsedRange.Rows.Count

            Dim CL1 As String = String.Empty
            Dim DESCRIZIONE1 As String = String.Empty
            Dim CL2 As String = String.Empty
            Dim DESCRIZIONE2 As String = String.Empty
            Dim CL3 As String = String.Empty
            Dim DESCRIZIONE3 As String = String.Empty

            ' Cell values are converted to strings here, so a numeric code such as 2 becomes "2"
            ' when guidcloud keys are built.
            CL1 = objWs.Range("a" & i).Value
            DESCRIZIONE1 = objWs.Range("b" & i).Value
            CL2 = objWs.Range("c" & i).Value
            DESCRIZIONE2 = objWs.Range("d" & i).Value
            CL3 = objWs.Range("e" & i).Value
            DESCRIZIONE3 = objWs.Range("f" & i).Value
            dt.Rows.Add(CL1, DESCRIZIONE1, CL2, DESCRIZIONE2, CL3, DESCRIZIONE3)

        Next

        ' The result is fixed before cleanup, so an error raised while closing Excel does not
        ' change what is returned.
        Dim letturaOk As Boolean = (Err.Number = 0)

        ' Cleanup runs under the same Resume Next, so any step that fails is skipped and the rest
        ' still run.
        objWb.Close(False)
        objEx.Quit()
        objWb.Dispose()
        objWs.Dispose()
        System.Runtime.InteropServices.Marshal.ReleaseComObject(objWs)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(objWb)
        System.Runtime.InteropServices.Marshal.ReleaseComObject(objEx)

        objEx = Nothing
        objWb = Nothing
        objWs = Nothing
        ' Collecting and waiting for finalizers lets the COM wrappers release Excel so its process
        ' can exit.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        If Not letturaOk Then Return Nothing
        Return dt

    End Function

    ''' <summary>
    ''' Reads the articles (sheet "Articoli": Codice, CodicePM3, Descrizione, UM, CL1, CL2, CL3,
    ''' Listino1, Listino2, Listino3, Listino4) and the stock-deduction links (sheet "Distinta_base":
    ''' CodicePadre, CodiceFiglio, Descrizione, UM, Quantita) from row 2 on, like
    ''' IxreRagetCategorieFromFileExcel.
    ''' </summary>
    Function IxreRagetArticoliFromFileExcel(sFile As String) As DataTable
        ' Names are matched to sheet columns by position, so Codice reads column A and Listino4
        ' reads column K.
        Return IxreRagetFoglioExcel(sFile, "Articoli", {"Codice", "CodicePM3", "Descrizione", "UM", "CL1", "CL2", "CL3", "Listino1", "Listino2", "Listino3", "Listino4"})
    End Function

    Function IxreRagetDistintaFromFileExcel(sFile As String) As DataTable
        Return IxreRagetFoglioExcel(sFile, "Distinta_base", {"CodicePadre", "CodiceFiglio", "Descrizione", "UM", "Quantita"})
    End Function

    ''' <summary>
    ''' Columns are added before error handling starts, so a sheet that cannot be read returns
    ''' Nothing instead of an empty table.
    ''' </summary>
    Private Function IxreRagetFoglioExcel(sFile As String, sFoglio As String, sColonne() As String) As DataTable
        Dim dt As New DataTable(sFoglio)
        For Each sColonna As String In sColonne
            dt.Columns.Add(sColonna)
        Next
        On Error Resume Next
        Err.Clear()
        Dim objEx As Object = CreateObject("Excel.Application")
        Dim objWb As Object = objEx.Workbooks.Open(sFile, , False)
        Dim objWs As Object = objWb.Worksheets(sFoglio)
        For i As Integer = 2 To objWs.UsedRange.Rows.Count
            Dim oRiga As DataRow = dt.NewRow
            For c As Integer = 0 To sColonne.Length - 1
                ' Cells(i, c + 1) maps sColonne(0) to column A. Values are stored as text because
                ' the DataTable columns have no explicit type.
                oRiga(c) = objWs.Cells(i, c + 1).Value
            Next
            dt.Rows.Add(oRiga)
        Next
        objEx.Quit()
        ' Err is checked after Quit, so an error from opening, reading or quitting makes the
        ' result Nothing.
        If Err.Number <> 0 Then Return Nothing
        Return dt
    End Function

End Class
