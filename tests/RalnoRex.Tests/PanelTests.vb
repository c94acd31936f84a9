Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The main panel as the login opens it: its tiles open their screens, LOGOUT hands back.
''' </summary>
<Collection("SqlServer")>
Public Class PanelTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>A click on a control, as the mouse gives it.</summary>
    Private Shared Sub Clicca(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub LoginPannelloTileApreLaSuaForm()
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Utenti"
        db.sqlSetField("Utente", "MARIO", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("nome", "Mario", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("cognome", "Rossi", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("password", "4321", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("tipo", "A", clsSqlDB.sqlTipoDati.Testo)
        Assert.True(db.sqlInsert())

        ' Main fills the audit codes once, before the login.
        If CType(Leggi("oLogUtenti"), IDictionary).Count = 0 Then Chiama("mdlGenerale", "setLogUtenti")
        Dim login As New frmDashLogin
        Dim pannello As Form = Nothing
        Dim gruppi As String() = Nothing, tiles As String() = Nothing, utente As String = Nothing
        Dim aperte As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        ' The panel and its screens open modal: each tick closes a screen the panel opened, or
        ' hands the panel over once it shows, or, back at the login, closes it.
        AddHandler t.Tick,
            Sub()
                Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
                Dim p As Form = forms.FirstOrDefault(Function(f) TypeOf f Is frmDashPannelNew)
                For Each f As Form In forms
                    If f IsNot login AndAlso f IsNot p Then aperte.Add(f.GetType.Name) : f.Close()
                Next
                If p Is Nothing AndAlso pannello IsNot Nothing Then t.Stop() : login.Close()
                If p Is Nothing OrElse pannello IsNot Nothing Then Exit Sub
                pannello = p
                ' Driven from the message loop, so that the timer ticks on under the modal screens.
                p.BeginInvoke(New MethodInvoker(
                    Sub()
                        Dim pnlMenu As Control = p.Controls("pnlMenu"), pnlTiles As Control = p.Controls("pnlTiles")
                        utente = p.Controls("pnlTop").Controls("lblUtente").Text
                        gruppi = pnlMenu.Controls.Cast(Of ucDashboardMenu).Select(Function(m) m.item_id).ToArray
                        tiles = pnlTiles.Controls.Cast(Of ucDashboardButton).Select(Function(b) b.Tag).ToArray
                        Clicca(pnlTiles.Controls(0).Controls("lblButtonName"))
                        Clicca(pnlMenu.Controls("FORNITORI").Controls("lblMenu"))
                        Clicca(pnlTiles.Controls(0).Controls("picImage"))
                        Clicca(p.Controls("pnlTop").Controls("btnLogout"))
                    End Sub))
            End Sub
        ' Mono raises Shown again when the login comes back after the panel: the PIN goes in once.
        AddHandler login.Shown,
            Sub()
                If t.Enabled OrElse pannello IsNot Nothing Then Exit Sub
                t.Start()
                For Each c As Char In "4321"
                    Clicca(login.Controls.Find("btnKey" & c, True)(0))
                Next
                Clicca(login.Controls.Find("btnOK", True)(0))
            End Sub
        login.ShowDialog()
        t.Dispose()
        login.Dispose()

        Assert.Equal("Mario Rossi", utente)
        Assert.Equal({"HOME", "PRODOTTI", "FORNITORI", "MAGAZZINO", "IMPOSTAZIONI", "CONTABILITA", "REPORT"}, gruppi)
        ' Without the attendance key, HOME holds production, marketing, the AI assistant, tables, bookings and takeaway, the till, customers and their invoices, debit and credit notes.
        Assert.Equal({"MOD-PRO", "MOD-MAR", "MOD-AIN", "MOD-TAV", "MOD-PRE", "MOD-ASP", "MOD-CAS", "MOD-CLI", "CLI-FAT", "CLI-DEB", "CLI-CRE", "CLI-PRE", "CLI-CAT"}, tiles)
        Assert.Equal({"frmProduzione", "frmFornitoriOrdini"}, aperte.ToArray)
        Assert.True(pannello.IsDisposed)
    End Sub
End Class
