''' <summary>
''' A customer's production orders (ODL documents), row by row, as the production report opens it
''' on the customer's id (txtID).
''' </summary>
Public Class frmClientiOrdine

    Private Sub frmClientiOrdine_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bolFirstOpen As Boolean = False
        If Not bolFirstOpen Then uiFormatForm(Me, True, False)
        bolFirstOpen = True
    End Sub

    Private Sub frmClientiOrdine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' txtID must hold the customer id before the form loads, because the title and the query
        ' both read it here. Val turns empty or non-numeric text into 0, so the grid then lists
        ' only documents whose id_cli is 0.
        Dim nIdCliente As Long = CLng(Val(txtID.Text))
        lblTitolo.Text = " Ordini cliente - " & getCliente(nIdCliente).ToUpper
        Dim dt As New DataTable
        ' Only ODL documents of this customer are listed, and only their rows with id_art above 0.
        ' The newest production date comes first, and rows with the same date are ordered by
        ' document number, highest first.
        Using cn As New SqlClient.SqlConnection(m_ConnectionString), da As New SqlClient.SqlDataAdapter(
            "SELECT Documenti.Numero, Documenti.Data, Documenti_Item.data_produzione AS Produzione, Documenti_Item.Articolo, Documenti_Item.Quantita, Documenti_Item.Importo" &
            " FROM Documenti INNER JOIN Documenti_Item ON Documenti_Item.id_rif = Documenti.id_sys" &
            " WHERE Documenti.tipoDocumento = 'ODL' AND Documenti.id_cli = @p0 AND Documenti_Item.id_art > 0" &
            " ORDER BY Documenti_Item.data_produzione DESC, Documenti.Numero DESC", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", nIdCliente)
            da.Fill(dt)
        End Using
        dgDati.DataSource = dt
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
