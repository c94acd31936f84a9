''' <summary>
''' Touch choice among the payment types; m_type "POS" lists those of a card terminal (a payment
''' type with a device driver). m_result_id (the type's code) and m_result_descrizione on OK.
''' </summary>
Public Class frmSceltaTouch
    Inherits Form

    ''' <summary>
    ''' Only the value "POS" changes the query; any other value lists all active payment types.
    ''' </summary>
    Public m_type As String = String.Empty
    Public m_result_id As Integer = 0
    Public m_result_descrizione As String = String.Empty

    Friend WithEvents pnlScelte As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom, .Height = 50}

    Public Sub New()
        Text = "Scelta"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange({pnlScelte, btnChiudi})
        CancelButton = btnChiudi
        ClientSize = New Size(520, 360)
    End Sub

    Private Sub frmSceltaTouch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Types whose Stato is "D" are left out, while a NULL Stato counts as active.
        Dim sSQL As String = "SELECT Codice, Descrizione FROM Tipo_Pagamenti WHERE (Stato IS NULL OR Stato<>'D')"
        ' In POS mode, only types with a non-empty Driver are listed.
        If m_type = "POS" Then sSQL &= " AND ISNULL(Driver,'')<>''"
        For Each r As DataRow In getDataTable(sSQL & " ORDER BY Descrizione", "Table", Nothing, True).Rows
            ' The Tag keeps the code as text for Scelta_Click, while the caption shows the
            ' description in upper case.
            Dim btn As New Button With {.Text = r("Descrizione").ToString.ToUpper, .Tag = r("Codice").ToString, .Size = New Size(160, 80)}
            AddHandler btn.Click, AddressOf Scelta_Click
            pnlScelte.Controls.Add(btn)
        Next
    End Sub

    Private Sub Scelta_Click(sender As Object, e As EventArgs)
        ' Val reads the code's text, so a code with no leading digits gives 0. The description
        ' returned is the upper-case caption, not the stored value.
        m_result_id = CInt(Val(CType(sender, Button).Tag))
        m_result_descrizione = CType(sender, Button).Text
        ' Setting DialogResult closes the dialog when it was shown with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
