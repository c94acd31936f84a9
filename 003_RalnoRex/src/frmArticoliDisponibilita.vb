''' <summary>
''' The day's availability of the articles: the stock column is edited in place and saved on
''' leaving the cell.
''' </summary>
Public Class frmArticoliDisponibilita
    Inherits Form

    ''' <summary>
    ''' Users cannot add or delete rows here, so the only change they can make is editing a cell.
    ''' </summary>
    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Bottom, .Height = 40}

    Public Sub New()
        Text = "Disponibilità Giornaliera"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(700, 550)
        ' The grid is added before the button so that it fills only the space left above the
        ' bottom-docked button.
        Controls.Add(dgDati)
        Controls.Add(btnChiudi)
    End Sub

    Private Sub frmArticoliDisponibilita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Rows with id_sys of 0 or less are left out, and the rest are sorted by article name.
        dgDati.DataSource = getDataTable("SELECT id_sys, Articolo, Disponibilita FROM Articoli WHERE id_sys>0 ORDER BY Articolo", "Table", Nothing, True)
        ' With the id hidden and the name read-only, the stock is the only column left to edit.
        dgDati.Columns("id_sys").Visible = False
        dgDati.Columns("Articolo").ReadOnly = True
    End Sub

    ''' <summary>
    ''' Each finished edit updates that one article at once, matched by id_sys. Val reads leading
    ''' digits, so "12abc" saves 12 and empty text saves 0.
    ''' </summary>
    Private Sub dgDati_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellEndEdit
        Dim oRow As DataGridViewRow = dgDati.Rows(e.RowIndex)
        Dim sqlDB As New clsSqlDB
        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "Articoli"
        sqlDB.sqlSetField("Disponibilita", Val(oRow.Cells("Disponibilita").Value.ToString), clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetWhere("id_sys", oRow.Cells("id_sys").Value, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlUpdate(False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' On a form shown as a dialog, setting DialogResult closes it.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
