Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO.Compression
Imports RalnoRex

<Collection("SqlServer")>
Public Class DatiTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    Private Function Tabella(sSQL As String) As DataTable
        ' Runs a query through mdlGenerale's getDataTable and returns the resulting table.
        Return Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
    End Function

    <Fact>
    Public Sub ProfiloSenzaServerODatabaseRifiutato()
        Try
            ' The profile names a server but an empty Database, which is the case that must be
            ' refused.
            Fixture.ScriviProfilo("<Connection Name=""VUOTO"" Server=""127.0.0.1,1"" Database="""" User=""sa"" Password=""x"" />")
            Assert.False(Chiama("mdlGenerale", "getXMLConnection", False))
            ' The refusal leaves m_ConnectionString empty instead of setting a partial string.
            Assert.Equal("", Leggi("m_ConnectionString"))
        Finally
            ' Ripristina runs in Finally so the fixture's own profile is back even when an
            ' assertion fails.
            Fixture.Ripristina()
        End Try
    End Sub

    <Fact>
    Public Sub OpenConnectionCaricaIDatiAttivita()
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Attività"
        ' The apostrophe checks that text values are quoted correctly in the insert.
        db.sqlSetField("Ragione", "Trattoria dell'Angolo", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("PartitaIva", "01234567897", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("KeyWaiterless", "SYNC_DN_PROVA", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())
        Try
            ' OpenConnection reloads the business data from Attività into the globals read below.
            Assert.True(Chiama("mdlGenerale", "OpenConnection", True, False))
            Assert.Equal("Trattoria dell'Angolo", Leggi("m_Attivita_Nome"))
            Assert.Equal("01234567897", Leggi("m_Attivita_Piva"))
            Assert.Equal("SYNC_DN_PROVA", Leggi("m_Attivita_KeyWaiterless"))
        Finally
            ' Every Attività row is deleted so that later tests do not load this business.
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub ClsSqlDBInsertUpdateImmagineRilettiDaGetDataTable()
        Dim connDB As SqlConnection = Leggi("connDB")
        Dim db As New clsSqlDB
        db.sqlConnection = connDB
        db.sqlTable = "Articoli"
        db.sqlSetField("Articolo", "Pizza dell'Orto", clsSqlDB.sqlTipoDati.Testo)
        ' "12,50" and "25/12/2024" are in Italian form; the checks below read them back as 12.5
        ' and 25 December 2024.
        db.sqlSetField("Listino1", "12,50", clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("DataModifica", "25/12/2024", clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
        Assert.True(db.sqlInsert())
        ' After sqlInsert, sqlID holds the new row's id_sys, which the update, the photo and the
        ' delete all use.
        Dim id As Long = db.sqlID

        Dim up As New clsSqlDB
        up.sqlConnection = connDB
        up.sqlTable = "Articoli"
        up.sqlSetField("Listino2", "9,90", clsSqlDB.sqlTipoDati.Numerico)
        up.sqlSetWhere("id_sys", id, clsSqlDB.sqlTipoDati.Testo)
        Assert.True(up.sqlUpdate())

        ' id_sys is compared with a quoted value; SQL Server converts it to the column's type.
        Dim dt As DataTable = Tabella("SELECT * FROM Articoli WHERE id_sys='" & id & "'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Pizza dell'Orto", dt.Rows(0)("Articolo"))
        Assert.Equal(12.5D, CDec(dt.Rows(0)("Listino1")))
        Assert.Equal(9.9D, CDec(dt.Rows(0)("Listino2")))
        Assert.Equal(#12/25/2024#, CDate(dt.Rows(0)("DataModifica")))
        Assert.True(CBool(dt.Rows(0)("visibile")))

        ' The photo as frmCassa.Articoli stores it: a row of Articoli_Foto, then the image column.
        Dim sFile As String = IO.Path.Combine(Fixture.Cartella, "foto.png")
        Using bmp As New Bitmap(40, 30)
            bmp.Save(sFile, Imaging.ImageFormat.Png)
        End Using
        Dim foto As New clsSqlDB
        foto.sqlConnection = connDB
        foto.sqlTable = "Articoli_Foto"
        foto.sqlSetField("id_art", CStr(id), clsSqlDB.sqlTipoDati.Numerico)
        Assert.True(foto.sqlInsert(False))
        foto.sqlSetImage("img_foto", sFile)

        dt = Tabella("SELECT img_foto FROM Articoli_Foto WHERE id_art='" & id & "'")
        ' The stored bytes are decoded back into an image; a width of 40 shows the 40×30 bitmap
        ' went in whole.
        Using ms As New IO.MemoryStream(CType(dt.Rows(0)("img_foto"), Byte())), img As Image = Image.FromStream(ms)
            Assert.Equal(40, img.Width)
        End Using

        ' recordDelete removes the article by id_sys, and the next line checks it is gone.
        Assert.True(Chiama("mdlGenerale", "recordDelete", connDB, "Articoli", "id_sys", CStr(id), False))
        Assert.Equal(0, Tabella("SELECT * FROM Articoli WHERE id_sys='" & id & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetDataTableSuErroreRestituisceTabellaVuota()
        ' A query on a missing table gives an empty table, not Nothing or an exception.
        Dim dt As DataTable = Tabella("SELECT * FROM TabellaCheNonEsiste")
        Assert.NotNull(dt)
        Assert.Equal(0, dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub GetNumeroDocumentoContaPerAnnoTipoERegistro()
        ' Four documents are inserted: FAT register A no. 5 in 2031, FAT B no. 8 in 2031, NCV B
        ' no. 20 in 2031, and FAT B no. 30 in 2030.
        For Each sValori As String In {"5, '10/03/2031', 'FAT', 'A'", "8, '11/03/2031', 'FAT', 'B'", "20, '12/03/2031', 'NCV', 'B'", "30, '12/03/2030', 'FAT', 'B'"}
            Assert.True(Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Documenti (Numero, Data, tipoDocumento, Registro) VALUES (" & sValori & ")", False, Nothing))
        Next
        Dim connDB As SqlConnection = Leggi("connDB")
        ' For FAT B in 2031 only no. 8 counts, since no. 30 is from 2030 and no. 20 is an NCV, so
        ' the next number is 9. FAT A gives 5+1=6, and register C, which has nothing, starts at 1.
        Assert.Equal(9L, Chiama("mdlGenerale", "getNumeroDocumento", connDB, "Documenti", "numero", "data", 2031, "FAT", "B"))
        Assert.Equal(6L, Chiama("mdlGenerale", "getNumeroDocumento", connDB, "Documenti", "numero", "data", 2031, "FAT", "A"))
        Assert.Equal(1L, Chiama("mdlGenerale", "getNumeroDocumento", connDB, "Documenti", "numero", "data", 2031, "FAT", "C"))
    End Sub

    <Fact>
    Public Sub ImportOperatoriAccountSupportoSenzaPinFisso()
        ' Mono has no Access driver: the operators' source reads no row, so the import makes the
        ' support account alone.
        Dim nProprietario As Long
        Using frm As New frmImportCeiSystems
            ' The import method is invoked with a single Nothing argument, and OK answers its
            ' dialogs.
            BackOfficeTests.Premi(frm, "ImportPosMasterOperatori", DialogResult.OK, {Nothing})
            ' m_login_import is private, so it is read through reflection once the import has run.
            nProprietario = CLng(GetType(frmImportCeiSystems).GetField("m_login_import", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm))
        End Using
        ' The documents imported next are the support account's.
        Assert.Equal(CLng(Tabella("SELECT id_sys FROM Utenti WHERE utente='ADMIN'").Rows(0)(0)), nProprietario)
        ' No user may end up with the fixed PIN 0000 as password or as CodicePalmare.
        Assert.Equal(0, Tabella("SELECT * FROM Utenti WHERE password='0000' OR CodicePalmare='0000'").Rows.Count)
    End Sub

    ''' <summary>
    ''' The legacy folder's article import (its button) and category import, whose source tables
    ''' nothing loads: each stops with an error and leaves its table as it was.
    ''' </summary>
    <Fact>
    Public Sub ImportCeiSenzaSorgenteLasciaArticoliECategorie()
        ' These two rows must still exist after both failed imports.
        Dim nArticolo As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "RESTA")
        Dim nCategoria As Long = BackOfficeTests.Inserisci("Categorie", "Descrizione", "RESTA")
        Using frm As New frmImportCeiSystems
            frm.txtAppFolder.Text = Fixture.Cartella
            ' Confirming the folder must enable the import button, which the next line checks.
            BackOfficeTests.Premi(frm, "btnConferma_Click", DialogResult.OK)
            Assert.True(frm.btnImporta.Enabled)
            ' Reflection wraps the exception thrown inside ImportCeiCategorie in a
            ' TargetInvocationException, which is what is expected here.
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() GetType(frmImportCeiSystems).GetMethod("ImportCeiCategorie", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, Nothing))
        End Using
        Assert.Equal(1, Tabella("SELECT * FROM Articoli WHERE id_sys=" & nArticolo).Rows.Count)
        Assert.Equal(1, Tabella("SELECT * FROM Categorie WHERE id_sys=" & nCategoria).Rows.Count)
    End Sub

    ''' <summary>
    ''' The catalogue import of the login screen: a workbook without its articles sheet clears
    ''' nothing; a full one replaces categories, articles and links, an empty price counting as zero.
    ''' </summary>
    <Fact>
    Public Sub ImportCatalogoExcelSostituisceCategorieArticoliELegami()
        ' An old article, V1, that the full import must remove and the partial one must leave.
        BackOfficeTests.Inserisci("Articoli", "Articolo", "VECCHIO", "Codice", "V1")
        Dim sFile As String = IO.Path.Combine(Fixture.Cartella, "catalogo.xlsx")
        ' A header row and one data row; the codes 1, 2 and 3 name the three levels of
        ' classification.
        Dim aCategorie()() As String = {({"CL1", "DESCRIZIONE1", "CL2", "DESCRIZIONE2", "CL3", "DESCRIZIONE3"}), ({"1", "Cucina", "2", "Primi", "3", "Pasta"})}
        ScriviCartella(sFile, New Dictionary(Of String, String()()) From {{"Classificazione_categorie", aCategorie}})
        ' The first workbook has only the categories sheet. The cursor is back to Default, and V1
        ' is still there.
        Assert.Equal(Cursors.Default, ImportaCatalogo(sFile))
        Assert.Equal(1, Tabella("SELECT * FROM Articoli WHERE Codice='V1'").Rows.Count)

        ScriviCartella(sFile, New Dictionary(Of String, String()()) From {{"Classificazione_categorie", aCategorie},
            {"Articoli", {({"Codice", "CodicePM3", "Descrizione", "UM", "CL1", "CL2", "CL3", "Listino1", "Listino2", "Listino3", "Listino4"}),
                          ({"A1", "P1", "Carbonara", "PZ", "1", "2", "3", "10", "11", "12", ""}),
                          ({"B1", "P2", "Guanciale", "KG", "1", "2", "3", "0", "0", "0", "0"}),
                          ({"", "P3", "Acqua", "PZ", "1", "2", "3", "1", "1", "1", "1"}),
                          ({"C1", "P4", "Vino", "PZ", "1", "2", "3", "n.d.", "5", "5", "5"})}},
            {"Distinta_base", {({"CodicePadre", "CodiceFiglio", "Descrizione", "UM", "Quantita"}), ({"A1", "B1", "Guanciale", "KG", "0,05"}), ({"A1", "ZZ", "Pepe", "KG", "0,01"})}}})
        Assert.Equal(Cursors.Default, ImportaCatalogo(sFile))
        ' With the articles sheet present, the old catalogue is replaced, so V1 is gone.
        Assert.Equal(0, Tabella("SELECT * FROM Articoli WHERE Codice='V1'").Rows.Count)
        ' An article without a code is imported too; one with a price that is no number, and a
        ' link to a code that no article has, are not (they count as errors).
        Assert.Equal(1, Tabella("SELECT * FROM Articoli WHERE Articolo='Acqua'").Rows.Count)
        Assert.Equal(0, Tabella("SELECT * FROM Articoli WHERE Codice='C1'").Rows.Count)
        ' Only A1 to B1 is kept; A1 to ZZ points at a code no article has.
        Assert.Equal(1, Tabella("SELECT * FROM Articoli_Legami_Scarico").Rows.Count)
        ' In the subcategory of its CL1_CL2_CL3; the sheet's Listino2 is prices 1 and 2, its empty
        ' Listino4 takes Listino2, its Listino1 is price 5.
        Dim oArt As DataRow = Tabella("SELECT a.*, c.GuidCloud AS Chiave FROM Articoli a JOIN Categorie c ON c.id_sys=a.id_sca WHERE a.Codice='A1'").Rows(0)
        ' The subcategory's GuidCloud is built by joining CL1, CL2 and CL3 with "_".
        Assert.Equal("1_2_3", oArt("Chiave"))
        ' A1's sheet prices are 10, 11, 12 and empty. They are stored as Listino1 to Listino4 all
        ' 11 and Listino5 10, with richiedi_quantita 0.
        Assert.Equal({11D, 11D, 11D, 11D, 10D, 0D}, From c In {"Listino1", "Listino2", "Listino3", "Listino4", "Listino5", "richiedi_quantita"} Select CDec(oArt(c)))
        ' B1, the KG article with zero prices, gets richiedi_quantita 1 where A1 gets 0.
        Assert.Equal(1D, CDec(Tabella("SELECT richiedi_quantita FROM Articoli WHERE Codice='B1'").Rows(0)(0)))
        ' The link's quantity "0,05" is read with the comma as the decimal separator.
        Assert.Equal(0.05D, CDec(Tabella("SELECT l.Quantita FROM Articoli_Legami_Scarico l JOIN Articoli p ON p.id_sys=l.id_rif JOIN Articoli f ON f.id_sys=l.id_art WHERE p.Codice='A1' AND f.Codice='B1'").Rows(0)(0)))
    End Sub

    ''' <summary>Runs the import on sFile, picked in its file dialog, closing its notices; the cursor it leaves.</summary>
    Private Shared Function ImportaCatalogo(sFile As String) As Cursor
        Using frm As New frmDashLogin
            ImportaDaFile(frm, "IxreRaImportExcel", sFile)
            ' The cursor is read before Using disposes the form.
            Return frm.Cursor
        End Using
    End Function

    ''' <summary>Runs frm's import method sMetodo on sFile, picked in its file dialog, closing its notices.</summary>
    Friend Shared Sub ImportaDaFile(frm As Form, sMetodo As String, sFile As String)
        ' The timer ticks on the UI message loop while the import blocks on its modal dialogs.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' ToList takes a snapshot because closing a form changes OpenForms.
                               ' ScegliFile handles the file dialog with sFile; any other modal
                               ' form is closed with OK.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal).ToList
                                   If Not OptionsTests.ScegliFile(f, sFile) Then f.DialogResult = DialogResult.OK
                               Next
                           End Sub
        t.Start()
        ' Nothing is passed as the argument array because the import methods take no parameters.
        frm.GetType.GetMethod(sMetodo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, Nothing)
        ' The timer is disposed so it does not answer dialogs opened by later tests.
        t.Dispose()
    End Sub

    ''' <summary>An .xlsx workbook with a sheet for each name, its cells as text (an empty one left out).</summary>
    Friend Shared Sub ScriviCartella(sFile As String, aFogli As Dictionary(Of String, String()()))
        Const sMain As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Const sRel As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Const sPkg As String = "http://schemas.openxmlformats.org/package/2006/relationships"
        Dim sTipi As String = "", sFogli As String = "", sLegami As String = ""
        ' File.Delete does not throw when the file is missing. ZipFile.Open in Create mode fails
        ' on an existing file, so the delete must come first.
        IO.File.Delete(sFile)
        Using oZip As ZipArchive = ZipFile.Open(sFile, ZipArchiveMode.Create)
            ' Parte writes each part of the package as one text entry.
            Dim Parte = Sub(sNome As String, sTesto As String)
                            Using w As New IO.StreamWriter(oZip.CreateEntry(sNome).Open())
                                w.Write(sTesto)
                            End Using
                        End Sub
            ' Sheet n pairs Keys(n-1) with Values(n-1), in the dictionary's enumeration order. The
            ' same n names its part, its sheetId and its rId.
            For n As Integer = 1 To aFogli.Count
                Dim aRighe()() As String = aFogli.Values(n - 1)
                ' Rows are numbered from 1 and columns are lettered from Chr(65): column 0 is A
                ' and column 10 is K. Empty strings write no cell, so A1's empty Listino4 reaches
                ' the reader as a missing cell.
                Dim sRighe As String = String.Concat(From r In Enumerable.Range(0, aRighe.Length) Select "<row r=""" & r + 1 & """>" &
                    String.Concat(From c In Enumerable.Range(0, aRighe(r).Length) Where aRighe(r)(c) <> "" Select "<c r=""" & Chr(65 + c) & r + 1 & """ t=""inlineStr""><is><t>" & aRighe(r)(c) & "</t></is></c>") & "</row>")
                Parte("xl/worksheets/sheet" & n & ".xml", "<worksheet xmlns=""" & sMain & """><sheetData>" & sRighe & "</sheetData></worksheet>")
                ' Every sheet needs a content-type override, a sheets entry and a relationship,
                ' all with the same n.
                sTipi &= "<Override PartName=""/xl/worksheets/sheet" & n & ".xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>"
                sFogli &= "<sheet name=""" & aFogli.Keys(n - 1) & """ sheetId=""" & n & """ r:id=""rId" & n & """/>"
                sLegami &= "<Relationship Id=""rId" & n & """ Type=""" & sRel & "/worksheet"" Target=""worksheets/sheet" & n & ".xml""/>"
            Next
            ' The content types declare the rels default, the workbook, and the per-sheet
            ' overrides gathered in the loop.
            Parte("[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>" & sTipi & "</Types>")
            ' The package root relationship points at xl/workbook.xml; the workbook's own rels
            ' then point at each sheet.
            Parte("_rels/.rels", "<Relationships xmlns=""" & sPkg & """><Relationship Id=""rId1"" Type=""" & sRel & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            Parte("xl/workbook.xml", "<workbook xmlns=""" & sMain & """ xmlns:r=""" & sRel & """><sheets>" & sFogli & "</sheets></workbook>")
            Parte("xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & sPkg & """>" & sLegami & "</Relationships>")
        End Using
    End Sub
End Class
