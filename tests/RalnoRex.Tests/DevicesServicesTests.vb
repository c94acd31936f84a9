Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports RalnoRex

''' <summary>
''' Starts a stand-in of stubs/ (mono NAME.exe PORT) on a free port and stops it after.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly Server As Process
    Public ReadOnly Url As String

    Public Sub New(sNome As String)
        ' Binding to port 0 lets the system choose a free port. The listener is stopped at once so
        ' the started process can bind that same port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start() : Dim nPorta As Integer = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        Url = "http://127.0.0.1:" & nPorta & "/"
        ' Runs Radice()/stubs/NAME/bin/Debug/NAME.exe under mono, with the path quoted and the
        ' port as its one argument.
        Dim psi As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", IO.Path.Combine(Radice(), "stubs", sNome, "bin", "Debug", sNome & ".exe"), nPorta))
        ' UseShellExecute must be False for standard output to be redirected.
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Server = Process.Start(psi)
        ' Blocks until the process's first line of output. Requiring "listening" keeps a test from
        ' calling the server before it accepts requests.
        If Server.StandardOutput.ReadLine() <> "listening" Then Throw New Exception(sNome & " not listening")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is called only if the process is still running; WaitForExit then waits until it has
        ' ended before the next test starts another.
        If Not Server.HasExited Then Server.Kill()
        Server.WaitForExit()
    End Sub
End Class

