' On each pay-timer tick, when the cash register is an Ethernet model and order sync mode is 2,
' creates an online payment for every table in state 'S', pausing both timers while this runs.
Imports RalnoRex.ComandaDS
Partial Public Class frmGestioneTavoli
    Inherits System.Windows.Forms.Form

    Private Sub tTimerPay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTimerPay.Tick
        ' ToUpper makes the register-name match case-insensitive; any other register skips the
        ' whole tick.
        If m_RegCassaName.ToUpper = "EPSON ETHERNET" Or m_RegCassaName.ToUpper = "CUSTOM ETHERNET" Then
            If m_sync_ordini_tavolo = 2 Then
                ' Both timers stop so neither fires again while the payments are running.
                tTimer.Enabled = False
                tTimerPay.Enabled = False

                Dim dt As DataTable = getDataTable("SELECT Tavoli.id_sys FROM Tavoli WHERE Stato = 'S' ", "Table", Nothing, True)

                ' Start and end notices appear only for two or more tables, so a single table is
                ' processed silently.
                If dt.Rows.Count > 1 Then
                    MsgAlert("Inizio pagamenti tavoli online...", "info", False, False)
                    Me.Refresh()
                End If

                Try
                For Each row As DataRow In dt.Rows
                    createPagamentoOnLine(CLng(row("id_sys")))
                Next
                dt.Dispose()

                If dt.Rows.Count > 1 Then
                    MsgAlert("Fine pagamenti tavoli online...", "info", False, False)
                    Me.Refresh()
                End If

                Finally
                ' Finally restarts both timers even when a payment call throws.
                tTimer.Enabled = True
                tTimerPay.Enabled = True
                End Try
            End If
        End If
    End Sub
End Class
