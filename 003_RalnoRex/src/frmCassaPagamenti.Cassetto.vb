' Loads the payments already saved for the selected table into the grid, opens the cash drawer
' through the register driver picked by the configured register name, and checks whether a new
' payment may be added. Loading needs m_ID_Tavolo_Selezionato to be set, and opening the drawer
' needs m_RegCassaName and user authorization.
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class frmCassaPagamenti
    Inherits System.Windows.Forms.Form

    Private Sub getPagamentiSalvati()
        Dim tmpDataTable As DataTable

        ' With no table selected (id below 1), the save button is hidden and nothing loads, so the
        ' grid and totals are left as they are.
        If m_ID_Tavolo_Selezionato < 1 Then
            btnSalva.Visible = False
            Return
        End If

        tmpDataTable = getDataTable("SELECT * FROM tavoli_pagamenti WHERE id_tav=" & m_ID_Tavolo_Selezionato, "Table", Nothing, True)

        Dim dr As DataRow
        For Each dr In tmpDataTable.Rows
            ' Grid columns are filled in this fixed order, with the type uppercased and the amount
            ' formatted as currency with two decimals, so the grid's column order must match.
            dgPagamenti.Rows.Add(dr.Item("gruppo").ToString, _
                                 dr.Item("codice").ToString, _
                                 dr.Item("quantita").ToString, _
                                 dr.Item("tipo_pagamento").ToString.ToUpper, _
                                 FormatCurrency(dr.Item("importo").ToString, 2), _
                                 dr.Item("codice_rientro").ToString, _
                                 dr.Item("guid_pagamento").ToString _
                                 )
        Next

        tmpDataTable.Dispose()
        ' Totals are recalculated only after the grid is filled, so they include the loaded
        ' payments.
        CalcolaTotali()
    End Sub

    Private Sub btnApriCassetto_Click(sender As Object, e As EventArgs)
        'Apri il cassetto se la funzione è abibilita
        ApriCassetto()
        Return

    End Sub

    Private Sub ApriCassetto(Optional bolMessageAuth As Boolean = True)

        ' Everything depends on this authorization check, and bolMessageAuth is passed through so
        ' callers can suppress its message.
        If getAutorizzazioneUtente(m_Key_Fun_AperturaCassetto, bolMessageAuth, True) = True Then
            ' Register names are compared in uppercase, and if no branch matches, no register
            ' opens the drawer.
            If UCase(m_RegCassaName) = "DATAPROCESS" Then DATAPROCESSApriCassetto()
            If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                Dim objDefaultPrinter As New clsRegXonXoff(1)
                objDefaultPrinter.CashOpen()
            End If
            If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                Dim objDefaultPrinter As New clsRegRCH(1)
                objDefaultPrinter.CashOpen()
            End If
            If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
                Dim objDefaultPrinter As New clsRegEpsonPos(1)
                objDefaultPrinter.CashOpen()
            End If
            If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
                Dim objDefaultPrinter As New clsRegCustomPos(1)
                objDefaultPrinter.CashOpen()
            End If
            If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
                Dim objDefaultPrinter As New clsRegMicrelec(1, 0)
                objDefaultPrinter.CashOpen()
            End If
            If UCase(m_RegCassaName) = "MICRELEC" Then MICRELECApriCassetto()
            If UCase(m_RegCassaName) = "DITRON WINECR" Then
                Dim objDefaultPrinter As New clsDitronWinEcr()
                objDefaultPrinter.CashOpen()
            End If
            ' This runs whatever the register is, so an ESC/POS preconto printer also opens its
            ' drawer over COM.
            If My.Settings.StampaPreconto.ToUpper = "ESC/POS" Then
                escposApriCassetto("COM", "")
            End If
            ' For this one activity key on cash desk 1, a network ESC/POS drawer is opened as
            ' well.
            If m_Attivita_KeyWaiterless = "RAINBOW_SANMARINO" And My.Settings.CassaID = 1 Then
                escposApriCassetto("ETH", "192.168.0.111")
            End If
        End If

    End Sub

    Private Function checkPagamentoAdd(ByVal sPagamento As String) As Boolean
        Dim returnValue As Boolean = True

        Dim decTotale As Decimal

        ' The amount still due is total minus the absolute discount minus collected, so total 50,
        ' discount -5 and collected 20 give 25.
        decTotale = CDec(txtTotale.Text) - Math.Abs(CDec(txtSconto.Text)) - CDec(txtIncassato.Text)

        ' When nothing is still due, no payment of any type may be added.
        If decTotale <= 0 Then Return False

        sPagamento = sPagamento.ToUpper

        ' Only these types are capped at the amount due, so typing 30 against 25 is rejected for
        ' BANCOMAT but passes for types not listed.
        If sPagamento = "BANCOMAT" Or _
        sPagamento = "CARTA DI CREDITO" Or sPagamento = "CARTE DI CREDITO" Or _
        sPagamento = "PAGAMENTO ELETTRONICO" Or sPagamento = "PAG ELETTRONICO" Or sPagamento = "ELETTRONICO" Or sPagamento = "CARTA" Or sPagamento = "CARTE" Or _
        sPagamento = "BONIFICO" Or sPagamento = "BONIFICO BANCARIO" Or _
        sPagamento = "ASSEGNO" Or sPagamento = "ASSEGNI" Then
            ' An amount equal to what is still due is accepted.
            If CDec(txtDisplay.Text) > decTotale Then
                MsgBoxExt("Attenzione, il tipo di pagamento selezionato non può supera il totale da incassare.", False, False, False, Nothing, "")
                Return False
            End If

        End If

        Return returnValue
    End Function

End Class
