Imports System.Data.SqlClient
Imports System.Drawing
Imports RalnoRex

<Collection("SqlServer")>
Public Class DatiTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    Private Function Tabella(sSQL As String) As DataTable
        Return Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
    End Function

    <Fact>
    Public Sub ProfiloSenzaServerODatabaseRifiutato()
        Try
            Fixture.ScriviProfilo("<Connection Name=""VUOTO"" Server=""127.0.0.1,1"" Database="""" User=""sa"" Password=""x"" />")
            Assert.False(Chiama("mdlGenerale", "getXMLConnection", False))
            Assert.Equal("", Leggi("m_ConnectionString"))
        Finally
            Fixture.Ripristina()
        End Try
    End Sub

    <Fact>
    Public Sub OpenConnectionCaricaIDatiAttivita()
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Attività"
        db.sqlSetField("Ragione", "Trattoria dell'Angolo", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("PartitaIva", "01234567897", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("KeyWaiterless", "SYNC_DN_PROVA", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())
        Try
            Assert.True(Chiama("mdlGenerale", "OpenConnection", True, False))
            Assert.Equal("Trattoria dell'Angolo", Leggi("m_Attivita_Nome"))
            Assert.Equal("01234567897", Leggi("m_Attivita_Piva"))
            Assert.Equal("SYNC_DN_PROVA", Leggi("m_Attivita_KeyWaiterless"))
        Finally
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
        db.sqlSetField("Listino1", "12,50", clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("DataModifica", "25/12/2024", clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetField("visibile", True, clsSqlDB.sqlTipoDati.Booleano)
        Assert.True(db.sqlInsert())
        Dim id As Long = db.sqlID

        Dim up As New clsSqlDB
        up.sqlConnection = connDB
        up.sqlTable = "Articoli"
        up.sqlSetField("Listino2", "9,90", clsSqlDB.sqlTipoDati.Numerico)
        up.sqlSetWhere("id_sys", id, clsSqlDB.sqlTipoDati.Testo)
        Assert.True(up.sqlUpdate())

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
        Using ms As New IO.MemoryStream(CType(dt.Rows(0)("img_foto"), Byte())), img As Image = Image.FromStream(ms)
            Assert.Equal(40, img.Width)
        End Using

        Assert.True(Chiama("mdlGenerale", "recordDelete", connDB, "Articoli", "id_sys", CStr(id), False))
        Assert.Equal(0, Tabella("SELECT * FROM Articoli WHERE id_sys='" & id & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetDataTableSuErroreRestituisceTabellaVuota()
        Dim dt As DataTable = Tabella("SELECT * FROM TabellaCheNonEsiste")
        Assert.NotNull(dt)
        Assert.Equal(0, dt.Rows.Count)
    End Sub

    <Fact>
    Public Sub GetNumeroDocumentoContaPerAnnoTipoERegistro()
        For Each sValori As String In {"5, '10/03/2031', 'FAT', 'A'", "8, '11/03/2031', 'FAT', 'B'", "20, '12/03/2031', 'NCV', 'B'", "30, '12/03/2030', 'FAT', 'B'"}
            Assert.True(Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Documenti (Numero, Data, tipoDocumento, Registro) VALUES (" & sValori & ")", False, Nothing))
        Next
        Dim connDB As SqlConnection = Leggi("connDB")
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
            BackOfficeTests.Premi(frm, "ImportPosMasterOperatori", DialogResult.OK, {Nothing})
            nProprietario = CLng(GetType(frmImportCeiSystems).GetField("m_login_import", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm))
        End Using
        ' The documents imported next are the support account's.
        Assert.Equal(CLng(Tabella("SELECT id_sys FROM Utenti WHERE utente='ADMIN'").Rows(0)(0)), nProprietario)
        Assert.Equal(0, Tabella("SELECT * FROM Utenti WHERE password='0000' OR CodicePalmare='0000'").Rows.Count)
    End Sub
End Class
