''' <summary>
''' The courses of a daily menu (Articoli_Menu_Giorno rows of the menu article m_IdArticolo),
''' ticked to go in: m_ArticoliSelezionati (id_art, Articolo, Quantita, Prezzo, id_rep), the
''' quantity of menus, their turn and seat and the menu price (m_MenuPrezzoCustom, 0 for the list
''' price) on OK.
''' </summary>
Public Class frmMenuGiornoNew
    Inherits Form

    Public m_IdArticolo As Long = 0
    Public m_IdOrdArticolo As Long = 0
    Public m_RowIndex As Integer = -1
    Public m_TurnoMenuDay As Integer = 1
    Public m_Turno As Integer = 1
    Public m_Posto As Integer = 1
    Public m_Listino As Integer = 1
    Public m_Quantita As Decimal = 1
    Public m_PesoKG As Decimal = 0
    Public m_MenuPrezzoCustom As Decimal = 0
    Public m_MenuPrezzoFinale As Decimal = 0
    Public m_Allergeni As String = String.Empty
    Public m_ArticoliSelezionati As New DataTable

    Friend WithEvents lstArticoli As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True, .Font = New Font("Segoe UI", 12)}
    Friend WithEvents txtQuantita As New TextBox With {.Width = 60}
    Friend WithEvents txtPrezzo As New TextBox With {.Width = 80}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}
    Private m_dtMenu As New DataTable

    Public Sub New()
        Text = "Menu"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 50}
        pnl.Controls.AddRange({New Label With {.Text = "Quantità", .AutoSize = True}, txtQuantita, New Label With {.Text = "Prezzo", .AutoSize = True}, txtPrezzo, btnChiudi, btnOk})
        Controls.AddRange({lstArticoli, pnl})
        CancelButton = btnChiudi
        ClientSize = New Size(560, 420)
    End Sub

    ''' <summary>
    ''' The courses of the menu with their price of the list m_Listino.
    ''' </summary>
    Public Sub CaricaArticoli()
        Dim nListino As Integer = If(m_Listino < 1 Or m_Listino > 5, 1, m_Listino)
        m_dtMenu = getDataTableParametri("SELECT a.id_sys AS id_art, a.Articolo, 1 AS Quantita, ISNULL(a.Listino" & nListino & ",0) AS Prezzo, ISNULL(a.StampanteReparto, c.id_rep) AS id_rep FROM Articoli_Menu_Giorno m INNER JOIN Articoli a ON m.id_art=a.id_sys LEFT JOIN Categorie c ON a.id_sca=c.id_sys WHERE m.Id_rif=@p0 ORDER BY m.id_sys", m_IdArticolo)
        lstArticoli.Items.Clear()
        For Each r As DataRow In m_dtMenu.Rows
            lstArticoli.Items.Add(r("Articolo").ToString.ToUpper)
        Next
        m_ArticoliSelezionati = m_dtMenu.Clone
    End Sub

    Public Sub SelezionaTutti()
        m_ArticoliSelezionati = m_dtMenu.Copy
    End Sub

    Private Sub frmMenuGiornoNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Text = getDataTableParametri("SELECT ISNULL(Articolo,'') FROM Articoli WHERE id_sys=@p0", m_IdArticolo).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).FirstOrDefault
        Catch
            Text = Nothing
        End Try
        CaricaArticoli()
        txtQuantita.Text = If(m_Quantita > 0, m_Quantita, 1).ToString
        txtPrezzo.Text = FormatNumber(m_MenuPrezzoCustom, 2)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        m_ArticoliSelezionati = m_dtMenu.Clone
        For Each i As Integer In lstArticoli.CheckedIndices
            m_ArticoliSelezionati.ImportRow(m_dtMenu.Rows(i))
        Next
        m_Quantita = Math.Max(1, CDec(Val(txtQuantita.Text)))
        m_MenuPrezzoCustom = If(IsNumeric(txtPrezzo.Text), CDec(txtPrezzo.Text), 0)
        m_MenuPrezzoFinale = m_MenuPrezzoCustom
        DialogResult = DialogResult.OK
    End Sub
End Class

''' <summary>
''' A menu whose courses each keep their price (the menu's price is their sum).
''' </summary>
Public Class frmMenuGiornoCheck
    Inherits frmMenuGiornoNew

    Private Sub frmMenuGiornoCheck_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult = DialogResult.OK Then m_MenuPrezzoFinale = m_ArticoliSelezionati.Rows.Cast(Of DataRow).Sum(Function(r) CDec(r("Prezzo")))
    End Sub
End Class

''' <summary>
''' A product with its dressings (the courses of its menu rows), each at its own price.
''' </summary>
Public Class frmMenuGiornoCondimenti
    Inherits frmMenuGiornoCheck
End Class
