Imports RalnoRex

''' <summary>
''' Back office jobs of the second part against the SQL Server stand-in: purchase orders, the
''' production cockpit, quotes, delivery notes and the accounting entry.
''' </summary>
<Collection("SqlServer")>
Public Class ProductionTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Both helpers delegate to BackOfficeTests, so the two classes share the same database access.
    ''' </summary>
    Private Shared Function Valore(sSQL As String) As Object
        Return BackOfficeTests.Valore(sSQL)
    End Function

    ''' <summary>
    ''' aCampi alternates column name and value.
    ''' </summary>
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
        ' Rows.Add returns the new row's index, which SelezionaArticolo fills with the article and
        ' a quantity of 5.
        frm.SelezionaArticolo(frm.dgArticoli.Rows.Add(), nArt, 5)
        ' Premi runs the private handler by its name.
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        ' Saving writes the new id into txtID, which is read before the form closes.
        Dim nOrdine As Long = CLng(frm.txtID.Text)
        frm.Close()
        frm.Dispose()
        Assert.Equal("ODA", Valore("SELECT tipoDocumento FROM Documenti WHERE id_sys=" & nOrdine))
        ' The total includes VAT on the purchase price: 5 × 2.00 = 10.00, plus 4% = 10.40.
        Assert.Equal(10.4D, CDec(Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nOrdine)))
        Assert.Equal(5D, CDec(Valore("SELECT Quantita FROM Documenti_Item WHERE id_doc=" & nOrdine & " AND id_art=" & nArt)))

        ' CREA CARICO: the goods-in opens with the order's supplier and rows.
        Dim frmCarico As New frmArticoliCaricoScarico
        frmCarico.m_TIPO = "C"
        ' m_ODA is set before Show, so the order is loaded while the screen loads.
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
        ' The number 4711 is what the screen's number filter searches for below.
        db.sqlSetField("Numero", 4711, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("id_cli", nCli, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
        ' Delivery two days ahead falls inside the window the screen opens on.
        db.sqlSetField("data_consegna", Today.AddDays(2), clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("Totale", 50D, clsSqlDB.sqlTipoDati.Numerico)
        Assert.True(db.sqlInsert())

        Dim frm As New frmProduzione
        frm.Show()
        frm.txtNumeroOrdine.Text = "4711"
        BackOfficeTests.Premi(frm, "btnAggiorna_Click")
        Assert.Equal(1, frm.dgDati.Rows.Count)
        ' The Cliente column joins Cognome and Nome with a space.
        Assert.Equal("PASTICCERIA DORA", frm.dgDati.Rows(0).Cells("Cliente").Value)
        ' A week later the order is out of the window.
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        ' Three steps forward move the window past the delivery date while the number filter still
        ' applies, so the grid empties.
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        BackOfficeTests.Premi(frm, "btnSuccessivo_Click")
        Assert.Equal(0, frm.dgDati.Rows.Count)
        frm.Close()
        frm.Dispose()
    End Sub
    <Fact>
    Public Sub PreventivoSalvatoConRigheEAnalisi()
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "NERI", "Nome", "LUCA")
        Dim nComp As Long = Inserisci("Articoli", "Articolo", "PANNA", "Um", "LT", "PrezzoA", 4D, "Listino1", 0D, "Disponibilita", 2D)
        ' Listino1 is the sale price used for the quote: 3 × 10 = 30. The 22 VAT is not added to
        ' the total.
        Dim nArt As Long = Inserisci("Articoli", "Articolo", "TORTA", "Um", "PZ", "PrezzoA", 6D, "Listino1", 10D, "iva", 22D)
        ' Each TORTA uses 0.5 of PANNA in its bill of materials.
        Inserisci("Articoli_Legami_Scarico", "id_rif", nArt, "id_art", nComp, "Quantita", 0.5D)
        Dim frm As New frmClientiPreventivi
        frm.m_id_cliente = nCli
        frm.Show()
        frm.SelezionaArticolo(frm.dgPreventivo.Rows.Add(), nArt, 3)
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim nPre As Long = CLng(frm.txtID.Text)
        frm.Close()
        frm.Dispose()
        Assert.Equal(30D, CDec(Valore("SELECT Totale FROM Preventivi WHERE id_sys=" & nPre)))
        Assert.Equal(30D, CDec(Valore("SELECT Importo FROM Preventivi_Item WHERE id_pre=" & nPre)))

        ' Read back, the stock analysis asks for the components of the bill of materials.
        frm = New frmClientiPreventivi
        frm.m_id_preventivo = nPre
        frm.Show()
        Assert.Equal("NERI LUCA", frm.txtCliente.Text)
        ' Selecting the third tab fills the stock analysis grid.
        frm.tabPreventivo.SelectedIndex = 2
        Assert.Equal("PANNA", frm.dgMagazzino.Rows(0).Cells("MagArticolo").Value)
        ' 3 tortes × 0.5 = 1.5 of PANNA required.
        Assert.Equal(1.5D, CDec(frm.dgMagazzino.Rows(0).Cells("MagQuantita").Value))
        frm.Close()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DdtSpedisceLeRigheDellOrdine()
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "BAR", "Nome", "CENTRALE", "Citta", "PAVIA")
        ' Starting stock is 0, so the shipment drives it negative.
        Dim nArt As Long = Inserisci("Articoli", "Articolo", "CORNETTO", "Um", "PZ", "PrezzoA", 0.3D, "Listino1", 1D, "Disponibilita", 0D)
        Dim nOrdine As Long = Inserisci("Documenti", "tipoDocumento", "ODL", "id_cli", nCli, "Numero", 12)
        Dim nRiga As Long = Inserisci("Documenti_Item", "id_doc", nOrdine, "id_art", nArt, "Quantita", 40D, "prezzo", 0.9D)
        Dim frm As New frmProduzioneDDT
        frm.m_IdOrdine = nOrdine
        frm.Show()
        Assert.Equal("BAR CENTRALE", frm.txtDestinatario.Text)
        Assert.Equal(40D, CDec(frm.dgArticoli.Rows(0).Cells("Quantita").Value))
        ' Saving writes the new delivery note's id into txtID_SYS, which is read before the form
        ' closes.
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        Dim nDdt As Long = CLng(frm.txtID_SYS.Text)
        frm.Close()
        frm.Dispose()
        ' The whole ordered quantity is marked as shipped.
        Assert.Equal(40D, CDec(Valore("SELECT QuantitaSpedita FROM Documenti_Item WHERE id_sys=" & nRiga)))
        Assert.Equal(nDdt, CLng(Valore("SELECT id_ddt FROM Documenti WHERE id_sys=" & nOrdine)))
        ' 0 − 40 = −40: nothing stops stock from going below zero.
        Assert.Equal(-40D, CDec(Valore("SELECT Disponibilita FROM Articoli WHERE id_sys=" & nArt)))
    End Sub
    <Fact>
    Public Sub PrimaNotaSalvaSoloSeDareUgualeAvere()
        Dim nCassa As Long = Inserisci("Conti_Economici", "Codice", "CASSA01", "Descrizione", "CASSA", "Tipo", "P")
        Dim nBanca As Long = Inserisci("Conti_Economici", "Codice", "BANCA01", "Descrizione", "BANCA", "Tipo", "P")
        Dim nCau As Long = Inserisci("Causali_Contabili", "codice", "GIRO", "Causale", "GIROCONTO", "Tipo", "N")
        ' BANCA takes the debit ("D") side first and CASSA the credit ("A") side second.
        Inserisci("Causali_Contabili_Conti", "id_cau", nCau, "id_con", nBanca, "Movimento", "D", "Ordine", 1)
        Inserisci("Causali_Contabili_Conti", "id_cau", nCau, "id_con", nCassa, "Movimento", "A", "Ordine", 2)
        Dim frm As New frmContabilitaPrimaNota
        frm.Show()
        ' One grid row is filled for each account of the reason code, so two rows appear.
        frm.CompilaCausale(nCau)
        Assert.Equal(2, frm.dgMC.Rows.Cast(Of DataGridViewRow).Count(Function(o) Not o.IsNewRow))
        frm.dgMC.Rows(0).Cells("Dare").Value = 150D
        frm.dgMC.Rows(1).Cells("Avere").Value = 100D
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        ' Debit 150 against credit 100 does not balance, so nothing is saved.
        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM Movimenti_Contabili WHERE Cod_Causale='GIRO'")))

        frm.dgMC.Rows(1).Cells("Avere").Value = 150D
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        frm.Close()
        frm.Dispose()
        ' Once both sides are 150, one movement is saved per grid row.
        Assert.Equal(2, CInt(Valore("SELECT COUNT(*) FROM Movimenti_Contabili WHERE Cod_Causale='GIRO'")))
        Assert.Equal(150D, CDec(Valore("SELECT Dare FROM Movimenti_Contabili WHERE Cod_Causale='GIRO' AND Conto='BANCA01'")))
        ' Both movements share one Reg_Guid, which groups them as a single entry.
        Assert.Equal(1, CInt(Valore("SELECT COUNT(DISTINCT Reg_Guid) FROM Movimenti_Contabili WHERE Cod_Causale='GIRO'")))
    End Sub
End Class
