Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports RalnoRex

''' <summary>
''' The fiscal registers through the program's own drivers: the receipt's payments, the fiscal
''' closing from the takings screen, and the Epson register over HTTPS, each against its printer
''' stand-in (started here on a free loopback port) and the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class RegisterTests
    Implements IDisposable

    Private ReadOnly m_Utente As New Risponditore
    Private ReadOnly m_Carta As New List(Of String)
    Private m_Stampante As Process

    Public Sub New(f As SqlServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
        If m_Stampante IsNot Nothing AndAlso Not m_Stampante.HasExited Then m_Stampante.Kill()
        Imposta("m_RegCassaName", "")
        Imposta("m_RegCassaCom", "")
        Sql("DELETE FROM Documenti; DELETE FROM Tipo_Pagamenti; DELETE FROM Documenti_Pagamenti; DELETE FROM Documenti_Item")
    End Sub

    Private Shared Sub Sql(sSQL As String)
        Chiama("mdlGenerale", "ExecuteQuery", sSQL, False, Nothing)
    End Sub

    Private Shared Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>Starts a printer stand-in on a free port and points register 1 at it (IP:PORT).</summary>
    Private Sub Stampante(sProgramma As String, sArgomenti As String)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start() : Dim nPorta As Integer = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        Dim psi As New ProcessStartInfo(sProgramma, String.Format(sArgomenti, IO.Path.Combine(Radice(), "stubs"), nPorta)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        m_Stampante = Process.Start(psi)
        AddHandler m_Stampante.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock m_Carta : m_Carta.Add(e.Data) : End SyncLock
        m_Stampante.BeginOutputReadLine()
        Assert.True(Threading.SpinWait.SpinUntil(Function() Carta().Contains("READY"), 30000))
        Imposta("m_RegCassaCom", "127.0.0.1:" & nPorta)
    End Sub

    Private Function Carta() As String
        SyncLock m_Carta
            Return String.Join(vbLf, m_Carta)
        End SyncLock
    End Function

    ''' <summary>
    ''' A receipt's rows (13,00) and its document (a structure, typed so that VB doesn't copy it).
    ''' </summary>
    Private Shared Function Scontrino(ByRef oDoc As ValueType) As DataTable
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraCassa) VALUES ('SCO', 13, 0)")
        Dim dt As New DataTable
        For Each sColonna As String In {"id_art", "articolo", "quantita", "prezzo", "importo", "RepartoFiscale"}
            dt.Columns.Add(sColonna)
        Next
        dt.Rows.Add(1, "Pizza Margherita", 2, "5", "10", 1)
        dt.Rows.Add(2, "Acqua", 1, "3", "3", 2)
        Dim oTipo As Type = GetType(clsSqlDB).Assembly.GetType("RalnoRex.mdlApplication+oDocumento", True)
        oDoc = CType(Activator.CreateInstance(oTipo), ValueType)
        oTipo.GetField("tId_Documento").SetValue(oDoc, CLng(Valore("SELECT MAX(id_sys) FROM Documenti")))
        Return dt
    End Function

    ''' <summary>
    ''' Paid 10,00 cash and 5,00 by card: each payment line reaches the register with the type of
    ''' its payment, and the register closes the receipt once they cover the total.
    ''' </summary>
    <Fact>
    Public Sub ScontrinoPagatoInDueVolteConIlTipoDiOgniPagamento()
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('1', 'CONTANTI'); INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('2', 'CARTA DI CREDITO')")
        Stampante("mono", """{0}/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe"" --tcp {1}")
        Dim oDoc As ValueType = Nothing
        Dim dt As DataTable = Scontrino(oDoc)
        Dim dtPagamenti As New DataTable
        dtPagamenti.Columns.Add("Codice") : dtPagamenti.Columns.Add("Totale", GetType(Decimal)) : dtPagamenti.Columns.Add("Resto", GetType(Decimal))
        dtPagamenti.Rows.Add("1", 10D, 0D)
        dtPagamenti.Rows.Add("2", 5D, 0D)
        Assert.True(Chiama("mdlRegCassa", "RCH_ETHScontrino", dt, 1L, 15D, "", 0L, dtPagamenti, "", oDoc, 0L, "", 1))
        Dim sCarta As String = Carta()
        Assert.Contains("PAGAMENTO 0 CONTANTI 10.00", sCarta)
        Assert.Contains("PAGAMENTO 2 CARTA DI CREDITO 5.00", sCarta)
        Assert.True(sCarta.IndexOf("DOC R 1 CHIUSO 13.00") > sCarta.IndexOf("CARTA DI CREDITO 5.00"))
    End Sub

    ''' <summary>
    ''' The invoice copy on the RCH, Micrelec and XON/XOFF registers names each payment line by the
    ''' type of its own payment: 10,00 cash and 5,00 by card.
    ''' </summary>
    <Fact>
    Public Sub FatturaConIlTipoDiOgniPagamento()
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('1', 'CONTANTI'); INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('2', 'CARTA DI CREDITO')")
        Stampante("mono", """{0}/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe"" --tcp {1}")
        Dim dtPagamenti As New DataTable
        dtPagamenti.Columns.Add("Codice") : dtPagamenti.Columns.Add("Totale", GetType(Decimal)) : dtPagamenti.Columns.Add("Resto", GetType(Decimal))
        dtPagamenti.Rows.Add("1", 10D, 0D)
        dtPagamenti.Rows.Add("2", 5D, 0D)
        For Each sDriver As String In {"RCH_ETHFattura", "MICRELEC_ETHFattura", "XONXOFF_ETHFattura"}
            SyncLock m_Carta : m_Carta.Clear() : End SyncLock
            Dim oDoc As ValueType = Nothing
            Assert.True(Chiama("mdlRegCassa", sDriver, Scontrino(oDoc), 15D, 1L, "01/03/2025", "ROSSI SRL", "VIA ROMA 1", "00100 ROMA", "01234567890", "", "0000000", dtPagamenti, 1, "", ""))
            Assert.Matches("PRINT PAGAMENTO: CONTANTI .*10,00", Carta())
            Assert.Matches("PRINT PAGAMENTO: CARTA DI CREDITO .*5,00", Carta())
        Next
    End Sub

    ''' <summary>
    ''' With the serial register's port missing (unplugged), the serial invoices and the DGFE reading
    ''' show the port's error, not nothing or a success.
    ''' </summary>
    <Fact>
    Public Sub SerialeSenzaPortaMostraLErrore()
        Imposta("m_RegCassaCom", "COM99")
        Dim sMessaggi As New List(Of String)
        For n As Integer = 1 To 4
            m_Utente.Quando("frmMsgBox", Sub(f)
                                             sMessaggi.Add(Risponditore.Ctl(Of Label)(f, "lblText").Text)
                                             Risponditore.Ctl(Of Button)(f, "btnOK").PerformClick()
                                         End Sub)
        Next
        Dim oDoc As ValueType = Nothing
        Dim dt As DataTable = Scontrino(oDoc)
        For Each sDriver As String In {"XONXOF_RCHFattura", "CUSTOMFatturaNew"}
            Chiama("mdlRegCassa", sDriver, New IO.Ports.SerialPort, dt, "7", "01/03/2025", "ROSSI SRL", "VIA ROMA 1", "00100 ROMA", "01234567890", "", 22L, 10.66D, 2.34D, 13D, 1, "")
        Next
        Chiama("mdlRegCassa", "CUSTOMFattura", New IO.Ports.SerialPort, dt, "7", "01/03/2025", "ROSSI SRL", "VIA ROMA 1", "00100 ROMA", "01234567890", "", 22L, 10.66D, 2.34D, 13D, "")
        Chiama("mdlRegCassa", "CUSTOMLeggiDGFE", New IO.Ports.SerialPort, "01/03/2025", "01/03/2025", 0, 0)
        Assert.Equal(4, sMessaggi.Count)
        Assert.All(sMessaggi, Sub(m) Assert.StartsWith("Funzione Error: ", m))
    End Sub

    ''' <summary>
    ''' The takings screen's fiscal closing prints the Z report on the register and gives the open
    ''' documents the closing's number and date, as the management reports read them.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraFiscaleDalleIncassiChiudeIDocumenti()
        Stampante("mono", """{0}/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe"" --tcp {1}")
        Imposta("m_RegCassaName", "RCH ETHERNET")
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_User", "ADMIN")
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraCassa, Data) VALUES ('SCO', 7, 2, '01/03/2025')")
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraCassa, Data) VALUES ('SCO', 13, 0, '" & CStr(Today) & "')")
        Using frm As New frmReportIncassiGiornalieri
            frm.Show()
            m_Utente.Premi("frmMsgBox", "btnOK")
            Risponditore.Ctl(Of Button)(frm, "btnChiusuraCassa").PerformClick()
        End Using
        Assert.Contains("CHIUSURA GIORNALIERA 1", Carta())
        Assert.Equal(13D, CDec(Valore("SELECT Totale FROM Documenti WHERE ChiusuraCassa=3")))
        Assert.Equal(Today, CDate(Valore("SELECT ChiusuraCassaData FROM Documenti WHERE ChiusuraCassa=3")))
    End Sub

    ''' <summary>
    ''' Paid at the till with two meal vouchers and cash: the vouchers reach the register as payments
    ''' of their type (3) with the cash, so the register closes the receipt.
    ''' </summary>
    <Fact>
    Public Sub BuoniPastoDellaCassaArrivanoAlRegistratore()
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('1', 'CONTANTI'); INSERT INTO Tipo_Pagamenti (Codice, Descrizione) VALUES ('5', 'TICKET')")
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_Name", "Mario Rossi")
        Using f As New frmCassa
            f.Show()
            Application.DoEvents()
            CType(GetType(frmCassa).GetProperty("tTimerFirstOpen", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), Timer).Enabled = False
            Stampante("mono", """{0}/FiscalPrinter/bin/Debug/FiscalPrinterStub.exe"" --tcp {1}")
            Imposta("m_RegCassaName", "RCH ETHERNET")
            GetType(frmCassa).GetMethod("AggiungiRiga", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {0L, "MARGHERITA", 1D, 6.5D, ""})
            m_Utente.Premi("frmCassaPagamenti", "btnTicket01", "btnTicket01", "btnEuro1E", "btnPagamento1", "btnConferma")
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnPagamenti"))
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnStampaScontrino"))
        End Using
        Assert.Contains("PAGAMENTO 3 TICKET 3.00", Carta())
        Assert.Contains("DOC R 1 CHIUSO 6.50", Carta())
    End Sub

    ''' <summary>
    ''' A receipt through the Epson driver to its HTTPS stand-in: printed there, and the document
    ''' keeps the register's fiscal key (date;time;Z;number).
    ''' </summary>
    <Fact>
    Public Sub ScontrinoEpsonConLaChiaveFiscale()
        Stampante("dotnet", """{0}/EpsonPrinter/bin/Debug/EpsonPrinter.dll"" --port {1}")
        Dim oDoc As ValueType = Nothing
        Dim dt As DataTable = Scontrino(oDoc)
        Assert.True(Chiama("mdlRegCassa", "EPSON_ETHScontrino", dt, 1L, 13D, "", 0L, Nothing, "", oDoc, 0L, "", 1, 0L, "", ""))
        Assert.Contains("PIZZA MARGHERITA  2 X 5.00  REP.1  10.00", Carta())
        Assert.Matches("^" & Today.ToString("dd/MM/yyyy") & ";\d\d:\d\d;1;1$", Valore("SELECT EcrResult FROM Documenti WHERE ChiusuraCassa=0"))
    End Sub

    ''' <summary>
    ''' Half a kilo at 10,00 the kilo is charged 5,00 on the Epson register, as one unit at the
    ''' row's total, not a whole unit at the kilo price.
    ''' </summary>
    <Fact>
    Public Sub ScontrinoEpsonMezzoChiloAlPrezzoDellaRiga()
        Stampante("dotnet", """{0}/EpsonPrinter/bin/Debug/EpsonPrinter.dll"" --port {1}")
        Dim oDoc As ValueType = Nothing
        Dim dt As DataTable = Scontrino(oDoc)
        dt.Rows.Add(3, "Mortadella", CStr(0.5D), "10", "5", 1)
        Assert.True(Chiama("mdlRegCassa", "EPSON_ETHScontrino", dt, 1L, 0D, "", 0L, Nothing, "", oDoc, 0L, "", 1, 0L, "", ""))
        Assert.Contains("MORTADELLA  1 X 5.00  REP.1  5.00", Carta())
    End Sub

    ''' <summary>Sends the requests for the Fiskaly sandbox to a listener on this machine.</summary>
    Private Class FiskalyLocale
        Implements IWebRequestCreate
        Public Shared Porta As Integer
        Public Function Create(uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            Return WebRequest.CreateHttp("http://127.0.0.1:" & Porta & uri.PathAndQuery)
        End Function
    End Class

    ''' <summary>
    ''' A receipt sent to Fiskaly: a row of the generic article (id 0), first and after a 22% article,
    ''' takes its own 10%, not -1 nor the rate of the row before it.
    ''' </summary>
    <Fact>
    Public Sub ScontrinoFiskalyRigaGenericaConLaSuaAliquota()
        Sql("INSERT INTO Articoli (Articolo, iva) VALUES ('VINO', 22)")
        Dim sVino As String = Valore("SELECT MAX(id_sys) FROM Articoli")
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start() : FiskalyLocale.Porta = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        WebRequest.RegisterPrefix("https://test.api.fiskaly.com/", New FiskalyLocale)
        Dim sRicevuta As String = ""
        Using oServizio As New HttpListener
            oServizio.Prefixes.Add("http://127.0.0.1:" & FiskalyLocale.Porta & "/")
            oServizio.Start()
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Do
                                                      Dim c As HttpListenerContext = oServizio.GetContext()
                                                      Dim sCorpo As String = New IO.StreamReader(c.Request.InputStream).ReadToEnd()
                                                      If sCorpo.Contains("""RECEIPT""") Then sRicevuta = sCorpo
                                                      Dim b As Byte() = Text.Encoding.UTF8.GetBytes(If(c.Request.Url.AbsolutePath = "/tokens", "{""content"":{""authentication"":{""bearer"":""t""}}}", "{""content"":{""id"":""r1""}}"))
                                                      c.Response.OutputStream.Write(b, 0, b.Length)
                                                      c.Response.Close()
                                                  Loop
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Dim dt As New DataTable
            For Each sColonna As String In {"id_art", "Articolo", "Quantita", "Prezzo"}
                dt.Columns.Add(sColonna)
            Next
            dt.Rows.Add(0, "COPERTO", 2, "2")
            dt.Rows.Add(sVino, "VINO", 1, "12")
            dt.Rows.Add(0, "SERVIZIO", 1, "3")
            Try
                Assert.NotNull(New FiskalySignIT("k", "s", True).fs_scontrino(1, "CONTANTI", dt, "s1"))
            Finally
                Sql("DELETE FROM Articoli")
            End Try
        End Using
        Assert.Equal({"10", "22", "10"}, Text.RegularExpressions.Regex.Matches(sRicevuta, """percentage"":""([^""]*)""").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToArray)
    End Sub
End Class
