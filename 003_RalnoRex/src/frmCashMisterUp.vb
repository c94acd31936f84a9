''' <summary>
''' Sends an amount due to an external payment device through the MisterUp helpers, then polls it on
''' a timer until the payment completes or is cancelled. Load sends the total and then starts the
''' timer. Each tick reads the amount paid and a payment type, and updates the paid label. On
''' completion it fills m_dtPagamenti with a row holding the payment id, the amount paid and the
''' change, and returns OK. Escape, a confirmed close or an "ANNULLATO" type returns Cancel, and
''' Alt+F10 records the full amount as paid without waiting.
''' </summary>
Public Class frmCashMisterUp

    Public m_ValoreDaPagare As Decimal = 0
    Public m_Resto As Decimal = 0
    ''' <summary>
    ''' Starts with no columns; Codice, Totale and Resto are added only when a result is recorded.
    ''' </summary>
    Public m_dtPagamenti As New DataTable

    Private Sub frmCashMisterUp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' The timer is stopped before cancelling so no tick can record a payment after the
            ' cancel request.
            tTimer.Enabled = False
            MisterUpAnnulla()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        ' Alt+F10 records the whole amount due as paid, with zero change, under the MISTERUP
        ' payment id.
        If e.Alt And e.KeyCode = Keys.F10 Then
            m_dtPagamenti.Columns.Add("Codice", Type.GetType("System.String"))
            m_dtPagamenti.Columns.Add("Totale", Type.GetType("System.Decimal"))
            m_dtPagamenti.Columns.Add("Resto", Type.GetType("System.Decimal"))
            Dim IdPagamento As Integer = getPagamentoByCodice("MISTERUP", False)
            m_dtPagamenti.Rows.Add(New Object() {IdPagamento, FormatNumber(m_ValoreDaPagare, 2), FormatNumber(0, 2)})
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub frmCashMisterUp_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Rounded to two decimals before it is shown and sent, so the label, the device and the
        ' later comparison in the tick all use the same figure.
        m_ValoreDaPagare = ArrotondaNumeroPerEccesso(m_ValoreDaPagare, 2)
        lblTotaleDaPagare.Text = FormatCurrency(m_ValoreDaPagare)

        ' Clearing and sending run before the timer is enabled, so polling begins only after the
        ' total has gone out.
        MisterUpClearFile()
        MisterUpSendTotale(m_ValoreDaPagare)
        tTimer.Enabled = True
    End Sub
    Private Sub TTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        ' These start at -1, so unless the call changes ValoreNonErogato, no shortfall warning is
        ' shown.
        Dim ValoreSaldato As New Decimal(-1)
        Dim ValoreNonErogato As New Decimal(-1)
        Dim ValoreAnnullato As New Decimal(-1)
        Dim TipoPagamento As String = String.Empty
        Dim Saldato As Decimal = MisterUpGetSaldato(ValoreSaldato, ValoreNonErogato, ValoreAnnullato, TipoPagamento)

        ' A zero or negative result is shown as 0.
        If Saldato > 0 Then
            lblSaldato.Text = FormatCurrency(Saldato)
            lblSaldato.Refresh()
        Else
            lblSaldato.Text = FormatCurrency(0)
            lblSaldato.Refresh()
        End If

        If TipoPagamento = "ANNULLATO" Then
            tTimer.Enabled = False
            lblLog.Visible = True
            lblLog.Text = "°°° PAGAMENTO ANNULLATO °°°"
            lblLog.Refresh()
            Threading.Thread.Sleep(250)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            ' Completion needs both enough paid and a non-empty type. For example, with 20.00 due
            ' and 25.00 paid, m_Resto becomes 5.00.
            If Saldato >= m_ValoreDaPagare And TipoPagamento <> String.Empty Then
                tTimer.Enabled = False
                lblLog.Visible = True
                lblLog.Text = "°°° TRANSAZIONE CONCLUSA °°°"
                lblLog.Refresh()
                Threading.Thread.Sleep(250)
                m_Resto = Saldato - m_ValoreDaPagare
                If m_Resto >= 0 Then
                    m_dtPagamenti.Columns.Add("Codice", Type.GetType("System.String"))
                    m_dtPagamenti.Columns.Add("Totale", Type.GetType("System.Decimal"))
                    m_dtPagamenti.Columns.Add("Resto", Type.GetType("System.Decimal"))
                    Dim IdPagamentoEsterno As Integer = 0
                    Dim IdPagamento As Integer = getPagamentoByCodice("MISTERUP", False)
                    ' For "PAGAMENTOE", the first of the three codes that returns a nonzero id
                    ' replaces the MISTERUP id. If all return 0, the MISTERUP id stays.
                    If TipoPagamento = "PAGAMENTOE" Then
                        IdPagamentoEsterno = getPagamentoByCodice("CARTA DI CREDITO", False)
                        If IdPagamentoEsterno = 0 Then IdPagamentoEsterno = getPagamentoByCodice("BANCOMAT", False)
                        If IdPagamentoEsterno = 0 Then IdPagamentoEsterno = getPagamentoByCodice("PAGAMENTO ELETTRONICO", False)
                    End If
                    If IdPagamentoEsterno > 0 Then IdPagamento = IdPagamentoEsterno

                    m_dtPagamenti.Rows.Add(New Object() {IdPagamento, FormatNumber(Saldato, 2), FormatNumber(m_Resto, 2)})
                End If
                ' Warns about any amount the device reports as not dispensed before closing with
                ' OK.
                If ValoreNonErogato > 0 Then
                    MsgBoxExt("Attenzione, mancata erogazione di € " & FormatNumber(ValoreNonErogato, 2), False, False, False, Nothing, "")
                End If
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        ' The timer is paused while the question is open and resumed if the user declines, so a
        ' tick cannot close the form mid-question.
        tTimer.Enabled = False
        If MsgBoxExt("Attenzione, vuoi annullare l'operazione in corso?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            MisterUpAnnulla()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            tTimer.Enabled = True
        End If
    End Sub
End Class
