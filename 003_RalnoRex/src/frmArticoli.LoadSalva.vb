Partial Public Class frmArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets txtID before ShowDialog; an empty id opens a blank card for a new item.
    ''' </summary>
    Private Sub frmArticoli_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The category and printer combos get their lists first, so that CompilaArticolo can
        ' select its saved values in them.
        CompilaCombo()
        AzzeraForm()
        ' Val gives 0 for an empty or non-numeric id, so such a card stays as AzzeraForm left it.
        If Val(txtID.Text) > 0 Then CompilaArticolo()
        ' The serial barcode reader, as on the goods-in screen: "COM" and the setting's number.
        If My.Settings.LettoreBarcodeSeriale > 0 Then
            ' If opening the port fails (for example the port is missing or busy), the exception
            ' is swallowed and the form opens without the reader; a setting of 3 gives "COM3".
            Try
                cSerialPortBarcode.PortName = "COM" & My.Settings.LettoreBarcodeSeriale
                cSerialPortBarcode.Open()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Categories (Categorie rows with no parent) and the kitchen printers; printer 0 is "Come da
    ''' categoria", the category's own printer. Printer ids are text, as CompilaArticolo selects them.
    ''' </summary>
    Private Sub CompilaCombo()
        ' The members are set before DataSource because binding raises SelectedIndexChanged, and
        ' that handler reads SelectedValue as a category id.
        cmbCategoria.DisplayMember = "Descrizione"
        cmbCategoria.ValueMember = "id_sys"
        ' ISNULL makes a NULL id_rif count as 0, so both NULL and 0 mark a top-level category; any
        ' other id_rif makes the row a subcategory of that id.
        cmbCategoria.DataSource = getDataTable("SELECT id_sys, Descrizione FROM Categorie WHERE ISNULL(id_rif,0)=0 ORDER BY Descrizione", "Table", Nothing, True)
        ' The id is cast to text so that the added "0" row and the SelectedValue "0" compare with
        ' ids of the same type; printer 5 becomes "5".
        Dim dtStampanti As DataTable = getDataTable("SELECT CAST(id_sys AS nvarchar(10)) AS id_sys, reparto FROM Stampanti ORDER BY Reparto", "Table", Nothing, True)
        ' The row is added after the query has run, so "Come da categoria" comes after the
        ' printers sorted by ORDER BY.
        dtStampanti.Rows.Add("0", "Come da categoria")
        For Each cmb As ComboBox In New ComboBox() {cmbStampanteReparto1, cmbStampanteReparto2, cmbStampanteReparto3}
            cmb.DisplayMember = "reparto"
            cmb.ValueMember = "id_sys"
            ' Each combo gets its own copy, because combos bound to one table share a single
            ' current position through the form's BindingContext and would move together.
            cmb.DataSource = dtStampanti.Copy
            ' Every new card starts on "Come da categoria", which SalvaArticolo stores as printer
            ' 0.
            cmb.SelectedValue = "0"
        Next
    End Sub

    ''' <summary>
    ''' The subcategories of the chosen category.
    ''' </summary>
    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        cmbSottocategoria.DisplayMember = "Descrizione"
        cmbSottocategoria.ValueMember = "id_sys"
        Dim dt As New DataTable("Table")
        Try
            ' SelectedValue & "" turns Nothing into an empty string, and Val then gives 0, so with
            ' no category selected the query asks for rows whose id_rif is 0.
            dt = getDataTableParametri("SELECT id_sys, Descrizione FROM Categorie WHERE id_rif=@p0 ORDER BY Descrizione", Val(cmbCategoria.SelectedValue & ""))
        Catch ex As Exception
            ' On a query error dt stays the empty table, so the subcategory list is emptied rather
            ' than keeping the previous category's entries.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        cmbSottocategoria.DataSource = dt
    End Sub

    ''' <summary>
    ''' Empties every field, grid and picture of the card; the item id is left to the caller.
    ''' </summary>
    Private Sub AzzeraForm()
        For Each ctl As Control In New Control() {txtBarcode, txtProgressivoEdicola, txtArticolo, txtPosizione, txtPreferitiPosizione, txtDescrizioneArticoloFull, txtAllergeni, txtQntScortaMin, txtNote, txtCantina, txtRegione, txtAnnata, txtTempoProduzione, txtFornitore, txtCodiceFornitore}
            ctl.Text = String.Empty
        Next
        ' The numeric boxes get "0" rather than an empty string, so that they read as zero in
        ' CalcolaCostoProduzione and on save.
        For Each txt As TextBox In New TextBox() {txtPrezzoA, txtFoodCost, txtListino1, txtListino2, txtListino3, txtListino4, txtListino5, txtDisponibilità, txtDisponibilitàGiornaliera, txtYouCanEatCountPranzo, txtYouCanEatCountCena, txtPeso, txtTara}
            txt.Text = "0"
        Next
        ' The Tag holds the supplier id that SalvaArticolo saves as id_for; Nothing gives Val 0,
        ' so no supplier is saved.
        txtFornitore.Tag = Nothing
        cmbUM.Text = "PZ"
        For Each cmb As ComboBox In New ComboBox() {cmbPreferiti, cmbTipoArticolo, cmbGestioneMagazzino, cmbYouCanEat, cmbMenuGiorno, cmbMenuPrezzoFisso, cmbControllaPrezzo, cmbTipoScadenzaEdicola}
            cmb.SelectedIndex = 0
        Next
        ' SalvaArticolo turns index 1 of cmbVisibileCassa into visibile = True, and saves the
        ' other three combos as their index, so a new card saves with the value 1.
        cmbVisibileCassa.SelectedIndex = 1
        cmbSincroMenuKiosk.SelectedIndex = 1
        cmbSincroDeliveryTakeAway.SelectedIndex = 1
        cmbRepartoFiscale.SelectedIndex = 1
        gbDatiArticolo.Text = "Dati Articolo"
        For Each dg As DataGridView In {dgMenuGiorno, dgDistintaBase, dgBarcode, dgVarianti, dgMagazzino, dgFornitori}
            dg.Rows.Clear()
        Next
        picFotoArticolo.Image = Nothing
        ' The cleared card counts as unmodified, so an empty card carries no pending changes.
        m_modified = False
    End Sub

    ''' <summary>
    ''' Production cost: the sum of each component's price times its quantity. It shows as food
    ''' cost, with its share of and margin on the first price list; with bolPrezzoA it also
    ''' becomes the item's purchase price.
    ''' </summary>
    Private Sub CalcolaCostoProduzione(bolPrezzoA As Boolean)
        Dim nCosto As Decimal = 0
        For Each R As DataGridViewRow In dgDistintaBase.Rows
            ' Example: components priced 2.5 × 2 and 1 × 3 give a cost of 8.
            nCosto += Val(R.Cells("Prezzo").Value) * Val(R.Cells("Quantita").Value)
        Next
        txtFoodCost.Text = FormatNumber(nCosto, 5)
        If bolPrezzoA Then txtPrezzoA.Text = FormatNumber(nCosto, 5)
        ' A price list 1 that is not numeric counts as 0. With the cost of 8 and a list price of
        ' 20, the margin is 12.00 and the share is 40.00.
        Dim nListino As Decimal = If(IsNumeric(txtListino1.Text), CDec(txtListino1.Text), 0)
        txtFoodCostMargine.Text = FormatNumber(nListino - nCosto, 2)
        ' With a zero list price the share is shown as "0" instead of dividing by zero.
        txtFoodCostPer.Text = If(nListino = 0, "0", FormatNumber(nCosto / nListino * 100, 2))
    End Sub

    ''' <summary>
    ''' The courses of the daily menu whose menu item is in txtID (Articoli_Menu_Giorno.Id_rif).
    ''' </summary>
    Private Sub CompilaGridMenuGiorno()
        dgMenuGiorno.Rows.Clear()
        Dim dt As New DataTable("Table")
        Try
            ' The LEFT JOIN keeps courses whose item has no subcategory; their DBNull name becomes
            ' an empty string through ToString.
            dt = getDataTableParametri("SELECT Articoli_Menu_Giorno.id_sys, Articoli_Menu_Giorno.id_art, Categorie.Descrizione AS Sottocategoria, Articoli.Articolo, Articoli.Descrizione, Articoli.Listino1 " &
                    " FROM Articoli_Menu_Giorno INNER JOIN Articoli ON Articoli_Menu_Giorno.id_art = Articoli.id_sys LEFT JOIN Categorie ON Articoli.id_sca = Categorie.id_sys WHERE Articoli_Menu_Giorno.Id_rif=@p0 ORDER BY Articoli_Menu_Giorno.id_sys", Val(txtID.Text))
        Catch ex As Exception
            ' On error dt stays empty, so the grid, already cleared, stays empty.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each R As DataRow In dt.Rows
            Dim iRow As Integer = dgMenuGiorno.Rows.Add()
            With dgMenuGiorno.Rows(iRow)
                .Cells("MenuId_sys").Value = R("id_sys")
                ' MenuId_art is the column that SalvaGriglie reads back when it rewrites
                ' Articoli_Menu_Giorno.
                .Cells("MenuId_art").Value = R("id_art")
                .Cells("MenuCategoria").Value = R("Sottocategoria").ToString
                .Cells("MenuArticolo").Value = R("Articolo").ToString
                .Cells("MenuDescrizione").Value = R("Descrizione").ToString
                .Cells("MenuPrezzoArticolo").Value = R("Listino1")
            End With
        Next
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the picture in sFile, or with an empty name the item's stored photo (Articoli_Foto).
    ''' </summary>
    Private Sub CaricaImmagine(sFile As String)
        picFotoArticolo.Image = Nothing
        If sFile <> String.Empty Then
            ' A file name returns here, so the stored photo is not read and id_foto keeps its
            ' previous value.
            picFotoArticolo.Image = Image.FromFile(sFile)
            Exit Sub
        End If
        Dim dt As New DataTable("Table")
        Try
            ' TOP 1 means only one stored photo per item is ever shown.
            dt = getDataTableParametri("SELECT TOP 1 id_sys, img_foto FROM Articoli_Foto WHERE id_art=@p0", Val(txtID.Text))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' With no row, or a NULL image, the picture stays empty, as set at the start.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("img_foto")) Then
            ' id_foto records which Articoli_Foto row is on screen.
            id_foto = dt.Rows(0)("id_sys")
            picFotoArticolo.Image = Image.FromStream(New IO.MemoryStream(CType(dt.Rows(0)("img_foto"), Byte())))
        End If
        dt.Dispose()
    End Sub

    Private Sub btnNuovoProdotto_Click(sender As Object, e As EventArgs) Handles btnNuovoProdotto.Click
        ' The id is cleared here because AzzeraForm leaves it alone; together they give a blank
        ' card that saves as a new item.
        txtID.Clear()
        AzzeraForm()
        txtArticolo.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the card's data without its id, so that the next save writes a new item.
    ''' </summary>
    Private Sub btnDuplica_Click(sender As Object, e As EventArgs) Handles btnDuplica.Click
        ' Only the id and the title are reset; the grids keep their rows, and SalvaGriglie writes
        ' them under the new id at the next save.
        txtID.Clear()
        gbDatiArticolo.Text = "Dati Articolo"
    End Sub

    Private Sub btnDeleteArticolo_Click(sender As Object, e As EventArgs) Handles btnDeleteArticolo.Click
        ' A card with no saved id has nothing to delete.
        If Val(txtID.Text) <= 0 Then Exit Sub
        ' The form closes only when recordDelete returns True.
        If recordDelete(connDB, "Articoli", "id_sys", Val(txtID.Text).ToString, True) Then Me.Close()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the card and empties it for the next item.
    ''' </summary>
    Private Sub btnSalvaNuovo_Click(sender As Object, e As EventArgs) Handles btnSalvaNuovo.Click
        ' A refused or failed save leaves the card and its id untouched.
        If Not SalvaArticolo() Then Exit Sub
        txtID.Clear()
        AzzeraForm()
        txtArticolo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the card and closes it, leaving the saved id in m_save_last_id for the caller.
    ''' </summary>
    Private Sub btnSalvaEsci_Click(sender As Object, e As EventArgs) Handles btnSalvaEsci.Click
        If Not SalvaArticolo() Then Exit Sub
        ' The flag is set only after a successful save, just before Close.
        m_save_closing = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The bill of materials (Articoli_Legami_Scarico), the daily menu (Articoli_Menu_Giorno) and
    ''' the barcodes (Articoli_Barcode) of the item, in place of those saved before, in the grids'
    ''' order.
    ''' </summary>
    Private Sub SalvaGriglie()
        ' The rows are deleted and then inserted again, so a component removed from the grid
        ' disappears from the table as well.
        ExecuteQueryParametri("DELETE FROM Articoli_Legami_Scarico WHERE id_rif=@p0", Val(txtID.Text))
        For Each R As DataGridViewRow In dgDistintaBase.Rows
            ' The grid's new-row placeholder and rows without a component id are skipped.
            If R.IsNewRow OrElse Val(R.Cells("id_art").Value & "") = 0 Then Continue For
            ' Cassa is compared as text with "True", so a ticked box stores True and an unticked
            ' or empty one stores False.
            ExecuteQueryParametri("INSERT INTO Articoli_Legami_Scarico (id_rif, id_art, Descrizione, Um, Prezzo_Meno, Prezzo, Cassa, Quantita) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                                  Val(txtID.Text), Val(R.Cells("id_art").Value & ""), R.Cells("Descrizione").Value & "", R.Cells("Um").Value & "", DecimaleDB(R.Cells("PrezzoMeno").Value),
                                  DecimaleDB(R.Cells("Prezzo").Value), R.Cells("Cassa").Value & "" = "True", DecimaleDB(R.Cells("Quantita").Value))
        Next
        ExecuteQueryParametri("DELETE FROM Articoli_Menu_Giorno WHERE Id_rif=@p0", Val(txtID.Text))
        For Each R As DataGridViewRow In dgMenuGiorno.Rows
            If R.IsNewRow OrElse Val(R.Cells("MenuId_art").Value & "") = 0 Then Continue For
            ExecuteQueryParametri("INSERT INTO Articoli_Menu_Giorno (id_art, Id_rif) VALUES (@p0, @p1)", Val(R.Cells("MenuId_art").Value & ""), Val(txtID.Text))
        Next
        ExecuteQueryParametri("DELETE FROM Articoli_Barcode WHERE id_art=@p0", Val(txtID.Text))
        For Each R As DataGridViewRow In dgBarcode.Rows
            ' Rows with an empty barcode are not saved.
            If R.IsNewRow OrElse R.Cells("bar_barcode").Value & "" = String.Empty Then Continue For
            ' A blank or non-numeric quantity is stored as 1; "6" gives 6 and "" gives 1.
            ExecuteQueryParametri("INSERT INTO Articoli_Barcode (id_art, Barcode, Quantita) VALUES (@p0, @p1, @p2)", Val(txtID.Text), R.Cells("bar_barcode").Value.ToString, If(IsNumeric(R.Cells("bar_quantita").Value), CDec(R.Cells("bar_quantita").Value), 1D))
        Next
    End Sub

    ''' <summary>
    ''' Writes the card to Articoli, the columns CompilaArticolo reads: a new row when txtID is
    ''' empty (its id goes into txtID), else that row.
    ''' </summary>
    Private Function SalvaArticolo() As Boolean
        ' Trim makes a name of only spaces count as empty, and nothing is written.
        If txtArticolo.Text.Trim = String.Empty Then
            MsgBoxExt("Inserire il nome dell'articolo!", True)
            Return False
        End If
        Dim c As New clsSqlDB
        c.sqlConnection = connDB
        c.sqlTable = "articoli"
        c.sqlSetField("barcode", txtBarcode.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("ProgressivoEdicola", txtProgressivoEdicola.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("articolo", txtArticolo.Text, clsSqlDB.sqlTipoDati.Testo)
        ' Val reads up to the first non-numeric character: "12abc" gives 12 and "" gives 0.
        c.sqlSetField("posizione", Val(txtPosizione.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("PreferitiTipo", cmbPreferiti.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Preferiti", Val(txtPreferitiPosizione.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("descrizione", txtDescrizioneArticoloFull.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("allergeni", txtAllergeni.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("um", cmbUM.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("richiedi_quantita", cmbTipoArticolo.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("QntScortaMinima", DecimaleDB(txtQntScortaMin.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' The till visibility is stored as a Boolean (index 1 = True), whereas visibile_cliente
        ' and Sincronizza store the raw combo index.
        c.sqlSetField("visibile", cmbVisibileCassa.SelectedIndex = 1, clsSqlDB.sqlTipoDati.Booleano)
        c.sqlSetField("visibile_cliente", cmbSincroMenuKiosk.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Sincronizza", cmbSincroDeliveryTakeAway.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("reparto_fiscale", cmbRepartoFiscale.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        ' With nothing selected, SelectedValue is Nothing and Val gives 0.
        c.sqlSetField("id_cat", Val(cmbCategoria.SelectedValue), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("id_sca", Val(cmbSottocategoria.SelectedValue), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("GestioneMagazzino", cmbGestioneMagazzino.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("TakeAway", cmbYouCanEat.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("iva", Val(cmbIvaV.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("ivaA", Val(cmbIvaA.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' The prices are passed as text, not through Val, so clsSqlDB is left to convert them.
        c.sqlSetField("prezzoA", txtPrezzoA.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Listino1", txtListino1.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Listino2", txtListino2.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Listino3", txtListino3.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Listino4", txtListino4.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Listino5", txtListino5.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("disponibilitaGiornaliera", DecimaleDB(txtDisponibilitàGiornaliera.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("Cantina", txtCantina.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("Regione", txtRegione.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("Annata", Val(txtAnnata.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' The "0" entry, "Come da categoria", is saved as 0.
        c.sqlSetField("StampanteReparto", Val(cmbStampanteReparto1.SelectedValue), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("StampanteReparto2", Val(cmbStampanteReparto2.SelectedValue), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("StampanteReparto3", Val(cmbStampanteReparto3.SelectedValue), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("MenuGiorno", cmbMenuGiorno.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("MenuGiornoPrezzoFisso", cmbMenuPrezzoFisso.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("TempoProduzione", Val(txtTempoProduzione.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("ControllaPrezzoZero", cmbControllaPrezzo.SelectedIndex = 1, clsSqlDB.sqlTipoDati.Booleano)
        c.sqlSetField("id_for", Val(txtFornitore.Tag), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("CodiceFornitore", txtCodiceFornitore.Text, clsSqlDB.sqlTipoDati.Testo)
        c.sqlSetField("TipoScadenza", cmbTipoScadenzaEdicola.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("YouCanEatCountPranzo", Val(txtYouCanEatCountPranzo.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("YouCanEatCount", Val(txtYouCanEatCountCena.Text), clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Peso", txtPeso.Text, clsSqlDB.sqlTipoDati.Numerico)
        c.sqlSetField("Tara", txtTara.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' Today carries the date without a time of day.
        c.sqlSetField("DataModifica", Today, clsSqlDB.sqlTipoDati.DataOra)
        Dim bolOk As Boolean
        ' Val of an empty or zero id means the card has no row yet, so it is inserted.
        If Val(txtID.Text) <= 0 Then
            bolOk = c.sqlInsert()
            ' The new id goes into txtID so that SalvaGriglie, m_save_last_id and any later save
            ' use it; saving the card a second time then updates the row instead of inserting
            ' another.
            If bolOk Then txtID.Text = c.sqlID
        Else
            c.sqlSetWhere("id_sys", Val(txtID.Text), clsSqlDB.sqlTipoDati.Numerico)
            bolOk = c.sqlUpdate()
        End If
        If bolOk Then
            ' The last id is read back from txtID, so it is set for both inserts and updates.
            m_save_last_id = Val(txtID.Text)
            m_modified = False
            ' The grids are saved only after the row save succeeds, because they need its id;
            ' their outcome does not change the returned value.
            SalvaGriglie()
        End If
        Return bolOk
    End Function

End Class
