Imports RalnoRex

''' <summary>
''' Back office jobs of the second part against the SQL Server stand-in: purchase orders, the
''' production cockpit, quotes, delivery notes and the accounting entry.
''' </summary>
<Collection("SqlServer")>
Public Class BackOffice2Tests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    Private Shared Function Valore(sSQL As String) As Object
        Return BackOfficeTests.Valore(sSQL)
    End Function

    Private Shared Function Inserisci(sTabella As String, ParamArray aCampi() As Object) As Long
        Return BackOfficeTests.Inserisci(sTabella, aCampi)
    End Function

    <Fact>
    Public Sub OrdineFornitoreSalvatoDiventaCarico()
        Dim nFor As Long = Inserisci("Fornitori", "RagioneSociale", "MOLINO ROSSI", "PartitaIva", "01234567897")
        Dim nArt As Long = Inserisci("Articoli", "Articolo", "FARINA 00", "Um", "KG", "PrezzoA", 2D, "Listino1", 0D, "ivaA", 4D)
        Dim frm As New frmFornitoriOrdini
        frm.m_id_fornitore = nFor
        frm.Show()
        Assert.Equal("MOLINO ROSSI", frm.txtDestinatario.Text)
        frm.SelezionaArticolo(frm.dgArticoli.Rows.Add(), nArt, 5)
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim nOrdine As Long = CLng(frm.txtID.Text)
        frm.Close()
        frm.Dispose()
        Assert.Equal("ODA", Valore("SELECT tipoDocumento FROM Documenti WHERE id_sys=" & nOrdine))
        Assert.Equal(10.4D, CDec(Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nOrdine)))
        Assert.Equal(5D, CDec(Valore("SELECT Quantita FROM Documenti_Item WHERE id_doc=" & nOrdine & " AND id_art=" & nArt)))

        ' CREA CARICO: the goods-in opens with the order's supplier and rows.
        Dim frmCarico As New frmArticoliCaricoScarico
        frmCarico.m_TIPO = "C"
        frmCarico.m_ODA = nOrdine
        frmCarico.Show()
        Assert.Equal("MOLINO ROSSI", frmCarico.txtDestinatario.Text)
        Assert.Equal(5D, CDec(frmCarico.dgArticoli.Rows(0).Cells("Quantita").Value))
        frmCarico.Close()
        frmCarico.Dispose()
    End Sub

    <Fact>
    Public Sub ProduzioneElencaGliOrdiniInConsegna()
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "PASTICCERIA", "Nome", "DORA")
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Documenti"
        db.sqlSetField("tipoDocumento", "ODL", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Numero", 4711, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("id_cli", nCli, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("data_consegna", Today.AddDays(2), clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("Totale", 50D, clsSqlDB.sqlTipoDati.Numerico)
        Assert.True(db.sqlInsert())

        Dim frm As New frmProduzione
        frm.Show()
        frm.txtNumeroOrdine.Text = "4711"
        BackOfficeTests.Premi(frm, "btnAggiorna_Click")
        Assert.Equal(1, frm.dgDati.Rows.Count)
        Assert.Equal("PASTICCERIA DORA", frm.dgDati.Rows(0).Cells("Cliente").Value)
        ' A week later the order is out of the window.
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        Assert.Equal(0, frm.dgDati.Rows.Count)
        frm.Close()
        frm.Dispose()
    End Sub
End Class
