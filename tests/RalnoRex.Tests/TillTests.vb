Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The till (frmCassa) as the cashier uses it: a tile clicked, the payments window with cash,
''' meal vouchers and the fidelity card, against the SQL Server stand-in, with no fiscal register.
''' </summary>
<Collection("SqlServer")>
Public Class TillTests
    Implements IDisposable

    Private ReadOnly m_Utente As New Risponditore

    Public Sub New(f As SqlServerFixture)
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_Name", "Mario Rossi")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
        Sql("DELETE FROM Documenti; DELETE FROM Documenti_Item; DELETE FROM Documenti_Pagamenti; DELETE FROM Articoli; DELETE FROM Categorie; DELETE FROM Tipo_Pagamenti; DELETE FROM Clienti; DELETE FROM Clienti_Movimenti; DELETE FROM Documenti_Chiusure")
    End Sub

    Private Shared Sub Sql(sSQL As String)
        Chiama("mdlGenerale", "ExecuteQuery", sSQL, False, Nothing)
    End Sub

    Private Shared Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>
    ''' A click on a cell as Mono raises it: CellClick comes before the selection moves.
    ''' </summary>
    Private Shared Sub ClickCella(dg As DataGridView, oCella As DataGridViewCell)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dg, {New DataGridViewCellEventArgs(oCella.ColumnIndex, oCella.RowIndex)})
    End Sub

    ''' <summary>A button that opens a dialog, pressed once the step that found its form is over.</summary>
    Private Sub Poi(sForm As String, sTasto As String)
        m_Utente.Quando(sForm, Sub(f) f.BeginInvoke(New Action(Sub() Risponditore.Ctl(Of Button)(f, sTasto).PerformClick())))
    End Sub

    Private Shared Function Tile(f As frmCassa, sArticolo As String) As DataGridViewCell
        Return Risponditore.Ctl(Of DataGridView)(f, "dgArticoli").Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).
            First(Function(c) c.Tag IsNot Nothing AndAlso c.Tag.ToString.Split("|"c)(1) = sArticolo)
    End Function

    ''' <summary>
    ''' The till open on the category PIZZE (MARGHERITA 6,50, DIAVOLA 8,00, the same in list 2, which
    ''' the till takes in the evening and on holidays), past its first-open pause.
    ''' </summary>
    Private Shared Function Cassa() As frmCassa
        Sql("INSERT INTO Categorie (Descrizione, visibile, id_rif) VALUES ('PIZZE', 1, 0)")
        Dim sCat As String = Valore("SELECT MAX(id_sys) FROM Categorie")
        Sql("INSERT INTO Articoli (Articolo, id_cat, id_sca, Listino1, Listino2, visibile, reparto_fiscale, posizione) VALUES ('MARGHERITA', " & sCat & ", " & sCat & ", 6.5, 6.5, 1, 1, 1), ('DIAVOLA', " & sCat & ", " & sCat & ", 8, 8, 1, 1, 2)")
        Dim f As New frmCassa
        f.Show()
        Application.DoEvents()
        CType(GetType(frmCassa).GetProperty("tTimerFirstOpen", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), Timer).Enabled = False
        Imposta("m_RegCassaName", "NESSUNO")
        Dim dgCategorie As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgCategorie")
        ClickCella(dgCategorie, dgCategorie.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Descrizione").Value.ToString = "PIZZE").Cells("Descrizione"))
        Return f
    End Function

    ''' <summary>
    ''' The tile clicked is the one added, though another was selected; clicked again, its row counts two.
    ''' </summary>
    <Fact>
    Public Sub TileCliccatoAggiungeQuellArticolo()
        Using f As frmCassa = Cassa()
            Risponditore.Ctl(Of DataGridView)(f, "dgArticoli").CurrentCell = Tile(f, "MARGHERITA")
            ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
            ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
            Dim dgOrdine As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgArticoliOrdinati")
            Assert.Equal(1, dgOrdine.RowCount)
            Assert.Equal("DIAVOLA", dgOrdine.Rows(0).Cells("Articolo").Value)
            Assert.Equal(FormatNumber(16, 2), Risponditore.Ctl(Of Label)(f, "lblTotale").Text)
            Assert.Equal(Drawing.Color.Black, Tile(f, "DIAVOLA").InheritedStyle.ForeColor)
        End Using
    End Sub

    ''' <summary>
    ''' A table's order folds identical plain rows into one line: the stock unload (quantitaScarico)
    ''' follows the summed quantity where no requested quantity is given, and stays 0 (unload the
    ''' quantity) where it is 0.
    ''' </summary>
    <Fact>
    Public Sub OrdineTavoloRaggruppaRigheUgualiConLoScarico()
        Using f As New frmCassa
            Dim dg As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgArticoliOrdinati")
            For Each oRiga As Object() In {New Object() {"MARGHERITA", Nothing}, New Object() {"MARGHERITA", Nothing}, New Object() {"DIAVOLA", "0"}, New Object() {"DIAVOLA", "0"}}
                dg.Rows.Add("0", 1, 1, oRiga(0), FormatNumber(6, 2), FormatNumber(6, 2), False, "", oRiga(1), "0", "1", "0", "1T", Now, "", False, Nothing, "", "0P")
            Next
            Dim dt As DataTable = GetType(frmCassa).GetMethod("RaggruppaArticoliOrdinati", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {dg})
            Assert.Equal({"MARGHERITA 2 2", "DIAVOLA 2 0"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("articolo") & " " & r("quantita") & " " & r("quantitaScarico")).ToArray)
        End Using
    End Sub

    ''' <summary>
    ''' DIVIDI CONTO in two shares: each share is a receipt with the payment type chosen for it and
    ''' (StampaProgressivo 2) its daily department number, the second settles the bill, and the till
    ''' takes the next receipt.
    ''' </summary>
    <Fact>
    Public Sub DivisioneContoInDueQuoteSaldaIlConto()
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione, Tipo) VALUES ('1', 'CONTANTI', 'P'), ('2', 'CARTA DI CREDITO', 'P')")
        Dim oSettings As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default
        Dim nProgressivo As Integer = oSettings.StampaProgressivo
        oSettings.StampaProgressivo = 2
        Try
            Using f As frmCassa = Cassa()
                ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
                ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
                Dim Campo = Function(d As Form, sNome As String) GetType(frmCassaDivisioneConti).GetProperty(sNome, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
                m_Utente.Quando("frmCassaDivisioneConti", Sub(d)
                                                              CType(Campo(d, "txtPersone"), TextBox).Text = "2"
                                                              CType(Campo(d, "btnOk"), Button).PerformClick()
                                                          End Sub)
                m_Utente.Quando("frmCassaDivisioneConti", Sub(d)
                                                              CType(Campo(d, "cmbTipoPagamento"), ComboBox).SelectedIndex = 1
                                                              CType(Campo(d, "btnOk"), Button).PerformClick()
                                                          End Sub)
                Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnDivisioneConti"))
                Assert.True(m_Utente.Finito)
                Assert.Equal("1=" & FormatNumber(8, 2) & " 2=" & FormatNumber(8, 2), Pagamenti())
                Assert.True(Risponditore.Ctl(Of Button)(f, "btnStampaScontrino").Enabled)
            End Using
            Assert.Equal("2", Valore("SELECT COUNT(*) FROM Progressivi"))
        Finally
            oSettings.StampaProgressivo = nProgressivo
            Sql("DELETE FROM Progressivi")
        End Try
    End Sub

    ''' <summary>
    ''' Paid in the payments window, the receipt is saved with the payments the window took (codes as
    ''' Tipo_Pagamenti holds them), the change off the cash, then off the meal vouchers.
    ''' </summary>
    Private Sub Paga(sTipi As String, ParamArray sTasti() As String)
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione, Tipo) VALUES " & sTipi)
        Using f As frmCassa = Cassa()
            ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
            m_Utente.Premi("frmCassaPagamenti", sTasti.Concat({"btnConferma"}).ToArray)
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnPagamenti"))
            Assert.True(m_Utente.Finito)
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnStampaScontrino"))
        End Using
    End Sub

    Private Shared Function Pagamenti() As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", "SELECT CodicePagamento, Importo, Ticket FROM Documenti_Pagamenti ORDER BY Ticket, CodicePagamento, Importo", "Table", Nothing, False)
        Return String.Join(" ", dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & "=" & FormatNumber(r(1), 2) & If(CBool(r(2)), "T", "")))
    End Function

    <Fact>
    Public Sub PagamentoInContantiSalvatoColSuoTipo()
        Paga("('CAR', 'CARTA DI CREDITO', 'P'), ('CON', 'CONTANTI', 'P')", "btnEuro10E", "btnPagamento1")
        Assert.Equal("CON=" & FormatNumber(8, 2), Pagamenti())
    End Sub

    <Fact>
    Public Sub BuoniPastoEContantiSommanoIlConto()
        Paga("('CON', 'CONTANTI', 'P'), ('BUO', 'TICKET', 'P')", "btnTicket01", "btnTicket02", "btnEuro5E", "btnPagamento1")
        Assert.Equal("CON=" & FormatNumber(1, 2) & " BUO=" & FormatNumber(3, 2) & "T BUO=" & FormatNumber(4, 2) & "T", Pagamenti())
    End Sub

    ''' <summary>
    ''' The till's fidelity card pays a bill within its credit: the credit goes down by the bill and
    ''' the points of FidelityCardPunti come in; a bill over the credit left is refused.
    ''' </summary>
    <Fact>
    Public Sub FidelityCardPagaNelCreditoERifiutaOltre()
        Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione, Tipo) VALUES ('6', 'FIDELITY CARD', 'P')")
        Sql("INSERT INTO Clienti (Cognome, Nome, NTessera, TipoFidelityCard) VALUES ('BIANCHI', 'LUCA', 'FC1001', 0)")
        Dim sCliente As String = Valore("SELECT MAX(id_sys) FROM Clienti")
        Sql("INSERT INTO Clienti_Movimenti (id_cli, Importo, punti, Minuti, tipo) VALUES (" & sCliente & ", 10, 0, 0, 'R')")
        Using f As frmCassa = Cassa()
            f.m_FidelityCardNumero = "FC1001"
            ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
            Poi("frmCassaPagamenti", "btnFidelityCard")
            m_Utente.Premi("frmClientiFidelityCard", "btnScontrino")
            m_Utente.Premi("frmCassaPagamenti", "btnConferma")
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnPagamenti"))
            Assert.Equal(2D, CDec(Valore("SELECT SUM(Importo) FROM Clienti_Movimenti WHERE id_cli=" & sCliente)))
            Assert.Equal(Fix(8 * Global.RalnoRex.My.MySettings.Default.FidelityCardPunti), CDec(Valore("SELECT SUM(punti) FROM Clienti_Movimenti WHERE id_cli=" & sCliente)))

            Poi("frmCassaPagamenti", "btnFidelityCard")
            Poi("frmClientiFidelityCard", "btnScontrino")
            m_Utente.Premi("frmMsgBox", "btnOK")
            m_Utente.Premi("frmClientiFidelityCard", "btnChiudi")
            m_Utente.Premi("frmCassaPagamenti", "btnChiudi")
            Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnPagamenti"))
            Assert.True(m_Utente.Finito)
            Assert.Equal(2D, CDec(Valore("SELECT SUM(Importo) FROM Clienti_Movimenti WHERE id_cli=" & sCliente)))
        End Using
    End Sub

    ''' <summary>
    ''' A training ticket of the non-fiscal department alone (no fiscal receipt due) still takes the next
    ''' ticket number.
    ''' </summary>
    <Fact>
    Public Sub TrainingDelRepartoNonFiscaleNumerato()
        Dim oSettings As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default
        Dim nTicket As Integer = oSettings.GestioneTicket, sNonFiscale As Object = Leggi("m_StampaRepartoNonFiscale")
        Try
            oSettings.GestioneTicket = 1
            Sql("INSERT INTO Tipo_Pagamenti (Codice, Descrizione, Tipo) VALUES ('1', 'CONTANTI', 'P')")
            Using f As frmCassa = Cassa()
                Sql("UPDATE Articoli SET reparto_fiscale=0")
                Dim dgCategorie As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgCategorie")
                ClickCella(dgCategorie, dgCategorie.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Descrizione").Value.ToString = "PIZZE").Cells("Descrizione"))
                ClickCella(Risponditore.Ctl(Of DataGridView)(f, "dgArticoli"), Tile(f, "DIAVOLA"))
                Imposta("m_StampaRepartoNonFiscale", "1")
                m_Utente.Premi("frmMsgBox", "btnOK")
                Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnStampaTraining"))
                Assert.True(m_Utente.Finito)
            End Using
            Assert.Equal("1", Valore("SELECT Numero FROM Documenti WHERE tipoDocumento='TIC'"))
        Finally
            oSettings.GestioneTicket = nTicket
            Imposta("m_StampaRepartoNonFiscale", sNonFiscale)
        End Try
    End Sub

    ''' <summary>
    ''' MOVIMENTI > CHIUSURA TURNO at the till opened from the main panel, 10,00 declared against
    ''' 7,00 taken: the shift closes with its declaration, then the cashier is logged out with the
    ''' till and the panel closed, for the login to ask for a PIN.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraTurnoDaiMovimentiChiudeIlTurnoEIlPannello()
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraTurno) VALUES ('SCO', 7, 0)")
        Imposta("m_Login_Id", 3L)
        Dim oSettings As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default
        Dim nPrelievi As Integer = oSettings.PrelieviCassa, nGestione As Integer = oSettings.GestioneCompletaCassa
        oSettings.PrelieviCassa = 1
        oSettings.GestioneCompletaCassa = 2
        Dim p As New frmDashPannelNew
        ' Should the panel stay open, it is closed after a while and the test fails.
        Dim bolRimasto As Boolean = False
        Dim t As New Timer With {.Interval = 30000}
        AddHandler t.Tick, Sub()
                               bolRimasto = True
                               p.DialogResult = DialogResult.Cancel
                           End Sub
        m_Utente.Quando("frmDashPannelNew", Sub(f) f.BeginInvoke(New Action(Sub() Risponditore.Clicca(Risponditore.Ctl(Of Control)(f, "pnlTiles").Controls.Cast(Of ucDashboardButton).First(Function(c) c.CardID = "MOD-CAS")))))
        Poi("frmCassa", "btnMovimenti")
        ' The dialog's buttons have no name: the button is taken by its field.
        m_Utente.Quando("frmCassaPrelievi", Sub(f) f.BeginInvoke(New Action(Sub() CType(GetType(frmCassaPrelievi).GetProperty("btnChiusuraTurno", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), Button).PerformClick())))
        m_Utente.Quando("frmChiusuraTurno", Sub(f)
                                                Risponditore.Ctl(Of TextBox)(f, "txtContanti").Text = "10,00"
                                                Risponditore.Ctl(Of Label)(f, "lblTotale").Text = "10,00"
                                                f.BeginInvoke(New Action(Sub() Risponditore.Ctl(Of Button)(f, "btnChiusuraTurno").PerformClick()))
                                            End Sub)
        m_Utente.Premi("frmMsgBox", "btnOK")
        Try
            t.Start()
            p.ShowDialog()
        Finally
            t.Dispose()
            p.Dispose()
            oSettings.PrelieviCassa = nPrelievi
            oSettings.GestioneCompletaCassa = nGestione
        End Try
        Assert.False(bolRimasto)
        Assert.True(m_Utente.Finito)
        Assert.Equal(0L, Leggi("m_Login_Id"))
        Dim sTurno As String = Valore("SELECT ChiusuraTurno FROM Documenti")
        Assert.NotEqual("0", sTurno)
        Assert.Equal(3D, CDec(Valore("SELECT CT_Sbilancio FROM Documenti_Chiusure WHERE id_usr=3 AND CT_Dichiarato=10 AND CT_Numero=" & sTurno)))
    End Sub
End Class
