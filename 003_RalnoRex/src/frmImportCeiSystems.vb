''' <summary>
''' Moves a cash-register setup, read from a folder the user picks, into the application database,
''' one target table per routine. The buttons start ImportCeiSystems, which runs the article import
''' under a single error handler and closes the form only when that import completes. Each routine
''' follows the same pattern: it reads the source rows into a DataTable (from the current database,
''' from an Access connection, or from a semicolon or line-based text file), empties the target
''' table when m_delete_db is set, and then inserts one row at a time through a new clsSqlDB while
''' updating pBar, lblLogTitolo and txtLog. Some routines depend on tables that others fill.
''' Articles map departments and outputs through the CATEGORIE and STAMPANTI rows already in the
''' database. Documents find clients by the GuidCloud that the client import stores, and they take
''' their user ID from m_login_import, which the operator import sets.
''' </summary>
Public Class frmImportCeiSystems
    ''' <summary>
    ''' Starts as True and nothing in this class changes it. Every routine that checks it empties
    ''' its target table before inserting, so running an import again replaces the rows rather than
    ''' adding duplicates.
    ''' </summary>
    Private m_delete_db As Boolean = True
    ''' <summary>
    ''' Public so that the code opening the form can set it. ImportPosMasterAzienda uses it as the
    ''' id_sys in the WHERE of its update, so it decides which single Attività row gets the imported
    ''' company data. If it is left at 0, the update targets id_sys = 0.
    ''' </summary>
    Public m_azienda_id As Long = 0
    ''' <summary>
    ''' Filled only by ImportPosMasterOperatori, when the support account's insert succeeds. If that
    ''' insert fails, or if the operator import has not run in this form instance, it stays 0 and
    ''' documents are written with id_usr 0.
    ''' </summary>
    Private m_login_import As Integer = 0

    ''' <summary>
    ''' On a form shown modally, setting DialogResult hides the form and returns No to the caller,
    ''' which is the same result as the close button.
    ''' </summary>
    Private Sub frmImportCeiSystems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' The shared formatting is applied first, so the font set below for the folder box is not
    ''' replaced by it.
    ''' </summary>
    Private Sub frmImportCeiSiytems_Load(sender As Object, e As EventArgs) Handles Me.Load
        uiFormatForm(Me, True, False)

        ' A large bold font for the path box, with no text left selected after the form loads.
        txtAppFolder.Font = New Font("Verdana", 14.25!, FontStyle.Bold)
        txtAppFolder.SelectionLength = 0

        ' Stays empty until an import writes its "Import table: n/total" progress here.
        lblLogTitolo.Text = String.Empty
        ' Checked by default, so the document import reads only documents dated from 1 January of
        ' the current year unless the user clears the box.
        chkAnno.Checked = True
    End Sub
    ''' <summary>
    ''' Same result as pressing Escape. The caller gets No whether or not an import has run.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' The only check is for an empty path. A path that does not exist, or one made of spaces,
    ''' passes here, and the failure surfaces later inside the import.
    ''' </summary>
    Private Sub btnConferma_Click(sender As Object, e As EventArgs) Handles btnImporta.Click
        If txtAppFolder.Text = String.Empty Then
            MsgBoxExt("Attenzione, percorso non valido!", True, True, False, Nothing, "")
            Exit Sub
        End If

        ' Disabled so that a second click cannot start a parallel import. The form closes when the
        ' import ends, and the button comes back only when the import fails.
        Me.btnImporta.Enabled = False

        ' ImportCeiSystems reports success and failure itself and closes the form when it
        ' succeeds, so its return value is not used here.
        ImportCeiSystems()
    End Sub
    ''' <summary>
    ''' Choosing a folder starts the import at once. This path skips the empty-path check and leaves
    ''' btnImporta enabled while the import runs.
    ''' </summary>
    Private Sub btnSceltaCartella_Click(sender As Object, e As EventArgs) Handles btnSceltaCartella.Click
        Dim olnFile As New FolderBrowserDialog

        ' Opens the browser on the folder already typed, so the user can confirm it or move from
        ' it.
        olnFile.SelectedPath = txtAppFolder.Text

        If olnFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txtAppFolder.Text = olnFile.SelectedPath

            ' Runs only when the user confirms with OK. Cancelling leaves the text box and the
            ' database untouched.
            ImportCeiSystems()
        End If

        ' Runs after the import has returned, including when the import closed the form.
        olnFile.Dispose()
    End Sub

    ''' <summary>
    ''' An error raised inside the called import ends that call early and is shown to the user.
    ''' Only a completed import fills the bar, shows the success message and closes the form.
    ''' </summary>
    Private Function ImportCeiSystems() As Boolean

        ' The handler covers every statement run by the called import, including errors raised
        ' deep inside it, such as a failed conversion of a source field. The first error skips the
        ' rest of that import, so the rows already inserted stay in the database.
        On Error GoTo ErroreImport

        ' Runs the article import with its own category and printer lookups.
        ImportCeiArticoli()

        ' The bar is forced to full here because the import routines set their own Maximum and may
        ' not reach it.
        Me.pBar.Value = Me.pBar.Maximum

        MsgBox("Importazione terminata con successo!", MsgBoxStyle.Information)

        ' Closing a modal form this way gives the caller a DialogResult of Cancel, unlike the No
        ' from Escape or the close button.
        Me.Close()
        ' Without this exit, control would fall through into the error handler after a successful
        ' import.
        Exit Function

ErroreImport:
        ' The error is added to the visible log with a timestamp, so it stays on screen after the
        ' message box is dismissed.
        txtLog.Text &= Now & " - Errore " & Err.Description & vbNewLine
        MsgBox("Importazione non completata: " & Err.Description, MsgBoxStyle.Critical)
        ' Re-enabling the button lets the user correct the folder and run again. With m_delete_db
        ' set, the next run first empties the tables it imports.
        Me.btnImporta.Enabled = True
    End Function
    ''' <summary>
    ''' Builds one Articoli row per source row. Each article is linked to a subcategory found by the
    ''' department name in CATEGORIE, and to a printer found by its output code in STAMPANTI. When
    ''' no subcategory matches, a VARIE family is created once per call and the missing subcategory
    ''' is created under it. Prices 2 to 5 fall back to price 1, and the colours come from the
    ''' article or from its department depending on a flag.
    ''' </summary>
    Private Function ImportCeiArticoli() As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Articoli"
        Dim nCount As Integer = 0

        Dim nFamiglia As Long = 0

        Dim rsCategoria, rsUscite, rsSubGruppi As DataTable
        ' The whole CATEGORIE table is held in memory for the Select lookups below. It is reloaded
        ' after every category insert, so later rows with the same department find the new
        ' category instead of creating it again.
        rsCategoria = getDataTable("SELECT * FROM CATEGORIE", "Table", Nothing, True)
        ' Printers are matched by GuidCloud, which ImportPosMasterStampanti fills with the source
        ' IdUscita.
        rsUscite = getDataTable("SELECT * FROM STAMPANTI", "Table", Nothing, True)

        ' The table is emptied only when its source was read: nothing here loads rsSubGruppi, so the
        ' import stops below with the articles left as they are.
        If m_delete_db = True AndAlso rsSubGruppi IsNot Nothing Then
            Call ExecuteQuery("DELETE FROM " & sTable, True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        ' The bar is reset for each table, so its range is the row count of the current source
        ' only.
        pBar.Minimum = 0
        pBar.Maximum = rsSubGruppi.Rows.Count
        pBar.Value = 0

        For Each oRow As DataRow In rsSubGruppi.Rows
            nCount += 1
            lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rsSubGruppi.Rows.Count
            lblLogTitolo.Refresh()

            ' Each row gets its own clsSqlDB bound to connDB and the target table, so every insert
            ' starts from a fresh object.
            ocn = New clsSqlDB
            ocn.sqlConnection = connDB
            ocn.sqlTable = sTable

            ' The source Codice is kept as GuidCloud, and the supplier string becomes the article
            ' code. The supplier string is also stored as CodiceFornitore further down.
            ocn.sqlSetField("GuidCloud", oRow("Codice").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Codice", oRow("StringaFornitore").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("barcode", oRow("barcode").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("ProgressivoEdicola", "", clsSqlDB.sqlTipoDati.Testo)
            ' A negative article order sends the article to position 999. Any other value builds
            ' the position by placing the department order in front of the article order.
            ' CInt("00") evaluates to 0, so FormatNumber prints the article order with no decimals
            ' and no padding. For example, department 3 with article 5 gives 35, and with article
            ' 12 gives 312. An empty article order passes Val as 0, and then CInt fails, which
            ' ends the import through the handler in ImportCeiSystems.
            If Val(oRow("OrdinaleArticolo").ToString) < 0 Then
                ocn.sqlSetField("posizione", 999, clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("posizione", oRow("OrdinaleReparto").ToString & FormatNumber(CInt(oRow("OrdinaleArticolo").ToString), CInt("00")), clsSqlDB.sqlTipoDati.Numerico)
            End If
            ' Front-page articles get favourite type 1 and keep their front-page order. All other
            ' articles get type 0 and order 0.
            If oRow("PrimaPagina") = True Then
                ocn.sqlSetField("PreferitiTipo", 1, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Preferiti", oRow("OrdinalePrima").ToString, clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("PreferitiTipo", 0, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Preferiti", 0, clsSqlDB.sqlTipoDati.Numerico)
            End If

            ' The name is taken from DescrizioneN and falls back to DescrizioneB when DescrizioneN
            ' is empty. Both are uppercased. DescrizioneB is also copied into Note.
            If oRow("DescrizioneN").ToString = String.Empty Then
                ocn.sqlSetField("articolo", oRow("DescrizioneB").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            Else
                ocn.sqlSetField("articolo", oRow("DescrizioneN").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            End If

            ocn.sqlSetField("descrizione", oRow("Descrizione2").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("allergeni", String.Empty, clsSqlDB.sqlTipoDati.Testo)

            ' Every imported article is measured in pieces.
            ocn.sqlSetField("Um", "PZ", clsSqlDB.sqlTipoDati.Testo)

            Dim rsByReparto As DataRow()
            ' id_rif>0 limits the search to subcategories, which are the rows that have a parent.
            ' Single quotes in the department name are doubled so that a name such as DELL'OLIO
            ' stays one string inside the Select expression. DataTable.Select compares strings
            ' without regard to case by default, so a lowercase department still matches an
            ' uppercased category.
            rsByReparto = rsCategoria.Select("id_rif>0 AND descrizione='" & oRow("reparto").ToString.Replace("'", "''") & "'")
            If rsByReparto.Length > 0 Then
                ' The first match supplies the parent category (its id_rif), the subcategory
                ' itself (its id_sys) and the description.
                ocn.sqlSetField("id_cat", rsByReparto(0)("id_rif").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("id_sca", rsByReparto(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("categoria", rsByReparto(0)("Descrizione").ToString, clsSqlDB.sqlTipoDati.Testo)
            Else
                ' nFamiglia stays nonzero after the first creation, so at most one VARIE family is
                ' added per call, however many departments are missing.
                If nFamiglia = 0 Then
                    nFamiglia = AddCategoryNew("VARIE", 0, 999)
                    ' Reloaded so that the next rows' Select sees the new family.
                    rsCategoria = getDataTable("SELECT * FROM CATEGORIE", "Table", Nothing, True)
                End If

                Dim nSubCategoria As Long
                ' A second lookup by name through getCategoriaFromName. Only when it returns 0 is
                ' a new subcategory added under VARIE.
                nSubCategoria = getCategoriaFromName(oRow("reparto").ToString, False)
                If nSubCategoria = 0 Then
                    nSubCategoria = AddCategoryNew(oRow("reparto").ToString, nFamiglia, 999)
                    rsCategoria = getDataTable("SELECT * FROM CATEGORIE", "Table", Nothing, True)
                End If

                ' Articles without a matched subcategory are linked to the VARIE family and the
                ' found or created subcategory, with an empty category text.
                ocn.sqlSetField("id_cat", nFamiglia, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("id_sca", nSubCategoria, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("categoria", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            End If
            ocn.sqlSetField("GestioneMagazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("TakeAway", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' VAT is fixed at 10 for both the sale rate and the purchase rate of every imported
            ' article.
            ocn.sqlSetField("iva", 10, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("ivaA", 10, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("PrezzoA", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Listino1", oRow("Prezzo1"), clsSqlDB.sqlTipoDati.Numerico)
            ' A price of 0 in lists 2 to 5 is replaced by price 1. For example, with Prezzo1 4.50,
            ' Prezzo2 0 and Prezzo3 5.00, Listino2 is 4.50 and Listino3 is 5.00.
            If oRow("Prezzo2") = 0 Then
                ocn.sqlSetField("Listino2", oRow("Prezzo1"), clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("Listino2", oRow("Prezzo2"), clsSqlDB.sqlTipoDati.Numerico)
            End If
            If oRow("Prezzo3") = 0 Then
                ocn.sqlSetField("Listino3", oRow("Prezzo1"), clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("Listino3", oRow("Prezzo3"), clsSqlDB.sqlTipoDati.Numerico)
            End If
            If oRow("Prezzo4") = 0 Then
                ocn.sqlSetField("Listino4", oRow("Prezzo1"), clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("Listino4", oRow("Prezzo4"), clsSqlDB.sqlTipoDati.Numerico)
            End If
            If oRow("Prezzo5") = 0 Then
                ocn.sqlSetField("Listino5", oRow("Prezzo1"), clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("Listino5", oRow("Prezzo5"), clsSqlDB.sqlTipoDati.Numerico)
            End If
            ocn.sqlSetField("visibile", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("visibile_cliente", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Sincronizza", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("richiedi_quantita", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' The source stock level becomes the minimum stock threshold.
            ocn.sqlSetField("QntScortaMinima", oRow("Scorta").ToString, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("reparto_fiscale", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Note", oRow("DescrizioneB").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)

            Dim rsUsciteArticolo As DataRow()
            ' An output code with no matching printer gives StampanteReparto 0.
            rsUsciteArticolo = rsUscite.Select("GuidCloud='" & oRow("uscita").ToString & "'")
            If rsUsciteArticolo.Length > 0 Then
                ocn.sqlSetField("StampanteReparto", rsUsciteArticolo(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("StampanteReparto", 0, clsSqlDB.sqlTipoDati.Numerico)
            End If

            ocn.sqlSetField("MenuGiorno", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("MenuGiornoPrezzoFisso", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' Today is a date with no time part, so every article imported in one run gets the
            ' same modification date.
            ocn.sqlSetField("DataModifica", Today, clsSqlDB.sqlTipoDati.DataOra)
            ocn.sqlSetField("Cantina", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Regione", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Annata", "", clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("TempoProduzione", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("id_for", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("CodiceFornitore", oRow("StringaFornitore").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("ControllaPrezzoZero", False, clsSqlDB.sqlTipoDati.Booleano)
            ocn.sqlSetField("TipoScadenza", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' A new GUID is generated for each article on every run, so the same source article
            ' gets a different GuidArticolo each time it is imported.
            ocn.sqlSetField("GuidArticolo", Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)
            ' A flag value of 1 keeps the article's own colours. Any other value copies the
            ' department colours, RepBackColor and RepForeColor.
            If oRow("ColorePersonalizzato").ToString = 1 Then
                ocn.sqlSetField("CellBackColor", oRow("BackColor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("CellForeColor", oRow("ForeColor").ToString, clsSqlDB.sqlTipoDati.Numerico)
            Else
                ocn.sqlSetField("CellBackColor", oRow("RepBackColor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("CellForeColor", oRow("RepForeColor").ToString, clsSqlDB.sqlTipoDati.Numerico)
            End If

            ocn.sqlInsert(False)

            Dim nID As Long = ocn.sqlID

            ' A failed insert is logged and the loop moves on, so one bad row does not stop the
            ' table.
            If ocn.sqlErrorNumber <> 0 Then
                txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                txtLog.Refresh()
            End If

            ' The bar advances once per source row, whether or not the insert succeeded.
            pBar.Value += 1
            pBar.Refresh()
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        ' The tables are released only when the loop completes. An error raised earlier leaves the
        ' handler in ImportCeiSystems to report it.
        rsSubGruppi.Dispose()
        rsCategoria.Dispose()
        rsUscite.Dispose()

    End Function
    ''' <summary>
    ''' Builds a two-level category tree. Each source group becomes a top-level category with id_rif
    ''' 0. Then every row of rsReparti is inserted as a child of that group, with id_rif set to the
    ''' group's new ID. Every row of rsIng is attached as a variant to each child in
    ''' Categorie_Varianti. The inner loop walks all of rsReparti for every group.
    ''' </summary>
    Private Function ImportCeiCategorie() As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Categorie"
        Dim nCount As Integer = 0

        Dim rsGruppi, rsReparti, rsIng As DataTable

        ' The table is emptied only when its source was read: nothing here loads rsGruppi, so the
        ' import stops below with the categories left as they are.
        If m_delete_db = True AndAlso rsGruppi IsNot Nothing Then
            Call ExecuteQuery("DELETE FROM " & sTable, True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rsGruppi.Rows.Count
        pBar.Value = 0

        For Each oRow As DataRow In rsGruppi.Rows
            nCount += 1
            lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rsGruppi.Rows.Count
            lblLogTitolo.Refresh()

            ' Groups with an empty description insert nothing, not even their departments, but the
            ' bar still advances for them.
            If oRow("descrizione").ToString <> String.Empty Then
                ocn = New clsSqlDB
                ocn.sqlConnection = connDB
                ocn.sqlTable = sTable

                ocn.sqlSetField("GuidCloud", oRow("IDGruppo").ToString, clsSqlDB.sqlTipoDati.Testo)
                ocn.sqlSetField("descrizione", oRow("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                ' The source order becomes the position, and the active flag is stored as a
                ' Boolean visibility.
                ocn.sqlSetField("posizione", oRow("ordinale").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("id_rif", 0, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("id_rep", 0, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("visibile", oRow("attivo").ToString, clsSqlDB.sqlTipoDati.Booleano)
                ocn.sqlSetField("monitor_comande", 0, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("qr_code", 0, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("gestione_magazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
                ' The cost centre keeps at most the first 20 characters of the uppercased
                ' description. For example, a 25-character name keeps its first 20.
                If oRow("descrizione").ToString.Length > 20 Then
                    ocn.sqlSetField("centro_costo", Mid(oRow("descrizione").ToString.ToUpper, 1, 20), clsSqlDB.sqlTipoDati.Testo)
                Else
                    ocn.sqlSetField("centro_costo", oRow("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                End If
                ocn.sqlSetField("back_color", oRow("backcolor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("fore_color", oRow("forecolor").ToString, clsSqlDB.sqlTipoDati.Numerico)

                ocn.sqlInsert(False)

                If ocn.sqlErrorNumber <> 0 Then
                    txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                    txtLog.Refresh()
                End If

                Dim nID As Long
                ' The new group ID becomes the parent id_rif of every department inserted in the
                ' loop below.
                nID = ocn.sqlID

                Dim guidGruppo As Long
                guidGruppo = Val(oRow("IDGruppo").ToString)

                For Each oRowR As DataRow In rsReparti.Rows
                    Dim guidReparto As Long
                    guidReparto = Val(oRowR("IDReparto").ToString)

                    If oRow("descrizione").ToString <> String.Empty Then
                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = sTable

                        ' The department's source ID is stored as GuidCloud, the same way the
                        ' group's ID is stored for the group.
                        ocn.sqlSetField("GuidCloud", oRowR("IDReparto").ToString, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("descrizione", oRowR("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("posizione", oRowR("ordinale").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("id_rif", nID, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("id_rep", 0, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("visibile", oRowR("attivo").ToString, clsSqlDB.sqlTipoDati.Booleano)
                        ocn.sqlSetField("monitor_comande", 0, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("qr_code", 0, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("gestione_magazzino", 1, clsSqlDB.sqlTipoDati.Numerico)
                        If oRowR("descrizione").ToString.Length > 20 Then
                            ocn.sqlSetField("centro_costo", Mid(oRowR("descrizione").ToString.ToUpper, 1, 20), clsSqlDB.sqlTipoDati.Testo)
                        Else
                            ocn.sqlSetField("centro_costo", oRowR("descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                        End If

                        If oRowR("backcolor").ToString <> -4144960 Then
                            ocn.sqlSetField("back_color", oRowR("backcolor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Else
                            ocn.sqlSetField("back_color", oRowR("backcolor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        End If

                        If oRowR("backcolor").ToString <> -16777216 Then
                            ocn.sqlSetField("fore_color", oRowR("forecolor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Else
                            ocn.sqlSetField("fore_color", oRowR("forecolor").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        End If

                        ocn.sqlInsert(False)
                    End If

                    Dim nIDsub As Long
                    ' Read after the department insert, this is the ID that the variants below are
                    ' attached to through id_cat.
                    nIDsub = ocn.sqlID

                    If ocn.sqlErrorNumber <> 0 Then
                        txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                        txtLog.Refresh()
                    End If

                    ' Variants are not filtered per department. Each row of rsIng is inserted once
                    ' for every department of every group.
                    For Each oRowV As DataRow In rsIng.Rows

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Categorie_Varianti"

                        ocn.sqlSetField("id_cat", nIDsub, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("id_art", 0, clsSqlDB.sqlTipoDati.Numerico)
                        ' Variants are inserted with type A, article ID 0 and position 0, so they
                        ' belong to the category and not to a single article.
                        ocn.sqlSetField("tipo", "A", clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("descrizione", oRowV("DescrizioneB").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                        ' The four prices cover adding, removing, "with" and "without" the
                        ' ingredient, each copied from the matching source column.
                        ocn.sqlSetField("prezzo", oRowV("PrezzoPiu").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("prezzo_meno", oRowV("PrezzoMeno").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("prezzo_con", oRowV("PrezzoCon").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("prezzo_senza", oRowV("PrezzoSenza").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("posizione", 0, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)

                        If ocn.sqlErrorNumber <> 0 Then
                            txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                            txtLog.Refresh()
                        End If
                    Next
                Next
            End If

            pBar.Value += 1
            pBar.Refresh()
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rsGruppi.Dispose()
    End Function
    ''' <summary>
    ''' Replaces Utenti with a support account followed by one user per operator in the Access
    ''' Operatori table. Operator PINs are left-padded to three digits and used both as password and
    ''' as handheld code. Regular users get a shorter module list than the support account, and
    ''' attendance tracking is turned on for them.
    ''' </summary>
    Private Function ImportPosMasterOperatori(ByRef oConn As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Utenti"
        Dim nCount As Integer = 0
        Dim rs As DataTable
        ' The condition drops operators with an empty name. In SQL, a comparison with NULL is not
        ' true, so operators with a NULL name are dropped as well.
        rs = getAccessDataTable(oConn, "SELECT * FROM Operatori WHERE Operatore<>'' ", True)

        If m_delete_db = True Then
            Call ExecuteQuery("DELETE FROM " & sTable, True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rs.Rows.Count
        pBar.Value = 0

        ' A support account is inserted before the source operators. It has no PIN, so no one logs
        ' in with it. The ID returned by its insert becomes m_login_import, which owns every
        ' imported document.
        ocn = New clsSqlDB
        ocn.sqlConnection = connDB
        ocn.sqlTable = sTable

        ocn.sqlSetField("cognome", "SUPPORTO", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("nome", "TECNICO", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("utente", "ADMIN", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("password", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("CodicePalmare", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Rfid", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("tipo", "A", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Moduli", "K01;K02;K03;K04;K05;K06;K07;K08;K09;K10;K11;K12;K13;K14;K15;K16;K17;K18;K64;K19;K20;K21;K22;K23;K30;K51;K52;K53;K54;K31;K32;K33;K34;K50;K44;K35;K36;K37;K38;K39;K40;K41;K42;K45;K43;K60;K46;K49;K47;K48;K55;K56;K57;K58;K59;K61;K62;K63;K65;", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("AppWebCam", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("ScontoMax", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("GestionePresenza", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("Telefono", "+39 0123 456789", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Email", "info@assistenza.example", clsSqlDB.sqlTipoDati.Testo)

        ' The ID is kept only when the insert returns True. Otherwise m_login_import keeps its
        ' earlier value.
        If ocn.sqlInsert(False) Then m_login_import = ocn.sqlID

        For Each oRow As DataRow In rs.Rows
            nCount += 1
            lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rs.Rows.Count
            lblLogTitolo.Refresh()

            ocn = New clsSqlDB
            ocn.sqlConnection = connDB
            ocn.sqlTable = sTable

            ' The source has only one name field, so the surname is a dash, and the uppercased
            ' operator name serves as both first name and login.
            ocn.sqlSetField("cognome", "-", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("nome", oRow("Operatore").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("utente", oRow("Operatore").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)

            ' Left-pads the PIN with zeros to three characters. For example, "7" becomes "007" and
            ' "42" becomes "042". A PIN of three or more characters, or an empty one, is kept as
            ' it is.
            Dim pwd = oRow("pwd").ToString
            If pwd.Length = 1 Then pwd = "00" & oRow("pwd").ToString
            If pwd.Length = 2 Then pwd = "0" & oRow("pwd").ToString

            ocn.sqlSetField("password", pwd, clsSqlDB.sqlTipoDati.Testo)
            ' The same padded PIN doubles as the handheld login code.
            ocn.sqlSetField("CodicePalmare", pwd, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Rfid", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("tipo", "A", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Moduli", "K05;K06;K09;K10;K11;K12;K13;K14;K15;K16;K17;K18;K20;K22;K31;K32;K33;K34;K44;K35;K36;K37;K38;K39;K41;K43;K46;K49;K48;K57;K61;", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("AppWebCam", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("ScontoMax", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' Imported operators get attendance tracking (1), while the support account was
            ' created with 0.
            ocn.sqlSetField("GestionePresenza", 1, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Telefono", oRow("Cellulare").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Email", oRow("Email").ToString, clsSqlDB.sqlTipoDati.Testo)

            ocn.sqlInsert(False)

            If ocn.sqlErrorNumber <> 0 Then
                txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                txtLog.Refresh()
            End If

            pBar.Value += 1
            pBar.Refresh()
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rs.Dispose()

    End Function
    ''' <summary>
    ''' Reads Settings.dat and uses only column 0 of each row, searching it for lines keyed by
    ''' LOCALE;, INDIRIZZOLOCALE;, CITTALOCALE; and PIVALOCALE;. It then updates the existing
    ''' Attività row whose id_sys is m_azienda_id. Nothing is deleted or inserted, and the contact,
    ''' bank, SMTP and cost fields are reset to empty or zero.
    ''' </summary>
    Private Function ImportPosMasterAzienda(ByRef oConn As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Attività"
        Dim rs As DataTable
        rs = getDataTableByCsv(txtAppFolder.Text & "\Settings\Settings.dat", vbNewLine, "YYY")

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rs.Rows.Count
        pBar.Value = 0

        Dim RaginoneSocialeLocale As String = String.Empty
        Dim IndirizzoLocale As String = String.Empty
        Dim CittaLocale As String = String.Empty
        Dim PivaLocale As String = String.Empty
        Dim CapLocale As String = "00000"

        For Each oRow As DataRow In rs.Rows
            Dim aRowCol As String
            ' Uppercasing makes the key search independent of case, and it also stores every value
            ' in uppercase.
            aRowCol = oRow.Item(0).ToString.ToUpper

            ' The name is set only once, by the first line that contains LOCALE;. Lines keyed
            ' INDIRIZZOLOCALE;, CITTALOCALE; or PIVALOCALE; also contain that text, so the order
            ' of lines in the file decides which one fills the name. Replace removes every
            ' occurrence of the key from the line.
            If aRowCol.Contains("LOCALE;") And RaginoneSocialeLocale = String.Empty Then
                RaginoneSocialeLocale = Replace(aRowCol, "LOCALE;", "")
                ' A key with an empty value gets a row of X as a placeholder. The same is done for
                ' the address and the city.
                If RaginoneSocialeLocale.Trim = String.Empty Then RaginoneSocialeLocale = "XXXXXXXXXX"
            End If
            If aRowCol.Contains("INDIRIZZOLOCALE;") Then
                IndirizzoLocale = Replace(aRowCol, "INDIRIZZOLOCALE;", "")
                If IndirizzoLocale.Trim = String.Empty Then IndirizzoLocale = "XXXXXXXXXX"
            End If
            ' The city line is split on dashes. For example, "20100 - MILANO" gives postcode 20100
            ' and city MILANO. Text with no dash is taken whole as the city, and the postcode
            ' keeps its previous value, which starts as 00000. With more than one dash, only the
            ' first two parts are used.
            If aRowCol.Contains("CITTALOCALE;") Then
                CittaLocale = Replace(aRowCol, "CITTALOCALE;", "")
                Dim aCittaLocale() = Split(CittaLocale, "-")
                If aCittaLocale.Length > 1 Then
                    CapLocale = aCittaLocale(0).ToString.Trim
                    CittaLocale = aCittaLocale(1).ToString.Trim
                End If
                If CapLocale.Trim = String.Empty Then CapLocale = "00000"
                If CittaLocale.Trim = String.Empty Then CittaLocale = "XXXXXXXXXX"
            End If
            ' An empty VAT number becomes a row of eleven zeros.
            If aRowCol.Contains("PIVALOCALE;") Then
                PivaLocale = Replace(aRowCol, "PIVALOCALE;", "")
                If PivaLocale.Trim = String.Empty Then PivaLocale = "00000000000"
            End If
        Next


        ' This reuses the clsSqlDB created at the top of the routine, which has not been used for
        ' anything else yet.
        ocn.sqlConnection = connDB
        ocn.sqlTable = "Attività"

        ocn.sqlSetField("Ragione", RaginoneSocialeLocale, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Intestatario", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("IntestazioneStampa", RaginoneSocialeLocale, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Indirizzo", IndirizzoLocale, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Cap", CapLocale, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Citta", CittaLocale, clsSqlDB.sqlTipoDati.Testo)
        ' The province is not in the source file, so two spaces fill the field.
        ocn.sqlSetField("Provincia", "  ", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("PartitaIva", PivaLocale, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("CodFiscale", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Telefono", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Fax", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Email", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("ReportEmail", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("Web", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Banca", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Iban", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("Pec", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("CodiceDestinatario", "", clsSqlDB.sqlTipoDati.Testo)

        ocn.sqlSetField("RiferimentoAmministrazione", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("RegistroFatture", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("EsigibilitaIva", "I", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("SmtpServer", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("SmtpPort", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("SmtpUserName", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("SmtpPassword", "", clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("SmtpSSL", 0, clsSqlDB.sqlTipoDati.Numerico)

        ocn.sqlSetField("KeyWS", String.Empty, clsSqlDB.sqlTipoDati.Testo)

        ocn.sqlSetField("RegistroImprese", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        ocn.sqlSetField("CapitaleSociale", String.Empty, clsSqlDB.sqlTipoDati.Testo)

        ocn.sqlSetField("CostoGiornalieroFisso", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("CostoOrarioFisso", 0, clsSqlDB.sqlTipoDati.Numerico)
        ocn.sqlSetField("CostoFoodPercentuale", 0, clsSqlDB.sqlTipoDati.Numerico)

        ' Only the row of the current company is changed, so other Attività rows are left as they
        ' are.
        ocn.sqlSetWhere("id_sys", m_azienda_id, clsSqlDB.sqlTipoDati.Numerico)

        ocn.sqlUpdate(False)

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rs.Dispose()
    End Function
    ''' <summary>
    ''' Replaces Stampanti with one row per Access Uscite row. Each row is numbered from 1 in read
    ''' order, named from the uppercased description, and left with no device assigned. The source
    ''' IdUscita is kept as GuidCloud, which is how ImportCeiArticoli links each article's uscita to
    ''' a printer.
    ''' </summary>
    Private Function ImportPosMasterStampanti(ByRef oConn As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Stampanti"
        Dim nCount As Integer = 0
        Dim rs As DataTable
        rs = getAccessDataTable(oConn, "SELECT * FROM Uscite", True)

        If m_delete_db = True Then
            Call ExecuteQuery("DELETE FROM " & sTable, True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rs.Rows.Count
        pBar.Value = 0

        For Each oRow As DataRow In rs.Rows
            nCount += 1
            lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rs.Rows.Count
            lblLogTitolo.Refresh()

            ocn = New clsSqlDB
            ocn.sqlConnection = connDB
            ocn.sqlTable = sTable

            ' The number follows the read order, so it changes if the source rows come back in a
            ' different order.
            ocn.sqlSetField("numero", nCount, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("reparto", oRow("Descrizione").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("stampante", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("IdStampanteControllo", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("com", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("fontsize", 10, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("StampaRiepilogativa", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("GuidCloud", oRow("IdUscita").ToString, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)

            ocn.sqlInsert(False)

            If ocn.sqlErrorNumber <> 0 Then
                txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                txtLog.Refresh()
            End If

            pBar.Value += 1
            pBar.Refresh()
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rs.Dispose()

    End Function
    ''' <summary>
    ''' Reads rooms from SetSale.dat and table positions from MappaSale.dat, looking first in
    ''' Settings and then in Dati. A line counts as a room when column 1 is not empty and column 2
    ''' is "0". The n-th such line becomes room n, and it receives every table whose COL4 equals n.
    ''' Tables are placed on a 12-column grid in the order they are found.
    ''' </summary>
    Private Function ImportPosMasterSale(ByRef oConn As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Sale"
        Dim nCount As Integer = 0

        Dim filename As String = String.Empty
        Dim fileTavoli As String = String.Empty

        ' The Settings file is preferred whenever it exists. The Dati path is used without
        ' checking that it exists.
        If IO.File.Exists(txtAppFolder.Text & "\Settings\SetSale.dat") Then
            filename = txtAppFolder.Text & "\Settings\SetSale.dat"
        Else
            filename = txtAppFolder.Text & "\Dati\SetSale.dat"
        End If

        If IO.File.Exists(txtAppFolder.Text & "\Settings\MappaSale.dat") Then
            fileTavoli = txtAppFolder.Text & "\Settings\MappaSale.dat"
        Else
            fileTavoli = txtAppFolder.Text & "\Dati\MappaSale.dat"
        End If

        Dim rs As DataTable = getDataTableByCsv(filename, vbNewLine, ";")
        Dim rst As DataTable = getDataTableByCsv(fileTavoli, vbNewLine, ";")

        ' Rooms and tables are emptied together, so no table is left pointing at a deleted room.
        If m_delete_db = True Then
            Call ExecuteQuery("DELETE FROM SALE", True, Nothing)
            Call ExecuteQuery("DELETE FROM TAVOLI", True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rs.Rows.Count
        pBar.Value = 0

        For Each oRow As DataRow In rs.Rows
            ' Lines that fail this test do not raise nCount, so room numbers count only the
            ' qualifying lines. This keeps the room numbers in step with the COL4 values in the
            ' table file.
            If oRow(1).ToString <> String.Empty And oRow(2).ToString = "0" Then
                nCount += 1
                lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rs.Rows.Count
                lblLogTitolo.Refresh()

                ocn = New clsSqlDB
                ocn.sqlConnection = connDB
                ocn.sqlTable = "Sale"

                ' The room code is padded to two digits. For example, 3 becomes "03", 12 stays
                ' "12" and 100 stays "100".
                If nCount.ToString.Length = 1 Then
                    ocn.sqlSetField("codice", "0" + nCount.ToString, clsSqlDB.sqlTipoDati.Testo)
                Else
                    ocn.sqlSetField("codice", nCount.ToString, clsSqlDB.sqlTipoDati.Testo)
                End If

                ocn.sqlSetField("nome", oRow(1).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)

                Dim rsTavoli As DataRow()
                ' Every table line whose COL4 equals this room's counter belongs to the room, and
                ' the number of matches becomes numero_tavoli.
                rsTavoli = rst.Select("COL4='" & nCount & "'")
                If rsTavoli.Length = 0 Then
                    ocn.sqlSetField("numero_tavoli", 0, clsSqlDB.sqlTipoDati.Numerico)
                Else
                    ocn.sqlSetField("numero_tavoli", rsTavoli.Length, clsSqlDB.sqlTipoDati.Numerico)
                End If

                ocn.sqlSetField("centro_costo", oRow(1).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                ocn.sqlSetField("note", "", clsSqlDB.sqlTipoDati.Testo)

                Dim asporto As String
                ' A nonzero numeric value in the twelfth field marks a takeaway room. The flag is
                ' reused for every table of the room and for their default names.
                asporto = Val(oRow(11).ToString)
                If asporto = 0 Then
                    ocn.sqlSetField("asporto", False, clsSqlDB.sqlTipoDati.Booleano)
                Else
                    ocn.sqlSetField("asporto", True, clsSqlDB.sqlTipoDati.Booleano)
                End If
                ocn.sqlSetField("bilancia", False, clsSqlDB.sqlTipoDati.Booleano)
                ocn.sqlSetField("icona", 0, clsSqlDB.sqlTipoDati.Numerico)
                ' Every room gets a 12 by 8 grid. The placement loop below fills 12 columns per
                ' row.
                ocn.sqlSetField("numero_colonne", 12, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("numero_righe", 8, clsSqlDB.sqlTipoDati.Numerico)

                ocn.sqlInsert(False)

                Dim nID As Long = ocn.sqlID

                Dim nR As Integer = 0
                Dim nRiga As Integer = 1
                Dim nColonna As Integer = 0

                ' The column starts at 0, so the first table lands at column 1, row 1, and the
                ' twelfth at column 12, row 1. The thirteenth finds the column above 11 and moves
                ' to column 1, row 2. Rows are not capped at 8, so a room with 100 tables reaches
                ' row 9.
                For nR = 0 To rsTavoli.Length - 1
                    If nColonna > 11 Then
                        nRiga += 1
                        nColonna = 1
                    Else
                        nColonna += 1
                    End If

                    ocn = New clsSqlDB
                    ocn.sqlConnection = connDB
                    ocn.sqlTable = "tavoli"

                    ocn.sqlSetField("id_sal", nID, clsSqlDB.sqlTipoDati.Numerico)
                    ocn.sqlSetField("codice", rsTavoli(nR)(1).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                    ' A table with no name in its file gets "TAV. " or, in takeaway rooms, "ASP "
                    ' in front of its code.
                    If rsTavoli(nR)(2).ToString.Trim = String.Empty Then
                        If asporto = 0 Then
                            ocn.sqlSetField("nome", "TAV. " & rsTavoli(nR)(1).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                        Else
                            ocn.sqlSetField("nome", "ASP " & rsTavoli(nR)(1).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                        End If
                    Else
                        ocn.sqlSetField("nome", rsTavoli(nR)(2).ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
                    End If
                    ocn.sqlSetField("coperti_min", 1, clsSqlDB.sqlTipoDati.Numerico)
                    ' Each table gets fixed covers: 1 minimum and 4 in total, with none occupied.
                    ocn.sqlSetField("coperti_totali", 4, clsSqlDB.sqlTipoDati.Numerico)
                    ocn.sqlSetField("coperti", 0, clsSqlDB.sqlTipoDati.Numerico)
                    ocn.sqlSetField("password", "", clsSqlDB.sqlTipoDati.Testo)
                    ocn.sqlSetField("note", "", clsSqlDB.sqlTipoDati.Testo)
                    ocn.sqlSetField("PosX", nColonna, clsSqlDB.sqlTipoDati.Numerico)
                    ocn.sqlSetField("PosY", nRiga, clsSqlDB.sqlTipoDati.Numerico)
                    ocn.sqlSetField("id_icon", 0, clsSqlDB.sqlTipoDati.Numerico)

                    If asporto = 0 Then
                        ocn.sqlSetField("Asporto", False, clsSqlDB.sqlTipoDati.Booleano)
                    Else
                        ocn.sqlSetField("Asporto", True, clsSqlDB.sqlTipoDati.Booleano)
                    End If
                    ocn.sqlSetField("Visibile", True, clsSqlDB.sqlTipoDati.Booleano)

                    ocn.sqlInsert(False)
                Next

                ' This check reads the clsSqlDB of the last insert made for the room. That is the
                ' last table's insert when the room has tables, and the room's own insert when it
                ' has none.
                If ocn.sqlErrorNumber <> 0 Then
                    txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                    txtLog.Refresh()
                End If

                ' The bar advances only for qualifying lines, while Maximum counts every line, so
                ' the bar can stop short of full.
                pBar.Value += 1
                pBar.Refresh()
            End If
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rs.Dispose()
        rst.Dispose()

    End Function
    ''' <summary>
    ''' Replaces Clienti with one row per Access CLIENTI row. The text fields are passed through
    ''' getDecriptString with a different step for each field. Postcode, province and card number
    ''' are copied as they are. The nation is fixed to IT with prefix +39, and the source ID is kept
    ''' both in GuidCloud and in the note.
    ''' </summary>
    Private Function ImportPosMasterClienti(ByRef oConn As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Clienti"
        Dim nCount As Integer = 0
        Dim rs As DataTable
        rs = getAccessDataTable(oConn, "SELECT * FROM CLIENTI", True)

        If m_delete_db = True Then
            Call ExecuteQuery("DELETE FROM " & sTable, True, Nothing)
        End If

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine

        pBar.Minimum = 0
        pBar.Maximum = rs.Rows.Count
        pBar.Value = 0

        For Each oRow As DataRow In rs.Rows
            nCount += 1
            lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rs.Rows.Count
            lblLogTitolo.Refresh()

            ocn = New clsSqlDB
            ocn.sqlConnection = connDB
            ocn.sqlTable = sTable

            Dim nome, cognome

            nome = getDecriptString(oRow("cognome").ToString)
            cognome = getDecriptString(oRow("nome").ToString)

            ' ImportPosMasterDocumenti matches each document's IDCliente against this GuidCloud to
            ' set id_cli.
            ocn.sqlSetField("GuidCloud", oRow("IDClienti").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("NTessera", oRow("card").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("TipoFidelityCard", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("id_rif", "", clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("id_cat", "", clsSqlDB.sqlTipoDati.Numerico)
            ' Each field uses its own shift. The surname uses 5, the first name 4, the address 6,
            ' the city 7, the VAT number -19, the tax code -18, the phone -17, and the email the
            ' default of 5. Only the surname and the first name are uppercased afterwards.
            ocn.sqlSetField("Cognome", getDecriptString(oRow("cognome").ToString, 5).ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Nome", getDecriptString(oRow("nome").ToString, 4).ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Indirizzo", getDecriptString(oRow("indirizzo").ToString, 6), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Cap", oRow("cap").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Citta", getDecriptString(oRow("citta").ToString, 7), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Provincia", oRow("provincia").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Riferimento", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Nazione", "IT", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("PartitaIva", getDecriptString(oRow("piva").ToString, -19), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("CodFiscale", getDecriptString(oRow("cf").ToString, -18), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Prefisso", "+39", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Telefono", getDecriptString(oRow("telefono").ToString, -17), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Email", getDecriptString(oRow("email").ToString), clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Password", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Sconto", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("CodiceUfficio", "", clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Newsletter", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("Delivery", 0, clsSqlDB.sqlTipoDati.Numerico)
            ocn.sqlSetField("BlackList", 0, clsSqlDB.sqlTipoDati.Numerico)
            ' The note records the source client ID in plain text next to the GuidCloud copy.
            ocn.sqlSetField("Note", "IMPORT POSMASTER ID:" & oRow("IDClienti").ToString, clsSqlDB.sqlTipoDati.Testo)
            ocn.sqlSetField("Disattivato", 0, clsSqlDB.sqlTipoDati.Numerico)

            ocn.sqlInsert(False)

            If ocn.sqlErrorNumber <> 0 Then
                txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                txtLog.Refresh()
            End If

            pBar.Value += 1
            pBar.Refresh()
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        rs.Dispose()

    End Function
    ''' <summary>
    ''' Imports document headers and their lines. It reads clients from the target database, so
    ''' clients must already be imported, and it reads departments through the second connection.
    ''' Each unique header becomes a Documenti row, followed by its Documenti_Item rows and one to
    ''' three Documenti_Pagamenti rows. When the line sum differs from the header amount, the total
    ''' is replaced by the line sum and the mismatch is written to a log file.
    ''' </summary>
    Private Function ImportPosMasterDocumenti(ByRef oConn As OleDb.OleDbConnection, ByRef oConnBase As OleDb.OleDbConnection) As Boolean
        Dim ocn As New clsSqlDB

        Dim sTable As String = "Documenti"
        Dim nCount As Integer = 0
        Dim sErrore As String = String.Empty
        Dim sQuery As String = String.Empty

        txtLog.Text &= Now & " - Importazione Tabella " & sTable & vbNewLine
        Me.Refresh()

        pBar.Minimum = 0
        pBar.Value = 0

        Dim rsCli As DataTable = getDataTable("SELECT * FROM Clienti", "Table", Nothing, True)

        sQuery = "SELECT * FROM DocumentiTesta WHERE TipoDocumento<>1024"
        ' An Access date literal is read as month/day/year, and 01/01 is the same either way, so
        ' the filter starts from 1 January of the current year.
        If chkAnno.Checked = True Then sQuery &= " AND DocumentiTesta.Data >=#01/01/" & Today.Year & "#"
        ' Sorting by date and number lets a receipt numbered 1 open a new closing number that
        ' carries over to the documents after it.
        sQuery &= " ORDER BY Data, NumeroDocumento, IdChiusura"

        Dim rsDoc As DataTable
        rsDoc = getAccessDataTable(oConn, sQuery, True)

        Dim rsDetDoc As DataTable
        ' Body rows of types 2, 5 and 18 and the "Sub Totale" rows are excluded, so they do not
        ' count in the line sum.
        rsDetDoc = getAccessDataTable(oConn, "SELECT * FROM DocumentiCorpo WHERE  (Tipo<>2)  And (Tipo<>5) And (Tipo<>18) AND (DescrizioneB<>'Sub Totale')", True)

        Dim rsReparti As DataTable
        rsReparti = getAccessDataTable(oConnBase, "SELECT * FROM Reparti", True)

        pBar.Minimum = 0
        pBar.Maximum = rsDoc.Rows.Count
        pBar.Value = 0
        Me.Refresh()

        Dim nChiusura As Long = 0
        Dim nChiusuraCassaData As DateTime
        Dim nCollection As Collection
        nCollection = New Collection

        ' Counts every header numbered 1 in the whole set. It is used only to check whether there
        ' is more than one of them.
        Dim rowTotal = rsDoc.Select("NumeroDocumento=1")

        For Each oRow As DataRow In rsDoc.Rows
            Dim ni As Integer = 0

            Dim nDocumento As Long = 0
            Dim nTotale, nTotaleRighe As Decimal
            nTotale = 0
            nTotaleRighe = 0
            Dim tipoDocumento As String = String.Empty

            ' The date goes through its string form and back, so it is parsed with the current
            ' culture.
            Dim dataDoc As Date = oRow("Data").ToString

            ' The key joins the document's date and time, formatted "ddMMyyHHmmss", with its
            ' number. For example, 05/03/2024 09:07:09 with document 12 gives "050324090709_12".
            ' Header rows with the same key are imported once, and later ones are skipped without
            ' a log entry.
            Dim keyChiusura As String = dataDoc.ToString("ddMMyyHHmmss") & "_" & oRow("NumeroDocumento").ToString

            If Not nCollection.Contains(keyChiusura) Then
                nCollection.Add(keyChiusura, keyChiusura)
                nCount += 1
                lblLogTitolo.Text = "Import " & sTable & ": " & nCount & "/" & rsDoc.Rows.Count
                lblLogTitolo.Refresh()

                Dim rsItems As DataRow()
                ' Lines are found by IDChiusura and not by document number. The value is put into
                ' the expression without quotes, so the column is compared as a number.
                rsItems = rsDetDoc.Select("IDChiusura=" & oRow("IDChiusura").ToString)

                ' Source types 1 and 2 become SCO, types 3, 6 and 12 become FAT, and any other
                ' type becomes XXX.
                tipoDocumento = geDocumentoPosMaster(oRow("TipoDocumento").ToString)

                ocn = New clsSqlDB
                ocn.sqlConnection = connDB
                ocn.sqlTable = "Documenti"

                ocn.sqlSetField("id_cassa", "1", clsSqlDB.sqlTipoDati.Numerico)
                nDocumento = Val(oRow("NumeroDocumento").ToString)

                ' A receipt numbered 1 takes a new closing number from getNumeroChiusuraCassa, and
                ' its date, with no time part, becomes the closing date. Both values stay in
                ' effect for the following documents until the next receipt numbered 1.
                If nDocumento = 1 And tipoDocumento = "SCO" And rowTotal.Length > 1 Then
                    nChiusura = getNumeroChiusuraCassa(connDB)
                    nChiusuraCassaData = CDate(oRow("Data")).ToShortDateString
                End If

                ocn.sqlSetField("numero", nDocumento, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("tipoDocumento", tipoDocumento, clsSqlDB.sqlTipoDati.Testo)
                Dim tipoPagamento = gePagamentoPosMaster(oRow("Pagamento").ToString)
                ' Any meal-voucher amount overrides the mapped payment type with 5. The override
                ' also applies to the payment rows written below.
                If Val(oRow("BuoniPasto").ToString) > 0 Then tipoPagamento = 5
                ocn.sqlSetField("tipoPagamento", tipoPagamento, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Pagato", "1", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Corrispettivo", "0", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Imponibile", "0", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Aliquota", "0", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Iva", "0", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Coperti", oRow("Coperti").ToString, clsSqlDB.sqlTipoDati.Numerico)

                ' The header amount is the first total. It is overwritten when the lines disagree.
                nTotale = CDec(oRow("ImportoDocumento").ToString)

                ocn.sqlSetField("Totale", nTotale, clsSqlDB.sqlTipoDati.Numerico)

                ' Until a closing number exists, the document date is used instead, written as
                ' year, month and day with leading zeros.
                If nChiusura = 0 Then
                    ' Until a closing number exists, year, month and day are concatenated with
                    ' two-digit month and day. For example, 5 March 2024 gives 20240305 and
                    ' 25 December 2024 gives 20241225.
                    ocn.sqlSetField("ChiusuraCassa", CDate(oRow("Data")).ToString("yyyyMMdd"), clsSqlDB.sqlTipoDati.Numerico)
                Else
                    ocn.sqlSetField("ChiusuraCassa", nChiusura, clsSqlDB.sqlTipoDati.Numerico)
                End If

                ' nChiusuraCassaData starts as DateTime's minimum value, year 1. Until a receipt
                ' numbered 1 sets it, the document's own date is used.
                If nChiusuraCassaData.Year < 2001 Then
                    ocn.sqlSetField("ChiusuraCassaData", CDate(oRow("Data")).ToShortDateString, clsSqlDB.sqlTipoDati.DataOra)
                Else
                    ocn.sqlSetField("ChiusuraCassaData", nChiusuraCassaData, clsSqlDB.sqlTipoDati.DataOra)
                End If

                ' Date and time are stored as short strings, so their format follows the regional
                ' settings of the machine running the import.
                ocn.sqlSetField("data", CDate(oRow("Data")).ToShortDateString, clsSqlDB.sqlTipoDati.Testo)
                ocn.sqlSetField("ora", CDate(oRow("Data")).ToShortTimeString, clsSqlDB.sqlTipoDati.Testo)

                Dim id As Long
                Dim rsCliD As DataRow()
                ' A client ID of 0 or less, or one not found among the imported clients, gives
                ' id_cli 0.
                If oRow("IDCliente").ToString > 0 Then
                    rsCliD = rsCli.Select("GuidCloud='" & oRow("IDCliente").ToString & "'")
                    If rsCliD.Length > 0 Then
                        ocn.sqlSetField("id_cli", rsCliD(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
                    Else
                        ocn.sqlSetField("id_cli", 0, clsSqlDB.sqlTipoDati.Numerico)
                    End If
                Else
                    ocn.sqlSetField("id_cli", 0, clsSqlDB.sqlTipoDati.Numerico)
                End If
                ocn.sqlSetField("id_pre", "0", clsSqlDB.sqlTipoDati.Numerico)
                ' Every imported document is attached to table 10 and to no booking (id_pre 0),
                ' with takeaway off.
                ocn.sqlSetField("id_tav", "10", clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("asporto", False, clsSqlDB.sqlTipoDati.Booleano)
                ocn.sqlSetField("GuidRicevutaFiscale", String.Empty, clsSqlDB.sqlTipoDati.Testo)
                ocn.sqlSetField("id_usr", m_login_import, clsSqlDB.sqlTipoDati.Numerico)
                ocn.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)

                ocn.sqlInsert(False)

                id = ocn.sqlID

                If ocn.sqlErrorNumber <> 0 Then
                    txtLog.Text &= Now & " - Errore " & ocn.sqlErrorDescription & vbNewLine
                    txtLog.Refresh()
                End If

                ' Lines and payments are written only when the header insert returned an ID. A
                ' failed header leaves no orphan lines.
                If id > 0 Then
                    Dim nImporto As Decimal
                    Dim nTicket As Decimal
                    Dim nTotaleSconti As Decimal

                    nImporto = CDec(oRow("ImportoDocumento").ToString)
                    nTicket = CDec(oRow("BuoniPasto").ToString)
                    nTotaleSconti = CDec(oRow("Abbuoni").ToString)

                    For ni = 0 To rsItems.Length - 1
                        Dim nQnt, nPrezzo, nImporRow As Decimal

                        nQnt = 0
                        nPrezzo = 0
                        nImporRow = 0

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Item"

                        ocn.sqlSetField("id_rif", id, clsSqlDB.sqlTipoDati.Numerico)
                        ' The source article code is stored directly as id_art. It is not looked
                        ' up among the imported articles.
                        ocn.sqlSetField("id_art", rsItems(ni)("Codice").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("id_rep", rsItems(ni)("IDReparto").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("GuidCloud", rsItems(ni)("ID").ToString, clsSqlDB.sqlTipoDati.Numerico)

                        ' The department description comes from Reparti on the second connection.
                        ' Lines whose department is missing there get the "*Reparto Assente*"
                        ' text.
                        Dim rsArtReparto As DataRow() = rsReparti.Select("IDReparto=" & Val(rsItems(ni)("IDReparto").ToString))
                        If rsArtReparto.Length > 0 Then
                            ocn.sqlSetField("GuidReparto", rsArtReparto(0)("Descrizione").ToString, clsSqlDB.sqlTipoDati.Testo)
                        Else
                            ocn.sqlSetField("GuidReparto", "*Reparto Assente*", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        ' Lines named PAREGGIATORE, in any case, are renamed "Credito Buono
                        ' Pasto".
                        If rsItems(ni)("DescrizioneB").ToString.ToUpper = "PAREGGIATORE" Then
                            ocn.sqlSetField("articolo", "Credito Buono Pasto", clsSqlDB.sqlTipoDati.Testo)
                        Else
                            ocn.sqlSetField("articolo", rsItems(ni)("DescrizioneB").ToString, clsSqlDB.sqlTipoDati.Testo)
                        End If
                        ' When the computed amount equals quantity times price, the line is kept
                        ' as it is. Otherwise it becomes one unit priced at the computed amount.
                        ' For example, 2 × 3.50 with an amount of 7.00 is kept. With an amount of
                        ' 6.00, the line becomes 1 × 6.00. In both cases the line amount equals
                        ' ImportoCalcolato.
                        If CDec(rsItems(ni)("ImportoCalcolato").ToString) = (CDec(rsItems(ni)("Quantita").ToString) * CDec(rsItems(ni)("Prezzo").ToString)) Then
                            nQnt = CDec(rsItems(ni)("Quantita").ToString)
                            nPrezzo = CDec(rsItems(ni)("Prezzo").ToString)
                            nImporRow = CDec(rsItems(ni)("ImportoCalcolato").ToString)
                        Else
                            nQnt = 1
                            nPrezzo = CDec(rsItems(ni)("ImportoCalcolato").ToString)
                            nImporRow = CDec(rsItems(ni)("ImportoCalcolato").ToString)
                        End If
                        ocn.sqlSetField("quantita", nQnt, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("prezzo", nPrezzo, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("importo", nImporRow, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("iva", 10, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("variante", False, clsSqlDB.sqlTipoDati.Booleano)
                        ocn.sqlSetField("note", "", clsSqlDB.sqlTipoDati.Testo)

                        ocn.sqlInsert(False)

                        ' The sum of the line amounts is what the totals and payments below are
                        ' based on.
                        nTotaleRighe += nImporRow
                    Next

                    ' Both values are rounded to two decimals as text before comparing. For
                    ' example, a header of 20.00 with lines summing to 19.50 logs "Doc: 20--- Rig:
                    ' 19.5" for that IDChiusura and sets the document's Totale to 19.50.
                    If FormatNumber(nTotaleRighe, 2) <> FormatNumber(nTotale, 2) Then
                        sErrore &= "ID: " & oRow("IDChiusura").ToString & "; Doc: " & nTotale & "--- Rig: " & nTotaleRighe & vbNewLine

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti"

                        ocn.sqlSetField("Totale", nTotaleRighe, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlSetWhere("id_sys", id, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlUpdate(False)

                    End If

                    ' When there is both a positive document amount and a voucher, three payment
                    ' rows are written. The first is a voucher row for the line sum minus the
                    ' absolute document amount. The second is a row with code 1 for the absolute
                    ' document amount. The third uses the payment type with the same difference as
                    ' the voucher row. For example, lines of 25.00 with a document amount of 10.00
                    ' give a voucher row of 15.00, a code 1 row of 10.00, and a code 5 row of
                    ' 15.00.
                    If nImporto > 0 And nTicket > 0 Then
                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ' FormatNumber with -1 uses the regional default number of decimals, so
                        ' the label reads like "TICKET 15,00" on an Italian system.
                        ocn.sqlSetField("CodicePagamento", "TICKET " & FormatNumber(nTotaleRighe - Math.Abs(nImporto), -1), clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", nTotaleRighe - Math.Abs(nImporto), clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("Ticket", 1, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("TicketQnt", 1, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("CodicePagamento", 1, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", Math.Abs(nImporto), clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("CodicePagamento", tipoPagamento, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", nTotaleRighe - Math.Abs(nImporto), clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)
                    ElseIf nTicket > 0 Then
                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("CodicePagamento", "TICKET " & FormatNumber(nTotaleRighe, -1), clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", nTotaleRighe, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("Ticket", 1, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("TicketQnt", 1, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)

                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("CodicePagamento", tipoPagamento, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", nTotaleRighe, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)
                    Else
                        ocn = New clsSqlDB
                        ocn.sqlConnection = connDB
                        ocn.sqlTable = "Documenti_Pagamenti"

                        ocn.sqlSetField("id_doc", id, clsSqlDB.sqlTipoDati.Numerico)
                        ocn.sqlSetField("CodicePagamento", tipoPagamento, clsSqlDB.sqlTipoDati.Testo)
                        ocn.sqlSetField("Importo", nTotaleRighe, clsSqlDB.sqlTipoDati.Numerico)

                        ocn.sqlInsert(False)
                    End If
                End If

                ' The bar advances only for headers imported here. Skipped duplicate keys leave it
                ' short of Maximum.
                pBar.Value += 1
                pBar.Refresh()
            End If
        Next

        txtLog.Text &= Now & " - Fine Importazione Tabella " & sTable & vbNewLine
        txtLog.Refresh()

        ' The mismatch list is written only when at least one document differed. The file is
        ' overwritten on each run, not appended to.
        If sErrore <> String.Empty Then
            My.Computer.FileSystem.WriteAllText(m_Local_Dir_Temp & "log_posmaster.txt", sErrore, False)
        End If


        rsDoc.Dispose()
        rsDetDoc.Dispose()
        rsReparti.Dispose()

    End Function

    ''' <summary>
    ''' Unknown types give "XXX", which does not meet the "SCO" condition in
    ''' ImportPosMasterDocumenti.
    ''' </summary>
    Private Function geDocumentoPosMaster(nTipo As Long) As String
        Dim sTipo As String

        sTipo = "XXX"
        If nTipo = 1 Then sTipo = "SCO"
        If nTipo = 2 Then sTipo = "SCO"
        If nTipo = 3 Or nTipo = 6 Or nTipo = 12 Then sTipo = "FAT"

        Return sTipo
    End Function
    ''' <summary>
    ''' Names are compared in uppercase, so "Visa-Mastercard" matches and gives 3. Any name not
    ''' listed, CONTANTI included, gives 1, and BANCOMAT gives 4.
    ''' </summary>
    Private Function gePagamentoPosMaster(sPagamento As String) As Integer
        Dim nPagamento As Integer = 1

        Select Case sPagamento.ToUpper
            Case "CONTANTI"
                nPagamento = 1
            Case "CARTA DI CREDITO"
                nPagamento = 3
            Case "VISA-MASTERCARD"
                nPagamento = 3
            Case "AMEX"
                nPagamento = 3
            Case "DINERS"
                nPagamento = 3
            Case "PAGOBANCOMAT"
                nPagamento = 3
            Case "BANCOMAT"
                nPagamento = 4
        End Select

        Return nPagamento
    End Function

    ''' <summary>
    ''' Shifts each character's code by nStep, using Asc and Chr. For example, "AB" with the default
    ''' step of 5 becomes "FG", and a negative step shifts the codes down. An empty input gives an
    ''' empty result. Asc and Chr work in the system's ANSI code page, so characters above 127
    ''' depend on it.
    ''' </summary>
    Private Function getDecriptString(sValue As String, Optional nStep As Integer = 5) As String
        Dim lrow As Integer = 0

        Dim result As String = String.Empty

        For lrow = 0 To sValue.Length - 1
            Dim nWc As String

            nWc = Mid(sValue, lrow + 1, 1)

            result &= Chr(Asc(nWc) + nStep)
        Next

        Return result
    End Function

End Class
