Imports RalnoRex

''' <summary>
''' The invoice screens against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class InvoiceTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    <Fact>
    Public Sub FatturaVenditaSalvataDallaMaschera()
        Dim nCli As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "BIANCHI", "Nome", "LUCA", "PartitaIva", "01234567897", "Listino", 1D)
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "PIZZA", "Um", "PZ", "Barcode", "800", "PrezzoA", 2D, "Listino1", 12.2D, "iva", 22D)
        Dim frm As New frmClientiFatturaManuale
        frm.m_Tipo = "F"
        frm.m_id_cliente = nCli
        frm.Show()
        Assert.Equal("BIANCHI LUCA", frm.txtDestinatario.Text)
        frm.AggiungiArticolo(nArt, 2D)
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim nId As Long = CLng(Val(frm.txtID.Text))
        frm.Close()
        frm.Dispose()

        Assert.True(nId > 0)
        ' Prices hold the VAT: 2 × 12.20 = 24.40, of which 4.40 VAT.
        Assert.Equal("FAT", BackOfficeTests.Valore("SELECT tipoDocumento FROM Documenti WHERE id_sys=" & nId).ToString)
        Assert.Equal(nCli, CLng(BackOfficeTests.Valore("SELECT id_cli FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(24.4D, CDec(BackOfficeTests.Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(4.4D, CDec(BackOfficeTests.Valore("SELECT iva FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(24.4D, CDec(BackOfficeTests.Valore("SELECT SUM(Importo) FROM Documenti_Item WHERE id_rif=" & nId & " AND id_art=" & nArt)))
        Assert.Equal(24.4D, CDec(BackOfficeTests.Valore("SELECT Importo FROM Documenti_Pagamenti WHERE id_doc=" & nId)))
    End Sub

    <Fact>
    Public Sub FatturaDaOrdineSalvataConRigheEIva()
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "LASAGNA", "Um", "PZ", "PrezzoA", 1D, "Listino1", 3.5D, "iva", 10D)
        Dim nVino As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "VINO ROSSO", "Um", "PZ", "PrezzoA", 3D, "Listino1", 15D, "iva", 22D)
        BackOfficeTests.Inserisci("Tipo_Pagamenti", "Codice", "1", "Descrizione", "CONTANTI")
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        BackOfficeTests.Inserisci("Attività", "Ragione", "Trattoria Da Gino", "PartitaIva", "01234567897", "Indirizzo", "Via Verdi 3", "Cap", "43121", "Citta", "Parma", "Provincia", "PR", "nazione", "IT")
        Dim nId As Long = FatturaDaOrdine(nArt, nVino, "2", 0, False)
        Assert.True(nId > 0)
        ' Each row at its article's rate, the 2.00 discount off the 10% rate whatever the last row's
        ' rate, and each rate's VAT rounded once: 5.00 with 10% inside (0.45) and 15.00 with 22%
        ' inside (2.70).
        Assert.Equal(20D, CDec(BackOfficeTests.Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nId)))
        ' The amount paid follows the discount without the Dati Fattura group being entered.
        Assert.Equal(20D, CDec(BackOfficeTests.Valore("SELECT Corrispettivo FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(16.85D, CDec(BackOfficeTests.Valore("SELECT Imponibile FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(22D, CDec(BackOfficeTests.Valore("SELECT Iva FROM Documenti_Item WHERE id_rif=" & nId & " AND id_art=" & nVino)))
        Assert.Equal(2D, CDec(BackOfficeTests.Valore("SELECT Quantita FROM Documenti_Item WHERE id_rif=" & nId & " AND id_art=" & nArt)))
        Assert.Equal("VERDI SRL", BackOfficeTests.Valore("SELECT c.Cognome FROM Clienti c JOIN Documenti d ON d.id_cli=c.id_sys WHERE d.id_sys=" & nId).ToString)
        ' Opened in the manual invoice screen, it shows the stored totals, not each row's VAT
        ' rounded on its own (16,84 and 3,16).
        Dim frm As New frmClientiFatturaManuale With {.m_Tipo = "F", .m_Id_DOC = nId}
        frm.Show()
        Assert.Equal("16,85 3,15 20,00", frm.txtImponibile.Text & " " & frm.txtIva.Text & " " & frm.txtTotale.Text)
        frm.Close()
        frm.Dispose()

        ' The type chosen recalculates the totals, every row and the discount at the rate it forces,
        ' as the printed invoice: Imponibile, Iva, Totale, Corrispettivo. Esente Art. 10 at 0%.
        Dim Testata = Function(n As Long) String.Join(" ", From c In {"Imponibile", "Iva", "Totale", "Corrispettivo"} Select FormatNumber(BackOfficeTests.Valore("SELECT " & c & " FROM Documenti WHERE id_sys=" & n), 2))
        Assert.Equal("20,00 0,00 20,00 20,00", Testata(FatturaDaOrdine(nArt, nVino, "2", 2, False)))
        ' Iva 22: 22.00 with 22% inside (3.97); with split payment the amount paid is the taxable.
        Assert.Equal("18,03 3,97 22,00 18,03", Testata(FatturaDaOrdine(nArt, nVino, "0", 4, True)))
    End Sub

    <Fact>
    Public Sub NotaDiCreditoCopiaLeRigheDellaFattura()
        Dim nCli As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "NERI", "Nome", "ANNA")
        Dim nArt As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "TIRAMISU", "Um", "PZ", "Listino1", 5D, "iva", 10D)
        Dim nFat As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 31, "id_cli", nCli, "IvaArticoli", 1, "Pagato", 0, "Imponibile", 9.09D, "Iva", 0.91D, "Totale", 10D)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & Today.ToString("dd/MM/yyyy") & "' WHERE id_sys=" & nFat, False, Nothing)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nFat, "id_art", nArt, "Articolo", "TIRAMISU", "Quantita", 2D, "Prezzo", 5D, "Importo", 10D)
        ' A credit note opened from an invoice is a new document that starts with the invoice's rows.
        Dim frm As New frmClientiFatturaManuale
        frm.m_Tipo = "N"
        frm.m_id_fatt_nota_credito = nFat
        frm.Show()
        Dim sID As String = frm.txtID.Text
        Dim aRighe As List(Of String) = frm.dgArticoli.Rows.Cast(Of DataGridViewRow).Where(Function(o) Not o.IsNewRow).Select(Function(o) o.Cells("Descrizione").Value.ToString).ToList
        frm.Close()
        frm.Dispose()
        Assert.Equal(String.Empty, sID)
        Assert.Equal({"TIRAMISU"}, aRighe)
    End Sub

    ' A till order of those rows invoiced to VERDI SRL: the discount, then the type, then split
    ' payment (for a public office, whose code has 6 characters).
    Private Function FatturaDaOrdine(nArt As Long, nVino As Long, sSconto As String, nTipo As Integer, bolSplit As Boolean) As Long
        Dim frm As New frmClientiFatture
        frm.mDataTableOrdine = New DataTable
        For Each sColonna As String In {"id_art", "articolo", "quantita", "prezzo", "importo", "Variante", "QntRichiesta"}
            frm.mDataTableOrdine.Columns.Add(sColonna)
        Next
        frm.mDataTableOrdine.Rows.Add(nArt, "LASAGNA", 2, FormatNumber(3.5, 2), FormatNumber(7, 2), "", 0)
        frm.mDataTableOrdine.Rows.Add(nVino, "VINO ROSSO", 1, FormatNumber(15, 2), FormatNumber(15, 2), "", 0)
        frm.Show()
        frm.txtCognome.Text = "VERDI SRL"
        frm.txtIndirizzo.Text = "VIA ROMA 1"
        frm.txtCap.Text = "00100"
        frm.txtCittà.Text = "ROMA"
        frm.txtProvincia.Text = "RM"
        frm.txtPartitaIva.Text = "01234567897"
        frm.txtCodiceDestinatario.Text = "0000000"
        frm.txtSconto.Text = sSconto
        BackOfficeTests.Premi(frm, "txtSconto_Validating", aArgomenti:={frm.txtSconto, New ComponentModel.CancelEventArgs})
        frm.cmbTipoFattura.SelectedIndex = nTipo
        If bolSplit Then frm.cmbSplitPayment.Text = "SI" : frm.txtCodiceDestinatario.Text = "UFE3C1"
        BackOfficeTests.Premi(frm, "btnSalvaFattura_Click")
        FatturaDaOrdine = CLng(Val(frm.txtID.Text))
        frm.Close()
        frm.Dispose()
    End Function

    <Fact>
    Public Sub FatturaAcquistoSalvataDallaMaschera()
        Dim nFor As Long = BackOfficeTests.Inserisci("Fornitori", "RagioneSociale", "MOLINO ROSSI", "PartitaIva", "01234567897")
        Dim frm As New frmFornitoriFatturaManuale
        frm.m_Tipo = "F"
        frm.m_id_fornitore = nFor
        frm.Show()
        Assert.Equal("MOLINO ROSSI", frm.txtFornitore.Text)
        frm.txtNumero.Text = "77/B"
        frm.txtTipoPagamento.Text = "BONIFICO"
        frm.txtTipoPagamento.Tag = "2"
        frm.dgArticoli.Rows.Add(Nothing, 0, 0, "", "F-01", "FARINA 00", "12,5", "0,80", 4D, Nothing)
        ' Choosing prices without VAT recalculates the totals.
        frm.cmbIvaArticoli.SelectedIndex = 0
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim nId As Long = CLng(Val(frm.txtID.Text))
        frm.Close()
        frm.Dispose()

        Assert.True(nId > 0)
        ' Prices without VAT: 12,5 × 0.80 = 10.00 taxable, 4% VAT 0.40, total 10.40.
        Assert.Equal("FAC", BackOfficeTests.Valore("SELECT tipoDocumento FROM Documenti WHERE id_sys=" & nId).ToString)
        Assert.Equal("77/B", BackOfficeTests.Valore("SELECT Note FROM Documenti WHERE id_sys=" & nId).ToString)
        Assert.Equal(10D, CDec(BackOfficeTests.Valore("SELECT Imponibile FROM Documenti WHERE id_sys=" & nId)))
        Assert.Equal(10.4D, CDec(BackOfficeTests.Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nId)))
    End Sub
End Class
