Imports System.Data.SqlClient

''' <summary>
''' The receipts of the days m_data_1-m_data_2 (of fiscal closing m_numero_chiusura_fiscale when
''' set), only those with a tip line (MANCIA) when m_mance; training receipts when m_view_training.
''' </summary>
Public Class frmScontrinoSconti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets these filters before showing the form; the two dates are Object and go
    ''' through CDate on load, so each must hold a date or text convertible to one.
    ''' </summary>
    Public m_mance As Boolean = False
    Public m_data_1 As Object = Today
    Public m_data_2 As Object = Today
    Public m_view_training As Boolean = False
    Public m_numero_chiusura_fiscale As Long = 0

    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Bottom, .Height = 40, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Scontrini"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(600, 400)
        Controls.AddRange({dgDati, btnChiudi})
        CancelButton = btnChiudi
    End Sub

    Private Sub frmScontrinoSconti_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The query has two shapes. With m_mance, each receipt is joined to its item lines whose
        ' article contains MANCIA, so a receipt with two such lines appears twice. Otherwise only
        ' Documenti is read. The NOT IN list excludes those document types in both shapes.
        Dim sSQL As String = "SELECT Documenti.Numero, Documenti.Data, Documenti.Ora, Documenti.Totale, Documenti.Sconto" _
            & If(m_mance, ", Documenti_Item.importo AS Mancia FROM Documenti INNER JOIN Documenti_Item ON Documenti_Item.id_rif=Documenti.id_sys AND Documenti_Item.Articolo LIKE '%MANCIA%'", " FROM Documenti") _
            & " WHERE Documenti.Data BETWEEN @p0 AND @p1 AND Documenti.tipoDocumento NOT IN ('PRE','VER','DIV','DEL','FAC','ODA','ODL','PRI')"
        ' Training receipts (type TIC) are left out unless m_view_training asks for them.
        If Not m_view_training Then sSQL &= " AND Documenti.tipoDocumento<>'TIC'"
        ' The closing filter is added only for a positive number; @p2 is still bound below even
        ' when the text does not use it.
        If m_numero_chiusura_fiscale > 0 Then sSQL &= " AND Documenti.ChiusuraCassa=@p2"
        ' Without the tip filter, only receipts with a non-zero discount are listed.
        If Not m_mance Then sSQL &= " AND Documenti.Sconto<>0"
        Dim dt As New DataTable
        ' ORDER BY is appended here so it comes after every optional WHERE condition.
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL & " ORDER BY Documenti.Data, Documenti.Numero", cn)
            ' Both bounds are dates without time, and BETWEEN includes both ends.
            da.SelectCommand.Parameters.AddWithValue("@p0", CDate(m_data_1).Date)
            da.SelectCommand.Parameters.AddWithValue("@p1", CDate(m_data_2).Date)
            da.SelectCommand.Parameters.AddWithValue("@p2", m_numero_chiusura_fiscale)
            da.Fill(dt)
        End Using
        dgDati.DataSource = dt
    End Sub

End Class
