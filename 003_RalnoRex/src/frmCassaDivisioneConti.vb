''' <summary>
''' Splits the bill: the amount of one share (the total over the number of shares, or an amount
''' typed), its tip, its payment type and its document (S receipt, P pre-bill, T training,
''' R receipt, F invoice). The till prints the share and opens the dialog again for the next one
''' until the bill is paid; m_result_tipo stays empty when it is closed.
''' </summary>
Public Class frmCassaDivisioneConti
    Inherits Form

    ''' <summary>
    ''' Number of shares the bill is split into; with m_count_documenti, the shares already printed,
    ''' it sets how many shares remain when the dialog opens.
    ''' </summary>
    Public m_numero_documenti As Integer = 1
    ''' <summary>
    ''' Starts at -1, which the Load handler treats as zero shares printed.
    ''' </summary>
    Public m_count_documenti As Integer = -1
    Public m_codice_causale As Integer = -1
    Public m_id_tavolo As Long = 0
    Public m_divisione_continuazione As Boolean = False
    ''' <summary>
    ''' Residuo takes the still-unpaid amount as this total less m_totale_pagato.
    ''' </summary>
    Public m_totale_cassa As Decimal = 0
    Public m_totale_pagato As Decimal = 0

    Public m_result_tipo As String = String.Empty
    Public m_result_totale As Decimal = 0
    Public m_result_mancia As Decimal = 0
    Public m_result_descrizione As DataTable = Nothing
    Public m_result_quantita As Integer = 0
    Public m_result_pagamento As Integer = 0
    Public m_dtPagamenti As New DataTable
    Public m_dtTicket As New DataTable
    Public m_Sconto As Decimal = 0
    Public m_CodiceLotteria As String = String.Empty

    Friend WithEvents lblResiduo As New Label With {.AutoSize = True, .Font = New Font("Segoe UI", 12, FontStyle.Bold)}
    Friend WithEvents txtPersone As New TextBox With {.Width = 80}
    Friend WithEvents txtImporto As New TextBox With {.Width = 120}
    Friend WithEvents txtMancia As New TextBox With {.Width = 120, .Text = "0,00"}
    Friend WithEvents cmbTipoPagamento As New ComboBox With {.Width = 200, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmbDocumento As New ComboBox With {.Width = 200, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnOk As New Button With {.Text = "STAMPA", .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    ''' <summary>
    ''' Builds the layout in code: a two-column table where each row holds a caption and its
    ''' control.
    ''' </summary>
    Public Sub New()
        Text = "Divisione conti"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        cmbDocumento.Items.AddRange({"S - SCONTRINO", "P - PRECONTO", "T - TRAINING", "R - RICEVUTA", "F - FATTURA"})
        cmbDocumento.SelectedIndex = 0
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        ' Each pair fills one table row. In the last pair the first item is a button rather than a
        ' string, so CHIUDI and STAMPA sit side by side.
        For Each oRiga In {New Object() {"Residuo", lblResiduo}, New Object() {"Persone", txtPersone}, New Object() {"Importo", txtImporto}, New Object() {"Mancia", txtMancia},
                           New Object() {"Pagamento", cmbTipoPagamento}, New Object() {"Documento", cmbDocumento}, New Object() {btnChiudi, btnOk}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(380, 300)
    End Sub

    Private Function Residuo() As Decimal
        Return m_totale_cassa - m_totale_pagato
    End Function

    Private Sub frmCassaDivisioneConti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CompilaComboPagamenti(cmbTipoPagamento, False, False, True, False, False)
        lblResiduo.Text = FormatCurrency(Residuo(), 2)
        ' Remaining shares are the planned total less those printed, never below one: planned 4
        ' and printed 1 shows 3.
        If m_count_documenti < 0 Then m_count_documenti = 0
        txtPersone.Text = Math.Max(1, m_numero_documenti - m_count_documenti).ToString
        ' The handler is called directly so the share amount is filled even when setting the text
        ' raised no change.
        txtPersone_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub txtPersone_TextChanged(sender As Object, e As EventArgs) Handles txtPersone.TextChanged
        ' Text that is empty or not a number gives Val 0, so the count falls back to 1 and the
        ' division cannot be by zero.
        Dim nPersone As Integer = Math.Max(1, CInt(Val(txtPersone.Text)))
        ' Example: residuo 60,00 split across 3 people gives 20,00, rounded to cents before
        ' formatting.
        txtImporto.Text = FormatNumber(Math.Round(Residuo() / nPersone, 2), 2)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' An amount that is not a number, zero or less, or above the residuo keeps the dialog
        ' open.
        If Not IsNumeric(txtImporto.Text) OrElse CDec(txtImporto.Text) <= 0 OrElse CDec(txtImporto.Text) > Residuo() Then
            MsgBoxExt("Attenzione, importo non valido!", False, False, False, Nothing, "")
            Exit Sub
        End If
        m_result_totale = CDec(txtImporto.Text)
        m_result_mancia = If(IsNumeric(txtMancia.Text), CDec(txtMancia.Text), 0)
        ' The document code is the first letter of the chosen item: S, P, T, R or F.
        m_result_tipo = cmbDocumento.Text.Substring(0, 1)
        m_result_pagamento = CInt(Val(cmbTipoPagamento.SelectedValue))
        m_result_quantita = 1
        ' The planned total is recomputed from the count before it is increased: 1 printed and 3
        ' people gives 4, then the count becomes 2, so the next opening offers 2 shares.
        m_numero_documenti = m_count_documenti + CInt(Val(txtPersone.Text))
        m_count_documenti += 1
        m_dtPagamenti = New DataTable
        m_dtPagamenti.Columns.Add("Codice", GetType(String))
        m_dtPagamenti.Columns.Add("Totale", GetType(Decimal))
        m_dtPagamenti.Columns.Add("Resto", GetType(Decimal))
        ' This single payment row carries the share plus its tip, with no change.
        m_dtPagamenti.Rows.Add(m_result_pagamento.ToString, m_result_totale + m_result_mancia, 0D)
        m_result_descrizione = Nothing
        DialogResult = DialogResult.OK
    End Sub
End Class
