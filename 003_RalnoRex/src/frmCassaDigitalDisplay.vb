''' <summary>
''' The customer display (start mode 11): the business name and the total of the last document
''' of this till, read again every two seconds.
''' </summary>
Public Class frmCassaDigitalDisplay

    Private Sub frmCassaDigitalDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OpenConnection(True, False)
        lblTitolo.Text = getNomeAttivita(False)
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        Dim dt As New DataTable("Documenti")
        Try
            Using cn As New SqlClient.SqlConnection(m_ConnectionString), da As New SqlClient.SqlDataAdapter("SELECT TOP 1 Numero, Totale FROM Documenti WHERE id_cassa=@cassa ORDER BY id_sys DESC", cn)
                da.SelectCommand.Parameters.AddWithValue("@cassa", My.Settings.CassaID)
                da.Fill(dt)
            End Using
        Catch ex As Exception
        End Try
        If dt.Rows.Count > 0 Then
            lblTotale.Text = "TOTALE" & vbCrLf & FormatCurrency(dt.Rows(0).Item("Totale"), 2)
        Else
            lblTotale.Text = Now.ToString("HH:mm")
        End If
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        Aggiorna()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
