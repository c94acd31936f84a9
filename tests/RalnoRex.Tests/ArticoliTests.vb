Imports RalnoRex

''' <summary>
''' The item card against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class ArticoliTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    <Fact>
    Public Sub ArticoloSalvatoDallaSchedaSiRiapre()
        Dim nCat As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "DOLCI", "id_rif", 0D)
        Dim nSca As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "DOLCI DELLA CASA", "id_rif", CDec(nCat))
        Dim frm As New frmArticoli
        frm.Show()
        frm.cmbCategoria.SelectedValue = CInt(nCat)
        frm.cmbSottocategoria.SelectedValue = CInt(nSca)
        frm.txtArticolo.Text = "TIRAMISU"
        frm.txtBarcode.Text = "8001234567895"
        frm.cmbUM.Text = "PZ"
        frm.cmbIvaV.Text = "10"
        frm.txtListino2.Text = "0,50"
        frm.txtDisponibilitàGiornaliera.Text = "1.000"
        frm.txtListino1.Text = "5,50"
        ' A second price list of 0,50 is no empty one that takes the first list's price.
        BackOfficeTests.Premi(frm, "txtListino1_Validating", aArgomenti:={frm.txtListino1, New ComponentModel.CancelEventArgs})
        frm.txtNote.Text = "della casa"
        BackOfficeTests.Premi(frm, "btnSalvaEsci_Click")
        Dim nId As Long = frm.m_save_last_id
        frm.Dispose()
        Assert.True(nId > 0)
        Assert.Equal("TIRAMISU", BackOfficeTests.Valore("SELECT Articolo FROM Articoli WHERE id_sys=" & nId))
        Assert.Equal(5.5D, CDec(BackOfficeTests.Valore("SELECT Listino1 FROM Articoli WHERE id_sys=" & nId)))
        Assert.Equal(0.5D, CDec(BackOfficeTests.Valore("SELECT Listino2 FROM Articoli WHERE id_sys=" & nId)))
        Assert.Equal(1000D, CDec(BackOfficeTests.Valore("SELECT disponibilitaGiornaliera FROM Articoli WHERE id_sys=" & nId)))
        ' A stock of 1.000,00 is above a minimum of 5, so the minimum shows green.
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Articoli SET Disponibilita=1000, QntScortaMinima=5 WHERE id_sys=" & nId, False, Nothing)

        ' The card opened on the saved id, as its callers open it, shows what was saved.
        Dim frm2 As New frmArticoli
        frm2.txtID.Text = nId
        frm2.Show()
        Assert.Equal("TIRAMISU", frm2.txtArticolo.Text)
        Assert.Equal("8001234567895", frm2.txtBarcode.Text)
        Assert.Equal("5,50", frm2.txtListino1.Text)
        Assert.Equal("della casa", frm2.txtNote.Text)
        Assert.Equal("DOLCI DELLA CASA", frm2.cmbSottocategoria.Text)
        Assert.Equal(Drawing.Color.Green, frm2.txtQntScortaMin.ForeColor)
        frm2.Close()
        frm2.Dispose()
    End Sub

End Class
