''' <summary>
''' Runs a cash-machine payment dialog. On load it rebuilds the API client for m_Pagamento and
''' starts a payment for m_ValoreDaPagare, and a timer then polls the active transaction and shows
''' the amount inserted so far. Escape or the close button stop polling and cancel the payment on
''' the device. Once the inserted amount covers the amount due, the form closes with OK and any
''' change is written to m_dtPagamenti. If the transaction id reads zero before the amount is
''' covered, it closes with Cancel.
''' </summary>
Public Class frmCashMaticV2
    
    Dim cCashmatic As New clsApiCashmatic("")

    Public m_ValoreDaPagare As Decimal = Nothing
    Public m_Pagamento As String = String.Empty
    Public m_Resto As Decimal = Nothing
    Public m_dtPagamenti As New DataTable

    Private Sub frmCashMaticV2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.Escape Then
            tTimer.Enabled = False
            cCashmatic.cmCancelPayment()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End If

    End Sub
    Private Sub frmCashMaticV2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cCashmatic = New clsApiCashmatic(m_Pagamento)
        lblTotaleDaPagare.Text = FormatCurrency(m_ValoreDaPagare)

        ' The amount is parsed back from the formatted label text. A status of -1 closes the form
        ' silently, 0 starts polling, and any other value reports an operation in progress.
        Dim bStaus As Long = cCashmatic.cmStartPayment(CDec(lblTotaleDaPagare.Text))

        If bStaus = -1 Then
            Me.Close()
            Exit Sub
        ElseIf bStaus = 0 Then
            tTimer.Enabled = True
        Else
            MsgBox("Operazione in corso riprovare!", vbExclamation)
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' Polling pauses while the confirmation is open, so no tick can close the form meanwhile.
        ' It resumes if the user declines.
        tTimer.Enabled = False
        If MsgBoxExt("Attenzione, vuoi annullare l'operazione in corso?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            cCashmatic.cmCancelPayment()
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Else
            tTimer.Enabled = True
        End If
    End Sub

    Private Sub TTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        Dim dValoreInserito As Decimal = 0

        Dim cTransazione As clsApiCashmatic.cmCurrentPayment = cCashmatic.cmActiveTransaction()
        If cTransazione Is Nothing Then Exit Sub

        If cTransazione.data.inserted > 0 Then
            ' The device reports cents, so 1250 becomes 12.50.
            dValoreInserito = cTransazione.data.inserted / 100
        End If


        If dValoreInserito > 0 Then
            lblSaldato.Text = FormatCurrency(dValoreInserito)
            lblSaldato.Refresh()

        Else

            lblSaldato.Text = FormatCurrency(0)
            lblSaldato.Refresh()
        End If

        ' An id of 0 is taken as the transaction having ended. Ending short of the amount due
        ' gives Cancel.
        If (dValoreInserito >= m_ValoreDaPagare) Or cTransazione.data.id = 0 Then
            tTimer.Enabled = False

            If dValoreInserito < m_ValoreDaPagare Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If

            lblLog.Visible = True
            lblLog.Text = "°°° TRANSAZIONE CONCLUSA °°°"
            lblLog.Refresh()
            Threading.Thread.Sleep(250)


            ' For example, with 12.30 due and 15.00 inserted, the change is 2.70. The columns and
            ' row are added only when change is positive.
            m_Resto = dValoreInserito - m_ValoreDaPagare
            If CDec(m_Resto) > 0 Then

                m_dtPagamenti.Columns.Add("Codice", System.Type.GetType("System.String"))
                m_dtPagamenti.Columns.Add("Totale", System.Type.GetType("System.Decimal"))
                m_dtPagamenti.Columns.Add("Resto", System.Type.GetType("System.Decimal"))
                Dim nIdPagCash As Integer = getPagamentoByCodice("CASHMATIC", False)
                m_dtPagamenti.Rows.Add(nIdPagCash, FormatNumber(dValoreInserito, 2), FormatNumber(m_Resto, 2))
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

End Class
