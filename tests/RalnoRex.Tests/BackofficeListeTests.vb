Imports System.ComponentModel
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Back office lists, categories, the item card's printers and the immediate load's keypad,
''' against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class BackofficeListeTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Reads single values the same way BackOfficeTests does. The result is an Object, so every
    ''' caller converts it with CLng, CInt or CDec before comparing.
    ''' </summary>
    Private Shared Function Valore(sSQL As String) As Object
        Return BackOfficeTests.Valore(sSQL)
    End Function

    ''' <summary>
    ''' xUnit hands each test in the SqlServer collection the fixture that the collection shares.
    ''' Tests in one collection run one after another, not in parallel, which matters because they
    ''' all write to one database.
    ''' </summary>
    <Fact>
    Public Sub ListaArticoliCassaMostraLeRighe()
        ' Gives the cash list at least one article, named SUPPLI, for the row search below to
        ' find.
        BackOfficeTests.Inserisci("Articoli", "Articolo", "SUPPLI", "barcode", "8009990000013", "Listino1", 2D)
        Dim frm As New frmRicercaForm
        ' m_key chooses which list the search form shows: TAB_CAS here, TAB_CAT in the deletion
        ' test.
        frm.m_key = "TAB_CAS"
        frm.Show()
        Assert.True(frm.dgView.Visible)
        ' The id column exists in the grid but is hidden; the deletion test still reads it by name
        ' to find a row's index.
        Assert.False(frm.dgView.Columns("id").Visible)
        ' Passes when any row's Articolo cell is SUPPLI, so rows left by other tests in the shared
        ' database do not disturb it.
        Assert.Contains(frm.dgView.Rows.Cast(Of DataGridViewRow), Function(o) o.Cells("Articolo").Value.ToString = "SUPPLI")
        frm.Close()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub CategoriaESottocategoriaSiRiaprono()
        Dim frm As New frmCategorieEdit
        frm.Show()
        ' These four controls are the whole category input; SelectedIndex 1 picks the visibility
        ' combo's second entry.
        frm.txtCategoria.Text = "PRIMI"
        frm.txtPosizioneCategoria.Text = "4"
        frm.txtMonitorComandeCategorie.Text = "0"
        frm.cmbCategoriaVisibile.SelectedIndex = 1
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        frm.Dispose()
        ' MAX(id_sys) takes the newest PRIMI row, so an older row with the same description is not
        ' picked up.
        Dim nCat As Long = CLng(Valore("SELECT MAX(id_sys) FROM Categorie WHERE Descrizione='PRIMI'"))
        Dim nStampante As Long = BackOfficeTests.Inserisci("Stampanti", "reparto", "PASTA")
        ' The subcategory points at the saved category through id_rif and at the new printer
        ' through id_rep. Its posizione 7 and centro_costo are what the card must load and save
        ' back unchanged.
        Dim nSca As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "PASTE FRESCHE", "id_rif", CDec(nCat), "id_rep", CDec(nStampante), "centro_costo", "CC-PASTA", "posizione", 7D)

        ' The category saved without id_rif opens again, with what was saved.
        frm = New frmCategorieEdit With {.m_ID = nCat}
        frm.Show()
        ' m_Tipo is read after Show, so it reflects the row loaded for m_ID.
        Assert.Equal("C", frm.m_Tipo)
        Assert.Equal("4", frm.txtPosizioneCategoria.Text)
        frm.Close()
        frm.Dispose()

        ' The subcategory keeps position, cost centre and printer through a save.
        frm = New frmCategorieEdit With {.m_ID = nSca}
        frm.Show()
        ' The decimal 7 stored in posizione comes back as the text "7".
        Assert.Equal("7", frm.txtPosizioneSottoCategoria.Text)
        Assert.Equal("CC-PASTA", frm.txtCentroCosto.Text)
        ' Save first, then re-read the table, so the checks prove the values survived the form's
        ' load and save round trip rather than only the insert.
        BackOfficeTests.Premi(frm, "btnSalvaSottocategoria_Click")
        frm.Dispose()
        Assert.Equal(nStampante, CLng(Valore("SELECT id_rep FROM Categorie WHERE id_sys=" & nSca)))
        Assert.Equal(7, CInt(Valore("SELECT posizione FROM Categorie WHERE id_sys=" & nSca)))
    End Sub

    <Fact>
    Public Sub CategoriaUsataDagliArticoliNonSiElimina()
        ' id_rif 0 makes PIZZE a top-level category, and ROSSE, pointing at it, its subcategory.
        Dim nCat As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "PIZZE", "id_rif", 0D)
        Dim nSca As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "ROSSE", "id_rif", CDec(nCat))
        ' The article refers to both rows through id_cat and id_sca, which is what should stop
        ' either delete.
        BackOfficeTests.Inserisci("Articoli", "Articolo", "MARINARA", "id_cat", CDec(nCat), "id_sca", CDec(nSca))
        ' Imposta sets the global login type for the deletes. The Finally block puts it back to
        ' Nothing so later tests do not inherit it.
        Imposta("m_Login_Type", "A")
        Try
            ' The list's bin on the category and the subcategory card's delete, each answered SI.
            Dim frm As Form = New frmRicercaForm With {.m_key = "TAB_CAT"}
            frm.Show()
            ' The row is found by its hidden id because the grid's order is not fixed. First
            ' throws if the category is missing from the list.
            Dim nRiga As Integer = CType(frm, frmRicercaForm).dgView.Rows.Cast(Of DataGridViewRow).First(Function(o) CLng(o.Cells("id").Value) = nCat).Index
            ' DialogResult.OK answers the confirmation, and the row index is passed to
            ' setDeleteRecord as its argument.
            BackOfficeTests.Premi(frm, "setDeleteRecord", DialogResult.OK, {nRiga})
            frm.Dispose()
            frm = New frmCategorieEdit With {.m_ID = nSca}
            frm.Show()
            BackOfficeTests.Premi(frm, "btnEliminaSottocategoria_Click", DialogResult.OK)
            frm.Dispose()
            ' On a new card, with no id yet, both delete buttons have nothing to delete.
            frm = New frmCategorieEdit
            frm.Show()
            BackOfficeTests.Premi(frm, "btnEliminaCategoria_Click", DialogResult.OK)
            BackOfficeTests.Premi(frm, "btnEliminaSottocategoria_Click", DialogResult.OK)
            frm.Dispose()
        Finally
            Imposta("m_Login_Type", Nothing)
        End Try
        ' A count of 2 shows that neither the list's delete nor the card's delete removed a row.
        Assert.Equal(2, CInt(Valore("SELECT COUNT(*) FROM Categorie WHERE id_sys IN (" & nCat & "," & nSca & ")")))
    End Sub

    <Fact>
    Public Sub AliquotaConLaVirgolaSuGliArticoliDellaSottocategoria()
        ' id_rif 1 makes DOLCI a child of row 1 rather than a top-level category, so F2 works on
        ' its articles.
        Dim nSca As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "DOLCI", "id_rif", 1D)
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "TIRAMISU", "id_sca", CDec(nSca), "iva", 22D)
        Dim frm As New frmCategorieEdit With {.m_ID = nSca}
        frm.Show()
        ' F2 asks the rate, typed as on an Italian keyboard, then the confirmation, answered Yes.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot frm AndAlso o.Modal).ToList
                                   Dim txt = f.Controls.OfType(Of TextBox).FirstOrDefault
                                   If txt IsNot Nothing Then txt.Text = "5,5"
                                   f.DialogResult = If(txt IsNot Nothing, DialogResult.OK, DialogResult.Yes)
                               Next
                           End Sub
        t.Start()
        ' The KeyDown handler is private, so it is invoked through reflection. The call returns
        ' only once both modal dialogs have been closed by the timer.
        GetType(frmCategorieEdit).GetMethod("frmCategorie_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, New KeyEventArgs(Keys.F2)})
        ' The timer is disposed at once so it cannot answer dialogs opened by later tests.
        t.Dispose()
        frm.Dispose()
        ' The rate goes from 22 to 5.5, showing that the comma in "5,5" was read as the decimal
        ' separator.
        Assert.Equal(5.5D, CDec(Valore("SELECT iva FROM Articoli WHERE id_sys=" & nArt)))
    End Sub

    <Fact>
    Public Sub VariantiClicSullIntestazioneArticolo()
        Dim frm As New frmCategorieEdit
        frm.Show()
        ' Row index -1 is the column header. DialogResult.Cancel answers any dialog, and the test
        ' passes as long as the click raises nothing.
        BackOfficeTests.Premi(frm, "dgVarianti_CellClick", DialogResult.Cancel, {frm.dgVarianti, New DataGridViewCellEventArgs(frm.dgVarianti.Columns("Articolo").Index, -1)})
        frm.Close()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ArticoloTieneLaStampante()
        Dim nStampante As Long = BackOfficeTests.Inserisci("Stampanti", "reparto", "FORNO")
        ' StampanteReparto2 0 must show as "Come da categoria" and save back as 0. QntScortaMinima
        ' 2.5 checks that a fractional value survives the card.
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "CALZONE", "Listino1", 8D, "iva", 10D, "StampanteReparto", CDec(nStampante), "StampanteReparto2", 0D, "QntScortaMinima", 2.5D)
        Dim frm As New frmArticoli
        ' txtID is set before Show so the card loads this article.
        frm.txtID.Text = nArt
        frm.Show()
        Assert.Equal("FORNO", frm.cmbStampanteReparto1.Text)
        Assert.Equal("Come da categoria", frm.cmbStampanteReparto2.Text)
        ' The article is saved and the card closed; the table is then re-read to see what the save
        ' wrote.
        BackOfficeTests.Premi(frm, "btnSalvaEsci_Click")
        frm.Dispose()
        Assert.Equal(nStampante, CLng(Valore("SELECT StampanteReparto FROM Articoli WHERE id_sys=" & nArt)))
        Assert.Equal(0, CInt(Valore("SELECT StampanteReparto2 FROM Articoli WHERE id_sys=" & nArt)))
        Assert.Equal(2.5D, CDec(Valore("SELECT QntScortaMinima FROM Articoli WHERE id_sys=" & nArt)))
    End Sub

    <Fact>
    Public Sub CaricoImmediatoDaTastiera()
        ' Listino1 is 0 but PrezzoA is 5, so the 30 asserted at the end can only come from 6 ×
        ' PrezzoA.
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "OLIO", "Um", "LT", "PrezzoA", 5D, "Listino1", 0D)
        Dim frm As New frmArticoliCaricoImmediato With {.m_IdArticolo = nArt}
        frm.Show()
        Dim oTipo As Type = GetType(frmArticoliCaricoImmediato)
        ' Invokes a private handler of the form by name, with its sender and event arguments.
        Dim Esegui = Sub(sMetodo As String, oMittente As Object, oArgomenti As EventArgs) oTipo.GetMethod(sMetodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {oMittente, oArgomenti})
        ' An empty box is refused, even once validated to zero.
        Esegui("txtQuantita_Validating", frm.txtQuantita, New CancelEventArgs)
        BackOfficeTests.Premi(frm, "btnOk_Click")
        ' With no quantity accepted, not a single stock row exists for the article.
        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM Magazzino_Articoli WHERE id_art=" & nArt)))
        ' The key pressed after leaving the empty box is the quantity.
        Esegui("btnNumber_Click", frm.Button6, EventArgs.Empty)
        BackOfficeTests.Premi(frm, "btnOk_Click")
        frm.Dispose()
        Assert.Equal(6D, CDec(Valore("SELECT quantita FROM Magazzino_Articoli WHERE id_art=" & nArt)))
        ' The taxable amount is the line's, as the total: 6 × 5,00.
        Assert.Equal(30D, CDec(Valore("SELECT Imponibile FROM Magazzino_Documenti WHERE id_sys=(SELECT Id_rif FROM Magazzino_Articoli WHERE id_art=" & nArt & ")")))
    End Sub

    <Fact>
    Public Sub StockDellaDashboardFiltratoPerCodice()
        Dim nBianca As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "PIZZA BIANCA", "Codice", "PZB01")
        BackOfficeTests.Inserisci("Articoli", "Articolo", "PIZZA ROSSA", "Codice", "PZR01")
        Dim frm As New frmDashPrenotazioniTavoli
        frm.Show()
        ' The code typed in the filter keeps only the articles whose code begins with it.
        frm.txtCodice.Focus()
        frm.txtCodice.Text = "PZB"
        ' Comparing the whole sequence with a one-element array means exactly one row must remain.
        ' PZR01 and every article whose code does not begin with PZB must be filtered out.
        Assert.Equal({nBianca.ToString}, frm.dgStock.Rows.Cast(Of DataGridViewRow).Select(Function(o) o.Cells("id_art").Value.ToString))
        frm.Close()
        frm.Dispose()
    End Sub
End Class