''' <summary>
''' Cash machines and outside services: the AI assistant, the WhatsApp marketing link, the messages
''' to the waiters, the payment types that address the cash machines.
''' </summary>
<Collection("SqlServer")>
Public Class DevicesServicesTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Polls every 20 ms, with DoEvents letting timers and handlers of the forms run on this
    ''' thread. It returns at the deadline without failing, so the caller's assertion decides.
    ''' </summary>
    Private Shared Sub Attendi(bFatto As Func(Of Boolean), nSecondi As Integer)
        Dim oLimite As Date = Now.AddSeconds(nSecondi)
        Do Until bFatto() OrElse Now > oLimite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    '''<summary>A payment type: its code, description and the address of its machine.</summary>
    Private Shared Sub Tipo_Pagamento(sCodice As String, sDescrizione As String, sIp As String, sPorta As String)
        ' Tipo "P" is set on every payment type inserted here; the machine address goes in
        ' DriverPosIp and DriverPosPort.
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Tipo_Pagamenti"
        db.sqlSetField("Codice", sCodice, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("DriverPosIp", sIp, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("DriverPosPort", sPorta, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Tipo", "P", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())
    End Sub

    <Fact>
    Public Sub AssistenteAIRispondeAllaDomanda()
        Using ai As New StandIn("AiService"), frm As New frmAI
            ' The service URL must be set before Show so the form talks to this port.
            Global.RalnoRex.My.MySettings.Default.UrlAI = ai.Url
            frm.Show()
            Dim txtAiPrompt As TextBox = Risponditore.Ctl(Of TextBox)(frm, "txtAiPrompt")
            txtAiPrompt.Text = "Quanti coperti ho fatto ieri?"
            ' Clicking picFilter3 sends the prompt to the service.
            Risponditore.Clicca(Risponditore.Ctl(Of PictureBox)(frm, "picFilter3"))
            Dim dgView As DataGridView = Risponditore.Ctl(Of DataGridView)(frm, "dgView")
            ' The welcome, the question, the answer.
            Assert.Equal(3, dgView.Rows.Count)
            Assert.Equal("Quanti coperti ho fatto ieri?", dgView.Rows(1).Cells(1).Value)
            Assert.Equal("Domanda ricevuta: Quanti coperti ho fatto ieri?", dgView.Rows(2).Cells(1).Value)
            ' After sending, the prompt box is emptied.
            Assert.Equal(String.Empty, txtAiPrompt.Text)
            ' Closes the on-screen keyboard if the form opened one.
            If Risponditore.Aperta("frmTastiera") IsNot Nothing Then Risponditore.Aperta("frmTastiera").Close()
        End Using
    End Sub

    <Fact>
    Public Sub QrCodeMarketingSiChiudeQuandoIlTelefonoCollegaLAccount()
        Using wa As New StandIn("WhatsAppGateway"), frm As New frmMarketingQrCode
            Global.RalnoRex.My.MySettings.Default.UrlWhatsApp = wa.Url
            Global.RalnoRex.My.MySettings.Default.WAKey3 = "NEGOZIO-1"
            frm.Show()
            ' The QR image is decoded with ZXing to get the code that a phone would scan.
            Dim oQr As Drawing.Bitmap = CType(Risponditore.Ctl(Of PictureBox)(frm, "picQrCode").BackgroundImage, Drawing.Bitmap)
            Dim sCodice As String = New ZXing.BarcodeReader().Decode(oQr).Text
            ' Not linked yet: the status poll leaves the window open.
            Attendi(Function() False, 3)
            Assert.True(frm.Visible)
            Using wc As New WebClient
                ' Calling scan with the code marks the account as linked on the gateway.
                wc.DownloadString(wa.Url & "scan?code=" & sCodice)
            End Using
            Attendi(Function() Not frm.Visible, 10)
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MessaggioPushArrivaAlCameriereScelto()
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Utenti"
        db.sqlSetField("Utente", "LUIGI", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("tipo", "C", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())
        Using frm As New frmUtentiPush
            frm.Show()
            Dim cmbCameriere As ComboBox = Risponditore.Ctl(Of ComboBox)(frm, "cmbCameriere")
            ' Setting the text selects LUIGI, whose SelectedValue is then used as id_usr in the
            ' query.
            cmbCameriere.Text = "LUIGI"
            Risponditore.Ctl(Of TextBox)(frm, "txtMessaggio").Text = "Tavolo 4 pronto"
            Risponditore.Ctl(Of Button)(frm, "btnInvia").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", "SELECT id_usr, messaggio, stato FROM Utenti_Push WHERE id_usr=" & cmbCameriere.SelectedValue, "Table", Nothing, True)
            Assert.Equal(1, dt.Rows.Count)
            ' The stored message is the waiter's name and the text, upper-cased and joined by
            ' <br>.
            Assert.Equal("LUIGI<br>TAVOLO 4 PRONTO", dt.Rows(0)("messaggio"))
            Assert.Equal("A", dt.Rows(0)("stato"))
            If Risponditore.Aperta("frmTastiera") IsNot Nothing Then Risponditore.Aperta("frmTastiera").Close()
        End Using
    End Sub

    <Fact>
    Public Sub CassaAutomaticaIndirizzoETipoDiPagamentoDelRegistratore()
        Tipo_Pagamento("81", "GloryApi-T", "127.0.0.5", "8080")
        Tipo_Pagamento("82", "VNE-T", "127.0.0.6", "")
        Tipo_Pagamento("83", "Contanti", "", "")
        Tipo_Pagamento("84", "Buoni pasto", "", "")
        ' The lookup ignores case: "GLORYAPI-T" finds "GloryApi-T" and gives ip:port. VNE-T has no
        ' port and gives the address alone; an unknown name gives an empty string.
        Assert.Equal("127.0.0.5:8080", Chiama("mdlGenerale", "getvneIP", "GLORYAPI-T"))
        Assert.Equal("127.0.0.5:8080", Chiama("mdlGenerale", "getvneIPByPagamento", "81"))
        Assert.Equal("127.0.0.6", Chiama("mdlGenerale", "getvneIP", "VNE-T"))
        Assert.Equal(String.Empty, Chiama("mdlGenerale", "getvneIP", "NESSUNA"))
        ' The printer's payment types: cash, meal ticket, and electronic for the rest.
        Assert.Equal(0, Chiama("mdlGenerale", "getPagamentoRT", "83"))
        Assert.Equal(3, Chiama("mdlGenerale", "getPagamentoRT", "84"))
        Assert.Equal(2, Chiama("mdlGenerale", "getPagamentoRT", "81"))
        ' The machine takes the amount rounded up to the cent.
        Assert.Equal(12.35D, Chiama("mdlGenerale", "ArrotondaNumeroPerEccesso", 12.341D, 2))
    End Sub
    <Fact>
    Public Sub CashmaticIncassaERestituisceIlResto()
        Using cm As New StandIn("Cashmatic"), oUtente As New Risponditore
            Tipo_Pagamento("91", "CASHMATIC", "", "")
            ' The machine's port is taken from the URL that StandIn chose.
            Tipo_Pagamento("92", "Cashmatic Api", "127.0.0.1", New Uri(cm.Url).Port.ToString)
            Chiama("mdlGenerale", "OpenConnection", True, False)
            ' The customer puts in two 10 euro notes for 12,50 due.
            oUtente.Quando("frmCashMaticV2", Sub(f)
                                                 Using wc As New WebClient
                                                     wc.UploadString(cm.Url & "insert?value=1000", "")
                                                     wc.UploadString(cm.Url & "insert?value=1000", "")
                                                 End Using
                                             End Sub)
            ' The arguments go as one array so args(1) can be read after the call, where the
            ' payment's row has been written.
            Dim args() As Object = {12.5D, New DataTable, "92"}
            Assert.True(Chiama("mdlCashMatic", "cashmaticInitPagamentoApi", args))
            Dim dt As DataTable = args(1)
            Assert.Equal(1, dt.Rows.Count)
            ' The row carries code 91, the CASHMATIC type, not the 92 used to reach the machine.
            ' Change is 20,00 − 12,50 = 7,50.
            Assert.Equal("91", dt.Rows(0)("Codice"))
            Assert.Equal(20D, CDec(dt.Rows(0)("Totale")))
            Assert.Equal(7.5D, CDec(dt.Rows(0)("Resto")))
        End Using
    End Sub

    <Fact>
    Public Sub CashmaticEscAnnullaIlPagamentoSullaMacchina()
        Using cm As New StandIn("Cashmatic"), oUtente As New Risponditore
            Tipo_Pagamento("94", "Cashmatic Esc", "127.0.0.1", New Uri(cm.Url).Port.ToString)
            Chiama("mdlGenerale", "OpenConnection", True, False)
            ' The customer puts in 10 euro of 12,50 due, then the cashier presses Escape.
            oUtente.Quando("frmCashMaticV2", Sub(f)
                                                 Using wc As New WebClient
                                                     wc.UploadString(cm.Url & "insert?value=1000", "")
                                                 End Using
                                                 ' OnKeyDown is protected, so Escape is raised
                                                 ' through reflection on the cash window.
                                                 GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {New KeyEventArgs(Keys.Escape)})
                                             End Sub)
            ' The cancelled payment makes the call return False.
            Assert.False(Chiama("mdlCashMatic", "cashmaticInitPagamentoApi", 12.5D, New DataTable, "94"))
            ' The machine no longer takes money for the sale.
            Assert.Equal("cancelled", New clsApiCashmatic("94").cmActiveTransaction().data.status)
        End Using
    End Sub

    <Fact>
    Public Sub GloryIncassaIlPagamentoEScriveLaRiga()
        Using g As New StandIn("GloryBrueBox"), oUtente As New Risponditore
            Tipo_Pagamento("93", "GLORYAPI", "127.0.0.1", New Uri(g.Url).Port.ToString)
            ' The customer pays 12,50 exactly, a piece every second while the window polls.
            oUtente.Quando("frmCashGloryV2", Sub(f)
                                                 ' A separate thread inserts the money so the
                                                 ' window's polling on the UI thread keeps running.
                                                 ' 1000 + 200 + 50 cents make exactly 12,50.
                                                 Dim t As New Threading.Thread(Sub()
                                                                                   Using wc As New WebClient
                                                                                       For Each fv As String In {"1000", "200", "50"}
                                                                                           Threading.Thread.Sleep(1000)
                                                                                           wc.DownloadString(g.Url & "insert?fv=" & fv)
                                                                                       Next
                                                                                   End Using
                                                                               End Sub)
                                                 t.Start()
                                             End Sub)
            Dim frm As New frmCashGloryV2
            frm.m_ValoreDaPagare = 12.5D
            frm.m_dtPagamenti = New DataTable
            ' ShowDialog returns only once the window closes, which must be with OK.
            Assert.Equal(DialogResult.OK, frm.ShowDialog())
            Dim dt As DataTable = frm.m_dtPagamenti
            frm.Dispose()
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("93", dt.Rows(0)("Codice"))
            Assert.Equal(12.5D, CDec(dt.Rows(0)("Totale")))
            ' Paid exactly, so the change is 0.
            Assert.Equal(0D, CDec(dt.Rows(0)("Resto")))
        End Using
    End Sub
End Class
