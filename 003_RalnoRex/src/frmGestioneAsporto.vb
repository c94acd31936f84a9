''' <summary>
''' The open takeaway orders (tables of takeaway rooms in use): customer, phone, address, time
''' and amount; m_Telefono limits them to one caller's number.
''' </summary>
Public Class frmGestioneAsporto
    Inherits Form

    ''' <summary>
    ''' An empty value lists every open takeaway table. Load reads this field, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public m_Telefono As String = String.Empty

    Friend WithEvents dgDati As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Dock = DockStyle.Bottom, .Height = 40}

    Public Sub New()
        Text = "Gestione Asporto"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(900, 500)
        Controls.Add(dgDati)
        Controls.Add(btnChiudi)
    End Sub

    Private Sub frmGestioneAsporto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only tables in rooms marked asporto=1 whose Stato is set and is not 'L' are listed.
        Dim sSQL As String = "SELECT Tavoli.id_sys, Tavoli.nome AS Tavolo, Tavoli.prenotazione_nome AS Cliente, Tavoli.Prenotazione_Telefono AS Telefono," &
            " Tavoli.prenotazione_indirizzo AS Indirizzo, Tavoli.prenotazione_ora AS Ora, Tavoli.Importo, Tavoli.Stato" &
            " FROM Tavoli INNER JOIN Sale ON Tavoli.Id_Sal=Sale.Id_sys WHERE Sale.asporto=1 AND Tavoli.Stato IS NOT NULL AND Tavoli.Stato<>'L'"
        Dim cmd As New SqlClient.SqlCommand With {.Connection = connDB}
        If m_Telefono <> String.Empty Then
            ' The caller's number is passed as a parameter rather than joined into the SQL text.
            sSQL &= " AND Tavoli.Prenotazione_Telefono=@telefono"
            cmd.Parameters.AddWithValue("@telefono", m_Telefono)
        End If
        ' ORDER BY is appended after the optional filter so that the WHERE clause stays complete;
        ' the list is sorted by booking time.
        cmd.CommandText = sSQL & " ORDER BY Tavoli.prenotazione_ora"
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        dgDati.DataSource = dt
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' Setting DialogResult on a modally shown form closes it.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
