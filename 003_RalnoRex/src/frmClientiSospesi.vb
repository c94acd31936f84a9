''' <summary>
''' The customer of a bill left unpaid (or invoiced): picked among the customers, with what each
''' still owes; m_id_cliente on OK.
''' </summary>
Public Class frmClientiSospesi
    Inherits Form

    ''' <summary>
    ''' m_totale_documento is only shown in the label. m_id_cliente selects the matching row on load
    ''' and holds the chosen customer after OK.
    ''' </summary>
    Public m_totale_documento As Decimal = 0
    Public m_id_cliente As Long = 0

    Friend WithEvents txtRicerca As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents dgClienti As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents lblTotale As New Label With {.Dock = DockStyle.Top, .Height = 30, .Font = New Font("Segoe UI", 11, FontStyle.Bold)}
    ''' <summary>
    ''' Because the button has a DialogResult, the modal dialog closes after btnOk_Click has run, so
    ''' m_id_cliente is already set when ShowDialog returns.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right, .Width = 150}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Left, .Width = 150}

    Public Sub New()
        Text = "Clienti"
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 50}
        pnl.Controls.AddRange({btnOk, btnChiudi})
        ' Docking is laid out from the last control added to the first. The panel takes the
        ' bottom, lblTotale the top, txtRicerca goes below it, and the grid fills what is left.
        Controls.AddRange({dgClienti, txtRicerca, lblTotale, pnl})
        CancelButton = btnChiudi
        ClientSize = New Size(600, 450)
    End Sub

    Private Sub frmClientiSospesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTotale.Text = "DOCUMENTO " & FormatCurrency(m_totale_documento, 2)
        Compila()
    End Sub

    Private Sub Compila()
        ' Sospeso is the sum of Totale over the customer's documents with Pagato 0. A NULL Pagato
        ' counts as paid, and a customer with no unpaid document shows NULL. An empty search text
        ' matches every customer.
        Using cmd As New SqlClient.SqlCommand("SELECT id_sys, ISNULL(Cognome,'') + ' ' + ISNULL(Nome,'') AS Cliente, Telefono, (SELECT SUM(Totale) FROM Documenti WHERE Documenti.id_cli=Clienti.id_sys AND ISNULL(Pagato,1)=0) AS Sospeso FROM Clienti WHERE ISNULL(Cognome,'') + ' ' + ISNULL(Nome,'') LIKE @r ORDER BY Cliente", connDB)
            cmd.Parameters.AddWithValue("@r", "%" & txtRicerca.Text & "%")
            Dim dt As New DataTable
            Using da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            dgClienti.DataSource = dt
        End Using
        ' The grid is rebound on each keystroke. id_sys is hidden but kept, because the row
        ' selection and OK read it.
        If dgClienti.Columns.Contains("id_sys") Then dgClienti.Columns("id_sys").Visible = False
        For Each oRiga As DataGridViewRow In dgClienti.Rows
            If Val(oRiga.Cells("id_sys").Value) = m_id_cliente Then oRiga.Selected = True
        Next
    End Sub

    Private Sub txtRicerca_TextChanged(sender As Object, e As EventArgs) Handles txtRicerca.TextChanged
        Compila()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' If no row is selected, m_id_cliente keeps the value it had before.
        If dgClienti.SelectedRows.Count > 0 Then m_id_cliente = CLng(dgClienti.SelectedRows(0).Cells("id_sys").Value)
    End Sub
End Class
