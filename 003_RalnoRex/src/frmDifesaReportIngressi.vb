''' <summary>
''' Report of the entrances: each stamp of the staff (entry/exit) between two days.
''' </summary>
Public Class frmDifesaReportIngressi
    Inherits Form

    ''' <summary>
    ''' The two pickers are the first and last day of the range. Each change to either one re-runs
    ''' the query.
    ''' </summary>
    Friend WithEvents dtData1 As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(10, 10), .Width = 120}
    Friend WithEvents dtData2 As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(140, 10), .Width = 120}
    Friend WithEvents dgDati As New DataGridView With {.Location = New Point(0, 45), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .ReadOnly = True, .AllowUserToAddRows = False}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Bottom, .Height = 40}

    Public Sub New()
        Text = "Report Ingressi"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(800, 500)
        dgDati.Size = New Size(800, 415)
        Controls.AddRange({dtData1, dtData2, dgDati, btnChiudi})
    End Sub

    Private Sub frmDifesaReportIngressi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Compila()
    End Sub

    Private Sub dtData_ValueChanged(sender As Object, e As EventArgs) Handles dtData1.ValueChanged, dtData2.ValueChanged
        Compila()
    End Sub

    Private Sub Compila()
        ' The LEFT JOIN keeps log rows whose operator no longer exists in Utenti, with a null
        ' Utente. Rows are sorted by day, then by time.
        Dim cmd As New SqlClient.SqlCommand("SELECT l.Data, l.Ora, l.Tipo, u.Utente, l.Note FROM Utenti_Presenze_Log l LEFT JOIN Utenti u ON l.id_usr=u.id_sys WHERE l.Data>=@d1 AND l.Data<=@d2 ORDER BY l.Data, l.Ora", connDB)
        ' Value.Date drops the time of day, so both bounds are midnight of the chosen days.
        cmd.Parameters.AddWithValue("@d1", dtData1.Value.Date)
        cmd.Parameters.AddWithValue("@d2", dtData2.Value.Date)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        ' A new DataTable is bound on every call, replacing the previous result.
        dgDati.DataSource = dt
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
