''' <summary>
''' Lets the user create, edit and delete one row of the Categorie table, either a top-level
''' category (id_rif 0) or a subcategory whose id_rif points to its parent, together with the option
''' rows in categorie_varianti linked to it. m_ID and m_Tipo are public and read in Load, so they
''' must be set before the form loads. Load reads the stored row through Compila, which keeps the
''' saved ids in the Tags of txtCategoria and txtSottocategoria, and CompilaVarianti then fills the
''' variant grid. Those two Tags are the state the rest of the form shares: an empty Tag makes a
''' save insert and a filled one makes it update, and the category Tag must be set before any
''' variant can be edited or saved. Variant rows are written as each changed grid row is validated
''' or through frmVarianti, while a colour choice waits in the colour button's Tag until a save or
''' an immediate recolouring of the Articoli rows.
''' </summary>
Public Class frmCategorieEdit
    ''' <summary>
    ''' Id of the Categorie row to open; Load calls Compila only when it is above 0, and
    ''' CompilaVarianti filters variants by this value on every call rather than by the Tags, and
    ''' nothing in this class assigns it.
    ''' </summary>
    Public m_ID As Long = 0
    ''' <summary>
    ''' "S" selects the subcategory panel and any other value the category panel; Compila overwrites
    ''' it from the stored row, and CompilaVarianti and btnTastiera read it to pick the subcategory
    ''' or the category box.
    ''' </summary>
    Public m_Tipo As String = String.Empty
    ''' <summary>
    ''' Set by every key that reaches the KeyDown handler and cleared by a subcategory save or a
    ''' validated variant row; btnChiudi asks before closing only while it is True.
    ''' </summary>
    Private m_modified As Boolean = False

    ''' <summary>
    ''' The body runs only on the first activation: the Static flag keeps its value for later
    ''' activations of the same form, so formatting and the reparto combo fill are not redone each
    ''' time the form regains focus.
    ''' </summary>
    Private Sub frmCategorie_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Static bolFormattato As Boolean = False
        If bolFormattato = False Then
            ' Layout is suspended so the formatting changes are laid out once, on ResumeLayout.
            Me.SuspendLayout()
            uiFormatForm(Me, True, False)
            bolFormattato = True
            CompilaComboCategorie(cmbReparto)
            Me.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Sets the panels from m_Tipo only after Compila has had the chance to replace it, and sets
    ''' the title from m_ID, so whatever setLanguage put into lblTitolo is replaced here.
    ''' </summary>
    Private Sub frmCategorieEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection label changes only when a name is set; otherwise it keeps whatever text
        ' it already has.
        If MSQL_Name<> string.Empty then lblConnection.text= MSQL_Name
        setLanguage()
        ' With m_ID of 0 nothing is read and both Tags stay unset, which the save buttons treat as
        ' empty, so they insert.
        If m_ID > 0 Then Compila()
        ' In subcategory mode the category panel is disabled, so the parent category's boxes can't
        ' be edited from here.
        If m_Tipo = "S" Then
            pnlCategoria.Enabled = False
            lblCategoria.Enabled = False
            lblCategoriaID.Enabled = False
            pnlSottocategoria.Enabled = True
            If m_ID = 0 Then
                lblTitolo.Text = "RalveRix - Nuova Sottocategoria"
            Else
                lblTitolo.Text = "RalveRix - Gestione Sottocategoria"
            End If
        Else
            pnlCategoria.Enabled = True
            pnlSottocategoria.Enabled = False
            lblSottoCategoria.Enabled = False
            lblSottoCategoriaID.Enabled = False
            If m_ID = 0 Then
                lblTitolo.Text = "RalveRix - Nuova Categoria"
            Else
                lblTitolo.Text = "RalveRix - Gestione Categoria"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills label and grid header texts from language keys; the first argument is the key and the
    ''' second the control text it is for, with a fallback text given only for the three grid
    ''' headers.
    ''' </summary>
    Private Sub setLanguage()
        getLanguage("key_categorie_prodotti_titolo", lblTitolo.Text, "", False)
        getLanguage("key_lbl_categoria", lblCategoria.Text, "", True)
        getLanguage("key_lbl_sottocategoria", lblSottoCategoria.Text, "", True)
        getLanguage("key_lbl_varianti", lblVariante.Text, "", True)
        getLanguage("key_lbl_nuova", btnAddVariante.Text, "", True)
        getLanguage("key_caption_RepStamp", lblRepStamp.Text, "", False)
        getLanguage("key_caption_descrizione", lblDescrizione.Text, "", False)
        getLanguage("key_caption_visibile", lblVisibile.Text, "", False)
        getLanguage("key_caption_posizione", lblPosizione.Text, "", False)
        getLanguage("key_caption_descrizione", lblDescSC.Text, "", False)
        getLanguage("key_caption_visibile", lblVisibileSC.Text, "", False)
        getLanguage("key_caption_posizione", lblPosizioneSC.Text, "", False)

        ' Columns are looked up by name, so these names must match the grid's column names; an
        ' unknown name returns Nothing and reading HeaderText from it throws.
        getLanguage("key_column_tipo", dgVarianti.Columns("TipoVariante").HeaderText, "Tipo", False)
        getLanguage("key_column_descr_variante", dgVarianti.Columns("Variante").HeaderText, "Descrizione Variante", False)
        getLanguage("key_column_prezzoV", dgVarianti.Columns("Prezzo").HeaderText, "Prezzo V+", False)
    End Sub

    ''' <summary>
    ''' Loads the row with id_sys = m_ID, the same columns the save buttons write, and sets m_Tipo
    ''' from it, so the panel choice in Load follows the stored row, not the caller's value. A
    ''' non-empty Tag is what turns the save buttons from insert into update.
    ''' </summary>
    Private Sub Compila()
        Dim dtbTable As DataTable

        Me.Cursor = Cursors.WaitCursor
        ' If no row matches, the loop body never runs, nothing is filled and m_Tipo keeps the
        ' caller's value; if several matched, the last one would win.
        dtbTable = getDataTable("SELECT * FROM categorie " & _
                                " WHERE id_sys=" & m_ID, "Table", Nothing, True)
        For Each dtRow As DataRow In dtbTable.Rows
            ' The string is compared with the number 0, so VB converts it to a number: an id_rif
            ' of 0 marks a top-level category and any other value is the parent's id.
            If dtRow("id_rif").ToString = 0 Then
                m_Tipo = "C"
                txtCategoria.Tag = dtRow("id_sys").ToString
                txtCategoria.Text = dtRow("descrizione").ToString
                ' Val turns an empty or non-numeric value into 0, so a null posizione shows as 0.
                txtPosizioneCategoria.Text = Val(dtRow("posizione").ToString)
                ' The visibility combo uses index 1 for visible and 0 for hidden, and the save
                ' writes SelectedIndex back as a boolean, so the order of its two items matters; a
                ' stored True gives index 1.
                cmbCategoriaVisibile.SelectedIndex = If(dtRow("visibile").ToString = "True", 1, 0)
                txtMonitorComandeCategorie.Text = Val(dtRow("monitor_comande").ToString)
                cmbCategoriaEcr.Text = dtRow("ecr").ToString
            Else
                m_Tipo = "S"
                ' For a subcategory the category Tag takes the parent's id, not this row's, so the
                ' subcategory save, which requires that Tag, writes it back as id_rif; the
                ' parent's description is read with getRecord.
                txtCategoria.Tag = dtRow("id_rif").ToString
                getRecord("Categorie", "id_sys", dtRow("id_rif").ToString, "Descrizione", txtCategoria.Text)
                txtSottocategoria.Tag = dtRow("id_sys").ToString
                txtSottocategoria.Text = dtRow("descrizione").ToString
                txtPosizioneSottoCategoria.Text = Val(dtRow("posizione").ToString)
                ' Load runs before the first Activated event, so the combo is filled here before
                ' SelectedValue is set; otherwise there would be no items to select.
                CompilaComboCategorie(cmbReparto)
                cmbReparto.SelectedValue = CInt(Val(dtRow("id_rep").ToString))
                cmbSottocategoriaVisibile.SelectedIndex = If(dtRow("visibile").ToString = "True", 1, 0)
                txtMonitorComandeSottocategorie.Text = Val(dtRow("monitor_comande").ToString)
                cmbSottocategoriaEcr.Text = dtRow("ecr").ToString
                ' qr_code, gestione_magazzino and fine_turno are stored as the combo's item index
                ' and written back as SelectedIndex, so item order is what the stored numbers
                ' mean; a stored 1 selects the second item.
                cmbQrCode.SelectedIndex = Val(dtRow("qr_code").ToString)
                cmbGestioneMagazzino.SelectedIndex = Val(dtRow("gestione_magazzino").ToString)
                txtCentroCosto.Text = dtRow("centro_costo").ToString
                cmbFineTurno.SelectedIndex = Val(dtRow("fine_turno").ToString)
                txtYouCanEatCountPranzo.Text = Val(dtRow("YouCanEatCountPranzo").ToString)
                txtYouCanEatCount.Text = Val(dtRow("YouCanEatCount").ToString)
            End If
        Next
        dtbTable.Dispose()

        ' Called after the loop so the variant label uses the m_Tipo and description just loaded.
        CompilaVarianti()

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Reloads the variant grid for m_ID; when id_variante_select is given, the grid scrolls to the
    ''' row with that id_sys, which is how the add and edit dialogs bring a saved variant into view.
    ''' </summary>
    Sub CompilaVarianti(Optional ByVal id_variante_select As Integer = 0)
        Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader
        Dim indice As Integer = 0

        If m_Tipo = "S" Then
            lblVariante.Text = ("VARIANTI " & txtSottocategoria.Text).ToUpper
        Else
            lblVariante.Text = ("VARIANTI " & txtCategoria.Text).ToUpper
        End If

        ' Rows are cleared first so a reload replaces the grid rather than appending to it.
        Me.dgVarianti.Rows.Clear()

        ' Uses the shared connDB, which must already be open; the reader is closed at the end so
        ' later commands on the same connection can run.
        cmd.Connection = connDB
        ' The LEFT JOIN keeps variants with no linked article, whose Articolo and Um come back
        ' null; rows sort by tipo descending, then position, then description.
        cmd.CommandText = "SELECT categorie_varianti.*, articoli.Articolo, articoli.Um " & _
                              " FROM categorie_varianti LEFT JOIN Articoli ON categorie_varianti.id_dis = articoli.id_sys" & _
                              " WHERE categorie_varianti.id_cat='" & CStr(m_ID) & "'" & _
                              " ORDER BY categorie_varianti.tipo DESC, categorie_varianti.posizione ASC, categorie_varianti.descrizione ASC"
        reader = cmd.ExecuteReader()

        While reader.Read

            ' Item 0 of the TipoVariante column labels any tipo code not matched below; codes A,
            ' +, -, N and F take items 1 to 5, so that column needs at least six items in this
            ' order.
            Dim strTipo As String = TipoVariante.Items(0).ToString
            Dim strposizione As String = reader.Item("posizione").ToString
            Dim strArticolo As String = reader.Item("id_dis").ToString
            Dim dcmPrezzo As Decimal = 0
            Dim dcmPrezzo_Meno As Decimal = 0
            Dim dcmPrezzo_Con As Decimal = 0
            Dim dcmPrezzo_Senza As Decimal = 0

            ' An id_dis of 0 or empty means no linked article and leaves the cell blank; otherwise
            ' Articolo "Latte", Um "lt" and quantita 0.2 give "LATTE - LT 0.20000", with the
            ' current culture's decimal separator.
            If Val(strArticolo) = 0 Then
                strArticolo = String.Empty
            Else
                strArticolo = reader.Item("Articolo").ToString.ToUpper & " - " & reader.Item("UM").ToString.ToUpper & " " & FormatNumber(reader.Item("quantita").ToString, 5)
            End If

            If reader.Item("tipo") = "A" Then strTipo = TipoVariante.Items(1).ToString
            If reader.Item("tipo") = "+" Then strTipo = TipoVariante.Items(2).ToString
            If reader.Item("tipo") = "-" Then strTipo = TipoVariante.Items(3).ToString
            If reader.Item("tipo") = "N" Then strTipo = TipoVariante.Items(4).ToString
            If reader.Item("tipo") = "F" Then strTipo = TipoVariante.Items(5).ToString

            ' A null price reads as an empty string, which IsNumeric rejects, so the grid shows 0
            ' for it.
            If IsNumeric(reader.Item("prezzo").ToString) Then dcmPrezzo = reader.Item("prezzo")
            If IsNumeric(reader.Item("prezzo_meno").ToString) Then dcmPrezzo_Meno = reader.Item("prezzo_meno")
            If IsNumeric(reader.Item("prezzo_con").ToString) Then dcmPrezzo_Con = reader.Item("prezzo_con")
            If IsNumeric(reader.Item("prezzo_senza").ToString) Then dcmPrezzo_Senza = reader.Item("prezzo_senza")

            ' The argument order must match the grid's column order: id (the id_var column), code,
            ' type label, description, article text, position and the four prices.
            dgVarianti.Rows.Add(reader.Item("id_sys"), reader.Item("codice"), strTipo, reader.Item("descrizione").ToString.ToUpper, strArticolo, Val(strposizione), dcmPrezzo, dcmPrezzo_Meno, dcmPrezzo_Con, dcmPrezzo_Senza)
            ' indice ends as the index of the added row whose id_sys equals the requested id.
            If id_variante_select = reader.Item("id_sys") Then indice = dgVarianti.Rows.Count - 1
        End While

        ' With no match, indice stays 0 and the grid scrolls to its first row.
        If id_variante_select > 0 Then dgVarianti.FirstDisplayedScrollingRowIndex = indice

        reader.Close()
        cmd.Dispose()
    End Sub


    ''' <summary>
    ''' Saves the top-level category: checks the description, fills the field list, then inserts
    ''' when txtCategoria.Tag is empty or updates the row with that id, and on success sets
    ''' DialogResult to OK.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaCategoria.Click
        Dim sql As New clsSqlDB
        Dim strMSG As Object = String.Empty
        Dim dblID_Sys As Long

        ' An empty description stops the save before any database call.
        If txtCategoria.Text = String.Empty Then
            strMSG = "Attenzione, inserire la descrizione della Categoria."
            getLanguage("key_message_ins_desc_cad", strMSG, strMSG, True)
            frmMsgBox.lblText.Text = strMSG
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        sql.sqlConnection = connDB
        sql.sqlTable = "Categorie"

        sql.sqlSetField("descrizione", txtCategoria.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("posizione", txtPosizioneCategoria.Text, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("visibile", cmbCategoriaVisibile.SelectedIndex, clsSqlDB.sqlTipoDati.Booleano)
        sql.sqlSetField("monitor_comande", txtMonitorComandeCategorie.Text, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("ecr", cmbCategoriaEcr.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' Tag is Nothing until a colour has been picked, so it is set to empty here to let the
        ' ToString calls below and after the save run.
        If btnCategoriaColore.Tag Is Nothing Then btnCategoriaColore.Tag = String.Empty
        ' Colours are written only after the colour dialog was confirmed, so a save without a
        ' colour change leaves the stored colours as they are; ToArgb gives a signed value, so
        ' opaque white is -1.
        If btnCategoriaColore.Tag.ToString = "CHANGE" Then
            sql.sqlSetField("Back_Color", btnCategoriaColore.BackColor.ToArgb, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("Fore_Color", btnCategoriaColore.ForeColor.ToArgb, clsSqlDB.sqlTipoDati.Testo)
        End If
        ' A top-level category always stores 0 for fine_turno and both YouCanEat counts; only
        ' subcategories take these from the form.
        sql.sqlSetField("fine_turno", 0, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("YouCanEatCountPranzo", 0, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("YouCanEatCount", 0, clsSqlDB.sqlTipoDati.Numerico)
        If CStr(txtCategoria.Tag) = String.Empty Then
            ' Only an insert is blocked when getVersioneDimostrativa returns True; updating an
            ' existing category still goes through.
            If getVersioneDimostrativa() = True Then Exit Sub
            sql.sqlInsert(False)
        Else
            sql.sqlSetWhere("id_sys", txtCategoria.Tag, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlUpdate(False)
        End If
        ' On a database error the message is shown and the form stays open with DialogResult
        ' unchanged, so the user can try again.
        If sql.sqlErrorNumber <> 0 Then
            MsgBox(sql.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' sqlID is passed to UpdateColorArticoli, which does nothing for an id of 0.
            dblID_Sys = sql.sqlID
        End If
        sql = Nothing

        ' Articles of this category get the new colours only where their colours are 0 or null,
        ' since bolForce stays False here.
        If btnCategoriaColore.Tag.ToString = "CHANGE" Then
            UpdateColorArticoli(dblID_Sys)
        End If

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Saves a subcategory under the category whose id is in txtCategoria.Tag, after checking the
    ''' parent, the description and the reparto, then resets the subcategory boxes to a blank entry
    ''' under the same parent.
    ''' </summary>
    Private Sub btnSalvaSottocategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaSottocategoria.Click
        Dim sql As New clsSqlDB
        Dim strMSG As Object = String.Empty
        Dim dblID_Sys As Long

        ' The parent must be an existing category: an empty Tag means there is no id to store as
        ' id_rif.
        If txtCategoria.Tag = String.Empty Then
            strMSG = "Attenzione, selezionare una Categoria esistente."
            getLanguage("key_message_selez_cat_esistente", strMSG, strMSG, False)
            frmMsgBox.lblText.Text = strMSG
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        If txtSottocategoria.Text = String.Empty Then
            strMSG = "Attenzione, inserire la descrizione Sottocategoria."
            getLanguage("key_message_ins_desc_sottocategoria", strMSG, strMSG, False)
            frmMsgBox.lblText.Text = strMSG
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        ' SelectedIndex -1 means no reparto is chosen.
        If cmbReparto.SelectedIndex = -1 Then
            strMSG = "Attenzione, inserire il reparto su cui stampare."
            getLanguage("key_message_select_rep_stamp", strMSG, strMSG, False)
            frmMsgBox.lblText.Text = strMSG
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        sql.sqlConnection = connDB
        sql.sqlTable = "Categorie"

        sql.sqlSetField("descrizione", txtSottocategoria.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("posizione", txtPosizioneSottoCategoria.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' An id_rif set to the parent's id is what Compila later reads to load this row as a
        ' subcategory.
        sql.sqlSetField("id_rif", CStr(txtCategoria.Tag), clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("id_rep", cmbReparto.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("visibile", cmbSottocategoriaVisibile.SelectedIndex, clsSqlDB.sqlTipoDati.Booleano)
        sql.sqlSetField("monitor_comande", txtMonitorComandeSottocategorie.Text, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("ecr", cmbSottocategoriaEcr.Text, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("qr_code", CStr(cmbQrCode.SelectedIndex), clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("gestione_magazzino", CStr(cmbGestioneMagazzino.SelectedIndex), clsSqlDB.sqlTipoDati.Numerico)
        ' An empty cost centre defaults to the description in upper case and is written back to
        ' its box too, so "Pizze Rosse" gives "PIZZE ROSSE".
        If txtCentroCosto.Text = String.Empty Then txtCentroCosto.Text = txtSottocategoria.Text.ToUpper
        sql.sqlSetField("centro_costo", txtCentroCosto.Text, clsSqlDB.sqlTipoDati.Testo)
        If btnSottocategoriaColore.Tag Is Nothing Then btnSottocategoriaColore.Tag = String.Empty
        If btnSottocategoriaColore.Tag.ToString = "CHANGE" Then
            sql.sqlSetField("Back_Color", btnSottocategoriaColore.BackColor.ToArgb, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("Fore_Color", btnSottocategoriaColore.ForeColor.ToArgb, clsSqlDB.sqlTipoDati.Numerico)
        End If
        sql.sqlSetField("fine_turno", cmbFineTurno.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("YouCanEatCountPranzo", txtYouCanEatCountPranzo.Text, clsSqlDB.sqlTipoDati.Numerico)
        sql.sqlSetField("YouCanEatCount", txtYouCanEatCount.Text, clsSqlDB.sqlTipoDati.Numerico)
        ' The subcategory's own Tag decides insert or update, independently of the parent's Tag.
        If CStr(txtSottoCategoria.Tag) = String.Empty Then
            If getVersioneDimostrativa() = True Then Exit Sub
            sql.sqlInsert(False)
        Else
            sql.sqlSetWhere("id_sys", txtSottoCategoria.Tag, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlUpdate(False)
        End If
        If sql.sqlErrorNumber <> 0 Then
            MsgBox(sql.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        Else
            dblID_Sys = sql.sqlID
        End If
        sql = Nothing

        If btnSottocategoriaColore.Tag.ToString = "CHANGE" Then
            ' Passing the id as the second argument recolours articles by id_sca rather than
            ' id_cat.
            UpdateColorArticoli(0, dblID_Sys)
        End If

        ' The subcategory Tag is cleared so the next save inserts a new row while txtCategoria.Tag
        ' keeps the parent; the colour button returns to the default colours with its Tag cleared,
        ' so no colour is written again unless one is picked.
        m_modified = False
        txtSottoCategoria.Tag = String.Empty
        txtSottoCategoria.Clear()
        txtPosizioneSottoCategoria.Clear()
        txtSottoCategoria.Focus()
        txtCentroCosto.Clear()
        txtMonitorComandeSottocategorie.Clear()
        Me.dgVarianti.Rows.Clear()
        cmbQrCode.SelectedIndex = 0
        cmbFineTurno.SelectedIndex = 0
        txtYouCanEatCount.Text = 0
        txtYouCanEatCountPranzo.Text = 0
        btnSottocategoriaColore.Tag = String.Empty
        btnSottocategoriaColore.BackColor = My.Settings.BackColor2
        btnSottocategoriaColore.ForeColor = My.Settings.ForeColor2

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Writes grid rows to categorie_varianti under txtCategoria.Tag, inserting rows whose id_var
    ''' is 0 and updating the others, then reloads the grid.
    ''' </summary>
    Private Sub SalvaVarianti()
        Dim sql As New clsSqlDB
        Dim strMSG As Object = String.Empty
        Dim dblID_Sys As Long = 0
        Dim indice As Integer

        ' EndEdit commits a cell still being edited so its value is the one read below.
        Me.dgVarianti.EndEdit()
        If txtCategoria.Tag = String.Empty Then
            strMSG = "Attenzione, selezionare una Categoria esistente."
            getLanguage("key_message_selez_cat_esistente", strMSG, strMSG, False)
            frmMsgBox.lblText.Text = strMSG
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        ' indice runs from 1 and indice - 1 is the row read, so rows 0 to RowCount - 2 are written
        ' and the last grid row is left out; the codice is TabIndex, a dash and indice, so "3-1"
        ' for the first row when TabIndex is 3.
        For indice = 1 To Me.dgVarianti.RowCount - 1
            sql = New clsSqlDB
            ' A blank or non-numeric id_var gives Val 0, which makes the row an insert.
            dblID_Sys = Val(Me.dgVarianti.Item(Me.dgVarianti.Columns("id_var").Index, indice - 1).Value)

            sql.sqlConnection = connDB
            sql.sqlTable = "categorie_varianti"

            sql.sqlSetField("id_cat", CStr(txtCategoria.Tag), clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("tipo", CStr(dgVarianti("TipoVariante", indice - 1).Value), clsSqlDB.sqlTipoDati.Testo)
            sql.sqlSetField("codice", txtCategoria.TabIndex & "-" & CStr(indice), clsSqlDB.sqlTipoDati.Testo)
            sql.sqlSetField("descrizione", dgVarianti("variante", indice - 1).Value.ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            sql.sqlSetField("prezzo", CStr(dgVarianti("prezzo", indice - 1).Value), clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_meno", CStr(dgVarianti("prezzo_meno", indice - 1).Value), clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_con", CStr(dgVarianti("prezzo_con", indice - 1).Value), clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_senza", CStr(dgVarianti("prezzo_senza", indice - 1).Value), clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("posizione", CStr(dgVarianti("posizione", indice - 1).Value), clsSqlDB.sqlTipoDati.Numerico)

            If dblID_Sys = 0 Then
                sql.sqlInsert(False)
            Else
                sql.sqlSetWhere("id_sys", CStr(dblID_Sys), clsSqlDB.sqlTipoDati.Numerico)
                sql.sqlUpdate(False)
            End If
            ' The first failing row stops the loop with a message; rows already written stay saved
            ' and the grid is not reloaded.
            If sql.sqlErrorNumber <> 0 Then
                MsgBox(sql.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If

        Next
        CompilaVarianti()
    End Sub

    ''' <summary>
    ''' Deletes the category in txtCategoria.Tag only when getCountCategoriaArticoli reports no
    ''' linked articles and the delete-documents permission check passes; with an empty Tag nothing
    ''' happens.
    ''' </summary>
    Private Sub btnEliminaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaCategoria.Click
        Dim strMSG As Object = String.Empty

        If CStr(txtCategoria.Tag) <> String.Empty Then
            If getCountCategoriaArticoli(CLng(txtCategoria.Tag)) > 0 Then
                strMSG = "Attenzione, non è possibile eliminare questa categoria perchè ci sono articoli legati."
                getLanguage("key_no_delete_categoria_causa_articoli", strMSG, strMSG, False)
                MsgBox(strMSG, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then
                recordDelete(connDB, "Categorie", "id_sys", CStr(txtCategoria.Tag), True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same checks and delete as for a category, using the subcategory Tag and its own article
    ''' count.
    ''' </summary>
    Private Sub btnEliminaSottocategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaSottocategoria.Click
        Dim strMSG As String = String.Empty

        If CStr(txtSottocategoria.Tag) <> String.Empty Then
            If getCountSottoCategoriaArticoli(CLng(txtSottocategoria.Tag)) > 0 Then
                strMSG = "Attenzione, non è possibile eliminare questa categoria perchè ci sono articoli legati."
                getLanguage("key_no_delete_categoria_causa_articoli", strMSG, strMSG, False)
                MsgBox(strMSG, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then
                recordDelete(connDB, "Categorie", "id_sys", CStr(txtSottocategoria.Tag), True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' While m_modified is True, MsgBoxExt must return OK for the form to close; any other answer
    ''' keeps it open.
    ''' </summary>
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        If m_modified Then
            If MsgBoxExt("Attenzione, vuoi chiudere senza salvare?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Blocks editing any variant cell until a category id is in txtCategoria.Tag, since saved
    ''' variant rows need it for id_cat.
    ''' </summary>
    Private Sub dgVarianti_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVarianti.CellBeginEdit
        Dim strMessage As String = String.Empty

        If txtCategoria.Tag = String.Empty Then
            strMessage = "Attenzione, selezionare una Categoria esistente."
            getLanguage("key_message_selez_cat_esistente", strMessage, strMessage, False)
            frmMsgBox.lblText.Text = strMessage
            frmMsgBox.ShowDialog()

            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Saves a variant row as soon as it is left with changes: it requires a description,
    ''' normalises the four prices, then inserts or updates the categorie_varianti row for the
    ''' loaded subcategory, or for the category when no subcategory is loaded.
    ''' </summary>
    Private Sub dgVarianti_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVarianti.RowValidating
        Dim sql As Object = New clsSqlDB
        Dim msg As String = String.Empty
        Dim strID As String = String.Empty

        ' Rows left unchanged are not written again.
        If dgVarianti.IsCurrentRowDirty = True Then
            ' Comparing with = Nothing is also True for an empty string, so a blank description
            ' stops the row from being left.
            If dgVarianti("Variante", e.RowIndex).Value = Nothing Then
                msg = "Attenzione, inserire una variante."
                getLanguage("key_message_inserisci_variante", msg, msg, False)
                frmMsgBox.lblText.Text = msg
                frmMsgBox.ShowDialog()

                ' e.Cancel keeps the focus on this row until a description is entered.
                e.Cancel = True
                Exit Sub
            Else
                ' Each price ends as a currency-formatted string: a missing or non-numeric value
                ' becomes 0 with two decimals, and a number is formatted with the default digits.
                If dgVarianti("prezzo", e.RowIndex).Value = Nothing Then
                    dgVarianti("prezzo", e.RowIndex).Value = FormatCurrency("0", 2)
                Else
                    If IsNumeric(dgVarianti("prezzo", e.RowIndex).Value) = False Then
                        dgVarianti("prezzo", e.RowIndex).Value = FormatCurrency("0", 2)
                    Else
                        dgVarianti("prezzo", e.RowIndex).Value = FormatCurrency(dgVarianti("prezzo", e.RowIndex).Value)
                    End If
                End If

                If dgVarianti("prezzo_meno", e.RowIndex).Value = Nothing Then
                    dgVarianti("prezzo_meno", e.RowIndex).Value = FormatCurrency("0", 2)
                Else
                    If IsNumeric(dgVarianti("prezzo_meno", e.RowIndex).Value) = False Then
                        dgVarianti("prezzo_meno", e.RowIndex).Value = FormatCurrency("0", 2)
                    Else
                        dgVarianti("prezzo_meno", e.RowIndex).Value = FormatCurrency(dgVarianti("prezzo_meno", e.RowIndex).Value)
                    End If
                End If

                ' Is Nothing is True only for a null; an empty string goes on to the IsNumeric
                ' branch and still becomes 0.
                If dgVarianti("prezzo_con", e.RowIndex).Value Is Nothing Then
                    dgVarianti("prezzo_con", e.RowIndex).Value = FormatCurrency("0", 2)
                Else
                    If IsNumeric(dgVarianti("prezzo_con", e.RowIndex).Value) = False Then
                        dgVarianti("prezzo_con", e.RowIndex).Value = FormatCurrency("0", 2)
                    Else
                        dgVarianti("prezzo_con", e.RowIndex).Value = FormatCurrency(dgVarianti("prezzo_con", e.RowIndex).Value)
                    End If
                End If

                If dgVarianti("prezzo_senza", e.RowIndex).Value Is Nothing Then
                    dgVarianti("prezzo_senza", e.RowIndex).Value = FormatCurrency("0", 2)
                Else
                    If IsNumeric(dgVarianti("prezzo_senza", e.RowIndex).Value) = False Then
                        dgVarianti("prezzo_senza", e.RowIndex).Value = FormatCurrency("0", 2)
                    Else
                        dgVarianti("prezzo_senza", e.RowIndex).Value = FormatCurrency(dgVarianti("prezzo_senza", e.RowIndex).Value)
                    End If
                End If
                ' Commits the rewritten price cells before they are read for the save.
                Me.dgVarianti.EndEdit(e.RowIndex)
            End If

            ' The id_var column holds the row's id_sys; an id of 0 makes the row an insert.
            strID = dgVarianti(dgVarianti.Columns("id_var").Index, e.RowIndex).Value
            'sql
            sql.sqlConnection = connDB
            sql.sqlTable = "categorie_varianti"
            ' Variants belong to the subcategory when one is loaded, otherwise to the category.
            If Val(txtSottocategoria.Tag) <> 0 Then
                sql.sqlSetField("id_cat", Val(txtSottocategoria.Tag), clsSqlDB.sqlTipoDati.Numerico)
            Else
                sql.sqlSetField("id_cat", Val(txtCategoria.Tag), clsSqlDB.sqlTipoDati.Numerico)
            End If
            Dim strTipo As String = String.Empty
            ' The type code is chosen by the cell's display text, so the TipoVariante item texts
            ' must be exactly these; any other text stores an empty tipo.
            If dgVarianti("TipoVariante", e.RowIndex).Value = "+/-" Then strTipo = "A"
            If dgVarianti("TipoVariante", e.RowIndex).Value = "+" Then strTipo = "+"
            If dgVarianti("TipoVariante", e.RowIndex).Value = "-" Then strTipo = "-"
            If dgVarianti("TipoVariante", e.RowIndex).Value = "Nota" Then strTipo = "N"
            If dgVarianti("TipoVariante", e.RowIndex).Value = "Formato" Then strTipo = "F"
            sql.sqlSetField("tipo", strTipo, clsSqlDB.sqlTipoDati.Testo)
            ' The codice here uses the 0-based row index, so with TabIndex 3 the first row gets
            ' "3-0".
            sql.sqlSetField("codice", txtCategoria.TabIndex & "-" & CStr(e.RowIndex), clsSqlDB.sqlTipoDati.Testo)
            sql.sqlSetField("descrizione", dgVarianti("variante", e.RowIndex).Value.ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            sql.sqlSetField("prezzo", dgVarianti("prezzo", e.RowIndex).Value, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_meno", dgVarianti("prezzo_meno", e.RowIndex).Value, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_con", dgVarianti("prezzo_con", e.RowIndex).Value, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("prezzo_senza", dgVarianti("prezzo_senza", e.RowIndex).Value, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlSetField("posizione", dgVarianti("posizione", e.RowIndex).Value, clsSqlDB.sqlTipoDati.Numerico)

            If strID = 0 Then
                sql.sqlInsert()
                ' The new id is stored in id_var so the next validation of this row updates it
                ' rather than inserting it again.
                dgVarianti(dgVarianti.Columns("id_var").Index, e.RowIndex).Value = sql.sqlID
            Else
                sql.sqlSetWhere("id_sys", strID, clsSqlDB.sqlTipoDati.Numerico)
                sql.sqlUpdate()
            End If

            m_modified = False

            ' A database error is only shown; the row is not cancelled, so the grid moves on.
            If sql.sqlErrorNumber <> 0 Then MsgBox(sql.sqlErrorDescription, MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Opens frmVarianti for a new variant under the loaded subcategory, or under the category when
    ''' there is none; with neither id nothing happens.
    ''' </summary>
    Private Sub btnAddVariante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddVariante.Click
        Dim Frm As New frmVarianti
        Dim dlgResult As Windows.Forms.DialogResult
        Dim intIDsottocategoria As Integer = 0
        Dim NewID As Long

        If Val(txtSottocategoria.Tag) <> 0 Then
            intIDsottocategoria = Val(txtSottocategoria.Tag)
        Else
            intIDsottocategoria = Val(txtCategoria.Tag)
        End If

        If intIDsottocategoria <> 0 Then
            Frm.m_id_sottocategoria = intIDsottocategoria
            Frm.m_sottocategoria = txtSottoCategoria.Text
            dlgResult = Frm.ShowDialog()
            ' m_id_variante is read after the dialog closes and before Dispose, and carries the id
            ' that CompilaVarianti scrolls to.
            NewID = Frm.m_id_variante
            Frm.Dispose()
            If dlgResult = Windows.Forms.DialogResult.OK Then
                CompilaVarianti(NewID)
                ' Calling itself again reopens a blank dialog after each confirmed add, so
                ' variants can be entered one after another until the dialog ends with anything
                ' but OK; each round adds a nested call.
                Call btnAddVariante_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a target id and inserts a copy of every grid row under that id_cat; a non-numeric
    ''' answer, including the empty string a cancelled InputBox returns, copies nothing.
    ''' </summary>
    Private Sub CopiaVarianti()
        Dim sql As clsSqlDB
        Dim intIndice As Integer = 0
        Dim strTipo As String = String.Empty
        Dim strRifTo As String = InputBox("Inserire id variante")

        If IsNumeric(strRifTo) Then
            For intIndice = 0 To Me.dgVarianti.RowCount - 1
                sql = New clsSqlDB
                strTipo = String.Empty

                sql.sqlConnection = connDB
                sql.sqlTable = "Categorie_Varianti"

                sql.sqlSetField("id_cat", strRifTo, clsSqlDB.sqlTipoDati.Numerico)
                If Me.dgVarianti.Rows(intIndice).Cells("TipoVariante").Value = 0 Then strTipo = "A"
                If Me.dgVarianti.Rows(intIndice).Cells("TipoVariante").Value = 1 Then strTipo = "+"
                If Me.dgVarianti.Rows(intIndice).Cells("TipoVariante").Value = 2 Then strTipo = "-"
                If Me.dgVarianti.Rows(intIndice).Cells("TipoVariante").Value = 3 Then strTipo = "N"
                sql.sqlSetField("tipo", strTipo, clsSqlDB.sqlTipoDati.Testo)
                ' Copies get "-" as codice and no posizione, and the first failed insert stops the
                ' copy while earlier copies are kept.
                sql.sqlSetField("codice", "-", clsSqlDB.sqlTipoDati.Testo)
                sql.sqlSetField("descrizione", Me.dgVarianti.Rows(intIndice).Cells("Variante").Value, clsSqlDB.sqlTipoDati.Testo)
                sql.sqlSetField("prezzo", Me.dgVarianti.Rows(intIndice).Cells("Prezzo").Value, clsSqlDB.sqlTipoDati.Numerico)
                sql.sqlSetField("prezzo_meno", Me.dgVarianti.Rows(intIndice).Cells("Prezzo_meno").Value, clsSqlDB.sqlTipoDati.Numerico)
                sql.sqlSetField("prezzo_con", Me.dgVarianti.Rows(intIndice).Cells("Prezzo_con").Value, clsSqlDB.sqlTipoDati.Numerico)
                sql.sqlSetField("prezzo_senza", Me.dgVarianti.Rows(intIndice).Cells("Prezzo_senza").Value, clsSqlDB.sqlTipoDati.Numerico)

                sql.sqlInsert(False)
                If sql.sqlErrorNumber <> 0 Then
                    MsgBox(sql.sqlErrorDescription, MsgBoxStyle.Critical)
                    Exit Sub
                End If

                sql = Nothing

                Me.DialogResult = Windows.Forms.DialogResult.OK
            Next
        End If
    End Sub

    ''' <summary>
    ''' One numeric validator serves the monitor and YouCanEat boxes; whatever ValidateControl
    ''' returns becomes e.Cancel, so True keeps the focus in the box.
    ''' </summary>
    Private Sub txtMonitor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMonitorComandeCategorie.Validating, txtMonitorComandeSottocategorie.Validating, txtYouCanEatCount.Validating, txtYouCanEatCountPranzo.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    ''' <summary>
    ''' Deletes the first selected variant by its id_var; AndAlso runs the delete only after the
    ''' permission check passes, and the grid reloads only when both succeed.
    ''' </summary>
    Private Sub btnDeleteVariante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteVariante.Click
        Dim Id_variante As Long = 0

        If Me.dgVarianti.SelectedRows.Count = 0 Then Exit Sub

        Id_variante = dgVarianti("id_var", dgVarianti.SelectedRows(0).Index).Value

        If getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) AndAlso _
            recordDelete(connDB, "categorie_varianti", "id_sys", CStr(Id_variante), True) Then
            CompilaVarianti()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the article cell of a data row opens frmVarianti on that variant; RowIndex is -1
    ''' for the header row, which the first test excludes.
    ''' </summary>
    Private Sub dgVarianti_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVarianti.CellClick
        Dim prod_da_ric As String

        If e.RowIndex >= 0 AndAlso e.ColumnIndex = Me.dgVarianti.Columns("Articolo").Index Then
            prod_da_ric = dgVarianti("id_var", e.RowIndex).Value.ToString
            Dim result As DialogResult

            Dim intIDsottocategoria As Integer = 0
            Dim NewID As Long

            If Val(txtSottocategoria.Tag) <> 0 Then
                intIDsottocategoria = Val(txtSottocategoria.Tag)
            Else
                intIDsottocategoria = Val(txtCategoria.Tag)
            End If

            If intIDsottocategoria <> 0 Then
                Dim Frm As New frmVarianti
                Frm.m_id_variante = prod_da_ric
                Frm.m_id_sottocategoria = intIDsottocategoria
                Frm.m_sottocategoria = txtSottoCategoria.Text
                result = Frm.ShowDialog()
                NewID = Frm.m_id_variante
                Frm.Dispose()
                ' On OK the grid reloads and scrolls to the id the dialog returns.
                If result = Windows.Forms.DialogResult.OK Then
                    CompilaVarianti(NewID)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every key that reaches this handler sets m_modified, including F2 and keys that change
    ''' nothing.
    ''' </summary>
    Private Sub frmCategorie_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim rip_fisc As Integer = 0
        Dim id_sca As Integer = Val(txtSottocategoria.Tag)
        m_modified = True
        If e.KeyCode = Keys.F2 Then
            ' F2 works only when a subcategory is loaded, because the update targets its articles
            ' by id_sca.
            If id_sca > 0 Then
                Dim strIva As String = InputBox("Inserire aliquota iva da aggiornare per gli articoli:")
                strIva = strIva.Replace(",", ".")
                ' Cancelling the InputBox, or typing a non-numeric or zero rate, gives Val 0 and
                ' stops here.
                If Val(strIva) > 0 Then
                    If MsgBox("Vuoi aggiornare l'iva alla sottocategoria " & txtSottocategoria.Text & vbCrLf & vbCrLf & "Con aliquota: " & strIva, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Categorie fiscali
                        If Val(strIva) = 10 Then rip_fisc = 1
                        If Val(strIva) = 4 Then rip_fisc = 2
                        If Val(strIva) = 22 Then rip_fisc = 3
                        If strIva = 0 Then rip_fisc = 4
                        ' The rate maps to a fiscal department: 10→1, 4→2, 22→3, 0→4, and any
                        ' other rate →0. A comma is read as a dot, and the invariant format writes
                        ' it back with a dot. For example, "5,5" or "5.5" gives iva=5.5 and
                        ' Reparto_Fiscale=0.
                        ExecuteQuery("UPDATE Articoli " & _
                                     " SET iva=" & Val(strIva).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", Reparto_Fiscale=" & rip_fisc & _
                                     " WHERE id_sca=" & id_sca, True, Nothing)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the colour dialog seeded with the button's colours; on OK the button keeps the choice
    ''' and its Tag becomes "CHANGE" for the next save.
    ''' </summary>
    Private Sub btnCategoriaColore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategoriaColore.Click
        Dim frmColor As New frmSetColor

        frmColor.m_back_color = btnCategoriaColore.BackColor
        frmColor.m_fore_color = btnCategoriaColore.ForeColor

        If frmColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            btnCategoriaColore.Tag = "CHANGE"
            btnCategoriaColore.BackColor = frmColor.m_back_color
            btnCategoriaColore.ForeColor = frmColor.m_fore_color

            ' For a saved category the user may also recolour all its articles at once,
            ' overwriting colours already set (bolForce True), whereas a save recolours only
            ' articles without colours.
            If CStr(txtCategoria.Tag) <> String.Empty Then
                If MsgBoxExt("Vuoi aggiornare i colori degli articoli associati?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                    UpdateColorArticoli(Val(txtCategoria.Tag), 0, True)
                End If
            End If
        End If
        frmColor.Dispose()
    End Sub

    ''' <summary>
    ''' Works like the category colour button, for the subcategory and its articles by id_sca.
    ''' </summary>
    Private Sub btnSottocategoriaColore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSottocategoriaColore.Click
        Dim frmColor As New frmSetColor

        frmColor.m_back_color = btnSottocategoriaColore.BackColor
        frmColor.m_fore_color = btnSottocategoriaColore.ForeColor

        If frmColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            btnSottocategoriaColore.Tag = "CHANGE"
            btnSottocategoriaColore.BackColor = frmColor.m_back_color
            btnSottocategoriaColore.ForeColor = frmColor.m_fore_color

            If CStr(txtSottocategoria.Tag) <> String.Empty Then
                If MsgBoxExt("Vuoi aggiornare i colori degli articoli associati?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                    UpdateColorArticoli(0, Val(txtSottocategoria.Tag), True)
                End If
            End If
        End If
        frmColor.Dispose()
    End Sub

    ''' <summary>
    ''' Recolours the Articoli rows of a category, a subcategory or both, using the colours
    ''' currently on the two colour buttons rather than any argument; an id of 0 skips that part.
    ''' </summary>
    Private Sub UpdateColorArticoli(Optional ByVal id_cat As Integer = 0, Optional ByVal id_sca As Integer = 0, Optional ByVal bolForce As Boolean = False)
        Dim strSQL As String = String.Empty

        If id_cat > 0 Then
            strSQL = "UPDATE  Articoli " & _
                     " SET CellBackColor=" & btnCategoriaColore.BackColor.ToArgb & ", CellforeColor=" & btnCategoriaColore.ForeColor.ToArgb & _
                     " WHERE id_cat=" & id_cat
            ' Without bolForce only articles missing a colour change: a 0 or null in either column
            ' makes both columns take the new values.
            If bolForce = False Then strSQL = strSQL & " AND (CellBackColor=0 OR CellBackColor IS NULL OR CellForeColor=0 OR CellForeColor IS NULL)"

            ExecuteQuery(strSQL, True, Nothing)
        End If

        If id_sca > 0 Then
            strSQL = "UPDATE  Articoli " & _
                     " SET CellBackColor=" & btnSottocategoriaColore.BackColor.ToArgb & ", CellforeColor=" & btnSottocategoriaColore.ForeColor.ToArgb & _
                     " WHERE id_sca=" & id_sca
            If bolForce = False Then strSQL = strSQL & " AND (CellBackColor=0 OR CellBackColor IS NULL OR CellForeColor=0 OR CellForeColor IS NULL)"

            ExecuteQuery(strSQL, True, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the subcategory's ECR choice in step with the category's whenever the category
    ''' selection changes.
    ''' </summary>
    Private Sub cmbCategoriaEcr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategoriaEcr.SelectedIndexChanged
        cmbSottocategoriaEcr.Text = cmbCategoriaEcr.Text
    End Sub

    ''' <summary>
    ''' Uses the default instance of frmTraduzioneLista; disposing it after the dialog means the
    ''' next use of the default instance gets a new form.
    ''' </summary>
    Private Sub btnTraduzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraduzioni.Click
        frmTraduzioneLista.m_tipo = "C"
        frmTraduzioneLista.ShowDialog()
        frmTraduzioneLista.Dispose()
    End Sub


    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ' Focus goes to the description box of the panel in use before ApriTastieraRalveRixNew
        ' runs.
        If m_Tipo = "S" Then
            txtSottoCategoria.Focus()
        Else
            txtCategoria.Focus()
        End If
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub
End Class
