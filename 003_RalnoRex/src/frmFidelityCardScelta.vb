''' <summary>
''' Picks a customer by fidelity card number (Clienti.NTessera): m_id_cliente and m_card on OK.
''' With m_ricarica_euro the card is topped up by that amount (a Clienti_Movimenti row).
''' </summary>
Public Class frmFidelityCardScelta
    Inherits Form

    ''' <summary>
    ''' Left at 0, the dialog only looks up the card and writes no movement.
    ''' </summary>
    Public m_ricarica_euro As Decimal = 0
    Public m_id_cliente As Long = 0
    Public m_card As String = String.Empty

    Friend WithEvents txtCard As New TextBox With {.Width = 250, .Font = New Font("Segoe UI", 14)}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        Text = "Fidelity Card"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        pnl.Controls.AddRange({New Label With {.Text = "Numero card", .AutoSize = True}, txtCard, btnChiudi, btnOk})
        Controls.Add(pnl)
        AcceptButton = btnOk
        CancelButton = btnChiudi
        ClientSize = New Size(400, 110)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Using cmd As New SqlClient.SqlCommand("SELECT TOP 1 id_sys FROM Clienti WHERE NTessera=@c", connDB)
            cmd.Parameters.AddWithValue("@c", txtCard.Text.Trim)
            ' ExecuteScalar gives Nothing when no card matches, and the If turns that into 0. Val
            ' then reads the id from its text, so "12" gives 12.
            m_id_cliente = CLng(Val(If(cmd.ExecuteScalar, 0).ToString))
        End Using
        ' An unknown card keeps the dialog open. m_card stays unchanged and no movement is
        ' written.
        If m_id_cliente = 0 Then
            MsgBoxExt("Attenzione, fidelity card non trovata!", False, False, False, Nothing, "")
            Exit Sub
        End If
        m_card = txtCard.Text.Trim
        If m_ricarica_euro <> 0 Then
            ' The movement carries only the euro amount, with points and minutes at 0, and is
            ' stamped with the current date and time.
            Using cmd As New SqlClient.SqlCommand("INSERT INTO Clienti_Movimenti (Data, id_cli, Importo, punti, Minuti, tipo) VALUES (@d, @c, @i, 0, 0, 'RICARICA')", connDB)
                cmd.Parameters.AddWithValue("@d", Now)
                cmd.Parameters.AddWithValue("@c", m_id_cliente)
                cmd.Parameters.AddWithValue("@i", m_ricarica_euro)
                cmd.ExecuteNonQuery()
            End Using
        End If
        ' OK is set only after a card was found and any top-up was written.
        DialogResult = DialogResult.OK
    End Sub
End Class
