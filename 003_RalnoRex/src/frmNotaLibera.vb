''' <summary>
''' A free text for the till (a note, an article's description, a search): m_Titolo is the
''' question, m_Nota_Libera the text shown and, on OK, the text typed.
''' </summary>
Public Class frmNotaLibera
    Inherits Form

    Public m_Titolo As String = String.Empty
    ''' <summary>
    ''' Both input and output: shown in the box on Load, and overwritten with the typed text only
    ''' when CONFERMA is pressed. On CHIUDI it keeps the caller's text.
    ''' </summary>
    Public m_Nota_Libera As String = String.Empty

    Friend WithEvents lblTitolo As New Label With {.Dock = DockStyle.Top, .Height = 40, .Font = New Font("Segoe UI", 12, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter}
    Friend WithEvents txtNota As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .Font = New Font("Segoe UI", 14)}
    ''' <summary>
    ''' The button's DialogResult closes the modal form without extra code, and its Click handler
    ''' still runs before ShowDialog returns, so the text is copied in time.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right, .Width = 150}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Left, .Width = 150}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 50}
        pnl.Controls.AddRange({btnOk, btnChiudi})
        ' Docked controls lay out from the last added to the first. The label and the panel take
        ' the top and bottom first, so the Fill box, added first, gets only the space left.
        Controls.AddRange({txtNota, pnl, lblTitolo})
        CancelButton = btnChiudi
        ClientSize = New Size(520, 220)
    End Sub

    ''' <summary>
    ''' The same question serves as the heading and the window caption.
    ''' </summary>
    Private Sub frmNotaLibera_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitolo.Text = m_Titolo
        Text = m_Titolo
        txtNota.Text = m_Nota_Libera
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        m_Nota_Libera = txtNota.Text
    End Sub
End Class
