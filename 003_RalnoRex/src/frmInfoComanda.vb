Imports System.Data.SqlClient

''' <summary>The items of a takeaway/delivery order (Tavoli_Ordini_Articoli of m_id_ordine).</summary>
Public Class frmInfoComanda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load reads this once, so it must be set before the form is shown.
    ''' </summary>
    Public m_id_ordine As Long = 0

    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Bottom, .Height = 40, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Info comanda"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 360)
        Controls.AddRange({dgDati, btnChiudi})
        CancelButton = btnChiudi
    End Sub

    Private Sub frmInfoComanda_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT Quantita, Articolo, Note, prezzo AS Prezzo, importo AS Importo FROM Tavoli_Ordini_Articoli WHERE id_ord=@p0 ORDER BY id_sys", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", m_id_ordine)
            da.Fill(dt)
        End Using
        ' The grid builds its columns from the DataTable; it is read-only and has no new row.
        dgDati.DataSource = dt
        Text = "Info comanda N. " & m_id_ordine
    End Sub

End Class
