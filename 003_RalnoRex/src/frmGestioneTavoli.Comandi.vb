''' <summary>
''' Table commands that use the order and layout helpers of frmGestioneTavoli.Menu/.Scontrino:
''' seating guests (covers) and placing the tables.
''' </summary>
Partial Public Class frmGestioneTavoli

    Private Sub mnuOccupaTavolo_Click(sender As Object, e As EventArgs) Handles mnuOccupaTavolo.Click
        If Not ControllaSelezione() Then Exit Sub
        frmTastieraNumerica.m_Title = "COPERTI"
        frmTastieraNumerica.m_Decimal = 0
        If frmTastieraNumerica.ShowDialog() = DialogResult.OK AndAlso frmTastieraNumerica.m_Value > 0 Then
            OccupaTavolo(m_Select_TavoloID, CInt(frmTastieraNumerica.m_Value))
        End If
        frmTastieraNumerica.Dispose()
        AggiornaTavoli()
    End Sub

    ''' <summary>
    ''' Places the tables: while on, tables are dragged to a cell; turning it off saves each
    ''' table's cell as its PosX/PosY.
    ''' </summary>
    Private Sub mnuPosizioneTavolo_Click(sender As Object, e As EventArgs) Handles mnuPosizioneTavolo.Click
        m_Design = Not m_Design
        mnuPosizioneTavolo.Checked = m_Design
        For Each btn As Control In tlpTavoli.Controls
            If m_Design Then
                AddHandler btn.MouseDown, AddressOf Control_MouseDown
                AddHandler btn.MouseMove, AddressOf Control_MouseMove
                AddHandler btn.MouseUp, AddressOf Control_MouseUp
            Else
                RemoveHandler btn.MouseDown, AddressOf Control_MouseDown
                RemoveHandler btn.MouseMove, AddressOf Control_MouseMove
                RemoveHandler btn.MouseUp, AddressOf Control_MouseUp
                Dim oPos As TableLayoutPanelCellPosition = tlpTavoli.GetPositionFromControl(btn)
                Dim cmd As New SqlClient.SqlCommand("UPDATE Tavoli SET PosX=@x, PosY=@y WHERE id_sys=@tav", connDB)
                cmd.Parameters.AddWithValue("@x", oPos.Column)
                cmd.Parameters.AddWithValue("@y", oPos.Row)
                cmd.Parameters.AddWithValue("@tav", CLng(btn.Tag))
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub

End Class
