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
End Class
