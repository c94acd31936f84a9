''' <summary>
''' Chart of accounts (Conti_Economici): code, description and type of each account; rows are
''' edited in the grid and written by SALVA. New rows take the type m_tipo.
''' </summary>
Public Class frmContabilitaPDC
    Inherits Form

    ''' <summary>
    ''' Callers set this before showing the form; left empty, new rows get an empty Tipo.
    ''' </summary>
    Public m_tipo As String = String.Empty

    ''' <summary>
    ''' The trailing entry row that this allows is never saved, because SALVA skips it through
    ''' IsNewRow.
    ''' </summary>
    Friend WithEvents dgConti As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True}
    Friend WithEvents btnSalva As New Button With {.Text = "SALVA", .Dock = DockStyle.Right, .Width = 120}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Right, .Width = 120}

    Public Sub New()
        Text = "Piano dei Conti"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(700, 500)
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        pnl.Controls.AddRange({btnSalva, btnChiudi})
        Controls.AddRange({dgConti, pnl})
        ' The hidden database key decides a row's fate: a value above 0 means a stored record, and
        ' empty or 0 means a row not yet saved.
        dgConti.Columns.Add("id_sys", "id_sys")
        dgConti.Columns("id_sys").Visible = False
        dgConti.Columns.Add("Codice", "Codice")
        dgConti.Columns.Add("Descrizione", "Descrizione")
        dgConti.Columns.Add("Tipo", "Tipo")
        dgConti.Columns("Descrizione").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub frmContabilitaPDC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgConti.Rows.Clear()
        For Each r As DataRow In getDataTable("SELECT id_sys, Codice, Descrizione, Tipo FROM Conti_Economici ORDER BY Codice", "Table", Nothing, True).Rows
            ' The values are positional and follow the column order set in the constructor.
            dgConti.Rows.Add(r("id_sys"), r("Codice"), r("Descrizione"), r("Tipo"))
        Next
    End Sub

    Private Sub dgConti_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles dgConti.DefaultValuesNeeded
        e.Row.Cells("Tipo").Value = m_tipo
    End Sub

    Private Sub dgConti_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgConti.UserDeletingRow
        ' Only stored rows reach the database. If recordDelete returns False, Cancel keeps the row
        ' in the grid. Unsaved rows simply leave the grid.
        If Val(e.Row.Cells("id_sys").Value & "") > 0 Then e.Cancel = Not recordDelete(connDB, "Conti_Economici", "id_sys", e.Row.Cells("id_sys").Value.ToString, True)
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        For Each oRow As DataGridViewRow In dgConti.Rows
            ' Rows without a code are skipped silently rather than reported.
            If oRow.IsNewRow OrElse oRow.Cells("Codice").Value & "" = String.Empty Then Continue For
            Dim oSql As New clsSqlDB
            oSql.sqlConnection = connDB
            oSql.sqlTable = "Conti_Economici"
            oSql.sqlSetField("Codice", oRow.Cells("Codice").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oSql.sqlSetField("Descrizione", oRow.Cells("Descrizione").Value & "", clsSqlDB.sqlTipoDati.Testo)
            oSql.sqlSetField("Tipo", oRow.Cells("Tipo").Value & "", clsSqlDB.sqlTipoDati.Testo)
            ' Val("") is 0, so an unsaved row is inserted, while id_sys "15" updates WHERE
            ' id_sys=15.
            If Val(oRow.Cells("id_sys").Value & "") > 0 Then
                oSql.sqlSetWhere("id_sys", oRow.Cells("id_sys").Value, clsSqlDB.sqlTipoDati.Numerico)
                oSql.sqlUpdate(False)
            Else
                oSql.sqlInsert(False)
            End If
            ' On the first error the loop stops. Earlier rows stay written, later rows are not
            ' tried, and no success message appears.
            If oSql.sqlErrorNumber <> 0 Then
                MsgAlert(oSql.sqlErrorDescription, "error", False, False)
                Exit Sub
            End If
            ' The stored id then decides update or insert on the next SALVA or delete.
            oRow.Cells("id_sys").Value = oSql.sqlID
        Next
        MsgAlert("Salvataggio effettuato con successo", "success", False, False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
End Class
