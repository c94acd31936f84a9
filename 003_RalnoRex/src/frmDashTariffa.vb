''' <summary>
''' The tariff board (start mode 12): the articles with their list price, read again every minute.
''' </summary>
Public Class frmDashTariffa

    Private Sub frmDashTariffa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OpenConnection(True, False)
        lblTitolo.Text = getNomeAttivita(False)
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        dgTariffe.DataSource = getDataTable("SELECT Articolo, Listino1 AS Prezzo FROM Articoli ORDER BY Articolo", "Articoli", Nothing, False)
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        Aggiorna()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
