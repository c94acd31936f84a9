Imports System.Data.SqlClient

''' <summary>
''' Goods-in (C), goods-out (S) and return (R) documents: reading a saved document back, the
''' item rows and their totals, the purchase orders a goods-in comes from, and the buttons and
''' barcode reader the form offers.
''' </summary>
Partial Public Class frmArticoliCaricoScarico

    ''' <summary>
    ''' Reads the document txtID_SYS and its rows of movement type sTipo, with their totals.
    ''' </summary>
    Private Sub CompilaDocumento(sTipo As String)
        ' If the query throws, dt stays this empty table, so the row check below leaves the form
        ' untouched instead of half-filling it.
        Dim dt As New DataTable("Table")
        Try
            ' Val turns a non-numeric id into 0, which matches no document and so also ends in the
            ' early exit.
            dt = getDataTableParametri("SELECT * FROM Magazzino_Documenti WHERE id_sys=@p0", Val(txtID_SYS.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        dtData.Value = r("data")
        txtNumero.Text = r("numero").ToString
        txtDestinatario.Tag = r("id_des").ToString
        ' For a goods-in, id_des is a supplier id; for the other types it is a customer id. Tag
        ' keeps the raw id and Text the looked-up name.
        txtDestinatario.Text = If(sTipo = "C", getFornitore(Val(r("id_des").ToString)), getNomeCliente(Val(r("id_des").ToString)))
        ' The appended "|||" guarantees at least four pieces after Split. For example, "Via
        ' X|00100" becomes "Via X","00100","","","", so indexes 0 to 3 never fall outside the
        ' array, even for an empty address.
        Dim aIndirizzo() As String = (r("indirizzo_destinazione").ToString & "|||").Split("|"c)
        txtIndirizzo.Text = aIndirizzo(0)
        txtCap.Text = aIndirizzo(1)
        txtCittà.Text = aIndirizzo(2)
        txtProvincia.Text = aIndirizzo(3)
        txtRiferimento.Text = r("riferimento").ToString
        ' The stored value is used directly as an item index, so it must lie within cmbFattura's
        ' item count.
        cmbFattura.SelectedIndex = Val(r("fattura").ToString)
        ' A null reference date leaves whatever text the field already held.
        If Not IsDBNull(r("riferimento_data")) Then txtRiferimentoData.Text = CDate(r("riferimento_data")).ToShortDateString
        txtNote.Text = r("Note").ToString
        ' Both grids are emptied first, so reloading, for example from btnUltimoDocumento,
        ' replaces rows rather than appending to them.
        dgArticoli.Rows.Clear()
        dgReso.Rows.Clear()
        Dim dtArticoli As New DataTable("Table")
        Try
            ' The LEFT JOIN keeps movements whose article no longer exists, with null article
            ' fields. DISTINTABASE movements are left out, and ORDER BY id_sys shows rows in the
            ' order they were written.
            dtArticoli = getDataTableParametri("SELECT Magazzino_Articoli.*, Articoli.barcode, Articoli.Articolo, Articoli.Um, Articoli.iva, Articoli.ivaA, Articoli.Disponibilita FROM Magazzino_Articoli LEFT JOIN Articoli ON Magazzino_Articoli.id_art=Articoli.id_sys WHERE Magazzino_Articoli.Id_rif=@p0 AND Magazzino_Articoli.tab_rif IN ('CARMAG','SCAMAG') AND ISNULL(Magazzino_Articoli.destinatario,'')<>'DISTINTABASE' ORDER BY Magazzino_Articoli.id_sys", Val(txtID_SYS.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each rArt As DataRow In dtArticoli.Rows
            ' A Boolean Reso field converts to "True". Return rows go to dgReso whatever their
            ' Tipo.
            If rArt("Reso").ToString = "True" Then
                dgReso.Rows.Add(Nothing, rArt("id_sys"), rArt("id_art"), rArt("barcode"), rArt("Articolo"), FormatNumber(DecimaleDB(rArt("prezzoA")), 2), FormatNumber(DecimaleDB(rArt("prezzoV")), 2), Math.Abs(DecimaleDB(rArt("quantita"))), rArt("progressivo"))
            ElseIf rArt("Tipo").ToString = sTipo OrElse (sTipo <> "C" And rArt("Tipo").ToString <> "C") Then
                ' The row amount uses the purchase price for a goods-in and the sales price
                ' otherwise. For example, S with prezzoV 2 and stored quantity -3 gives 3 × 2 =
                ' 6.00.
                Dim nPrezzo As Decimal = If(sTipo = "C", DecimaleDB(rArt("prezzoA")), DecimaleDB(rArt("prezzoV")))
                ' Quantities are displayed unsigned whatever sign they were stored with.
                Dim nQnt As Decimal = Math.Abs(DecimaleDB(rArt("quantita")))
                ' The values follow the designer column order of dgArticoli. The first cell is the
                ' picture column, and PrezzoA is shown with 5 decimals while PrezzoV has 2.
                dgArticoli.Rows.Add(Nothing, rArt("id_sys"), rArt("id_art"), rArt("barcode"), (rArt("Articolo").ToString & " (" & rArt("Um").ToString & ")").ToUpper, If(sTipo = "C", rArt("ivaA"), rArt("iva")).ToString & "%",
                                    FormatNumber(DecimaleDB(rArt("prezzoA")), 5), FormatNumber(DecimaleDB(rArt("prezzoV")), 2), nQnt, FormatNumber(nPrezzo * nQnt, 2), rArt("Disponibilita"),
                                    If(IsDBNull(rArt("Scadenza")), "", CDate(rArt("Scadenza")).ToShortDateString), rArt("progressivo"))
            End If
        Next
        ' Recomputes each Importo and the totals from the rows just loaded.
        CalcolaTotali(False)
        ' Filling the form is not a user change, so the modified flag is cleared only after all
        ' the loading is done.
        m_modified = False
    End Sub

    Private Function getNomeCliente(id_cli As Long) As String
        Dim sNome As String = String.Empty
        getRecord("Clienti", "id_sys", id_cli, "Cognome + ' ' + Nome", sNome)
        ' Trim drops the separating space when either name part is empty.
        Return sNome.Trim
    End Function

    Private Sub CompilaCarico(bolMessage As Boolean)
        ' The type is always "C" here, regardless of m_TIPO.
        CompilaDocumento("C")
    End Sub

    Private Sub CompilaScarico(bolMessage As Boolean)
        ' Passing m_TIPO lets R and S documents reload under their own type.
        CompilaDocumento(UCase(m_TIPO))
    End Sub

    ''' <summary>
    ''' A goods-in from one supplier order (nIdOrdine) or from a comma list of orders: the
    ''' orders' rows become the document's rows, their supplier its recipient.
    ''' </summary>
    Private Sub CompilaODA(nIdOrdine As Long, sListaOrdini As String)
        ' A positive single order id takes precedence over the list. For example, id 0 with list
        ' "12, 15" uses the list.
        Dim sOrdini As String = If(nIdOrdine > 0, nIdOrdine.ToString, sListaOrdini)
        ' Each piece goes through Val and then CLng, so " 15" becomes 15 and a non-numeric piece
        ' becomes 0. "12, 15" gives {"12","15"}.
        Dim aId As String() = sOrdini.Split(","c).Select(Function(s) CLng(Val(s)).ToString).ToArray
        ' This builds one placeholder per id, for example "@p0,@p1". The ids are passed as
        ' parameters rather than placed in the SQL text.
        Dim sIn As String = String.Join(",", aId.Select(Function(s, i) "@p" & i))
        Dim dtOrdini As New DataTable("Table")
        Try
            dtOrdini = getDataTableParametri("SELECT id_for, Numero, Data FROM Documenti WHERE id_sys IN (" & sIn & ")", aId.Select(Function(s) CObj(CLng(s))).ToArray)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' If none of the orders is found, the document is left as it was and no rows are added.
        If dtOrdini.Rows.Count = 0 Then Exit Sub
        ' The recipient comes from the first returned order only. Without ORDER BY, the database
        ' does not fix which order comes first.
        txtDestinatario.Tag = dtOrdini.Rows(0)("id_for").ToString
        txtDestinatario.Text = getFornitore(Val(dtOrdini.Rows(0)("id_for").ToString))
        ' For example, orders numbered 7 and 9 give "ODA 7, 9".
        txtRiferimento.Text = "ODA " & String.Join(", ", dtOrdini.Rows.Cast(Of DataRow).Select(Function(o) o("Numero").ToString))
        Dim dtRighe As New DataTable("Table")
        Try
            ' GROUP BY merges the same article across all the orders. Article 5 with 2 pieces in
            ' one order and 3 in another becomes a single row of 5. Lines with no article are left
            ' out.
            dtRighe = getDataTableParametri("SELECT id_art, SUM(Quantita) AS Quantita FROM Documenti_Item WHERE id_doc IN (" & sIn & ") AND id_art > 0 GROUP BY id_art", aId.Select(Function(s) CObj(CLng(s))).ToArray)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each rArt As DataRow In dtRighe.Rows
            ' Rows.Add returns the new row's index, which is filled in place; the quantity cell is
            ' not selected.
            SelezionaArticolo(dgArticoli.Rows.Add(), CInt(rArt("id_art")), False, CDec(rArt("Quantita")))
        Next
        CalcolaTotali(False)
    End Sub

    ''' <summary>
    ''' Fills row nRow with the item id_art and the quantity nQuantita.
    ''' </summary>
    Public Sub SelezionaArticolo(nRow As Integer, id_art As Integer, bSelezionaQuantita As Boolean, nQuantita As Decimal)
        Dim sBarcode As String = String.Empty
        getRecord("Articoli", "id_sys", id_art, "barcode", sBarcode)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT id_sys, barcode, Articolo, Um, iva, ivaA, PrezzoA, Listino1, Disponibilita, ProgressivoEdicola FROM Articoli WHERE id_sys=@p0", id_art)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' For an unknown id, the row the caller already added stays empty. Totals and saving skip
        ' it because its id_art is 0.
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' Importo uses PrezzoA for a goods-in and Listino1 for the other types, matching the
        ' choice in CalcolaTotali.
        Dim nPrezzo As Decimal = If(UCase(m_TIPO) = "C", DecimaleDB(r("PrezzoA")), DecimaleDB(r("Listino1")))
        With dgArticoli.Rows(nRow)
            .Cells("id_art").Value = id_art
            .Cells("Codice").Value = r("barcode").ToString
            .Cells("Descrizione").Value = (r("Articolo").ToString & " (" & r("Um").ToString & ")").ToUpper
            .Cells("Iva").Value = If(UCase(m_TIPO) = "C", r("ivaA"), r("iva")).ToString & "%"
            ' Prices are stored in the cells as formatted text. CalcolaTotali turns them back into
            ' numbers with CDec in the current culture.
            .Cells("PrezzoA").Value = FormatNumber(DecimaleDB(r("PrezzoA")), 5)
            .Cells("PrezzoV").Value = FormatNumber(DecimaleDB(r("Listino1")), 2)
            .Cells("Quantita").Value = nQuantita
            .Cells("Importo").Value = FormatNumber(nPrezzo * nQuantita, 2)
            .Cells("Disponibilita").Value = r("Disponibilita")
            .Cells("Progressivo").Value = r("ProgressivoEdicola").ToString
            If bSelezionaQuantita Then .Cells("Quantita").Selected = True
        End With
        ' Totals are recomputed after every single row, so an import of N items recalculates N
        ' times.
        CalcolaTotali(False)
    End Sub

    ''' <summary>
    ''' Writes the item rows as the document's movements, in place of those saved before (through
    ''' SalvaMovimentiArticoli, which signs the quantity, unloads bills of materials and refreshes
    ''' stock).
    ''' </summary>
    Private Sub SalvaGridArticoli()
        ' This delete also removes the document's saved return movements, which share Id_rif and
        ' SCAMAG. SalvaReso must therefore run after this method, or the returns it writes would
        ' be erased.
        ExecuteQueryParametri("DELETE FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif IN ('CARMAG','SCAMAG')", Val(txtID_SYS.Text))
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' The placeholder row and rows without an article are skipped. Concatenating "" lets a
            ' Nothing cell pass through Val as 0.
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art").Value & "") = 0 Then Continue For
            ' Each saved row receives the id of its newly written movement, so a later delete of
            ' that row can find it.
            oRow.Cells("id_sys").Value = SalvaMovimentiArticoli(UCase(m_TIPO), dtData.Value, Val(txtID_SYS.Text), If(UCase(m_TIPO) = "C", "CARMAG", "SCAMAG"), Val(oRow.Cells("id_art").Value & ""), txtDestinatario.Text,
                                                                  DecimaleDB(oRow.Cells("PrezzoA").Value), DecimaleDB(oRow.Cells("PrezzoV").Value), CDec(oRow.Cells("Quantita").Value),
                                                                  oRow.Cells("Scadenza").Value & "", oRow.Cells("Progressivo").Value & "")
        Next
    End Sub

    ''' <summary>
    ''' The returned items of the document: a return movement each.
    ''' </summary>
    Private Sub SalvaReso()
        For Each oRow As DataGridViewRow In dgReso.Rows
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art2").Value & "") = 0 Then Continue For
            ' No delete happens here; the old returns were already removed by SalvaGridArticoli.
            ' Each row is written with type "R" and the final True flag.
            oRow.Cells("id_sys2").Value = SalvaMovimentiArticoli("R", dtData.Value, Val(txtID_SYS.Text), "SCAMAG", Val(oRow.Cells("id_art2").Value & ""), txtDestinatario.Text,
                                                                   DecimaleDB(oRow.Cells("PrezzoA2").Value), DecimaleDB(oRow.Cells("PrezzoV2").Value), CDec(oRow.Cells("Quantita2").Value),
                                                                   "", oRow.Cells("Progressivo2").Value & "", 0, "", True)
        Next
    End Sub

    ''' <summary>
    ''' Pieces and total of the rows (price × quantity); bResto also takes off the returns.
    ''' </summary>
    Private Sub CalcolaTotali(bResto As Boolean)
        Dim nPezzi As Decimal = 0, nTotale As Decimal = 0
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art").Value & "") = 0 Then Continue For
            ' An empty quantity counts as 0, so a freshly added row shows an Importo of 0.00.
            Dim nQnt As Decimal = CDec(If(oRow.Cells("Quantita").Value & "" = "", "0", oRow.Cells("Quantita").Value))
            Dim nPrezzo As Decimal = CDec(If(UCase(m_TIPO) = "C", oRow.Cells("PrezzoA").Value, oRow.Cells("PrezzoV").Value))
            oRow.Cells("Importo").Value = FormatNumber(nPrezzo * nQnt, 2)
            nPezzi += nQnt
            ' Each row is rounded to cents before summing, so the total equals the sum of the
            ' displayed amounts. For example, 0.333 × 3 adds 1.00, not 0.999.
            nTotale += Math.Round(nPrezzo * nQnt, 2)
        Next
        ' Returns are subtracted at their sales price. For example, a total of 50 with a return of
        ' 2 × 4 gives 42.
        If bResto Then
            For Each oRow As DataGridViewRow In dgReso.Rows
                If oRow.IsNewRow OrElse Val(oRow.Cells("id_art2").Value & "") = 0 Then Continue For
                nTotale -= Math.Round(CDec(oRow.Cells("PrezzoV2").Value) * CDec(oRow.Cells("Quantita2").Value), 2)
            Next
        End If
        txtPezzi.Text = FormatNumber(nPezzi, 0)
        txtTotale.Text = FormatCurrency(nTotale, 2)
        ' The taxable amount always uses a fixed rate argument of 22, whatever each row's Iva
        ' column shows.
        txtImponibile.Text = FormatCurrency(ScorporaIva(nTotale, 22, 2), 2)
    End Sub

    Private Sub btnRicercaCliente_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        ' This throwaway TextBox only receives the id chosen in the search dialog and is disposed
        ' afterwards.
        Dim txtId As New TextBox
        If If(UCase(m_TIPO) = "C", SceltaFornitore(Me, txtId, txtDestinatario), SceltaCliente(Me, txtId, txtDestinatario, False, False)) Then
            ' Tag and the modified flag change only when a choice is confirmed; cancelling keeps
            ' the previous recipient.
            txtDestinatario.Tag = txtId.Text
            m_modified = True
        End If
        txtId.Dispose()
    End Sub

    Private Sub btnTotali_Click(sender As Object, e As EventArgs) Handles btnTotali.Click
        CalcolaTotali(False)
    End Sub

    Private Sub btnTotaliReso_Click(sender As Object, e As EventArgs) Handles btnTotaliReso.Click
        CalcolaTotali(True)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub

    ''' <summary>
    ''' Opens the last document of the same kind.
    ''' </summary>
    Private Sub btnUltimoDocumento_Click(sender As Object, e As EventArgs) Handles btnUltimoDocumento.Click
        Dim sId As String = String.Empty
        ' The highest id_sys of the current type is taken as the most recent document.
        getRecord("Magazzino_Documenti", "tipo", UCase(m_TIPO), "MAX(id_sys)", sId)
        ' If there is no document of this type, Val gives 0 and the form is left unchanged.
        If Val(sId) = 0 Then Exit Sub
        txtID_SYS.Text = sId
        CompilaDocumento(UCase(m_TIPO))
        CalcolaTotali(False)
    End Sub

    Private Sub btnArticoli_Click(sender As Object, e As EventArgs) Handles btnArticoli.Click
        ' This simulates a click on the picture cell of the last grid row, which is the add-row
        ' line once AllowUserToAddRows is on.
        dgArticoli_CellClick(dgArticoli, New DataGridViewCellEventArgs(dgArticoli.Columns("imgScelta").Index, dgArticoli.RowCount - 1))
    End Sub

    Private Sub dgArticoli_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgArticoli.CellValidating
        ' The "Prezzo" prefix covers both PrezzoA and PrezzoV. An empty cell is allowed, while
        ' non-numeric text keeps the cell in edit mode.
        If dgArticoli.Columns(e.ColumnIndex).Name = "Quantita" OrElse dgArticoli.Columns(e.ColumnIndex).Name.StartsWith("Prezzo") Then
            If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End If
    End Sub

    Private Sub dgArticoli_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellEndEdit
        CalcolaTotali(False)
    End Sub

    Private Sub txtRiferimentoData_Hook(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRiferimentoData.Validating
        txtRiferimentoData_Validating(sender, e)
    End Sub

    ''' <summary>
    ''' A code read by the serial barcode reader adds its item as a new row.
    ''' </summary>
    Private Sub cSerialPortBarcode_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles cSerialPortBarcode.DataReceived
        ' DataReceived runs off the UI thread. Each event's available text is treated as one whole
        ' code.
        Dim sBarcode As String = cSerialPortBarcode.ReadExisting.Trim
        If sBarcode = String.Empty Then Exit Sub
        ' Grid changes are marshalled to the UI thread, because the control cannot be touched from
        ' the serial port's thread.
        Me.BeginInvoke(Sub()
                           Dim nRow As Integer = dgArticoli.Rows.Add()
                           SelezionaArticoloBarcode(nRow, sBarcode)
                           CalcolaTotali(False)
                       End Sub)
    End Sub

    ''' <summary>
    ''' The recipient's own card: a new customer (goods-out, returns) or the suppliers' list.
    ''' </summary>
    Private Sub btnNuovoDestinatario_Click(sender As Object, e As EventArgs) Handles btnNuovoDestinatario.Click
        ' For a goods-in, this only shows the supplier list; nothing chosen there is written back
        ' to the recipient.
        If UCase(m_TIPO) = "C" Then
            Dim frmLista As New frmRicercaForm
            frmLista.m_key = "TAB_FOR"
            frmLista.ShowDialog()
            frmLista.Dispose()
            Exit Sub
        End If
        Dim frm As New frmClienti
        If frm.ShowDialog() = DialogResult.OK Then
            txtDestinatario.Tag = frm.txtID.Text
            txtDestinatario.Text = (frm.txtCognome.Text & " " & frm.txtNome.Text).Trim
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The items of the goods-in's supplier, one row each, but for those already listed.
    ''' </summary>
    Private Sub btnArticoloFornitore_Click(sender As Object, e As EventArgs) Handles btnArticoloFornitore.Click
        ' Tag holds the supplier id. With no recipient chosen, Val("") is 0.
        For Each r As DataRow In getDataTableParametri("SELECT id_sys FROM Articoli WHERE id_for=@p0 ORDER BY Articolo", Val(txtDestinatario.Tag & "")).Rows
            ' Each supplier item not yet in the grid is added with a quantity of 1.
            If Not ControllaInserimentoArticolo(CLng(r("id_sys"))) Then SelezionaArticolo(dgArticoli.Rows.Add(), CInt(r("id_sys")), False, 1)
        Next
    End Sub

    ''' <summary>
    ''' A CSV list of read barcodes (a header row, then the barcode and optionally the quantity).
    ''' </summary>
    Private Sub btnbImportQRCode_Click(sender As Object, e As EventArgs) Handles btnbImportQRCode.Click
        ' Rows are split on CR+LF and fields on semicolons.
        Dim dt As DataTable = getDataTableByCsv(vbCrLf, ";")
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            ' Unknown barcodes are skipped without any message.
            Dim nId As Long = getArticoloByBarcode(r(0).ToString.Trim, False)
            ' A missing or non-numeric second field means 1. For example, "ABC;3" gives 3 and
            ' "ABC;" gives 1.
            If nId > 0 Then SelezionaArticolo(dgArticoli.Rows.Add(), CInt(nId), False, If(dt.Columns.Count > 1 AndAlso IsNumeric(r(1)), CDec(r(1)), 1D))
        Next
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' For an unsaved document with no number, the file name is just "magazzino_".
        ExportGridToExcel(Me, dgArticoli, "magazzino_" & txtNumero.Text, True, True)
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        StampaGrid(dgArticoli, lblTitolo.Text.Trim & " N. " & txtNumero.Text & " - " & txtDestinatario.Text, dtData.Text, Nothing, False, True, True, 0, False, False, True)
    End Sub

    Private Sub btnScadenze_Click(sender As Object, e As EventArgs) Handles btnScadenze.Click
        frmReportScadenze.ShowDialog()
        frmReportScadenze.Dispose()
    End Sub

    ''' <summary>
    ''' The card of the row's item.
    ''' </summary>
    Private Sub dgArticoli_DoubleClick(sender As Object, e As EventArgs) Handles dgArticoli.DoubleClick
        If dgArticoli.CurrentRow Is Nothing OrElse Val(dgArticoli.CurrentRow.Cells("id_art").Value & "") = 0 Then Exit Sub
        Dim frm As New frmArticoli
        frm.txtID.Text = dgArticoli.CurrentRow.Cells("id_art").Value.ToString
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The picture column of the returns picks the returned item, as in the items' grid.
    ''' </summary>
    Private Sub dgReso_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgReso.CellClick
        ' Clicks on the header row (index -1) or outside the picture column are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dgReso.Columns("imgScelta2").Index Then Exit Sub
        Dim txtId As New TextBox, txtDescr As New TextBox
        If SceltaArticoloMagazzino(Me, txtId, txtDescr, "") Then
            ' Picking on the last row first appends a row, so the row being filled is no longer
            ' the last one.
            If e.RowIndex = dgReso.RowCount - 1 Then dgReso.Rows.Add()
            SelezionaArticoloReso(e.RowIndex, CInt(txtId.Text), True)
        End If
        txtId.Dispose()
        txtDescr.Dispose()
    End Sub

    Private Sub dgReso_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgReso.CellValidating
        If dgReso.Columns(e.ColumnIndex).Name = "Quantita2" OrElse dgReso.Columns(e.ColumnIndex).Name.StartsWith("Prezzo") Then
            If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End If
    End Sub

    Private Sub dgReso_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgReso.RowsAdded
        ' Only the first cell of the first added row is cleared.
        dgReso.Item(0, e.RowIndex).Value = Nothing
    End Sub

    Private Sub dgReso_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgReso.UserDeletingRow
        ' A return not yet saved has id_sys2 0 and is removed from the grid only.
        If Val(e.Row.Cells("id_sys2").Value & "") = 0 Then Exit Sub
        ' A saved return is deleted from the database at once, before Salva. If recordDelete
        ' returns False, the row stays.
        e.Cancel = Not recordDelete(connDB, "Magazzino_Articoli", "id_sys", e.Row.Cells("id_sys2").Value.ToString, True)
    End Sub

    Private Sub txtTotale_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTotale.Validating, txtImponibile.Validating, txtPezzi.Validating
        ' When ValidateControl returns True, focus is kept on the field, which is checked as a
        ' number with 2 decimals.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub
End Class
