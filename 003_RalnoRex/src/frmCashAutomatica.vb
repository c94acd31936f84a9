''' <summary>
''' Stand-in for the payment windows of the cash machines whose protocol is not part of these files
''' (Cashlogy, Glory, VNE, CPI, Ditron: frmCashLogy, frmCashGlory, frmCashVNE, frmCashCPI,
''' frmCashDitron, which the till and the invoices open). It shows the amount due; the operator
''' confirms once the machine has taken it, which writes the payment row (Codice, Totale, Resto)
''' into m_dtPagamenti and closes with OK; ANNULLA or Esc close with Cancel.
''' </summary>
Public Class frmCashAutomatica
    Inherits System.Windows.Forms.Form

    Public m_PagamentoID As String = String.Empty
    Public m_ValoreDaPagare As Decimal = 0
    Public m_dtPagamenti As New DataTable

    ''' <summary>
    ''' The Codice of the machine's payment type, used when the caller gives no m_PagamentoID.
    ''' </summary>
    Protected m_CodicePagamento As String = String.Empty

    Private WithEvents btnPagato As New Button With {.Text = "PAGATO", .Dock = DockStyle.Bottom, .Height = 60}
    Private WithEvents btnAnnulla As New Button With {.Text = "ANNULLA", .Dock = DockStyle.Bottom, .Height = 60}
    Private lblTotaleDaPagare As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Segoe UI", 28, FontStyle.Bold)}

    Public Sub New()
        Me.ClientSize = New Size(500, 320)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.Controls.AddRange(New Control() {lblTotaleDaPagare, btnAnnulla, btnPagato})
    End Sub

    Private Sub frmCashAutomatica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = m_CodicePagamento
        lblTotaleDaPagare.Text = FormatCurrency(m_ValoreDaPagare, 2)
    End Sub

    Private Sub frmCashAutomatica_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnPagato_Click(sender As Object, e As EventArgs) Handles btnPagato.Click
        If m_PagamentoID = String.Empty Then m_PagamentoID = getPagamentoByCodice(m_CodicePagamento, False)
        If Not m_dtPagamenti.Columns.Contains("Codice") Then
            m_dtPagamenti.Columns.Add("Codice", Type.GetType("System.String"))
            m_dtPagamenti.Columns.Add("Totale", Type.GetType("System.Decimal"))
            m_dtPagamenti.Columns.Add("Resto", Type.GetType("System.Decimal"))
        End If
        m_dtPagamenti.Rows.Add(New Object() {m_PagamentoID, FormatNumber(m_ValoreDaPagare, 2), FormatNumber(0, 2)})
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' What the machine's back office does is not part of these files: the stand-in says so.
    ''' </summary>
    Protected Sub BackOffice()
        MsgBoxExt("Back office della cassa automatica " & m_CodicePagamento & " non disponibile.", True)
    End Sub

End Class
