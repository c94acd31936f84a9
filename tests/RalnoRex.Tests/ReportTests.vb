Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The daily takings as the panel opens them, and the grid printed to PDF.
''' </summary>
<Collection("SqlServer")>
Public Class ReportTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Inserts one Documenti row through the program's own clsSqlDB, so the data is stored the way
    ''' the program stores it. The row is dated today at 12:30, on till 1 and table 0, with no till
    ''' or shift closing (0) and not takeaway. Assert.True fails the test at once if sqlInsert
    ''' reports failure.
    ''' </summary>
    Private Shared Sub Documento(sTipo As String, nNumero As Integer, nTotale As Decimal, Optional nUtente As Long = 0)
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Documenti"
        db.sqlSetField("tipoDocumento", sTipo, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Numero", nNumero, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Totale", nTotale, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("Ora", "12:30", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("id_usr", nUtente, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("id_cassa", 1, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("id_tav", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("ChiusuraCassa", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("ChiusuraTurno", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Asporto", False, clsSqlDB.sqlTipoDati.Booleano)
        Assert.True(db.sqlInsert())
    End Sub

    ''' <summary>The text of column 6 and the amount of every grid row.</summary>
    Private Shared Function Righe(frm As Form) As Dictionary(Of String, String)
        ' Find searches the nested controls too; the (0) index throws if the form has no grid
        ' named dgDati.
        Dim dg As DataGridView = frm.Controls.Find("dgDati", True)(0)
        Dim d As New Dictionary(Of String, String)
        For Each r As DataGridViewRow In dg.Rows
            ' The key is the cell named Utente, trimmed, and rows with an empty one are skipped. A
            ' repeated key keeps the amount of the last row that has it.
            Dim s As String = If(r.Cells("Utente").Value, "").ToString
            If s <> String.Empty Then d(s.Trim) = If(r.Cells("Importo").Value, "").ToString
        Next
        Return d
    End Function

    Private Shared Sub Aggiorna(frm As Form)
        ' Runs the form's private timer handler straight away, with no sender, so the test doesn't
        ' wait for the timer to fire. If the form has no tTimer_Tick, GetMethod returns Nothing
        ' and the call throws.
        frm.GetType.GetMethod("tTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub IncassiGiornalieriTotaliDelGiorno()
        ' Empties the table so that only the four rows below are counted.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_User", "ADMIN")
        ' Worked totals: the two SCO rows give 20 + 5 = 25, the PRE row gives -3 and the TIC row
        ' gives 7. The type view checks that TIC is absent.
        Documento("SCO", 5, 20D)
        Documento("SCO", 0, 5D)
        Documento("PRE", 0, -3D)
        Documento("TIC", 6, 7D)
        Dim frm As New frmReportIncassiGiornalieri
        ' Try/Finally closes the form and empties Documenti even when an assertion fails.
        Try
            frm.Show()
            Aggiorna(frm)
            ' The report opens on the totals by document type.
            Dim d As Dictionary(Of String, String) = Righe(frm)
            Assert.Equal(FormatCurrency(25, 2), d("SCO"))
            Assert.Equal(FormatCurrency(25, 2), d("TOTALE"))
            Assert.False(d.ContainsKey("TIC"))

            ' The grid is read straight after the selection changes, with no further Aggiorna
            ' call.
            CType(frm.Controls.Find("cmbTipoReport", True)(0), ComboBox).SelectedIndex = 0
            d = Righe(frm)
            ' The training receipt is left out; the non-fiscal receipt and the withdrawal are not sales.
            Assert.Equal(FormatCurrency(25, 2), d("TOTALE VENDITE"))
            ' Numero 5 marks the 20,00 receipt and Numero 0 the 5,00 one, which is the only
            ' difference between the two SCO rows.
            Assert.Equal(FormatCurrency(20, 2), d("TOTALE SCONTRINI"))
            Assert.Equal(FormatCurrency(5, 2), d("TOTALE NON FISCALE SCO"))
            Assert.Equal(FormatCurrency(-3, 2), d("TOTALE PRELIEVI CASSA"))
            ' The balance is 25 - 3 = 22. Its label only begins with SALDO CASSA, so it is found
            ' by prefix, and First throws if no row matches.
            Assert.Equal(FormatCurrency(22, 2), d.First(Function(k) k.Key.StartsWith("SALDO CASSA")).Value)

        Finally
            frm.Close()
            frm.Dispose()
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub StampaGridScriveIlPdf()
        ' The fixture's folder is used with a trailing separator, the same way ScriviProfilo sets
        ' m_Local_Dir_Application.
        Imposta("m_Local_Dir_Temp", Fixture.Cartella & IO.Path.DirectorySeparatorChar)
        Dim frm As New Form
        ' ColumnCount creates two unbound columns, so Rows.Add below fills one row with two
        ' values.
        Dim dg As New DataGridView With {.ColumnCount = 2}
        frm.Controls.Add(dg)
        dg.Rows.Add("Pizza", "12,50")
        ' StampaGrid returns the path of the file it wrote. The path is read back at once.
        Dim sFile As String = Chiama("mdlGenerale", "StampaGrid", dg, "TITOLO", "", Nothing, False, True, False, 0, False, False, True)
        Dim b As Byte() = IO.File.ReadAllBytes(sFile)
        ' Only the four-byte %PDF header every PDF file begins with is checked, not the contents.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(b, 0, 4))
        frm.Dispose()
    End Sub
    <Fact>
    Public Sub ReportArticoliSommaLeVenditePerArticolo()
        ' Both tables are emptied, so that MAX(id_sys) and the grid see only this test's rows.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti_Item", False, Nothing)
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Articoli"
        db.sqlSetField("Articolo", "MARGHERITA", clsSqlDB.sqlTipoDati.Testo)
        ' The purchase price is given as text with a decimal comma, 1,5. It is the price behind
        ' ImportoA below.
        db.sqlSetField("PrezzoA", "1,5", clsSqlDB.sqlTipoDati.Numerico)
        Assert.True(db.sqlInsert())
        ' The new article's id, read back after the insert, becomes id_art of the first two lines.
        Dim nArticolo As Long = db.sqlID
        Documento("SCO", 8, 15D)
        Dim nDoc As Long = CLng(Chiama("mdlGenerale", "getDataTable", "SELECT MAX(id_sys) FROM Documenti", "Table", Nothing, False).Rows(0)(0))
        ' Each array holds id_art, quantity and amount. Id 0 marks the variant line "+ FUNGHI" at
        ' 0,50, which has no article.
        For Each riga In {({nArticolo, 2D, 10D}), ({nArticolo, 1D, 5D}), ({0L, 1D, 0.5D})}
            Dim it As New clsSqlDB
            it.sqlConnection = Leggi("connDB")
            it.sqlTable = "Documenti_Item"
            it.sqlSetField("id_rif", nDoc, clsSqlDB.sqlTipoDati.Numerico)
            it.sqlSetField("id_art", riga(0), clsSqlDB.sqlTipoDati.Numerico)
            it.sqlSetField("Articolo", If(CLng(riga(0)) = 0, "+ FUNGHI", "MARGHERITA"), clsSqlDB.sqlTipoDati.Testo)
            it.sqlSetField("Quantita", riga(1), clsSqlDB.sqlTipoDati.Numerico)
            it.sqlSetField("Importo", riga(2), clsSqlDB.sqlTipoDati.Numerico)
            Assert.True(it.sqlInsert())
        Next
        Dim frm As New frmReportArticoli
        Try
            frm.Show()
            Aggiorna(frm)
            Dim dg As DataGridView = frm.Controls.Find("dgDati", True)(0)
            ' Leaves out the grid's blank row for new entries, which is not data.
            Dim righe = dg.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            ' The variant line (no article) is left out by default; the two lines make one row.
            Assert.Equal(2, righe.Count)
            Assert.Equal("MARGHERITA", righe(0).Cells("Descrizione").Value)
            ' Worked: 2 + 1 = 3 units, sold for 10 + 5 = 15. The unit price is 15 / 3 = 5 and the
            ' purchase amount is 3 × 1,5 = 4,5.
            Assert.Equal(3D, CDec(righe(0).Cells("Quantita").Value))
            Assert.Equal(15D, CDec(righe(0).Cells("ImportoV").Value))
            Assert.Equal(5D, CDec(righe(0).Cells("Prezzo").Value))
            Assert.Equal(4.5D, CDec(righe(0).Cells("ImportoA").Value))
            ' The total row comes straight after the single article row.
            Assert.Equal("TOTALE", righe(1).Cells("Descrizione").Value)
        Finally
            frm.Close()
            frm.Dispose()
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti_Item", False, Nothing)
        End Try
    End Sub
    <Fact>
    Public Sub FatturePAElencaLeFattureDiAcquisto()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Fornitori"
        db.sqlSetField("RagioneSociale", "Molino Rossi", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())
        Documento("FAC", 12, 150D)
        ' The UPDATE has no WHERE clause, but the FAC row is the only one at this point. The FAT
        ' row inserted next therefore has no supplier and no SDI state.
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET id_for=" & db.sqlID & ", sdi_stato='RICEVUTA'", False, Nothing)
        Documento("FAT", 3, 80D)
        Dim frm As New frmReportFatturePA
        Try
            frm.Show()
            frm.GetType.GetMethod("tTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {Nothing, EventArgs.Empty})
            ' Only the FAC row with its supplier is expected after the switch. The supplier's name
            ' is expected in upper case although it was stored mixed.
            CType(frm.Controls.Find("btnFattureAcquisto", True)(0), Button).PerformClick()
            Dim righe = CType(frm.Controls.Find("dgDati", True)(0), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Single(righe)
            Assert.Equal("MOLINO ROSSI", righe(0).Cells("Destinatario").Value)
            Assert.Equal("RICEVUTA", righe(0).Cells("Stato").Value)
            Assert.Equal(FormatCurrency(150, 2), righe(0).Cells("Totale").Value)
        Finally
            frm.Close()
            frm.Dispose()
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Documenti", False, Nothing)
        End Try
    End Sub
    ''' <summary>An e-invoice file with two bodies, imported from the management-control report.</summary>
    <Fact>
    Public Sub ControlloGestioneImportaUnLottoDiDueFatture()
        ' In the body template, {0} is the document number and the line's description. {1} is the
        ' unit, line and taxable amount, and {2} is the tax, 10% of {1}.
        Dim sCorpo As String = "<FatturaElettronicaBody><DatiGenerali><DatiGeneraliDocumento><TipoDocumento>TD01</TipoDocumento><Data>2026-01-10</Data><Numero>{0}</Numero></DatiGeneraliDocumento></DatiGenerali>" &
            "<DatiBeniServizi><DettaglioLinee><Descrizione>{0}</Descrizione><Quantita>1.00</Quantita><PrezzoUnitario>{1}</PrezzoUnitario><PrezzoTotale>{1}</PrezzoTotale><AliquotaIVA>10.00</AliquotaIVA></DettaglioLinee>" &
            "<DatiRiepilogo><AliquotaIVA>10.00</AliquotaIVA><ImponibileImporto>{1}</ImponibileImporto><Imposta>{2}</Imposta></DatiRiepilogo></DatiBeniServizi></FatturaElettronicaBody>"
        Dim dt As New DataTable
        For Each sColonna As String In {"sdi_xml", "sdi_guid", "partita_iva_fornitore", "data"}
            dt.Columns.Add(sColonna)
        Next
        ' The columns mimic a received-invoice row. Its sdi_guid, lotto.xml, is what the documents
        ' carry as sdi_uuid below, and the one header supplies the seller for both bodies.
        dt.Rows.Add("<FatturaElettronica><FatturaElettronicaHeader><CedentePrestatore><DatiAnagrafici><IdFiscaleIVA><IdCodice>09876543210</IdCodice></IdFiscaleIVA>" &
                    "<Anagrafica><Denominazione>LATTERIA DEL LOTTO</Denominazione></Anagrafica></DatiAnagrafici></CedentePrestatore></FatturaElettronicaHeader>" &
                    String.Format(sCorpo, "LOTTO1", "100.00", "10.00") & String.Format(sCorpo, "LOTTO2", "50.00", "5.00") & "</FatturaElettronica>", "lotto.xml", "", "")
        Using frm As New frmReportControlloGestione
            ' The row and the file name are passed as the arguments of SaveReceivingInvoice. The
            ' form is disposed right after, so every check reads the database.
            BackOfficeTests.Premi(frm, "SaveReceivingInvoice", aArgomenti:={dt.Rows(0), "lotto.xml"})
        End Using
        ' Each body is a document of its own, with its own amounts and its own line.
        For Each r As Object() In {New Object() {"LOTTO1", 100D, 10D}, New Object() {"LOTTO2", 50D, 5D}}
            ' Each imported document is found by file name and by its body's number, which is
            ' stored in Note.
            Dim nDoc As Long = CLng(BackOfficeTests.Valore("SELECT id_sys FROM Documenti WHERE sdi_uuid='lotto.xml' AND Note='" & r(0) & "'"))
            Assert.Equal(CDec(r(1)), CDec(BackOfficeTests.Valore("SELECT Imponibile FROM Documenti WHERE id_sys=" & nDoc)))
            Assert.Equal(CDec(r(2)), CDec(BackOfficeTests.Valore("SELECT Iva FROM Documenti WHERE id_sys=" & nDoc)))
            Assert.Equal(1, CInt(BackOfficeTests.Valore("SELECT COUNT(*) FROM Documenti_Item WHERE id_rif=" & nDoc)))
            Assert.Equal(CStr(r(0)), CStr(BackOfficeTests.Valore("SELECT Articolo FROM Documenti_Item WHERE id_rif=" & nDoc)))
        Next

        ' The same invoice signed, as a .p7m file picked in the import's dialog: the XML inside its
        ' envelope (CMS signed data, here with no signer) is imported.
        Dim Tlv = Function(nTag As Byte, a As Byte()) New Byte() {nTag}.Concat(If(a.Length < 128, New Byte() {CByte(a.Length)}, New Byte() {&H82, CByte(a.Length >> 8), CByte(a.Length And 255)})).Concat(a).ToArray
        Dim Oid = Function(n As Byte) New Byte() {6, 9, &H2A, &H86, &H48, &H86, &HF7, &HD, 1, 7, n}
        ' Tlv writes a tag, then one length byte under 128, or 0x82 followed by two length bytes.
        ' For example, 300 bytes of content get 82 01 2C, so each part holds at most 65535 bytes.
        ' The invoice's UTF-8 text is wrapped as an octet string (tag 4) inside [0] inside a
        ' sequence.
        Dim aDati As Byte() = Tlv(&H30, Oid(1).Concat(Tlv(&HA0, Tlv(4, Text.Encoding.UTF8.GetBytes(CStr(dt.Rows(0)("sdi_xml")))))).ToArray)
        Dim sFirmata As String = IO.Path.Combine(Fixture.Cartella, "lotto.xml.p7m")
        ' The inner sequence holds the integer 1, an empty set, the wrapped content and a final
        ' empty set.
        IO.File.WriteAllBytes(sFirmata, Tlv(&H30, Oid(2).Concat(Tlv(&HA0, Tlv(&H30, New Byte() {2, 1, 1, &H31, 0}.Concat(aDati).Concat(New Byte() {&H31, 0}).ToArray))).ToArray))
        Using frm As New frmReportControlloGestione
            DatiTests.ImportaDaFile(frm, "XmlImportFattureAcquisto", sFirmata)
        End Using
        ' Only LOTTO1's taxable amount is checked. It is looked up under the .p7m name, which
        ' keeps it apart from the rows imported above.
        Assert.Equal(100D, CDec(BackOfficeTests.Valore("SELECT Imponibile FROM Documenti WHERE sdi_uuid='lotto.xml.p7m' AND Note='LOTTO1'")))
    End Sub

    <Fact>
    Public Sub PreventiviFoodCostTieneICentesimiDeiCosti()
        Dim nCliente As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "Verdi", "Nome", "Lia")
        Dim nFarina As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "FARINA", "PrezzoA", 2.25D, "Disponibilita", 10D)
        ' The quote's key is kept, because both item rows and the form refer to it.
        Dim nPreventivo As Long = BackOfficeTests.Inserisci("Preventivi", "id_cli", CDec(nCliente), "Numero", 1D, "Data", Today.ToShortDateString, "Totale", 10D)
        BackOfficeTests.Inserisci("Preventivi_Item", "id_pre", CDec(nPreventivo), "id_art", CDec(nFarina), "Quantita", 2D)
        BackOfficeTests.Inserisci("Preventivi_Item", "id_pre", CDec(nPreventivo), "id_art", CDec(nFarina), "Quantita", 1D)
        ' The quote to analyse is set as text before Show, so it is in place when the handler
        ' runs.
        Dim frm As New frmReportPreventiviFoodCost With {.m_id_preventivi = CStr(nPreventivo)}
        Try
            frm.Show()
            Aggiorna(frm)
            ' Three units at 2.25 over two lines cost 6.75, on the quote and in the stock analysis.
            Assert.Equal(FormatCurrency(6.75, 2), frm.dgPreventivi.Rows(0).Cells("Costi").Value)
            ' The stock analysis is on the second tab. Its second row (index 1) is the one
            ' compared.
            frm.tabPreventivo.SelectedIndex = 1
            Assert.Equal(FormatCurrency(6.75, 2), frm.dgMagazzino.Rows(1).Cells("MagCosto").Value)
        Finally
            frm.Close()
            frm.Dispose()
        End Try
    End Sub
    <Fact>
    Public Sub ScadenzeLascianoLiberaLaConnessione()
        Dim frm As New frmReportScadenze
        ' Starts at 0 so the cleanup in Finally has an id even when an insert fails before the
        ' article exists.
        Dim nArticolo As Long = 0
        Try
            frm.Show()
            Dim nFornitore As Long = BackOfficeTests.Inserisci("Fornitori", "RagioneSociale", "Latteria Sole")
            ' Ties the stock document to the supplier through id_des.
            Dim nDocumento As Long = BackOfficeTests.Inserisci("Magazzino_Documenti", "id_des", CDec(nFornitore))
            nArticolo = BackOfficeTests.Inserisci("Articoli", "Articolo", "MOZZARELLA")
            ' A load expiring today, entered without a sale price.
            BackOfficeTests.Inserisci("Magazzino_Articoli", "Id_rif", CDec(nDocumento), "id_art", CDec(nArticolo), "quantita", 4D, "prezzoA", 1.5D, "Scadenza", Today.ToShortDateString)
            Try
                ' Compila runs through reflection, so its own exceptions arrive wrapped in
                ' TargetInvocationException. They are swallowed: the test is only about the
                ' connection afterwards.
                frm.GetType.GetMethod("Compila", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
            Catch ex As TargetInvocationException
            End Try
            ' The shared connection still runs the next query.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM Fornitori", Leggi("connDB"))
                ' At least one supplier exists, since one was inserted above.
                Assert.True(CInt(cmd.ExecuteScalar()) > 0)
            End Using
        Finally
            ' Removes only the stock lines of this article; the other rows this test inserted are
            ' not deleted here.
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Magazzino_Articoli WHERE id_art=" & nArticolo, False, Nothing)
            frm.Close()
            frm.Dispose()
        End Try
    End Sub
End Class
