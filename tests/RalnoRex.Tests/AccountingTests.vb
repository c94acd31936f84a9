Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Accounting against the SQL Server stand-in: the Prima Nota's VAT rows and the reopening of a
''' registration, and the e-invoice XML exported from the list.
''' </summary>
<Collection("SqlServer")>
Public Class AccountingTests
    Implements IDisposable

    Private ReadOnly Fixture As SqlServerFixture
    Private ReadOnly m_Utente As New Risponditore

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
    End Sub

    Private Shared Function Valore(sSQL As String) As Object
        Return BackOfficeTests.Valore(sSQL)
    End Function

    Private Shared Function Inserisci(sTabella As String, ParamArray aCampi() As Object) As Long
        Return BackOfficeTests.Inserisci(sTabella, aCampi)
    End Function

    <Fact>
    Public Sub PrimaNotaSalvaLeRigheIvaConLaFatturaAcquisto()
        Dim nCosti As Long = Inserisci("Conti_Economici", "Codice", "COSTI77", "Descrizione", "MERCI", "Tipo", "E")
        Dim nDebiti As Long = Inserisci("Conti_Economici", "Codice", "DEBITI77", "Descrizione", "FORNITORI", "Tipo", "P")
        Dim nCau As Long = Inserisci("Causali_Contabili", "codice", "FAQ77", "Causale", "FATTURA ACQUISTO", "Tipo", "A", "Registro", "1")
        Inserisci("Causali_Contabili_Conti", "id_cau", nCau, "id_con", nCosti, "Movimento", "D", "Ordine", 1)
        Inserisci("Causali_Contabili_Conti", "id_cau", nCau, "id_con", nDebiti, "Movimento", "A", "Ordine", 2)
        Dim nFor As Long = Inserisci("Fornitori", "RagioneSociale", "CASEIFICIO NERI")
        Dim nIva As Long = Inserisci("Reparti_Iva", "Descrizione", "IVA 22%", "Iva", 22D)
        Dim frm As New frmContabilitaPrimaNota
        frm.Show()
        frm.CompilaCausale(nCau)
        frm.CompilaFornitore(nFor)
        frm.txtNumero.Text = "77"
        frm.dgIVA.Rows.Add(Nothing, nIva, "", "IVA 22%", 22D, 100D, 22D, 122D)
        frm.dgMC.Rows(0).Cells("Dare").Value = 122D
        frm.dgMC.Rows(1).Cells("Avere").Value = 122D
        BackOfficeTests.Premi(frm, "btnSalva_Click")
        frm.Close()
        frm.Dispose()
        Dim sGuid As String = Valore("SELECT Reg_Guid FROM Movimenti_Contabili WHERE Cod_Causale='FAQ77' AND Conto='COSTI77'").ToString
        Dim nDoc As Long = CLng(Valore("SELECT id_sys FROM Documenti WHERE MC_Guid='" & sGuid & "'"))
        Assert.Equal("FAC", Valore("SELECT tipoDocumento FROM Documenti WHERE id_sys=" & nDoc))
        Assert.Equal(nFor, CLng(Valore("SELECT id_for FROM Documenti WHERE id_sys=" & nDoc)))
        Assert.Equal(122D, CDec(Valore("SELECT Totale FROM Documenti WHERE id_sys=" & nDoc)))
        Assert.Equal(nIva, CLng(Valore("SELECT id_iva FROM Documenti_Item WHERE id_rif=" & nDoc)))
        Assert.Equal(100D, CDec(Valore("SELECT imponibile FROM Documenti_Item WHERE id_rif=" & nDoc)))
    End Sub

    <Fact>
    Public Sub PrimaNotaRiapreLaRegistrazione()
        Dim sGuid As String = Guid.NewGuid.ToString
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "BAR", "Nome", "SOLE")
        For Each r As Object() In {New Object() {"CLI88", 110D, 0D}, New Object() {"RIC88", 0D, 100D}, New Object() {"IVA88", 0D, 10D}}
            Inserisci("Movimenti_Contabili", "Reg_Guid", sGuid, "Reg_Numero", 88, "Cod_Causale", "FVE88", "Desc_Causale", "FATTURA VENDITA", "Iva_Tipo_Reg", "Vendite",
                      "Conto", r(0), "Dare", r(1), "Avere", r(2), "Id_Cliente", nCli, "Doc_Numero", 12, "Descrizione", "VENDITA BANCO")
        Next
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Movimenti_Contabili SET Reg_Data='" & Today.ToString("dd/MM/yyyy") & "' WHERE Reg_Guid='" & sGuid & "'", False, Nothing)
        Dim nDoc As Long = Inserisci("Documenti", "tipoDocumento", "FAT", "MC_Guid", sGuid, "id_cli", nCli, "Numero", 12)
        Dim nIva As Long = Inserisci("Reparti_Iva", "Codice", "10R", "Descrizione", "IVA 10%", "Iva", 10D)
        Inserisci("Documenti_Item", "id_rif", nDoc, "id_iva", nIva, "Articolo", "IVA 10%", "iva", 10D, "imponibile", 100D, "importo", 110D)

        ' F2 on the document number: the customer's invoices, the chosen one's registration reopens.
        Dim frm As New frmContabilitaPrimaNota
        frm.Show()
        frm.txtCodiceDestinatario.Tag = nCli
        m_Utente.Premi("frmAbout", "btnOK")
        m_Utente.Quando("frmRicercaDatiTouch", Sub(f)
                                                   Dim dGrid As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dGrid")
                                                   dGrid.CurrentCell = dGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Numero").Value.ToString = "12").Cells("Numero")
                                                   Risponditore.Ctl(Of Button)(f, "btnSeleziona").PerformClick()
                                               End Sub)
        frm.GetType.GetMethod("Campi_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm.txtNumero, New KeyEventArgs(Keys.F2)})
        Assert.True(m_Utente.Finito)
        Assert.Equal("FVE88", frm.txtCausaleCodice.Text)
        Assert.Equal("BAR SOLE", frm.txtRagioneSociale.Text)
        Assert.Equal("12", frm.txtNumero.Text)
        Assert.Equal(3, frm.dgMC.Rows.Cast(Of DataGridViewRow).Count(Function(o) Not o.IsNewRow))
        Assert.Equal("Avere", frm.dgMC.Rows(1).Cells("Tipo2").Value)
        Assert.Equal(100D, CDec(frm.dgMC.Rows(1).Cells("Avere").Value))
        Assert.Equal("10R", frm.dgIVA.Rows(0).Cells("CodiceIva").Value)
        Assert.Equal(10D, CDec(frm.dgIVA.Rows(0).Cells("Iva").Value))
        Assert.Equal(110D, CDec(frm.dgIVA.Rows(0).Cells("Importo").Value))
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The invoice chosen in the e-invoice list goes to the export screen, whose button writes its
    ''' XML; a credit note is listed beside it.
    ''' </summary>
    <Fact>
    Public Sub FatturePAEsportaLaFatturaScelta()
        Dim sCartella As String = IO.Path.Combine(Fixture.Cartella, "pa") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sCartella)
        Imposta("m_Local_Dir_Fatture_Pa", sCartella)
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        Inserisci("Attività", "Ragione", "OSTERIA DEL PONTE", "PartitaIva", "02345678901")
        Inserisci("Tipo_Pagamenti", "Codice", "B9", "Descrizione", "BONIFICO")
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "TRATTORIA", "Nome", "LUIGI", "PartitaIva", "01234567897", "CodiceUfficio", "ABC1234")
        Dim aDoc As New List(Of Long)
        For Each sTipo As String In {"FAT", "NCV"}
            Dim nFat As Long = Inserisci("Documenti", "tipoDocumento", sTipo, "Numero", 905, "id_cli", nCli, "Imponibile", 40D, "Iva", 4D, "Totale", 44D)
            Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & Today.ToString("dd/MM/yyyy") & "' WHERE id_sys=" & nFat, False, Nothing)
            Inserisci("Documenti_Pagamenti", "id_doc", nFat, "CodicePagamento", "B9", "Importo", 44D)
            Inserisci("Documenti_Item", "id_rif", nFat, "Articolo", "TORTA", "Quantita", 2D, "prezzo", 22D)
            aDoc.Add(nFat)
        Next
        Dim frm As New frmReportFatturePA
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As frmFatturaPA In Application.OpenForms.OfType(Of frmFatturaPA).ToList
                                   t.Stop()
                                   CType(f.Controls.Find("btnGeneraFatturaPA", True)(0), Button).PerformClick()
                                   f.Close()
                               Next
                           End Sub
        Try
            frm.Show()
            frm.GetType.GetMethod("tTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {Nothing, EventArgs.Empty})
            Dim dg As DataGridView = frm.Controls.Find("dgDati", True)(0)
            Dim righe = dg.Rows.Cast(Of DataGridViewRow).Where(Function(o) aDoc.Contains(CLng(o.Cells("id_doc").Value))).ToList
            Assert.Equal(2, righe.Count)
            righe.First(Function(o) CLng(o.Cells("id_doc").Value) = aDoc(0)).Selected = True
            t.Start()
            frm.GetType.GetMethod("btnExport_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
        Finally
            t.Dispose()
            frm.Close()
            frm.Dispose()
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        End Try
        Dim sXml As String = IO.File.ReadAllText(sCartella & "IT01234567897_0905.xml")
        Assert.Contains("<Denominazione>TRATTORIA LUIGI</Denominazione>", sXml)
        Assert.Contains("<TipoDocumento>TD01</TipoDocumento>", sXml)
        Assert.Contains("<Descrizione>TORTA</Descrizione>", sXml)
        Assert.Contains("<PrezzoTotale>44.00</PrezzoTotale>", sXml)
        Assert.Contains("<ImportoTotaleDocumento>44", sXml)
    End Sub

    ''' <summary>
    ''' Rows at 22% and 10%: one summary block a rate, and an amount over a thousand written with
    ''' no thousands separator.
    ''' </summary>
    <Fact>
    Public Sub FatturaPARiepilogaOgniAliquota()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        Inserisci("Attività", "Ragione", "OSTERIA DEL PONTE", "PartitaIva", "02345678901")
        Inserisci("Tipo_Pagamenti", "Codice", "B8", "Descrizione", "BONIFICO")
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "TRATTORIA", "Nome", "LUIGI", "PartitaIva", "01234567897", "CodiceUfficio", "ABC1234")
        Dim nBanchetto As Long = Inserisci("Articoli", "Articolo", "BANCHETTO", "iva", 22D)
        Dim nAcqua As Long = Inserisci("Articoli", "Articolo", "ACQUA", "iva", 10D)
        Dim nFat As Long = Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 906, "id_cli", nCli, "Imponibile", 1010D, "Iva", 221D, "Totale", 1231D)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & Today.ToString("dd/MM/yyyy") & "' WHERE id_sys=" & nFat, False, Nothing)
        Inserisci("Documenti_Pagamenti", "id_doc", nFat, "CodicePagamento", "B8", "Importo", 1231D)
        Inserisci("Documenti_Item", "id_rif", nFat, "id_art", nBanchetto, "Articolo", "BANCHETTO", "Quantita", 1D, "prezzo", 1220D)
        Inserisci("Documenti_Item", "id_rif", nFat, "id_art", nAcqua, "Articolo", "ACQUA", "Quantita", 1D, "prezzo", 11D)
        Dim sXml As String
        Try
            sXml = Chiama("mdlGenerale", "getXmlFatturaElettronica", nFat.ToString, False, False).ToString
        Finally
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        End Try
        Assert.Contains("<PrezzoTotale>1220.00</PrezzoTotale>", sXml)
        Dim aRiepilogo = Xml.Linq.XDocument.Parse(sXml).Descendants("DatiRiepilogo").Select(Function(r) r.Element("AliquotaIVA").Value & " " & r.Element("ImponibileImporto").Value & " " & r.Element("Imposta").Value)
        Assert.Equal({"22.00 1000.00 220.00", "10.00 10.00 1.00"}, aRiepilogo.ToArray)
    End Sub
End Class
