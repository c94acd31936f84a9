''' <summary>
''' The bookings of one customer (m_id_cliente).
''' </summary>
Public Class frmReportPrenotazioni
    Inherits Form

    ''' <summary>
    ''' Must be set before the form loads, because Load reads it once; the default 0 selects
    ''' bookings whose id_cli is 0.
    ''' </summary>
    Public m_id_cliente As Long = 0

    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        Text = "Prenotazioni Cliente"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(800, 500)
        Controls.Add(dgDati)
    End Sub

    Private Sub frmReportPrenotazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The query is passed along with m_id_cliente for @p0, and rows come newest first by
        ' id_sys.
        dgDati.DataSource = getDataTableParametri("SELECT * FROM Prenotazioni WHERE id_cli=@p0 ORDER BY id_sys DESC", m_id_cliente)
    End Sub
End Class
