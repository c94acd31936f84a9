Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Kitchen: the department tickets of an order sent from the till, and the tables joined to one,
''' through the program's own screens against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class KitchenTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own instance of this class, so this field is fresh for every test and is
    ''' disposed in Dispose. ContiApertiConIlLoroImporto and LiberaTavoloLiberaITavoliUniti use it
    ''' to answer the frmMsgBox dialogs that the screens open.
    ''' </summary>
    Private ReadOnly m_Utente As New Risponditore

    ''' <summary>
    ''' The fixture parameter ties the class to the SqlServer collection's shared database but is
    ''' not stored. The tests reach the database only through mdlGenerale via Chiama.
    ''' </summary>
    Public Sub New(f As SqlServerFixture)
    End Sub

    ''' <summary>
    ''' Runs after every test. Later tests depend on this cleanup: for example,
    ''' InviaComandaStampaUnoScontrinoPerReparto expects exactly 3 rows in Tavoli_Ordini_Articoli,
    ''' which holds only if earlier tests' order rows were deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
        ' Categorie is not cleared here, so each test removes its own PIZZE category in its
        ' Finally block.
        Sql("DELETE FROM Tavoli; DELETE FROM Sale; DELETE FROM Tavoli_Ordini; DELETE FROM Tavoli_Ordini_Articoli; DELETE FROM Stampanti")
    End Sub

    Private Shared Sub Sql(sSQL As String)
        Chiama("mdlGenerale", "ExecuteQuery", sSQL, False, Nothing)
    End Sub

    ''' <summary>
    ''' Returns an empty string when the query yields no rows; otherwise it returns the first column
    ''' of the first row as text.
    ''' </summary>
    Private Shared Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>A network receipt printer: answers the ESC/POS status request online, keeps the rest.</summary>
    Private Class StampanteEscPos
        ''' <summary>
        ''' Port 0 lets the operating system pick a free port. Indirizzo reads the chosen port back,
        ''' so two printers in one test never collide.
        ''' </summary>
        Private ReadOnly m_Server As New TcpListener(IPAddress.Loopback, 0)
        ''' <summary>
        ''' This buffer is written by the listener thread and read by the test thread. Both sides
        ''' lock on the buffer itself.
        ''' </summary>
        Private ReadOnly m_Ricevuto As New Text.StringBuilder

        Public Sub New()
            m_Server.Start()
            ' The thread is a background thread so that a listener blocked in AcceptTcpClient
            ' cannot keep the test process alive.
            Dim t As New Threading.Thread(AddressOf Ascolta) With {.IsBackground = True}
            t.Start()
        End Sub

        Public ReadOnly Property Indirizzo As String
            Get
                Return "127.0.0.1:" & CType(m_Server.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Public ReadOnly Property Ricevuto As String
            Get
                SyncLock m_Ricevuto
                    Return m_Ricevuto.ToString
                End SyncLock
            End Get
        End Property

        ''' <summary>
        ''' Serves one connection at a time and reads until the client closes it (Read returns 0),
        ''' then waits for the next one. When Ferma stops the listener, the pending accept throws,
        ''' and the empty Catch ends the thread quietly.
        ''' </summary>
        Private Sub Ascolta()
            Try
                Do
                    Using c As TcpClient = m_Server.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                        Dim buf(4095) As Byte
                        Dim n As Integer = s.Read(buf, 0, buf.Length)
                        Do While n > 0
                            ' Only a read of exactly three bytes whose first two match is answered
                            ' with the single status byte; the third byte is not checked. If that
                            ' request arrives in the same read as other data, it is recorded as
                            ' text instead.
                            If n = 3 AndAlso buf(0) = &H10 AndAlso buf(1) = 4 Then
                                s.WriteByte(&H12)
                            Else
                                SyncLock m_Ricevuto
                                    ' Each read is decoded on its own and appended, so Ricevuto
                                    ' grows as the ticket arrives and the test can poll it.
                                    m_Ricevuto.Append(Text.Encoding.GetEncoding(858).GetString(buf, 0, n))
                                End SyncLock
                            End If
                            n = s.Read(buf, 0, buf.Length)
                        Loop
                    End Using
                Loop
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Ferma()
            m_Server.Stop()
        End Sub
    End Class

    ''' <summary>
    ''' Sending a table's order from the till (the full licence set by the test's own call) prints
    ''' one ticket a department on its ESC/POS printer, each with its own rows, and marks them printed.
    ''' </summary>
    <Fact>
    Public Sub InviaComandaStampaUnoScontrinoPerReparto()
        Dim oCucina As New StampanteEscPos, oBar As New StampanteEscPos
        ' The licence is a static field of mdlApplication that is reached by reflection. It is set
        ' to NFD-FULL below and reset to an empty string in Finally, so the other tests run
        ' without the full licence.
        Dim oLicenza As FieldInfo = GetType(clsSqlDB).Assembly.GetType("RalnoRex.mdlApplication").GetField("m_LicenseRalveRix", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
        Try
            Sql("INSERT INTO Stampanti (reparto, com, stampante) VALUES ('CUCINA', '', '" & oCucina.Indirizzo & "')")
            ' Reads back the id of the row just inserted, taken as the highest id_sys. That id
            ' goes into each row's id_rep, which decides the printer that row goes to.
            Dim nCucina As Long = CLng(Valore("SELECT MAX(id_sys) FROM Stampanti"))
            Sql("INSERT INTO Stampanti (reparto, com, stampante) VALUES ('BAR', '', '" & oBar.Indirizzo & "')")
            Dim nBar As Long = CLng(Valore("SELECT MAX(id_sys) FROM Stampanti"))
            Sql("INSERT INTO Categorie (Descrizione, id_rif, visibile) VALUES ('PIZZE', 0, 1)")
            Sql("INSERT INTO Tavoli (Codice, nome, Stato, Visibile) VALUES ('T7', 'T7', 'L', 1)")
            Dim nTavolo As Long = CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
            oLicenza.SetValue(Nothing, "NFD-FULL")
            Imposta("m_ID_Tavolo_Selezionato", nTavolo)
            Imposta("m_Login_Name", "Mario Rossi")
            Using f As New frmCassa With {.m_Tavolo = CInt(nTavolo), .m_TavoloDescrizione = "T7", .m_TavoloStato = "L"}
                f.Show()
                ' Lets the form's pending load and show work run before the grid is used.
                Application.DoEvents()
                Dim dg As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgArticoliOrdinati")
                For Each oRiga As Object() In {New Object() {"MARGHERITA", 6D, nCucina}, New Object() {"DIAVOLA", 7.5D, nCucina}, New Object() {"BIRRA", 4.5D, nBar}}
                    ' AggiungiRiga is private and returns the index of the new grid row. The test
                    ' then writes that row's printer id into the id_rep cell.
                    Dim nRiga As Integer = GetType(frmCassa).GetMethod("AggiungiRiga", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {1L, oRiga(0), 1D, oRiga(1), ""})
                    dg.Item("id_rep", nRiga).Value = oRiga(2).ToString
                Next
                Risponditore.Ctl(Of Button)(f, "btnInviaComanda").PerformClick()
            End Using
            ' The tickets arrive over sockets on the listener threads, so the test polls for up to
            ' 10 seconds. It waits for the last kitchen item and the bar item together.
            Assert.True(Threading.SpinWait.SpinUntil(Function() oCucina.Ricevuto.Contains("DIAVOLA") And oBar.Ricevuto.Contains("BIRRA"), 10000))
            Assert.Contains("CUCINA", oCucina.Ricevuto)
            Assert.Contains("1 MARGHERITA", oCucina.Ricevuto)
            Assert.DoesNotContain("BIRRA", oCucina.Ricevuto)
            Assert.Contains("BAR", oBar.Ricevuto)
            Assert.DoesNotContain("MARGHERITA", oBar.Ricevuto)
            ' Checks that all three order rows were saved and none is left unmarked as printed.
            Assert.Equal("0", Valore("SELECT COUNT(*) FROM Tavoli_Ordini_Articoli WHERE Stampa<>1"))
            Assert.Equal("3", Valore("SELECT COUNT(*) FROM Tavoli_Ordini_Articoli"))
        Finally
            ' Restores every global the test changed and stops both listeners. The Stampanti rows
            ' themselves are deleted by Dispose.
            oLicenza.SetValue(Nothing, String.Empty)
            Imposta("m_ID_Tavolo_Selezionato", 0L)
            Imposta("m_Login_Name", Nothing)
            Sql("DELETE FROM Categorie WHERE Descrizione='PIZZE'")
            oCucina.Ferma()
            oBar.Ferma()
        End Try
    End Sub

    ''' <summary>
    ''' Without the full licence the order grid's "Invia Turno Singolo" sends nothing, as INVIA.
    ''' </summary>
    <Fact>
    Public Sub SenzaLicenzaInviaTurnoSingoloNonInvia()
        Sql("INSERT INTO Categorie (Descrizione, id_rif, visibile) VALUES ('PIZZE', 0, 1)")
        Sql("INSERT INTO Tavoli (Codice, nome, Stato, Visibile) VALUES ('T8', 'T8', 'L', 1)")
        Dim nTavolo As Long = CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
        Imposta("m_ID_Tavolo_Selezionato", nTavolo)
        Imposta("m_Login_Name", "Mario Rossi")
        Try
            Using f As New frmCassa With {.m_Tavolo = CInt(nTavolo), .m_TavoloDescrizione = "T8", .m_TavoloStato = "L"}
                f.Show()
                Application.DoEvents()
                GetType(frmCassa).GetMethod("AggiungiRiga", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {1L, "MARGHERITA", 1D, 6D, ""})
                ' btnInviraTurnoSingolo is the context-menu item of the order grid. No licence is
                ' set here, so the value left empty by the previous test's Finally block applies.
                Risponditore.Ctl(Of DataGridView)(f, "dgArticoliOrdinati").ContextMenuStrip.Items("btnInviraTurnoSingolo").PerformClick()
            End Using
            ' Zero saved order rows means the command sent nothing.
            Assert.Equal("0", Valore("SELECT COUNT(*) FROM Tavoli_Ordini_Articoli"))
        Finally
            Imposta("m_ID_Tavolo_Selezionato", 0L)
            Imposta("m_Login_Name", Nothing)
            Sql("DELETE FROM Categorie WHERE Descrizione='PIZZE'")
        End Try
    End Sub

    ''' <summary>
    ''' PRECONTO on the till with the default printer (the CUPS PDF queue of stubs/CupsPdf, which
    ''' .ci/run sets up) prints the pre-bill: a new PDF comes out.
    ''' </summary>
    <Fact>
    Public Sub PrecontoStampaSullaStampantePredefinita()
        Dim sCartella As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Counts the files already in the folder (0 if it doesn't exist yet), so older PDFs can't
        ' satisfy the check at the end.
        Dim nPdf As Integer = If(IO.Directory.Exists(sCartella), IO.Directory.GetFiles(sCartella).Length, 0)
        Imposta("m_Login_Name", "Mario Rossi")
        Imposta("m_Login_Type", "A")
        Dim oSettings As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default
        ' The two settings are saved here and restored in Finally.
        Dim aPrima() As String = {oSettings.StampaPreconto, oSettings.StampantePreconto}
        oSettings.StampaPreconto = "Driver Windows 80mm"
        oSettings.StampantePreconto = "Stampante Predefinita"
        Try
            Using f As New frmCassa
                f.Show()
                Application.DoEvents()
                GetType(frmCassa).GetMethod("AggiungiRiga", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {1L, "MARGHERITA", 2D, 6D, ""})
                Risponditore.Ctl(Of Button)(f, "btnStampaPreconto").PerformClick()
            End Using
            ' Printing through the queue is asynchronous, so the test waits up to 30 seconds for
            ' the folder to gain at least one file.
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.Directory.Exists(sCartella) AndAlso IO.Directory.GetFiles(sCartella).Length > nPdf, 30000))
        Finally
            Imposta("m_Login_Name", Nothing)
            Imposta("m_Login_Type", Nothing)
            oSettings.StampaPreconto = aPrima(0)
            oSettings.StampantePreconto = aPrima(1)
        End Try
    End Sub

    ''' <summary>
    ''' CONTI APERTI lists each open table with its amount, cents included.
    ''' </summary>
    <Fact>
    Public Sub ContiApertiConIlLoroImporto()
        ' An amount of 6.5 is used so that the cents must appear in the list.
        Sql("INSERT INTO Tavoli (Codice, nome, Stato, Visibile, Importo) VALUES ('T11', 'T11', 'O', 1, 6.5)")
        Dim sTesto As String = Nothing
        ' Captures the message text and presses OK. The handler is registered before the click,
        ' because the click only returns once the dialog is closed.
        m_Utente.Quando("frmMsgBox", Sub(d)
                                         sTesto = Risponditore.Ctl(Of Label)(d, "lblText").Text
                                         Risponditore.Ctl(Of Button)(d, "btnOK").PerformClick()
                                     End Sub)
        Using f As New frmGestioneTavoli
            f.Show()
            Application.DoEvents()
            Risponditore.Ctl(Of Button)(f, "btnContiAperti").PerformClick()
        End Using
        ' FormatCurrency follows the current culture, so the expected text matches the test
        ' machine's currency format. The table code is followed by two spaces.
        Assert.Contains("T11  " & FormatCurrency(6.5, 2), sTesto)
    End Sub

    ''' <summary>
    ''' A table joined onto another (UNISCI, then a click on it) stays joined (U) until the first is
    ''' freed: LIBERA frees both.
    ''' </summary>
    <Fact>
    Public Sub LiberaTavoloLiberaITavoliUniti()
        ' A one-row room with three columns. T8 is occupied, T9 is free, and T10 is already joined
        ' but not to T8. T10 stays U at the end, which shows that LIBERA frees only the tables
        ' joined to the freed one.
        Sql("INSERT INTO Sale (Nome, numero_colonne, numero_righe, asporto) VALUES ('SALA K', 3, 1, 0)")
        Dim nSala As Long = CLng(Valore("SELECT MAX(Id_sys) FROM Sale"))
        Sql("INSERT INTO Tavoli (Id_Sal, Codice, nome, Stato, Visibile, PosX, PosY) VALUES (" & nSala & ", 'T8', 'T8', 'O', 1, 0, 0)")
        Dim nTavolo As Long = CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
        Sql("INSERT INTO Tavoli (Id_Sal, Codice, nome, Stato, Visibile, PosX, PosY) VALUES (" & nSala & ", 'T9', 'T9', 'L', 1, 1, 0)")
        Dim nUnito As Long = CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
        Sql("INSERT INTO Tavoli (Id_Sal, Codice, nome, Stato, Visibile, PosX, PosY) VALUES (" & nSala & ", 'T10', 'T10', 'U', 1, 2, 0)")
        Dim nAltro As Long = CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
        Using f As New frmGestioneTavoli
            f.Show()
            Application.DoEvents()
            ' UNISCI acts on the selected table, so T8 is selected first. Then the test clicks the
            ' control named tav_ followed by T9's id to join T9 onto T8.
            f.m_Select_TavoloID = nTavolo
            Risponditore.Ctl(Of Button)(f, "btnUnisciTavolo").PerformClick()
            Risponditore.Clicca(Risponditore.Ctl(Of Control)(f, "tav_" & nUnito))
            Assert.Equal("U", Chiama("mdlGenerale", "getStatoTavolo", nUnito))
            ' Selects T8 again so that LIBERA acts on T8 rather than on the table that was just
            ' clicked.
            f.m_Select_TavoloID = nTavolo
            ' Registered before the click, because a modal frmMsgBox opened by LIBERA would
            ' otherwise block PerformClick.
            m_Utente.Premi("frmMsgBox", "btnOK")
            Risponditore.Ctl(Of Button)(f, "btnLiberaTavolo").PerformClick()
        End Using
        Assert.Equal("L", Chiama("mdlGenerale", "getStatoTavolo", nTavolo))
        Assert.Equal("L", Chiama("mdlGenerale", "getStatoTavolo", nUnito))
        Assert.Equal("U", Chiama("mdlGenerale", "getStatoTavolo", nAltro))
    End Sub
End Class
