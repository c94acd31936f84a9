' Adds three behaviours to the load/unload document form: unlocking the number field, duplicating
' the loaded document, and importing article rows from Excel. Duplication clears the document id
' and number and sets each grid row's id_sys to 0, then leaves saving to the user. Import runs in
' two steps. getArticoliFromFileExcel reads columns A and B of sheet "Foglio1" into a two-column
' DataTable through Excel automation. ImportExcelBarcode then resolves each barcode to an article
' and adds a grid row through SelezionaArticolo.
Partial Public Class frmArticoliCaricoScarico
    Inherits System.Windows.Forms.Form

    Private Sub txtNumero_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumero.DoubleClick
        ' The yellow background shows that the field has been unlocked.
        txtNumero.ReadOnly = False
        txtNumero.BackColor = Color.LightYellow
    End Sub

    Private Sub btnDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplica.Click
        Dim iRow As Integer = 0
        Dim Msg As String = String.Empty

        ' An empty txtID_SYS means no document is loaded, so there is nothing to duplicate.
        If txtID_SYS.Text = String.Empty Then
            mdlGenerale.MsgBoxExt("Attenzione, selezionare un documento per poterlo duplicare.", False, False, False, Nothing, "")
            Exit Sub
        End If

        txtID_SYS.Clear()
        txtNumero.Clear()

        For iRow = 0 To dgArticoli.RowCount - 1
            ' Setting id_sys to 0 detaches each row from the original document while keeping its
            ' article data.
            dgArticoli.Item("id_sys", iRow).Value = 0
        Next
        mdlGenerale.MsgBoxExt("Documento duplicato con successo, confermare con il pulsante Salva.", False, False, False, Nothing, "")
    End Sub

    Private Sub txtDestinatario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestinatario.Click
        If txtDestinatario.Text = String.Empty Then
            ' The customer search opens only while no recipient is set, so clicking a filled field
            ' does nothing.
            Call btnRicercaCliente_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnImportExcel_Click(sender As Object, e As EventArgs) Handles btnImportExcel.Click
        ImportExcelBarcode()
    End Sub

    Private Sub ImportExcelBarcode()
        Dim iImportati As Integer = 0
        Dim barcode As String
        Dim qta As String
        Dim IdArticolo As Long

        Dim iRow As Integer

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim dt As DataTable = getArticoliFromFileExcel()

        ' Nothing is returned when no file was chosen; the cursor is reset here because the later
        ' reset is skipped.
        If dt Is Nothing Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        For Each r As DataRow In dt.Rows
            If r.IsNull("barcode") Then Continue For
            barcode = r("barcode")
            qta = r("quantita")
            IdArticolo = mdlGenerale.getArticoloByBarcode(barcode, False)
            ' Barcodes that resolve to an id of 0 or less are neither added nor counted, so
            ' iImportati can be lower than the number of sheet rows.
            If IdArticolo > 0 Then
                iImportati += 1
                iRow = dgArticoli.Rows.Add
                Call Me.SelezionaArticolo(iRow, CInt(IdArticolo), True, CInt(qta))
            End If
        Next

        Me.Cursor = Cursors.Default

        mdlGenerale.MsgBoxExt("Sono stati importati numero " & iImportati & " barcode.", True, True, False, Nothing, "")
    End Sub

    Public Function getArticoliFromFileExcel() As DataTable
        Dim dlg As New OpenFileDialog
        Dim FileExcel As String = String.Empty
        Dim barcode As String = String.Empty
        Dim valQuantita As String = String.Empty
        Dim iRow As Integer

        ' From here on, any runtime error moves execution to the next statement instead of being
        ' raised.
        On Error Resume Next

        dlg.Filter = "File Excel |*.xlsx;*.xls"
        dlg.ShowDialog(Me)
        FileExcel = dlg.FileName
        dlg.Dispose()

        If FileExcel = String.Empty Then
            Return Nothing
        End If

        Dim dt As New DataTable("Dati")

        dt.Columns.Add("Barcode")
        dt.Columns.Add("Quantita")

        'creo l'oggetto Excel
        Dim app As Object = CreateObject("Excel.Application")
        Dim Libro As Object = app.Workbooks.Open(FileExcel)
        Dim Foglio As Object = Libro.Worksheets("Foglio1")

        'carico il foglio
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        With Foglio
            ' Row 1 is treated as a header. With a used range of 10 rows, rows 2 to 10 are read.
            For iRow = 2 To .UsedRange.Rows.Count
                barcode = String.Empty
                valQuantita = String.Empty
                barcode = .Range("A" & iRow).Value
                valQuantita = .Range("B" & iRow).Value
                ' A blank or text quantity is stored as 0, so the CInt in ImportExcelBarcode gets
                ' a number.
                If Not IsNumeric(valQuantita) Then
                    valQuantita = 0
                End If
                dt.Rows.Add(barcode, valQuantita)
            Next
        End With

        'chiudiamo il foglio
        app.Quit()
        'liberiamo la memoria
        Libro.Dispose()
        Foglio.Dispose()
        'liberiamo la memoria
        app = Nothing
        Libro = Nothing
        Foglio = Nothing

        ' ImportExcelBarcode reads these columns back as "barcode" and "quantita". DataTable
        ' column lookup ignores case, so the names match.
        Return dt
    End Function

End Class
