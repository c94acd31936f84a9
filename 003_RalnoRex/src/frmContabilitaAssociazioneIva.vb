''' <summary>
''' Lists document line items joined to their document headers, filtered by a document-type prefix
''' and by whether a VAT code is set, and lets the user assign a VAT code and rate to the selected
''' items. Compila builds the SQL, binds the grid, sets the column layout and calls FormatGrid,
''' which fills the recipient name and, for FAC documents, swaps the number for the note. Compila
''' runs on the timer's first tick, on every change of txtTipo, and on combo changes made while the
''' combo has focus. btnImpostIva_Click writes the chosen code and rate to each selected item in the
''' database and then in the grid.
''' </summary>
Public Class frmContabilitaAssociazioneIva
  Private bolFirstOpen As Boolean = False
  Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' Static keeps the flag between Activated events, so uiFormatForm runs only on this form's
    ' first activation.
    Static bolFormatted As Boolean = False
    If bolFormatted = False Then
      Call uiFormatForm(Me, True, False)
      bolFormatted = True
    End If
  End Sub
  Private Sub frmContabilitaAssociazioneIva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' --------------------------------------------------------
    ' Page Init / Form Load
    ' --------------------------------------------------------
    If MSQL_Name <> String.Empty Then
      lblConnection.Text = MSQL_Name
    End If

    Call setLanguage()

    ' Index 2 starts on items with no VAT code; the combo is not focused during Load, so its
    ' change handler does not query here.
    cmbIva.SelectedIndex = 2
  End Sub
  Private Sub setLanguage()
  End Sub
  Private Sub Compila()
    Me.Cursor = Cursors.WaitCursor
    ' Items link to headers through id_rif. Destinatario is an empty column that FormatGrid fills.
    ' Numero becomes text so that FormatGrid can put note text in it.
    Dim SQLstring As String = "SELECT documenti_item.id_sys, documenti.tipodocumento AS Tipo, documenti.Data, CONVERT(NVARCHAR, documenti.Numero) AS Numero, documenti.Totale, " & _
     "   documenti.id_cli, documenti.id_for, '' AS Destinatario, documenti.note, " & _
     "documenti_item.Articolo,documenti_item.Quantita, documenti_item.Prezzo, documenti_item.iva, documenti_item.id_iva " & _
     "FROM documenti_item, documenti " & _
     "WHERE documenti_item.id_rif=documenti.id_sys"

    If txtTipo.Text <> String.Empty Then
      ' Doubling apostrophes keeps typed text inside the literal; the match is by prefix, so "FA"
      ' also matches "FAC".
      SQLstring = SQLstring & " AND tipodocumento LIKE '" & txtTipo.Text.Replace("'", "''") & "%'"
    End If

    ' if all data show, else filter
    If cmbIva.SelectedIndex = 1 Then
      SQLstring = SQLstring & " AND id_iva>0 "
    End If
    If cmbIva.SelectedIndex = 2 Then
      SQLstring = SQLstring & " AND (id_iva=0 OR id_iva IS NULL)"
    End If

    ' Order By
    SQLstring = SQLstring & " ORDER By documenti.id_sys DESC, documenti_item.id_sys ASC"

    dgDati.DataSource = getDataTable(SQLstring, "Table", Nothing, True)

    ' These columns are hidden but kept, because FormatGrid and btnImpostIva_Click read them.
    dgDati.Columns("id_sys").Visible = False
    dgDati.Columns("id_cli").Visible = False
    dgDati.Columns("id_for").Visible = False
    dgDati.Columns("note").Visible = False

    dgDati.Columns("Destinatario").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    dgDati.Columns("Articolo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    dgDati.Columns("numero").Width = 150

    dgDati.Columns("id_iva").DefaultCellStyle.BackColor = Color.LightYellow

    dgDati.Columns("iva").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgDati.Columns("totale").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgDati.Columns("quantita").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgDati.Columns("prezzo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    ' FormatGrid
    Call FormatGrid()


    dgDati.Refresh()
    ' deseleziona eventuale riga selezionata
    dgDati.ClearSelection()
    Me.Cursor = Cursors.Default

  End Sub
  Private Sub FormatGrid()
    Dim i As Integer = 0
    ' Both tables are loaded once and searched in memory, instead of running one query per grid
    ' row.
    Dim dtClienti As DataTable = getDataTable("SELECT id_sys, cognome, nome FROM Clienti", "Table", Nothing, True)
    Dim dtFornitori As DataTable = getDataTable("SELECT id_sys, ragionesociale FROM Fornitori", "Table", Nothing, True)

    With dgDati
      For i = 0 To dgDati.Rows.Count - 1
        ' A null cell gives empty text and Val returns 0, so rows with no client or supplier skip
        ' the lookup.
        Dim tmpIdCli As Long = Val(dgDati("id_cli", i).Value.ToString)
        Dim tmpIdFor As Long = Val(dgDati("id_for", i).Value.ToString)
        If tmpIdCli > 0 Then
          Dim rowGrid() As DataRow = dtClienti.Select("id_sys=" & tmpIdCli)
          If rowGrid.Length > 0 Then
            dgDati("Destinatario", i).Value = rowGrid(0).Item("cognome").ToString & " " & rowGrid(0).Item("nome").ToString
          End If
        End If
        ' This runs after the client lookup, so if both ids are positive the supplier name wins.
        If tmpIdFor > 0 Then
          Dim rowGrid() As DataRow = dtFornitori.Select("id_sys=" & tmpIdFor)
          If rowGrid.Length > 0 Then
            dgDati("Destinatario", i).Value = rowGrid(0).Item("RagioneSociale").ToString
          End If
        End If

        ' For FAC documents the Numero column shows the note text instead of the number.
        If dgDati("Tipo", i).Value = "FAC" Then
          dgDati("numero", i).Value = dgDati("note", i).Value
        End If
      Next
      dtClienti.Dispose()
      dtFornitori.Dispose()
    End With
  End Sub
  Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
    Me.Close()
  End Sub
  Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
    StampaGrid(dgDati, Me.Text, "", New Single() {10, 70, 12, 8, 0, 0}, True, True, True, 0, False, False, True)
  End Sub
  Private Sub btnEsporta_Click(sender As Object, e As EventArgs) Handles btnEsporta.Click
    ExportGridToExcel(Me, dgDati, "stat_asso_iva", True, True)
  End Sub
  Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
    ' Disabling first makes the timer load the grid only once; the progress picture is hidden once
    ' the grid is filled.
    tTimer.Enabled = False
    Call Compila()

    picProgress.Visible = False
  End Sub
  Private Sub dgDati_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellClick
    If e.RowIndex >= 0 Then
      Dim lngId As Long = dgDati.Item("id_sys", e.RowIndex).Value
    End If
  End Sub
  Private Sub txtRicerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.TextChanged
    ' Each keystroke runs the full query again and rebuilds the grid.
    Call Compila()
  End Sub
  Private Sub dgDati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
    Dim id_row As Integer = e.RowIndex
  End Sub
  Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
    ExportGridToExcel(Me, dgDati, "", True, True)
  End Sub
  Private Sub cmbIva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbIva.SelectedIndexChanged
    ' The focus check ignores index changes made in code, such as the one in Load, so only the
    ' user's picks reload.
    If cmbIva.Focused = True Then Call Compila()
  End Sub
  Private Sub btnImpostIva_Click(sender As Object, e As EventArgs) Handles btnImpostIva.Click
    Dim tmpTxtIdOut As New TextBox()
    Dim tmpTxtIvaOut As New TextBox()

    ' The two temporary text boxes carry the chosen VAT id and rate back from SceltaContabIva;
    ' nothing is updated unless it returns True.
    If SceltaContabIva(Me, tmpTxtIdOut, tmpTxtIvaOut) Then
      Dim i As Integer = 0

      ' Only selected rows are processed, so with no selection the loop does nothing.
      For i = 0 To dgDati.SelectedRows.Count - 1
        Dim lngId As Long = dgDati.SelectedRows.Item(i).Cells("id_sys").Value
        ' The grid cells change only when the UPDATE succeeds. Updated rows stay visible under
        ' "Senza Iva" until the next reload.
        If ExecuteQuery("UPDATE documenti_item SET iva='" & CType(tmpTxtIvaOut.Text, Integer) & "', id_iva='" & tmpTxtIdOut.Text.Replace("'", "''") & "' WHERE id_sys=" & Val(lngId), True, Nothing) = True Then
          dgDati.SelectedRows.Item(i).Cells("id_iva").Value = tmpTxtIdOut.Text
          dgDati.SelectedRows.Item(i).Cells("iva").Value = CType(tmpTxtIvaOut.Text, Integer)
        End If
      Next

    End If

  End Sub
End Class
