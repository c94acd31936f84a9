''' <summary>
''' The item card's tabs (variants, barcodes, stock movements, loads from suppliers) and the
''' handlers of its buttons, grids and boxes.
''' </summary>
Partial Public Class frmArticoli

    ''' <summary>
    ''' Variant codes of Categorie_Varianti.tipo in the order of TipoVariante's items.
    ''' </summary>
    Private ReadOnly m_TipiVariante As String() = {"", "A", "+", "-", "N", "F"}

    ''' <summary>
    ''' Fills the tabs of the item in txtID: its barcodes, the variants of its subcategory and its
    ''' movements.
    ''' </summary>
    Private Sub CompilaSchede()
        ' Cleared first so a reload replaces the rows instead of appending to them. Val turns the
        ' id text into a number, so an unsaved or non-numeric id queries id 0. Ordering by id_sys
        ' lists the barcodes in the order they were stored.
        dgBarcode.Rows.Clear()
        For Each R As DataRow In getDataTableParametri("SELECT id_sys, Barcode, Quantita FROM Articoli_Barcode WHERE id_art=@p0 ORDER BY id_sys", Val(txtID.Text)).Rows
            dgBarcode.Rows.Add(R("id_sys"), R("Barcode").ToString, DecimaleDB(R("Quantita")))
        Next
        ' The variants follow the subcategory combo and the movements follow txtID.
        ' CompilaArticolo fills both before it calls this.
        CompilaVarianti()
        CompilaMovimenti()
    End Sub

    ''' <summary>
    ''' Lists the variants of the subcategory selected in cmbSottocategoria, not of the item, so
    ''' every item in the same subcategory shows the same rows. The grid is rebuilt from the
    ''' database on each call.
    ''' </summary>
    Private Sub CompilaVarianti()
        dgVarianti.Rows.Clear()
        ' Appending "" turns a Nothing SelectedValue into an empty string, which Val reads as 0.
        ' Rows sort by tipo descending, then by posizione, then by descrizione.
        For Each R As DataRow In getDataTableParametri("SELECT id_sys, codice, tipo, descrizione, prezzo, prezzo_meno FROM Categorie_Varianti WHERE id_cat=@p0 ORDER BY tipo DESC, posizione, descrizione", Val(cmbSottocategoria.SelectedValue & "")).Rows
            ' The stored tipo code is found in m_TipiVariante, and the same index picks the
            ' display item of the TipoVariante column. For example "+" is index 2, so the third
            ' item is shown. A code not in the array gives IndexOf -1, which Math.Max raises to 0,
            ' the item for the empty code.
            dgVarianti.Rows.Add(R("id_sys"), R("codice").ToString, TipoVariante.Items(Math.Max(0, Array.IndexOf(m_TipiVariante, R("tipo").ToString))), R("descrizione").ToString.ToUpper, DecimaleDB(R("prezzo")), DecimaleDB(R("prezzo_meno")))
        Next
    End Sub

    ''' <summary>
    ''' The item's stock movements, newest first, with their statistics; the loads that name a
    ''' supplier also go in the suppliers' grid. Each row keeps its movement in Tag.
    ''' </summary>
    Private Sub CompilaMovimenti()
        ' Both grids are cleared together because one query fills both in a single pass.
        dgMagazzino.Rows.Clear()
        dgFornitori.Rows.Clear()
        ' Sorted newest first, with id_sys breaking ties on the same date. The statistics below
        ' read element 0 as the latest movement.
        Dim dt As DataTable = getDataTableParametri("SELECT id_sys, Id_rif, tab_rif, Tipo, destinatario, Note, data, prezzoA, prezzoV, quantita FROM Magazzino_Articoli WHERE id_art=@p0 ORDER BY data DESC, id_sys DESC", Val(txtID.Text))
        For Each R As DataRow In dt.Rows
            ' Rows.Add returns the new row's index, which is used to reach the row and keep the
            ' whole DataRow in Tag. The double-click handler reads tab_rif, Tipo and Id_rif back
            ' from it. The total is sale price times quantity, e.g. 2.50 × 4 = 10.00. Every row
            ' shows the unit currently in cmbUM.
            dgMagazzino.Rows(dgMagazzino.Rows.Add(R("id_sys"), R("Tipo").ToString, R("destinatario").ToString, R("Note").ToString, R("data"), FormatNumber(DecimaleDB(R("prezzoA")), 2),
                                                  FormatNumber(DecimaleDB(R("prezzoV")), 2), FormatNumber(DecimaleDB(R("prezzoV")) * DecimaleDB(R("quantita")), 2), cmbUM.Text, DecimaleDB(R("quantita")))).Tag = R
            ' Only loads (Tipo "C") with a non-empty destinatario go to the suppliers' grid. Each
            ' of these rows shows the item's current supplier code and a five-decimal purchase
            ' price.
            If R("Tipo").ToString = "C" AndAlso R("destinatario").ToString <> String.Empty Then
                dgFornitori.Rows(dgFornitori.Rows.Add(R("id_sys"), txtCodiceFornitore.Text, DecimaleDB(R("quantita")), R("destinatario").ToString, R("data"), FormatNumber(DecimaleDB(R("prezzoA")), 5))).Tag = R
            End If
        Next
        ' Loads and every other movement type are split into two arrays. Element 0 of each array
        ' is then taken as its most recent movement.
        Dim aCarichi As DataRow() = dt.Select("Tipo='C'"), aScarichi As DataRow() = dt.Select("Tipo<>'C'")
        ' When there are no loads the figure shows 0, so Average and indexing never run on an
        ' empty array.
        txtUltimoPrezzoAcquisto.Text = FormatNumber(If(aCarichi.Length = 0, 0, DecimaleDB(aCarichi(0)("prezzoA"))), 2)
        ' A plain mean per movement, not weighted by quantity. Loads of 1 at 2.00 and 9 at 4.00
        ' average 3.00.
        txtPrezzoMedioAcquisto.Text = FormatNumber(If(aCarichi.Length = 0, 0, aCarichi.Average(Function(o) DecimaleDB(o("prezzoA")))), 2)
        ' Same rules as the purchase figures above, applied to sale prices of non-load movements.
        txtUltimoPrezzoVendita.Text = FormatNumber(If(aScarichi.Length = 0, 0, DecimaleDB(aScarichi(0)("prezzoV"))), 2)
        txtPrezzoMediaVendita.Text = FormatNumber(If(aScarichi.Length = 0, 0, aScarichi.Average(Function(o) DecimaleDB(o("prezzoV")))), 2)
        txtQuantitaEntrate.Text = FormatNumber(aCarichi.Sum(Function(o) DecimaleDB(o("quantita"))), 2)
        ' The sum is negated for display, so outgoing movements stored as -3 and -2 show as 5.00.
        txtQuantitaUscite.Text = FormatNumber(-aScarichi.Sum(Function(o) DecimaleDB(o("quantita"))), 2)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. mFirstOpen lets the formatting run only on
    ''' the first activation.
    ''' </summary>
    Private Sub frmArticoli_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not mFirstOpen Then
            uiFormatForm(Me, True, False)
            mFirstOpen = True
        End If
    End Sub

    Private Sub frmArticoli_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The field checker is disposed and its reference dropped when the card closes.
        clsControllaCampi.Dispose()
        clsControllaCampi = Nothing
        ' Closing the port stops further DataReceived events from reaching the closed form.
        cSerialPortBarcode.Close()
    End Sub

    Private Sub frmArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the card only when none of the four editable grids has a cell in edit
        ' mode, so pressing Escape while typing in a cell does not close it.
        If e.KeyCode = Keys.Escape AndAlso Not {dgDistintaBase, dgMenuGiorno, dgBarcode, dgVarianti}.Any(Function(o) o.IsCurrentCellInEditMode) Then Me.Close()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    ''' <summary>
    ''' An in-store EAN-13 (prefix 2) of the item id and n, with its check digit.
    ''' </summary>
    Private Function getBarcodeInterno(n As Integer) As String
        ' Builds the 12-digit body: "2", the id padded to six digits, then n padded to five. Id 42
        ' with n 3 gives "200004200003".
        Dim s As String = "2" & Format(Val(txtID.Text), "000000") & Format(n, "00000")
        Dim nSomma As Integer = 0
        ' EAN-13 weighting: even positions (0, 2, …) count once and odd positions count three
        ' times.
        For i As Integer = 0 To 11
            nSomma += Val(s(i)) * If(i Mod 2 = 0, 1, 3)
        Next
        ' The check digit brings the total to a multiple of 10, and the outer Mod 10 turns 10 into
        ' 0. For "200004200003", the even positions sum to 4 and the odd ones to 7 × 3 = 21, a
        ' total of 25, so the check digit is 5 and the code is "2000042000035".
        Return s & (10 - nSomma Mod 10) Mod 10
    End Function

    Private Sub btnGeneraBarcode_Click(sender As Object, e As EventArgs) Handles btnGeneraBarcode.Click
        ' An unsaved item has id 0, so a code built from it would not point to any item.
        If Val(txtID.Text) = 0 Then
            MsgBoxExt("Attenzione, salvare prima l'articolo!", True)
            Exit Sub
        End If
        ' Suffix 0 is the main barcode. Extra codes from btnCreaBarcode use the row count as the
        ' suffix.
        txtBarcode.Text = getBarcodeInterno(0)
    End Sub

    ''' <summary>
    ''' A further barcode for the item in its barcode list, written with the card.
    ''' </summary>
    Private Sub btnCreaBarcode_Click(sender As Object, e As EventArgs) Handles btnCreaBarcode.Click
        If Val(txtID.Text) = 0 Then
            MsgBoxExt("Attenzione, salvare prima l'articolo!", True)
            Exit Sub
        End If
        ' The suffix is the number of rows already in the grid. The id cell is left empty and the
        ' quantity starts at 1.
        dgBarcode.Rows.Add(Nothing, getBarcodeInterno(dgBarcode.Rows.Count), 1D)
    End Sub

    ''' <summary>
    ''' A barcode of the list is refused when another item carries it.
    ''' </summary>
    Private Sub dgBarcode_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgBarcode.RowValidating
        ' Appending "" turns an empty cell's Nothing into "". A result of 0 means no item carries
        ' the code.
        Dim nId As Long = getArticoloByBarcode(dgBarcode("bar_barcode", e.RowIndex).Value & "", False)
        ' The row passes when no item carries the code or when this item does.
        If nId = 0 OrElse nId = Val(txtID.Text) Then Exit Sub
        MsgBoxExt("Attenzione, il barcode " & dgBarcode("bar_barcode", e.RowIndex).Value & " è già associato ad un altro articolo!", True)
        ' Cancelling keeps the user on the row until the code is changed.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Enter on the barcode opens the item that carries it.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode <> Keys.Enter OrElse txtBarcode.Text.Trim = String.Empty Then Exit Sub
        ' Stops the Enter keystroke from being passed on to the text box.
        e.SuppressKeyPress = True
        Dim nId As Long = getArticoloByBarcode(txtBarcode.Text.Trim, False)
        ' An unknown code, or one already on this item, leaves the card alone. Otherwise the id is
        ' replaced and CompilaArticolo refills every control, overwriting unsaved edits.
        If nId > 0 AndAlso nId <> Val(txtID.Text) Then
            txtID.Text = nId
            CompilaArticolo()
        End If
    End Sub

    Private Sub txtBarcode_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtBarcode.Validating
        Dim nId As Long = getArticoloByBarcode(txtBarcode.Text.Trim, False)
        ' Unlike the grid check, this only warns. e.Cancel is never set, so focus can leave the
        ' box.
        If nId > 0 AndAlso nId <> Val(txtID.Text) Then MsgBoxExt("Attenzione, il barcode " & txtBarcode.Text & " è già associato ad un altro articolo!", True)
    End Sub

    ''' <summary>
    ''' A code read by the serial barcode reader goes in the barcode box.
    ''' </summary>
    Private Sub cSerialPortBarcode_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles cSerialPortBarcode.DataReceived
        ' ReadExisting returns whatever is buffered, and Trim strips surrounding whitespace such
        ' as line terminators. DataReceived runs on a secondary thread, so the text box is set
        ' through BeginInvoke on the UI thread.
        Dim sBarcode As String = cSerialPortBarcode.ReadExisting.Trim
        If sBarcode <> String.Empty Then Me.BeginInvoke(Sub() txtBarcode.Text = sBarcode)
    End Sub

    Private Sub btnRicalcolaPrezzoA_Click(sender As Object, e As EventArgs) Handles btnRicalcolaPrezzoA.Click
        CalcolaCostoProduzione(True)
    End Sub

    ''' <summary>
    ''' Price lists 2 to 5 take the first one.
    ''' </summary>
    Private Sub btnRicalcolaPrezzi_Click(sender As Object, e As EventArgs) Handles btnRicalcolaPrezzi.Click
        ' The text is copied as typed, without parsing or reformatting.
        For Each txt As TextBox In {txtListino2, txtListino3, txtListino4, txtListino5}
            txt.Text = txtListino1.Text
        Next
    End Sub

    Private Sub btnCaricoImmediato_Click(sender As Object, e As EventArgs) Handles btnCaricoImmediato.Click
        If Val(txtID.Text) = 0 Then Exit Sub
        Dim frm As New frmArticoliCaricoImmediato
        frm.m_IdArticolo = Val(txtID.Text)
        frm.ShowDialog()
        frm.Dispose()
        Dim sDisponibilita As String = String.Empty
        ' After the dialog, stock is read again from Articoli.Disponibilita and the movements are
        ' reloaded, so the card matches the database.
        getRecord("Articoli", "id_sys", Val(txtID.Text), "Disponibilita", sDisponibilita)
        txtDisponibilità.Text = FormatNumber(DecimaleDB(sDisponibilita), 2)
        CompilaMovimenti()
    End Sub

    ''' <summary>
    ''' Purchase invoices of the item's supplier.
    ''' </summary>
    Private Sub btnFatture_Click(sender As Object, e As EventArgs) Handles btnFatture.Click
        Dim frm As New frmFornitoriFatturaManuale
        frm.m_Tipo = "F"
        ' Appending "" guards a Nothing Tag. With no supplier chosen the id is 0.
        frm.m_id_fornitore = Val(txtFornitore.Tag & "")
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Food labels of the item (pStampaEtichettaAlimentareT1) on the default printer.
    ''' </summary>
    Private Sub btnStampaEtichette_Click(sender As Object, e As EventArgs) Handles btnStampaEtichette.Click
        If Val(txtID.Text) = 0 Then Exit Sub
        ' The item id goes into m_print_id_art_et_alimentare before printing, because the handler
        ' receives only the PrintPage arguments.
        m_print_id_art_et_alimentare = Val(txtID.Text)
        ' PrintDocument.Print runs synchronously, so the Using block disposes the document only
        ' after the pages are produced.
        Using pd As New Printing.PrintDocument
            AddHandler pd.PrintPage, AddressOf pStampaEtichettaAlimentareT1
            pd.Print()
        End Using
    End Sub

    ''' <summary>
    ''' The nutrition values the label prints (Articoli.ValoriNutrizionali, fields separated by ";").
    ''' </summary>
    Private Sub btnValoriNutrizionali_Click(sender As Object, e As EventArgs) Handles btnValoriNutrizionali.Click
        If Val(txtID.Text) = 0 Then Exit Sub
        Dim sValori As String = String.Empty
        getRecord("Articoli", "id_sys", Val(txtID.Text), "ValoriNutrizionali", sValori)
        ' The prompt shows the field order and offers the stored value as the default. Cancel and
        ' an emptied box both return "", so neither changes the stored value.
        sValori = InputBox("Peso;kJ;kcal;Grassi;Saturi;Carboidrati;Zuccheri;Fibre;Proteine;Sale;Conservazione;Consumazione;Confezionamento", "Valori Nutrizionali", sValori)
        If sValori <> String.Empty Then ExecuteQueryParametri("UPDATE Articoli SET ValoriNutrizionali=@p0 WHERE id_sys=@p1", sValori, Val(txtID.Text))
    End Sub

    ''' <summary>
    ''' The item's photo from a file, stored in Articoli_Foto.
    ''' </summary>
    Private Sub btnCaricaLogo_Click(sender As Object, e As EventArgs) Handles btnCaricaLogo.Click, picFotoArticolo.DoubleClick
        If Val(txtID.Text) = 0 Then Exit Sub
        Using dlg As New OpenFileDialog With {.Filter = "Immagini|*.jpg;*.jpeg;*.png;*.bmp;*.gif"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The old photo row is removed before the insert, so this path leaves one photo row
            ' per item.
            ExecuteQueryParametri("DELETE FROM Articoli_Foto WHERE id_art=@p0", Val(txtID.Text))
            ExecuteQueryParametri("INSERT INTO Articoli_Foto (id_art, img_foto) VALUES (@p0, @p1)", Val(txtID.Text), IO.File.ReadAllBytes(dlg.FileName))
            ' The photo is shown straight from the chosen file. CompilaArticolo calls
            ' CaricaImmagine with "" instead.
            CaricaImmagine(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' A variant of the item's subcategory in frmVarianti (0 = a new one), as the category screen
    ''' opens it.
    ''' </summary>
    Private Sub ApriVariante(id_variante As Long)
        ' Without a selected subcategory there is nothing to attach a variant to, so nothing
        ' opens.
        If Val(cmbSottocategoria.SelectedValue & "") = 0 Then Exit Sub
        Dim frm As New frmVarianti
        frm.m_id_sottocategoria = Val(cmbSottocategoria.SelectedValue & "")
        frm.m_sottocategoria = cmbSottocategoria.Text
        frm.m_id_variante = id_variante
        ' The list is reloaded only when the dialog returns OK.
        If frm.ShowDialog() = DialogResult.OK Then CompilaVarianti()
        frm.Dispose()
    End Sub

    Private Sub btnAddVariante_Click(sender As Object, e As EventArgs) Handles btnAddVariante.Click
        ApriVariante(0)
    End Sub

    Private Sub dgVarianti_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgVarianti.CellDoubleClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then ApriVariante(Val(dgVarianti("id_var", e.RowIndex).Value & ""))
    End Sub

    ''' <summary>
    ''' A double-click on the empty list adds a variant.
    ''' </summary>
    Private Sub dgVarianti_DoubleClick(sender As Object, e As EventArgs) Handles dgVarianti.DoubleClick
        ' CurrentCell is Nothing when the grid has no rows, so a double-click there opens a new
        ' variant.
        If dgVarianti.CurrentCell Is Nothing Then ApriVariante(0)
    End Sub

    Private Sub dgVarianti_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgVarianti.RowValidating
        ' Only variants that already have an id are written. Each one is written when its row is
        ' left, separately from saving the card.
        If Val(dgVarianti("id_var", e.RowIndex).Value & "") = 0 Then Exit Sub
        ' Commits the cell being edited so its new value is the one read below.
        dgVarianti.EndEdit()
        ' Reverses the mapping in CompilaVarianti: the display item's index picks the stored code,
        ' e.g. the third item gives "+". Text not in the items maps to index 0, the empty code.
        ExecuteQueryParametri("UPDATE Categorie_Varianti SET tipo=@p0, descrizione=@p1, prezzo=@p2, prezzo_meno=@p3 WHERE id_sys=@p4", m_TipiVariante(Math.Max(0, TipoVariante.Items.IndexOf(dgVarianti("TipoVariante", e.RowIndex).Value & ""))),
                              (dgVarianti("Variante", e.RowIndex).Value & "").ToUpper, DecimaleDB(dgVarianti("PrezzoVariante", e.RowIndex).Value), DecimaleDB(dgVarianti("Prezzo_meno", e.RowIndex).Value), Val(dgVarianti("id_var", e.RowIndex).Value & ""))
    End Sub

    Private Sub dgVarianti_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgVarianti.UserDeletingRow
        ' AndAlso skips the delete when permission is refused. The row leaves the grid only when
        ' recordDelete returns True.
        e.Cancel = Not (getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) AndAlso recordDelete(connDB, "categorie_varianti", "id_sys", e.Row.Cells("id_var").Value & "", True))
    End Sub

    Private Sub btnCercafornitore_Click(sender As Object, e As EventArgs) Handles btnCercafornitore.Click
        Dim txtId As New TextBox
        ' The supplier id is kept in Tag, the same place CompilaArticolo puts id_for.
        If SceltaFornitore(Me, txtId, txtFornitore) Then txtFornitore.Tag = txtId.Text
        txtId.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the item whose supplier code (the supplier's barcode) is in txtCodiceFornitore.
    ''' </summary>
    Private Sub btnRicercaBarcodeFornitore_Click(sender As Object, e As EventArgs) Handles btnRicercaBarcodeFornitore.Click
        Dim sId As String = String.Empty
        ' An empty code is not looked up, so sId stays empty, Val gives 0 and the not-found
        ' message shows.
        If txtCodiceFornitore.Text <> String.Empty Then getRecord("Articoli", "CodiceFornitore", txtCodiceFornitore.Text, "id_sys", sId)
        If Val(sId) = 0 Then
            MsgAlert("Articolo con codice fornitore " & txtCodiceFornitore.Text & " non trovato!", "info", False, False)
        Else
            txtID.Text = sId
            CompilaArticolo()
        End If
    End Sub

    ''' <summary>
    ''' The stock document of a goods-in or goods-out movement.
    ''' </summary>
    Private Sub dgMagazzino_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgMagazzino.CellDoubleClick, dgMagazzino.CellContentClick, dgFornitori.CellDoubleClick, dgFornitori.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' One handler serves both grids. Tag holds the DataRow stored by CompilaMovimenti.
        Dim R As DataRow = CType(sender, DataGridView).Rows(e.RowIndex).Tag
        ' Only movements whose tab_rif is CARMAG or SCAMAG open a document. Every other movement
        ' is ignored.
        If R Is Nothing OrElse Not {"CARMAG", "SCAMAG"}.Contains(R("tab_rif").ToString) Then Exit Sub
        Dim frm As New frmArticoliCaricoScarico
        ' Any type other than "C" opens as an unload.
        frm.m_TIPO = If(R("Tipo").ToString = "C", "C", "S")
        frm.txtID_SYS.Text = R("Id_rif").ToString
        frm.ShowDialog()
        frm.Dispose()
        CompilaMovimenti()
    End Sub

    ''' <summary>
    ''' A load deleted from the suppliers' list leaves the stock, as on the goods-in screen.
    ''' </summary>
    Private Sub dgFornitori_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgFornitori.UserDeletingRow
        ' The for_id cell holds the movement's id_sys. Item quantities are recomputed only after a
        ' successful delete.
        e.Cancel = Not recordDelete(connDB, "Magazzino_Articoli", "id_sys", e.Row.Cells("for_id").Value & "", True)
        If Not e.Cancel Then AggiornaQntArticoli(Val(txtID.Text))
    End Sub

    Private Sub tabArticolo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabArticolo.SelectedIndexChanged
        ' Opening the movements tab reloads it for saved items.
        If tabArticolo.SelectedTab Is tabMovimentiArticolo AndAlso Val(txtID.Text) > 0 Then CompilaMovimenti()
    End Sub

    ''' <summary>
    ''' The picture column picks the component (bill of materials) or the course (daily menu) of
    ''' the row; on the last row a new row is added first.
    ''' </summary>
    Private Sub dgDistintaBase_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDistintaBase.CellClick, dgMenuGiorno.CellClick
        Dim dg As DataGridView = sender
        ' Only the picture column, index 0, starts a pick.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then Exit Sub
        Dim txtId As New TextBox, txtTesto As New TextBox
        If SceltaArticoloMagazzino(Me, txtId, txtTesto, "") Then
            ' Rows.Add inserts before the grid's placeholder new row, so the chosen item goes into
            ' a real row at e.RowIndex.
            If e.RowIndex = dg.RowCount - 1 Then dg.Rows.Add()
            ' The LEFT JOIN keeps items with no subcategory. Their null Sottocategoria shows as an
            ' empty string.
            Dim R As DataRow = getDataTableParametri("SELECT Articoli.Articolo, Articoli.Descrizione, Articoli.Um, Articoli.PrezzoA, Articoli.Listino1, Categorie.Descrizione AS Sottocategoria FROM Articoli LEFT JOIN Categorie ON Articoli.id_sca=Categorie.id_sys WHERE Articoli.id_sys=@p0", Val(txtId.Text)).Rows(0)
            With dg.Rows(e.RowIndex)
                If dg Is dgDistintaBase Then
                    .Cells("id_art").Value = Val(txtId.Text)
                    .Cells("Descrizione").Value = R("Articolo").ToString.ToUpper
                    .Cells("Um").Value = R("Um").ToString.ToUpper
                    .Cells("PrezzoMeno").Value = 0D
                    .Cells("Prezzo").Value = DecimaleDB(R("PrezzoA"))
                    .Cells("Cassa").Value = False
                    .Cells("Quantita").Value = 1D
                    ' The production cost is recalculated right after each component is picked.
                    CalcolaCostoProduzione(False)
                Else
                    .Cells("MenuId_art").Value = Val(txtId.Text)
                    .Cells("MenuCategoria").Value = R("Sottocategoria").ToString
                    .Cells("MenuArticolo").Value = R("Articolo").ToString
                    .Cells("MenuDescrizione").Value = R("Descrizione").ToString
                    .Cells("MenuPrezzoArticolo").Value = R("Listino1")
                End If
            End With
        End If
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    ''' <summary>
    ''' A row is typed in only once its component is picked.
    ''' </summary>
    Private Sub dgDistintaBase_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgDistintaBase.CellBeginEdit
        ' Cells of a row without a picked component cannot be edited.
        e.Cancel = Val(dgDistintaBase("id_art", e.RowIndex).Value & "") = 0
    End Sub

    Private Sub dgDistintaBase_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDistintaBase.CellContentClick
        ' The checkbox value is committed on click. Otherwise it stays pending until the cell
        ' loses focus.
        If e.ColumnIndex = dgDistintaBase.Columns("Cassa").Index Then dgDistintaBase.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' A double-click on the component's or course's name opens its own card.
    ''' </summary>
    Private Sub dgDistintaBase_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDistintaBase.CellDoubleClick, dgMenuGiorno.CellDoubleClick
        Dim dg As DataGridView = sender
        If e.RowIndex < 0 OrElse Not {"Descrizione", "MenuArticolo"}.Contains(dg.Columns(e.ColumnIndex).Name) Then Exit Sub
        ' The id column is named differently in the two grids.
        Dim nId As Long = Val(dg(If(dg Is dgDistintaBase, "id_art", "MenuId_art"), e.RowIndex).Value & "")
        If nId = 0 Then Exit Sub
        ' A new instance of this same form opens as a dialog on the component's or course's card.
        Dim frm As New frmArticoli
        frm.txtID.Text = nId
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub dgDistintaBase_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgDistintaBase.CellValidating, dgMenuGiorno.CellValidating, dgFornitori.CellValidating, dgVarianti.CellValidating, dgBarcode.CellValidating
        Select Case CType(sender, DataGridView).Columns(e.ColumnIndex).Name
            Case "Quantita", "Prezzo", "PrezzoMeno", "MenuPrezzo", "QuantitaF", "for_prezzo", "PrezzoVariante", "Prezzo_meno", "bar_quantita"
                ' One numeric check serves all five grids. Empty is allowed and non-numeric text
                ' is refused. A name that a grid lacks simply never matches.
                If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End Select
    End Sub

    Private Sub dgDistintaBase_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgDistintaBase.RowsAdded, dgMenuGiorno.RowsAdded
        CType(sender, DataGridView).Item(0, e.RowIndex).Value = Nothing
    End Sub

    ''' <summary>
    ''' The rows are written again at each save, so a deleted one goes with the next save.
    ''' </summary>
    Private Sub dgDistintaBase_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgDistintaBase.UserDeletingRow, dgMenuGiorno.UserDeletingRow, dgBarcode.UserDeletingRow
        ' The row is deleted only when the user answers OK.
        e.Cancel = MsgBoxExt("Attenzione, eliminare la riga selezionata?", False, False, True) <> DialogResult.OK
    End Sub

    Private Sub btnMenuRowUp_Click(sender As Object, e As EventArgs) Handles btnMenuRowUp.Click, btnMenuRowDown.Click
        If dgMenuGiorno.CurrentRow Is Nothing OrElse dgMenuGiorno.CurrentRow.IsNewRow Then Exit Sub
        Dim R As DataGridViewRow = dgMenuGiorno.CurrentRow
        ' Up targets the row above, down the row below.
        Dim nRiga As Integer = R.Index + If(sender Is btnMenuRowUp, -1, 1)
        ' Targets below 0 or at RowCount - 1 and beyond are refused, so a row is never moved into
        ' the grid's last row.
        If nRiga < 0 OrElse nRiga >= dgMenuGiorno.RowCount - 1 Then Exit Sub
        ' The same row object is removed and reinserted at the target. Resetting CurrentCell keeps
        ' the focus on it, so repeated clicks keep moving it.
        dgMenuGiorno.Rows.Remove(R)
        dgMenuGiorno.Rows.Insert(nRiga, R)
        dgMenuGiorno.CurrentCell = R.Cells("MenuArticolo")
    End Sub

    Private Sub cmbMenuGiorno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMenuGiorno.SelectedIndexChanged
        ' The daily-menu grid is usable only while the second choice is selected.
        dgMenuGiorno.Enabled = cmbMenuGiorno.SelectedIndex = 1
    End Sub

    Private Sub btnStampaMenu_Click(sender As Object, e As EventArgs) Handles btnStampaMenu.Click
        StampaGrid(dgMenuGiorno, "Menu del giorno - " & txtArticolo.Text, "", Nothing, False, True, True, 0, False, False, True)
    End Sub

    Private Sub btnStampaMenuGiorno_Click(sender As Object, e As EventArgs) Handles btnStampaMenuGiorno.Click
        If Val(txtID.Text) > 0 Then StampaMenuGiornoT2(Val(txtID.Text))
    End Sub

    Private Sub btnStampaDistintaBase_Click(sender As Object, e As EventArgs) Handles btnStampaDistintaBase.Click
        StampaGrid(dgDistintaBase, "Distinta Base - " & txtArticolo.Text, "", Nothing, False, True, True, 0, False, False, True)
    End Sub

    Private Sub btnStampaMovimentiArticoli_Click(sender As Object, e As EventArgs) Handles btnStampaMovimentiArticoli.Click
        StampaGrid(dgMagazzino, "Movimenti Articolo - " & txtArticolo.Text, "", Nothing, False, True, True, 0, False, False, True)
    End Sub

    Private Sub cmbPreferiti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPreferiti.SelectedIndexChanged
        ' The favourites position can be typed only when a favourites type past the first entry is
        ' chosen.
        txtPreferitiPosizione.Enabled = cmbPreferiti.SelectedIndex > 0
    End Sub

    ''' <summary>
    ''' The fiscal department chosen sets its VAT rate: 1 = 10, 2 = 4, 3 = 22, 4 = 0, as the category
    ''' screen's F2 maps them.
    ''' </summary>
    Private Sub cmbRepartoFiscale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRepartoFiscale.SelectedIndexChanged
        ' The Focused check lets only a user's choice change the VAT. When CompilaArticolo sets
        ' the index, the stored iva stays. Choosing index 3 gives 22.
        If cmbRepartoFiscale.Focused AndAlso cmbRepartoFiscale.SelectedIndex >= 1 AndAlso cmbRepartoFiscale.SelectedIndex <= 4 Then cmbIvaV.Text = {"", "10", "4", "22", "0"}(cmbRepartoFiscale.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Price boxes take digits and the decimal separator ("." or "," give the culture's one).
    ''' </summary>
    Private Sub txtListino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtListino1.KeyPress, txtListino2.KeyPress, txtListino3.KeyPress, txtListino4.KeyPress, txtListino5.KeyPress, txtPrezzoA.KeyPress
        Dim cSeparatore As Char = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)
        ' Both keys become the culture's separator, e.g. "." types "," under an Italian culture.
        If e.KeyChar = "."c OrElse e.KeyChar = ","c Then e.KeyChar = cSeparatore
        ' Handled = True swallows the key. Digits, the separator and control keys such as
        ' Backspace pass.
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = cSeparatore)
    End Sub

    Private Sub txtListino1_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtListino1.Validating
        ' List prices take nListinoDecimal decimals.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, nListinoDecimal)
        If e.Cancel Then Exit Sub
        For Each txt As TextBox In {txtListino2, txtListino3, txtListino4, txtListino5}
            ' List prices 2 to 5 left at zero or empty take list 1, and non-zero ones are kept.
            ' With list 1 at 3,50 and list 3 at 0, list 3 becomes 3,50.
            If DecimaleDB(txt.Text) = 0 Then txt.Text = txtListino1.Text
        Next
    End Sub

    Private Sub txtListino2_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtListino2.Validating, txtListino3.Validating, txtListino4.Validating, txtListino5.Validating, txtQntScortaMin.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, nListinoDecimal)
    End Sub

    Private Sub txtPrezzoA_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtPrezzoA.Validating
        ' Purchase price allows five decimals, the same as it is displayed.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 5)
    End Sub

    Private Sub txtPeso_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtPeso.Validating, txtTara.Validating
        ' Weight and tare allow three decimals.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 3)
    End Sub

    Private Sub txtPosizione_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtPosizione.Validating, txtPreferitiPosizione.Validating, txtAnnata.Validating, txtDisponibilitàGiornaliera.Validating, txtQuantitaF.Validating, txtTempoProduzione.Validating
        ' These boxes accept only whole numbers.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 0)
    End Sub

End Class
