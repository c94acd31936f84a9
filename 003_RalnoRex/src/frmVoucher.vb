''' <summary>
''' Reads a code (voucher, or with m_richiesta_rfid an RFID badge) typed or scanned:
''' m_voucher_codice on OK; m_richiesta_rfid_bonus when the bonus box is ticked.
''' </summary>
Public Class frmVoucher
    Inherits Form

    ''' <summary>
    ''' Switches the title to the RFID form and shows the bonus box; for a voucher the box stays
    ''' hidden and unticked.
    ''' </summary>
    Public m_richiesta_rfid As Boolean = False
    Public m_richiesta_rfid_bonus As Boolean = False
    Public m_voucher_codice As String = String.Empty

    Friend WithEvents txtCodice As New TextBox With {.Width = 250, .Font = New Font("Segoe UI", 14)}
    Friend WithEvents chkBonus As New CheckBox With {.Text = "Bonus", .AutoSize = True}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        pnl.Controls.AddRange({txtCodice, chkBonus, btnChiudi, btnOk})
        Controls.Add(pnl)
        AcceptButton = btnOk
        CancelButton = btnChiudi
        ClientSize = New Size(400, 110)
    End Sub

    Private Sub frmVoucher_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = If(m_richiesta_rfid, "Tag RFID", "Voucher")
        chkBonus.Visible = m_richiesta_rfid
    End Sub

    ''' <summary>
    ''' The code is trimmed. An empty code sets DialogResult to None, which cancels the OK result
    ''' set by the button, so the dialog stays open.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        m_voucher_codice = txtCodice.Text.Trim
        ' For a voucher the hidden box is unticked, so the flag comes back False.
        m_richiesta_rfid_bonus = chkBonus.Checked
        If m_voucher_codice = String.Empty Then DialogResult = DialogResult.None
    End Sub
End Class
