Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The document screens (sales and supplier invoices, quotes) and the till's invoice, through
''' their own handlers, against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class DocumentsTests
    Implements IDisposable

    Private ReadOnly m_Utente As New Risponditore

    ''' <summary>
    ''' xUnit supplies the collection's fixture through this parameter. The body does nothing with
    ''' it.
    ''' </summary>
    Public Sub New(f As SqlServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
    End Sub

    ''' <summary>RICERCA of frm, with the picker's row whose sColonna is sValore chosen as the user does.</summary>
    Private Sub Ricerca(frm As Form, sColonna As String, sValore As String)
        ' Two steps, in the order the dialogs appear: frmAbout first, then the picker.
        m_Utente.Premi("frmAbout", "btnOK")
        m_Utente.Quando("frmRicercaDatiTouch", Sub(f)
                                                   Dim dGrid As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dGrid")
                                                   ' The matching row's cell is made current before
                                                   ' SELEZIONA is pressed. First throws if no row holds
                                                   ' sValore in that column.
                                                   dGrid.CurrentCell = dGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(sColonna).Value.ToString = sValore).Cells(sColonna)
                                                   Risponditore.Ctl(Of Button)(f, "btnSeleziona").PerformClick()
                                               End Sub)
        ' The private click handler is called through reflection, with the form as sender. It
        ' returns only after both queued dialogs have been answered.
        frm.GetType.GetMethod("btnRicerca_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
        ' Proves that both dialogs appeared during the search.
        Assert.True(m_Utente.Finito)
    End Sub

    ''' <summary>
    ''' A free row's price is typed in the grid and goes into the totals and the saved invoice;
    ''' a price that is no number is refused.
    ''' </summary>
    <Fact>
    Public Sub RigaLiberaConPrezzoDigitato()
        Dim nCli As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "NERI SRL", "Nome", "")
        Dim frm As New frmClientiFatturaManuale With {.m_Tipo = "F", .m_id_cliente = nCli}
        frm.Show()
        ' The row that RIGA LIBERA adds.
        frm.dgArticoli.Rows.Add(Nothing, Nothing, 0, "", "SERVIZIO CATERING", FormatNumber(1, 2), "", FormatNumber(0, 2), 22D, Nothing)
        frm.dgArticoli.CurrentCell = frm.dgArticoli.Rows(0).Cells("PrezzoV")
        ' BeginEdit puts an editor on PrezzoV. EndEdit returns False when the cell's validation
        ' refuses the text and True when it accepts it.
        Assert.True(frm.dgArticoli.BeginEdit(False))
        frm.dgArticoli.EditingControl.Text = "abc"
        Assert.False(frm.dgArticoli.EndEdit())
        frm.dgArticoli.EditingControl.Text = "122"
        Assert.True(frm.dgArticoli.EndEdit())
        ' The typed 122 is read with VAT included: 122 / 1,22 = 100 net, so the VAT is 22 and the
        ' total stays 122.
        Assert.Equal(FormatNumber(122, 2), frm.txtTotale.Text)
        Assert.Equal(FormatNumber(22, 2), frm.txtIva.Text)
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        ' Saving fills txtID with the new document's id.
        Dim nId As Long = CLng(Val(frm.txtID.Text))
        frm.Close()
        frm.Dispose()
        ' Both the document's total and the row's amount keep the gross price.
        Assert.Equal(122D, CDec(BackOfficeTests.Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(122D, CDec(BackOfficeTests.Valore("SELECT Importo FROM Documenti_Item WHERE id_rif=" & nId)))
    End Sub

    ''' <summary>
    ''' RICERCA lists a received invoice by its supplier's number and reopens it; its PDF is named
    ''' after that number, slash turned to dash, in the program's Temp folder.
    ''' </summary>
    <Fact>
    Public Sub FatturaAcquistoRiapertaDallaRicerca()
        Dim nFor As Long = BackOfficeTests.Inserisci("Fornitori", "RagioneSociale", "CASEIFICIO BIANCO", "PartitaIva", "01234567897")
        ' The supplier's invoice number is stored in Note, which the picker lists under Numero.
        Dim nId As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "FAC", "Note", "88/C", "id_for", nFor, "Data", "02/03/2025", "autofattura", 0D, "Totale", 12.2D)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nId, "id_art", 0D, "Articolo", "MOZZARELLA", "Quantita", 1D, "Prezzo", 12.2D, "Importo", 12.2D, "Iva", 22D)
        Dim frm As New frmFornitoriFatturaManuale With {.m_Tipo = "F"}
        frm.Show()
        Ricerca(frm, "Numero", "88/C")
        Assert.Equal(CStr(nId), frm.txtID.Text)
        Assert.Equal("88/C", frm.txtNumero.Text)
        Assert.Equal("CASEIFICIO BIANCO", frm.txtFornitore.Text)
        Assert.Equal("MOZZARELLA", frm.dgArticoli.Rows(0).Cells("Descrizione").Value.ToString)
        frm.Close()
        frm.Dispose()
        Dim sPdf As String = Chiama("mdlPrint", "StampaFatturaAcquistoPDF", nId, "", False, False)
        ' A slash cannot appear inside a file name, so the number's slash becomes a dash in the
        ' PDF's name.
        Assert.StartsWith(Leggi("m_Local_Dir_Temp") & "fac_", sPdf)
        Assert.EndsWith("_2025_88-C.pdf", sPdf)
        Assert.True(IO.File.Exists(sPdf))
        ' Printed again while a viewer still holds the PDF, no path comes back.
        Using New IO.FileStream(sPdf, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Assert.Equal("", Chiama("mdlPrint", "StampaFatturaAcquistoPDF", nId, "", False, False))
        End Using
    End Sub

    ''' <summary>
    ''' A saved quote is found again by RICERCA and comes back with its customer and rows.
    ''' </summary>
    <Fact>
    Public Sub PreventivoRiapertoDallaRicerca()
        Dim nCli As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "VERDI", "Nome", "ANNA")
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "TORTA", "Um", "PZ", "PrezzoA", 5D, "Listino1", 30D, "iva", 10D)
        Dim frm As New frmClientiPreventivi With {.m_id_cliente = nCli}
        frm.Show()
        frm.txtOggetto.Text = "COMPLEANNO"
        ' A fresh row's index, the article, and quantity 2. At Listino1 30 this gives 2 × 30 = 60.
        frm.SelezionaArticolo(frm.dgPreventivo.Rows.Add(), nArt, 2)
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim sId As String = frm.txtID.Text
        ' btnNuovo empties the form, so what comes back below must be reloaded from the saved
        ' quote.
        BackOfficeTests.Premi(frm, "btnNuovo_Click")
        Assert.Equal(String.Empty, frm.txtID.Text)

        Ricerca(frm, "Oggetto", "COMPLEANNO")
        Assert.Equal(sId, frm.txtID.Text)
        Assert.Equal("VERDI ANNA", frm.txtCliente.Text)
        Assert.Equal("TORTA", frm.dgPreventivo.Rows(0).Cells("Descrizione").Value.ToString)
        Assert.Equal(FormatNumber(60, 2), frm.txtTotale.Text)
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The till's FATTURA hands its order to the invoice screen; once the invoice is saved, the
    ''' order is closed.
    ''' </summary>
    <Fact>
    Public Sub FatturaDallaCassaConLOrdine()
        Dim nCat As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "DOLCI", "id_rep", 1D)
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "TIRAMISU", "Listino1", 5.5D, "iva", 10D, "id_sca", nCat, "id_cat", nCat)
        ' Added only when the table is empty, so a row left by an earlier test is reused.
        If CLng(BackOfficeTests.Valore("SELECT COUNT(*) FROM Attività")) = 0 Then BackOfficeTests.Inserisci("Attività", "Ragione", "Bar Sport", "PartitaIva", "01234567897")
        Dim cassa As New frmCassa
        ' Each call adds one row at 5,50 to the till's order: two rows, 11 in all.
        cassa.CompilaArticoloID(nArt)
        cassa.CompilaArticoloID(nArt)
        Dim aRighe As New List(Of String)
        m_Utente.Quando("frmClientiFatture", Sub(f)
                                                 Dim frm As frmClientiFatture = CType(f, frmClientiFatture)
                                                 ' The order's rows and total are recorded before the
                                                 ' customer data is filled in, to check what the till
                                                 ' handed over.
                                                 aRighe.AddRange(frm.mDataTableOrdine.Rows.Cast(Of DataRow).Select(Function(r) r("articolo").ToString & " " & r("importo").ToString))
                                                 aRighe.Add(frm.txtTotale.Text)
                                                 frm.txtCognome.Text = "ROSSI SRL"
                                                 frm.txtIndirizzo.Text = "VIA PO 2"
                                                 frm.txtCap.Text = "10100"
                                                 frm.txtCittà.Text = "TORINO"
                                                 frm.txtProvincia.Text = "TO"
                                                 frm.txtPartitaIva.Text = "01234567897"
                                                 frm.txtCodiceDestinatario.Text = "ABC1234"
                                                 ' Tag holds the payment type's id and Text its name.
                                                 frm.txtTipoPagamento.Tag = "1"
                                                 frm.txtTipoPagamento.Text = "CONTANTI"
                                                 ' The private Salva is called through reflection
                                                 ' with False. Closing the form afterwards lets the
                                                 ' till's handler return.
                                                 GetType(frmClientiFatture).GetMethod("Salva", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {False})
                                                 frm.Close()
                                             End Sub)
        ' The step above runs while this handler waits on the invoice screen.
        GetType(frmCassa).GetMethod("btnStampaFattura_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(cassa, {cassa, EventArgs.Empty})
        Assert.True(m_Utente.Finito)
        Assert.Equal({"TIRAMISU " & FormatNumber(5.5, 2), "TIRAMISU " & FormatNumber(5.5, 2), FormatNumber(11, 2)}, aRighe.ToArray)
        ' Once the invoice is saved, the till's order grid is empty.
        Assert.Equal(0, cassa.dgArticoliOrdinati.RowCount)
        ' The newest FAT document is taken to be the one just saved.
        Dim nId As Long = CLng(BackOfficeTests.Valore("SELECT MAX(id_sys) FROM Documenti WHERE tipoDocumento='FAT'"))
        Assert.Equal(11D, CDec(BackOfficeTests.Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nId)))
        ' Each order row became its own item row, so there are two for the article.
        Assert.Equal(2L, CLng(BackOfficeTests.Valore("SELECT COUNT(*) FROM Documenti_Item WHERE id_rif=" & nId & " AND id_art=" & nArt)))
        cassa.Dispose()
    End Sub
End Class
