' Runs the training-print flow and the bill-splitting flow of the cash form. fxStampaTraining
' checks authorization, the GestioneTicket setting and the order, and may ask for confirmation. It
' then collects payment through a payment dialog or a cash-device routine, chosen by
' GestioneTicket, and calls StampaTraining. After a successful print it may open the drawer, close
' the form or log the user out, and it always refreshes the table. Both routines share form state
' such as dgArticoliOrdinati, cmbTipoPagamento, m_ID_Tavolo_Selezionato and m_dtPagamenti, and
' each payment branch overwrites cmbTipoPagamento.Text so later steps see the method used.
' fxDivisioneConti checks authorization and table state, disables the product grid, may apply the
' surcharge and hands over to DivisioneConti.
Imports RalnoRex.mdlApplication

Imports System.Net.WebExceptionStatus

Imports System.DateTime
Imports iTextSharp.text.pdf
Imports System.Printing
Imports iTextSharp.text
Imports System.Drawing.Printing

Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web.Script.Serialization
Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form


#Region "Stampa-Training"
    ''' <summary>
    ''' Every early Exit Sub leaves the order as it was. Printing happens only through
    ''' StampaTraining near the end, so each payment branch must either succeed or be skipped before
    ''' it runs.
    ''' </summary>
    Private Sub fxStampaTraining()

        ' StampaFrase starts as the Italian default text and is passed to getLanguage as both
        ' arguments with a key. Whatever the variable holds afterwards is what the message box
        ' shows.
        Dim StampaFrase As String = String.Empty

        ' Authorization is asked only when no fidelity customer is set. Val turns an empty or
        ' non-numeric ID into 0, so "" or "abc" trigger the check, while "12" skips it.
        If Val(m_FidelityClienteID) <= 0 Then
            If getAutorizzazioneUtente(m_Key_Fun_Ticket, True, True) = False Then Exit Sub
        End If


        ' A GestioneTicket of 0 disables the function completely. Any other value continues, and
        ' the values 2, 3 and 5 select the payment flows below.
        If My.Settings.GestioneTicket = 0 Then
            StampaFrase = "Attenzione, questa funzione non è abilitata. /n/n Contattare l'amministratore di sistema."
            getLanguage("key_message_fx_disab", StampaFrase, StampaFrase, False)
            frmMsgBox.lblText.Text = StampaFrase
            frmMsgBox.ShowDialog()
            txtBarcode.Focus()
            Exit Sub
        End If

        ' The four checks run in this order and each one stops the flow on failure. They all come
        ' before any payment dialog is opened.
        If CheckTotaleDocumento() = False Then Exit Sub
        If CheckPrezziZero(True) = False Then Exit Sub
        If CheckCoperto() = False Then Exit Sub
        If getTavoloIsAutorizzato(m_ID_Tavolo_Selezionato) = False Then Exit Sub

        ' The confirmation and the forced payment type apply only when rows exist and the payment
        ' text does not contain "SOSPES" in any letter case. A suspended payment therefore keeps
        ' its type.
        If dgArticoliOrdinati.RowCount > 0 AndAlso Not cmbTipoPagamento.Text.ToUpper.Contains("SOSPES") Then

            'non chiedere conto se comanda smartphone
            If My.Settings.GestioneTicket < 2 Then
                ' The confirmation is shown only for GestioneTicket below 2. Since 0 has already
                ' exited above, only the value 1 reaches it.
                StampaFrase = "Confermare il salvataggio del training?"
                getLanguage("key_message_conferma_training", StampaFrase, StampaFrase, False)
                If MsgBoxExt(StampaFrase, False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If


            ' CONTANTI is the default that later device branches may overwrite. Any error from the
            ' combo assignment is swallowed, so the flow continues with the previous text.
            Try
                cmbTipoPagamento.Text = "CONTANTI"

            Catch exSet As Exception

            End Try
        End If


        ' Set before any payment branch runs, so it stays "T" even when a later branch exits
        ' early.
        m_TipoStampaNonFiscale = "T"


        ' With GestioneTicket 2, a new frmCassaPagamenti in training mode supplies payments,
        ' tickets and the discount. Its values replace m_dtPagamenti, m_dtTicket and m_Sconto only
        ' on OK; otherwise the flow stops.
        If My.Settings.GestioneTicket = 2 Then

            With New frmCassaPagamenti
                .m_Training = True
                ' Both fields are filled from lblTotale.Text with two decimals: txtTotale as
                ' currency, txtDisplay as a plain number.
                .txtTotale.Text = FormatCurrency(lblTotale.Text, 2)
                .m_ValoreNonFiscale = getValoreNonFiscale()
                .txtDisplay.Text = FormatNumber(lblTotale.Text, 2)
                .ShowDialog()
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    m_dtPagamenti = .m_dtPagamenti
                    m_dtTicket = .m_dtTicket
                    m_Sconto = .m_Sconto
                Else
                    txtBarcode.Focus()
                    Exit Sub
                End If
            End With

        End If


        ' Computed once and used by every device branch. Branches testing "> 0" are skipped for a
        ' zero total. Only the general GLORYAPI branch accepts a negative total.
        Dim ValoreDaPagare As Decimal = getTotaleArticoliSelezionati()

        'INIT CASHMATIC
        If My.Settings.GestioneTicket = 5 Then
            'apertura pagamenti

            If ViewPagamenti(True, "PAGAMENTO DI " & FormatCurrency(ValoreDaPagare, 2), 0) Then

                ' The list is checked again after ViewPagamenti returns. With no rows left, the
                ' flow ends without printing.
                If dgArticoliOrdinati.Rows.Count = 0 Then Exit Sub

                'PAGAMENTO CASHMATIC
                If isPayCashmatic(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And ValoreDaPagare > 0 Then
                    ' The device routines get the amount as a two-decimal string plus the shared
                    ' m_dtPagamenti table. A False result aborts the whole training.
                    If cashmaticInitPagamento(FormatNumber(ValoreDaPagare, 2), m_dtPagamenti, False) = False Then
                        Exit Sub
                    End If
                End If

                ' Unlike the branch above, success here also rewrites cmbTipoPagamento.Text, so
                ' the drawer test after printing sees the new type.
                If isPayMisterUp(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And ValoreDaPagare > 0 Then

                    If MisterUpInitPagamento(FormatNumber(ValoreDaPagare, 2), m_dtPagamenti, False) = False Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "MISTERUP"
                    End If
                End If


            Else
                Exit Sub
            End If

        End If


        ' GestioneTicket 3 runs device payments unless the payment text, uppercased, is exactly
        ' SOSPESO. This is stricter than the Contains test used earlier.
        If My.Settings.GestioneTicket = 3 And cmbTipoPagamento.Text.ToUpper <> "SOSPESO" Then

            ' For this one m_Attivita_Piva value, the device branches run only when
            ' isFindDriverPay accepts the payment text. Every other value runs the general
            ' branches, which add MISTERUP and let GLORYAPI take a negative amount.
            If m_Attivita_Piva = "17758711000" Then


                If isFindDriverPay(cmbTipoPagamento.Text) Then


                    'PAGAMENTO CASHMATIC
                    If isFindPay("CASHMATIC") And ValoreDaPagare > 0 Then
                        ' Several isFindPay tests can match in sequence. Each successful branch
                        ' overwrites cmbTipoPagamento.Text, so the last one to succeed decides the
                        ' recorded type.
                        If cashmaticInitPagamento(FormatNumber(ValoreDaPagare, 2), m_dtPagamenti, False) = False Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "CASHMATIC"
                        End If
                    End If

                    'PAGAMENTO CASHLOGY
                    If isFindPay("CASHLOGY") And ValoreDaPagare > 0 Then
                        ' Each device form is used through its default instance. Amount and
                        ' payments table are set, the form is shown modally and disposed before
                        ' its result is checked, so the next access gets a fresh instance.
                        frmCashLogy.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashLogy.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes As System.Windows.Forms.DialogResult = frmCashLogy.ShowDialog
                        frmCashLogy.Dispose()
                        If dlgRes <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "CASHLOGY"
                        End If
                    End If

                    'PAGAMENTO GLORY
                    If isFindPay("GLORY") And ValoreDaPagare > 0 Then
                        frmCashGlory.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashGlory.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes As System.Windows.Forms.DialogResult = frmCashGlory.ShowDialog
                        frmCashGlory.Dispose()
                        If dlgRes <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "GLORY"
                        End If

                    End If
                    'PAGAMENTO GLORY
                    If isFindPay("GLORYAPI") And ValoreDaPagare > 0 Then
                        ' In this branch a successful GLORYAPI payment is recorded as "GLORY",
                        ' whereas the general branch below records "GLORYAPI".
                        frmCashGloryV2.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashGloryV2.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes2 As System.Windows.Forms.DialogResult = frmCashGloryV2.ShowDialog
                        frmCashGloryV2.Dispose()
                        If dlgRes2 <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "GLORY"
                        End If

                    End If

                    'PAGAMENTO VNE
                    If isFindPay("VNE") And ValoreDaPagare > 0 Then
                        frmCashVNE.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashVNE.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes As System.Windows.Forms.DialogResult = frmCashVNE.ShowDialog

                        frmCashVNE.Dispose()
                        If dlgRes <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "VNE"
                        End If

                    End If


                    'PAGAMENTO CPI
                    If isFindPay("CPI") And ValoreDaPagare > 0 Then
                        frmCashCPI.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashCPI.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes As System.Windows.Forms.DialogResult = frmCashCPI.ShowDialog

                        frmCashCPI.Dispose()
                        If dlgRes <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "CPI"
                        End If

                    End If

                    'PAGAMENTO DITRON
                    If isFindPay("DITRON") And ValoreDaPagare > 0 Then
                        frmCashDitron.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                        frmCashDitron.m_dtPagamenti = m_dtPagamenti
                        Dim dlgRes As System.Windows.Forms.DialogResult = frmCashDitron.ShowDialog

                        frmCashDitron.Dispose()
                        If dlgRes <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        Else
                            cmbTipoPagamento.Text = "DITRON"
                        End If

                    End If


                End If

            Else


                'PAGAMENTO CASHMATIC
                If isFindPay("CASHMATIC") And ValoreDaPagare > 0 Then
                    If cashmaticInitPagamento(FormatNumber(ValoreDaPagare, 2), m_dtPagamenti, False) = False Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "CASHMATIC"
                    End If
                End If

                'PAGAMENTO CASHLOGY
                If isFindPay("CASHLOGY") And ValoreDaPagare > 0 Then
                    frmCashLogy.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashLogy.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashLogy.ShowDialog
                    frmCashLogy.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "CASHLOGY"
                    End If
                End If

                'PAGAMENTO GLORY
                If isFindPay("GLORY") And ValoreDaPagare > 0 Then
                    frmCashGlory.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashGlory.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashGlory.ShowDialog
                    frmCashGlory.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "GLORY"
                    End If
                End If

                'PAGAMENTO GLORY VARIAZIONE (aziende amm.ne)
                If isFindPay("GLORYAPI") And ValoreDaPagare <> 0 Then
                    ' The test uses <> 0, so a negative amount also reaches the device dialog. For
                    ' example, -20 opens the dialog and, on OK, is recorded through
                    ' SalvaPrelievoCassa before the type is set.
                    frmCashGloryV2.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashGloryV2.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashGloryV2.ShowDialog
                    frmCashGloryV2.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        ' Only negative totals create the withdrawal record; positive ones just
                        ' set the payment type.
                        If ValoreDaPagare < 0 Then
                            'prelievo su cassa 
                            SalvaPrelievoCassa(ValoreDaPagare, "PRELIEVO VINCITA", True)
                        End If
                        cmbTipoPagamento.Text = "GLORYAPI"
                    End If
                End If

                'PAGAMENTO VNE
                If isFindPay("VNE") And ValoreDaPagare > 0 Then
                    frmCashVNE.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashVNE.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashVNE.ShowDialog
                    frmCashVNE.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "VNE"
                    End If
                End If

                'PAGAMENTO CPI
                If isFindPay("CPI") And ValoreDaPagare > 0 Then
                    frmCashCPI.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashCPI.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashCPI.ShowDialog
                    frmCashCPI.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "CPI"
                    End If

                End If

                'PAGAMENTO DITRON
                If isFindPay("DITRON") And ValoreDaPagare > 0 Then
                    frmCashDitron.m_ValoreDaPagare = FormatNumber(ValoreDaPagare, 2)
                    frmCashDitron.m_dtPagamenti = m_dtPagamenti
                    Dim dlgRes As System.Windows.Forms.DialogResult = frmCashDitron.ShowDialog
                    frmCashDitron.Dispose()
                    If dlgRes <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "DITRON"
                    End If

                End If


                'PAGAMENTO MISTERUP
                If isFindPay("MISTERUP") And ValoreDaPagare > 0 Then

                    ' Under GestioneTicket 3, this general branch is the only place where
                    ' MisterUpInitPagamento runs.
                    If MisterUpInitPagamento(FormatNumber(ValoreDaPagare, 2), m_dtPagamenti, False) = False Then
                        Exit Sub
                    Else
                        cmbTipoPagamento.Text = "MISTERUP"
                    End If
                End If

            End If


        End If

        'camerieri 5 stelle
        If isPayCinqueStelle(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
            ' The send happens after the device payments and before printing, and a failed send
            ' means nothing is printed. On success m_FidelityClienteID becomes 999, so Val gives
            ' 999 and the authorization check at the top is skipped on later calls.
            If Not CinqueStelleSendComanda(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                Exit Sub
            Else
                m_FidelityClienteID = 999 'serve per evitare la stroncata
            End If
        End If

        ' The result of StampaTraining decides whether the post-print steps run. The table update
        ' at the end runs either way.
        If StampaTraining(False, False, 0, Nothing) Then

            ' The extra print runs only when GestioneScontrini is 13 and the register name matches
            ' the tested name in any letter case.
            If My.Settings.GestioneScontrini = 13 AndAlso m_RegCassaName.ToUpper = "EPSON ETHERNET" Then
                StampaEpsonRegTallon()
            End If

            'se il pagamento è in contanti apertura cassetto
            If cmbTipoPagamento.Text.ToUpper = "CONTANTI" And UCase(m_RegCassaName) <> "XON/XOFF ETHERNET" Then
                ' The drawer opens only for cash payments, so a device branch that replaced
                ' CONTANTI prevents it. One register name is excluded as well.
                ApriCassetto(False)
            End If

            'non chiudere la maschera se ordinazione tavolo
            If m_ID_Tavolo_Selezionato > 0 And m_TavoloInvioReparti = False And dgArticoliOrdinati.RowCount = 0 And Not m_modulo_kiosk And m_tipo_invio_da_cassa = String.Empty Then
                ' The form closes only for a table order that is not sent to departments, has no
                ' rows left, is not in kiosk mode and has no pending send type. For example, table
                ' 4 with zero rows closes, while table 0 stays open.
                Me.Close()

            End If

            'c'è stata una sospensione
            If m_dtSospesi IsNot Nothing Then
                If m_dtSospesi.Rows.Count > 0 Then
                    ' Setting DialogResult on a form shown modally closes it and returns OK to the
                    ' caller.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

            ' Cleared here so the close test on the next call is not affected by this one.
            m_tipo_invio_da_cassa = String.Empty

            If My.Settings.LogOutAutomatico = 1 Then
                ' Happens only after a successful print, and only when the LogOutAutomatico
                ' setting is 1.
                LogOutUtenteCassa()
            End If
        End If

        'aggiornamento tavoli
        If dgArticoliOrdinati.RowCount = 0 Then m_ID_Tavolo_Selezionato = 0
        ' The two lines exclude each other. An empty list clears the selected table ID, while
        ' remaining rows refresh the table's stored amount from lblTotale.
        If dgArticoliOrdinati.RowCount > 0 Then setImportoTavolo(m_ID_Tavolo_Selezionato, lblTotale.Text, -1)

        txtBarcode.Focus()

    End Sub

#End Region

#Region "Divisione Conti"
    ''' <summary>
    ''' When the button's Tag is "S", the button runs the zero-price routine instead of splitting.
    ''' The Tag must be set, since ToString is called on it directly.
    ''' </summary>
    Private Sub fxDivisioneConti()
        If btnDivisioneConti.Tag.ToString() = "S" Then

            InitScaricaPrezzoZero()
            Exit Sub

        End If
        ' An empty list is reported before any authorization prompt is shown.
        If dgArticoliOrdinati.RowCount = 0 Then
            txtBarcode.Focus()
            MsgBoxExt("Attenzione, non ci sono prodotti nella lista." & vbNewLine & vbNewLine & "Inserire dei prodotti per stampare il Preconto.", True, True, False, Nothing, "")
            Exit Sub
        End If


        ' Checks run in order: user authorization, table authorization, then covers. A table whose
        ' state is "S" is refused afterwards.
        If getAutorizzazioneUtente(m_Key_Fun_DivisioneConti, True, True) = False Then Exit Sub
        If getTavoloIsAutorizzato(m_ID_Tavolo_Selezionato) = False Then Exit Sub
        If CheckCoperto() = False Then Exit Sub

        If m_TavoloStato = "S" Then
            MsgBoxExt("Attenzione, non è possibile utilizzare questa funzione dopo il pagamento!", False, False, False, Nothing, "")
            txtBarcode.Focus()
            Exit Sub
        End If

        ' The product grid stays disabled while DivisioneConti runs and is re-enabled after it
        ' returns. The collected total label is reset to 0 first.
        dgArticoli.Enabled = False
        lblTotaleIncassato.Text = 0

        ' And binds tighter than Or, so the surcharge applies in two cases: setting 1 and not
        ' takeaway, or setting 2, not takeaway and a table selected. For example, setting 2 with
        ' table 0 skips it.
        If My.Settings.ScontrinoMaggiorazioneAutomatico = 1 And Not m_SalaAsporto _
            Or My.Settings.ScontrinoMaggiorazioneAutomatico = 2 And Not m_SalaAsporto And m_ID_Tavolo_Selezionato > 0 Then
            CalcolaMaggiorazione()
        End If

        ' Called after the surcharge step, so any surcharge has already been applied when the
        ' split starts.
        DivisioneConti(1, -1, -1, True)

        dgArticoli.Enabled = True


        txtBarcode.Focus()
    End Sub

#End Region

End Class
