Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The main panel as the login shows it: its tiles open their screens, LOGOUT closes it.
''' </summary>
<Collection("SqlServer")>
Public Class PanelTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>A click on a child control of a tile, as the mouse gives it.</summary>
    Private Shared Sub Clicca(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub TileApreLaSuaFormELogoutChiudeIlPannello()
        Imposta("m_Login_Name", "Mario Rossi")
        Dim aperte As New List(Of String)
        Dim frm As New frmDashPannelNew
        Dim t As New Timer With {.Interval = 200}
        ' The screens open modal over the panel: the timer notes and closes each one.
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f IsNot frm Then aperte.Add(f.GetType.Name) : f.Close()
                               Next
                           End Sub
        AddHandler frm.Shown, Sub()
                                  t.Start()
                                  Dim pnlMenu As Control = frm.Controls("pnlMenu")
                                  Dim pnlTiles As Control = frm.Controls("pnlTiles")
                                  Assert.Equal({"HOME", "FORNITORI", "MAGAZZINO", "IMPOSTAZIONI"},
                                               pnlMenu.Controls.Cast(Of ucDashboardMenu).Select(Function(m) m.item_id).ToArray)
                                  ' Without the attendance key, HOME holds production alone.
                                  Assert.Equal({"MOD-PRO"}, pnlTiles.Controls.Cast(Of ucDashboardButton).Select(Function(b) b.Tag).ToArray)
                                  Clicca(pnlTiles.Controls(0).Controls("lblButtonName"))

                                  Clicca(pnlMenu.Controls("FORNITORI").Controls("lblMenu"))
                                  Assert.True(CType(pnlMenu.Controls("FORNITORI"), ucDashboardMenu).item_selected)
                                  Assert.False(CType(pnlMenu.Controls("HOME"), ucDashboardMenu).item_selected)
                                  Clicca(pnlTiles.Controls(0).Controls("picImage"))

                                  CType(frm.Controls("pnlTop").Controls("btnLogout"), Button).PerformClick()
                              End Sub
        frm.ShowDialog()
        t.Dispose()
        Assert.Equal("Mario Rossi", frm.Controls("pnlTop").Controls("lblUtente").Text)
        frm.Dispose()
        Assert.Equal({"frmProduzione", "frmFornitoriOrdini"}, aperte.ToArray)
    End Sub
End Class
