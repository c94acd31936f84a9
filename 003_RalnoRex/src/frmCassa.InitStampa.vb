' Completes a sale from the till form: InitStampaScontrino issues a receipt and InitStampaRicevuta
' issues a fiscal receipt document. Each first checks the user's permission and the configured
' mode, then runs guards that can stop the sale. The receipt path then runs an optional
' split-payment dialog and a chain of card-terminal, cash-machine and hotel or booking export
' steps, where any failure ends the sale. Only after that does it print. These steps share form
' state: the order grid, the payment combo, the m_dtPagamenti table, m_FidelityClienteID and
' m_ID_Tavolo_Selezionato. After a successful print, that state decides whether the form closes,
' the table is freed or the user is logged out.
Imports RalnoRex.mdlGenerale
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Mail
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Printing

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing.PrinterSettings


Imports RalnoRex.PrinterManager

Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Drawing.Drawing2D


Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    'dt da usare solo x i sospesi
    'ora viene usato anche x tenere traccia + articoli da dividere

    Public Sub InitStampaScontrino()


        ' The Italian text assigned below is passed to getLanguage as the default for key
        ' key_message_fx_disab before it is shown.
        Dim objMessage As String = String.Empty

        ' All work sits inside this permission check, so an unauthorized user gets no further
        ' action from this method beyond what getAutorizzazioneUtente itself does.
        If getAutorizzazioneUtente(m_Key_Fun_Scontrino, True, True) = True Then

            ' A GestioneScontrini value of 0 turns receipts off entirely, and focus goes back to
            ' the barcode box so scanning can continue.
            If My.Settings.GestioneScontrini = 0 Then
                objMessage = "Attenzione, questa funzione non è abilitata. /n/n Contattare l'amministratore di sistema."
                getLanguage("key_message_fx_disab", objMessage, objMessage, False)
                MsgBoxExt(objMessage, False, False, False, Nothing, "")
                txtBarcode.Focus()
                Exit Sub
            End If

            If dgArticoliOrdinati.RowCount = 0 Then
                MsgBoxExt("Attenzione, non ci sono prodotti nella lista." & vbNewLine & vbNewLine & "Inserire dei prodotti per effettuare i pagamenti.", True, True, False, Nothing, "")
                txtBarcode.Focus()
                Exit Sub
            End If

            ' The three Check functions run in order and each can veto the sale; each is expected
            ' to have told the user why, since the method just returns.
            If CheckTotaleDocumento() = False Then
                Exit Sub
            End If

            If CheckPrezziZero(True) = False Then
                Exit Sub
            End If

            If CheckCoperto() = False Then
                Exit Sub
            End If

            ' Mode 2 adds a confirmation step, and any answer other than OK abandons the receipt
            ' with nothing saved.
            If My.Settings.GestioneScontrini = 2 Then
                If MsgBoxExt("Vuoi salvare lo scontrino?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            ' The payments table must exist before the traceability check and before every device
            ' call below, since each receives it by reference and may add rows to it.
            If m_dtPagamenti Is Nothing Then
                m_dtPagamenti = New DataTable
            End If

            If CheckTracciabilitàPagamenti() = False Then
                Exit Sub
            End If

            'gestione vecchio stile
            If (My.Settings.ScontrinoMaggiorazioneAutomatico = 1 And m_SalaAsporto = False) Or (My.Settings.ScontrinoMaggiorazioneAutomatico = 2 And m_SalaAsporto = False And m_ID_Tavolo_Selezionato > 0) Then
                CalcolaMaggiorazione()
            End If

            ' The total is read once, after any surcharge, and this value drives every payment
            ' device below; several are given FormatNumber(TotaleDaPagare, 2), a culture-formatted
            ' string with two decimals.
            Dim TotaleDaPagare As Decimal = getTotaleArticoliSelezionati()

            ' The split-payment dialog opens only for the listed receipt modes, only when no
            ' payment has been recorded yet, and only when the chosen type is not a suspended,
            ' discount or loyalty-card label. Modes such as 11 or 14 never open it.
            If (My.Settings.GestioneScontrini = 3 Or My.Settings.GestioneScontrini = 4 Or My.Settings.GestioneScontrini = 5 Or My.Settings.GestioneScontrini = 6 Or My.Settings.GestioneScontrini = 7 Or My.Settings.GestioneScontrini = 8 Or My.Settings.GestioneScontrini = 9 Or My.Settings.GestioneScontrini = 10 Or My.Settings.GestioneScontrini = 12 Or My.Settings.GestioneScontrini = 13 Or My.Settings.GestioneScontrini = 16) And dgArticoliOrdinati.Rows.Count > 0 And m_dtPagamenti.Rows.Count = 0 And cmbTipoPagamento.Text <> "SOSPESO" And cmbTipoPagamento.Text <> "SOSPESO NON RISCOSSO" And cmbTipoPagamento.Text <> "SOSPESO CARTA" And cmbTipoPagamento.Text <> "SOSPESO CONTANTI" And cmbTipoPagamento.Text <> "SCONTO A PAGARE" And cmbTipoPagamento.Text <> "FIDELITY CARD" Then

                If My.MySettings.Default.StampaSospesiClienti = 0 Then
                    If cmbTipoPagamento.Items.Count > 0 Then
                        cmbTipoPagamento.SelectedIndex = 0 'sospeso di default
                    End If
                End If

                ' A False result means the payment dialog was cancelled, and the sale stops before
                ' any device is contacted.
                If ViewPagamenti(True, "PAGAMENTO DI " & FormatCurrency(TotaleDaPagare, 2), TotaleDaPagare) = False Then
                    Exit Sub
                End If

                'se pagamento "diviso" chiamiamo direttamente la stampa 
                'altrimenti bisogna andare in controllo pagamenti 
                If dgArticoliOrdinati.Rows.Count = 0 Then
                    Exit Sub
                End If

            End If


            '20190821 lancio processo pagamento pos ingenico
            'torno qua solo se va a buon fine oppure se ho selezionato un pagamento diverso
            If isPayIngenico(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If IngenicoPosInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If
            End If

            ' After a successful terminal call, the tip and card type are read from the form
            ' fields m_pos_result_tips and m_pos_result_card_type. The card type is added as an
            ' upper-case payment line, so it must match a payment name in that form.
            If isPayVivaWallet(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If VivaWalletPosInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, cmbTipoPagamento.SelectedValue, False) = False Then
                    Exit Sub
                Else
                    'add mancia se presente
                    If m_pos_result_tips > 0 Then
                        AddMancia(m_pos_result_tips)
                    End If
                    'add pagamento effettuato
                    If m_pos_result_card_type <> String.Empty Then
                        AddPagamento(m_pos_result_card_type.ToUpper)
                    End If
                End If
            End If


            ' Same success handling as the terminal branch above: a tip above zero becomes a tip
            ' line, and a non-empty card type becomes a payment line.
            If isPayMultiSafePay(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If MultisafePayInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, cmbTipoPagamento.SelectedValue, False) = False Then
                    Exit Sub
                Else
                    'add mancia se presente
                    If m_pos_result_tips > 0 Then
                        AddMancia(m_pos_result_tips)
                    End If
                    'add pagamento effettuato
                    If m_pos_result_card_type <> String.Empty Then
                        AddPagamento(m_pos_result_card_type.ToUpper)
                    End If
                End If
            End If


            '20211021 add satispay
            If isPaySatisPay(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If SatisPayPosInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If
            End If


            '20180917
            If isPayCashmatic(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare > 0 Then
                If cashmaticInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, False) = False Then
                    Exit Sub
                End If
            End If

            '20190911
            If isPayCashmaticApi(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare > 0 Then
                If cashmaticInitPagamentoApi(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If
            End If

            '20240119 cashlogy finestra dedicata
            If isPayCashlogy(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare <> 0 Then
                ' Each cash-machine dialog follows one pattern. It sets the amount and shares the
                ' same m_dtPagamenti table on the form's default instance, shows it modally, then
                ' disposes it so the next use starts fresh. Any result other than OK cancels the
                ' sale.
                frmCashLogy.m_ValoreDaPagare = TotaleDaPagare
                frmCashLogy.m_dtPagamenti = m_dtPagamenti
                Dim res_cash_logy As DialogResult = frmCashLogy.ShowDialog()
                frmCashLogy.Dispose()

                If res_cash_logy <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '20171008 cashglory passiamo da crystal bezel a finestra dedicata
            If isPayGlory(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare <> 0 Then
                frmCashGlory.m_ValoreDaPagare = FormatNumber(TotaleDaPagare, 2)
                frmCashGlory.m_dtPagamenti = m_dtPagamenti
                Dim res_cash_glory As DialogResult = frmCashGlory.ShowDialog()
                frmCashGlory.Dispose()

                If res_cash_glory <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '20240106 V2 cash glory finestra js e oleDb
            If isPayGloryApi(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare <> 0 Then
                frmCashGloryV2.m_ValoreDaPagare = FormatNumber(TotaleDaPagare, 2)
                frmCashGloryV2.m_dtPagamenti = m_dtPagamenti
                Dim res_cash_gloryV2 As DialogResult = frmCashGloryV2.ShowDialog()
                frmCashGloryV2.Dispose()

                If res_cash_gloryV2 <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '20190123 add vne a parte non legato a cassavalet v8
            If isPayVNE(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare <> 0 Then

                ' If checkTotalePagamentoByName returns 0, the amount is treated as already
                ' recorded in the payments table. The local total is then zeroed, which also makes
                ' every later > 0 or <> 0 device check in this method skip.
                Dim TotaleSconto As Decimal = 0D
                If m_dtPagamenti.Rows.Count > 0 Then
                    If checkTotalePagamentoByName(m_dtPagamenti, "VNE", TotaleSconto) = 0 Then
                        'se vne già valorizzato esco senza risorrere
                        TotaleDaPagare = 0
                    End If
                End If

                If TotaleDaPagare <> 0 Then
                    frmCashVNE.m_PagamentoID = cmbTipoPagamento.SelectedValue
                    frmCashVNE.m_ValoreDaPagare = FormatNumber(TotaleDaPagare, 2)
                    frmCashVNE.m_dtPagamenti = m_dtPagamenti
                    Dim resVNE As DialogResult = frmCashVNE.ShowDialog()
                    frmCashVNE.Dispose()

                    If resVNE <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End If
            End If

            If isPayCPI(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare > 0 Then
                frmCashCPI.m_PagamentoID = cmbTipoPagamento.SelectedValue
                frmCashCPI.m_ValoreDaPagare = FormatNumber(TotaleDaPagare, 2)
                frmCashCPI.m_dtPagamenti = m_dtPagamenti
                Dim resCPI As DialogResult = frmCashCPI.ShowDialog()
                frmCashCPI.Dispose()

                If resCPI <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '20180917
            If isPayDitron(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare > 0 Then
                frmCashDitron.m_PagamentoID = cmbTipoPagamento.SelectedValue
                frmCashDitron.m_ValoreDaPagare = FormatNumber(TotaleDaPagare, 2)
                frmCashDitron.m_dtPagamenti = m_dtPagamenti
                Dim resDitron As DialogResult = frmCashDitron.ShowDialog()
                frmCashDitron.Dispose()

                If resDitron <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If

            '202100414
            If isPayMisterUp(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) And TotaleDaPagare > 0 Then
                If MisterUpInitPagamento(FormatNumber(TotaleDaPagare, 2), m_dtPagamenti, False) = False Then
                    Exit Sub
                End If
            End If

            'salviamo la comanda su mews
            If isPayMews(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If MewsSendComanda() = False Then
                    Exit Sub
                End If

                m_FidelityClienteID = 999
                ' Switching the payment to SOSPESO records the sale as suspended against that
                ' customer. Later branches and StampaScontrino then see SOSPESO rather than the
                ' original payment name.
                cmbTipoPagamento.Text = "SOSPESO"
            End If

            'salviamo la comanda su opera sottoforma di conto da spozare sulla camera del cliente
            If isPayOpera(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then

                If OperaSendComanda(cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If

                ' getClienteID("OPERA", "") looks up the customer for this export; a result of 0
                ' falls back to 999 below.
                m_FidelityClienteID = getClienteID("OPERA", "")
                If m_FidelityClienteID = 0 Then
                    m_FidelityClienteID = 999
                End If
                cmbTipoPagamento.Text = "SOSPESO"
            End If

            'salviamo la comanda su Cinque Stelle
            If isPayCinqueStelle(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                ' Unlike the other exports, this branch keeps the original payment name and only
                ' assigns customer 999.
                If CinqueStelleSendComanda(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If

                m_FidelityClienteID = 999
            End If

            'salviamo la comanda su Hotelizer PMS 
            If isPayHotelizer(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If HotelizerSendComanda() = False Then
                    Exit Sub
                End If

                m_FidelityClienteID = getClienteID("HOTELIZER", "")
                If m_FidelityClienteID = 0 Then
                    m_FidelityClienteID = 999
                End If

                cmbTipoPagamento.Text = "SOSPESO"

                ' After this export a training print is attempted. If it succeeds on a table whose
                ' items are all sent, the form closes early after a short pause that lets the
                ' printer start. The receipt print below then does not run.
                If StampaTraining(False, False, 0, Nothing) = True Then

                    If m_ID_Tavolo_Selezionato > 0 And dgArticoliOrdinati.RowCount = 0 And m_modulo_kiosk = False And m_tipo_invio_da_cassa = String.Empty Then

                        'attendiamo che la stampante lavori
                        Thread.Sleep(100)

                        Me.Close()

                        'rimaniamo in memoria e aspettiamo lo scontrino oppure un sf da kds
                        Exit Sub

                    Else
                        'rimaniamo x stampare lo scontrino, il tavolo ha gia degli articoli nel pannello
                    End If
                Else
                    'rimaniamo in stampa TRAINING NON CORRETTA
                End If

            End If

            'salviamo la comanda su ciaobooking
            If isPayCiaoBooking(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If CiaoBookingSendComanda() = False Then
                    Exit Sub
                End If
                ' Here there is no 999 fallback: the sale becomes suspended only when a real
                ' customer ID is found, otherwise the original payment stays.
                m_FidelityClienteID = getClienteID("CIAOBOOKING", "")

                If m_FidelityClienteID > 0 Then
                    cmbTipoPagamento.Text = "SOSPESO"
                End If
            End If

            If isPayBedzzle(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If BedzzleSendComanda(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) = False Then
                    Exit Sub
                End If
                ' Same lookup as above; a 0 result falls back to 999, and the payment name is left
                ' unchanged.
                m_FidelityClienteID = getClienteID("BEDZZLE", "")
                If m_FidelityClienteID = 0 Then m_FidelityClienteID = 999
            End If

            'salviamo la comanda su Hotelrunner PMS 
            If isPayHotelRunner(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then
                If HotelRunnerSendComanda() = False Then
                    Exit Sub
                End If

                m_FidelityClienteID = getClienteID("HOTELRUNNER", "")
                If m_FidelityClienteID = 0 Then
                    m_FidelityClienteID = 999
                End If
            End If

            Dim Stampa_Scontrino_nei_Reparti As Boolean = False

            ' count_art is only computed when department printing is on. A table with no selected
            ' items left (count 0) marks that closing by department is needed after printing.
            Dim count_art As Integer = 0
            If My.Settings.StampaScontrinoNeiReparti > 0 Then
                count_art = getCountArticoliSelezionati()
                If m_ID_Tavolo_Selezionato > 0 And count_art = 0 Then
                    Stampa_Scontrino_nei_Reparti = True
                End If

                ' The department send happens before the receipt itself, and its failure stops the
                ' sale with nothing printed.
                If InviaScontrinoNeiReparti() = False Then
                    Exit Sub
                End If

            End If

            '20171008 controllo x il prelievo della vincita nelle slot o nei galaxy
            Dim VincitaRow As Decimal = 0D
            If TotaleDaPagare < 0 And 0 Then
                SalvaPrelievoCassa(TotaleDaPagare, "PRELIEVO VINCITA", True)
            Else
                ' A nonzero value from getVincitaRow is recorded as a cash withdrawal labelled
                ' PRELIEVO VINCITA before the receipt is printed.
                VincitaRow = getVincitaRow()
                If VincitaRow <> 0 Then
                    SalvaPrelievoCassa(VincitaRow, "PRELIEVO VINCITA", True)
                End If
            End If


            ' All later closing, table and logout steps depend on the print succeeding; if it
            ' fails the form stays open with the order intact.
            If StampaScontrino(False, 0, Nothing, m_ProgressivoGiornaliero) = True Then

                'Se gestione epson ethernet stampiamo il tallon dalla cassa. Deve stamparlo in cassa
                If My.Settings.GestioneScontrini = 13 Then
                    'Epson ethernet
                    If m_RegCassaName.ToUpper = "EPSON ETHERNET" Then
                        ' In mode 13 with the register named EPSON ETHERNET, the extra stub is
                        ' printed from this till after the receipt.
                        StampaEpsonRegTallon()

                    End If
                End If

                'setto il tavolo libero
                'stampa dei documenti repaerto x reparto con chiusura contestuale del tavolo
                If m_SalaAsporto = True And My.Settings.StampaScontrinoNeiReparti > 0 And My.Settings.GestioneScontrini <> 8 Then
                    ' For takeaway sales with department printing (mode 8 excluded), a fully
                    ' selected order frees the table with status L and clears the table ID. That
                    ' also stops the close check just below from firing.
                    If count_art = 0 Then
                        setStatoTavolo(m_ID_Tavolo_Selezionato, "L", True, True, 0, False, "", lblTotale.Text, 0, "")
                        m_ID_Tavolo_Selezionato = 0
                    End If
                End If

                'se gestione multi tavolo ma non sala aperto libero nella lista, solo nella pagina principale
                If m_ID_Tavolo_Selezionato > 0 And dgArticoliOrdinati.RowCount = 0 And m_modulo_kiosk = False And m_tipo_invio_da_cassa = String.Empty And m_RFID = False Then
                    ' The form closes once a table's order is fully paid, except in kiosk mode,
                    ' when a send type is pending, or when m_RFID is set, where the form stays for
                    ' the next sale.
                    Me.Close()
                End If

                ' The department flag set before printing also closes the form once the grid is
                ' empty, unless m_RFID is set.
                If Stampa_Scontrino_nei_Reparti = True And dgArticoliOrdinati.RowCount = 0 And m_RFID = False Then
                    Me.Close()
                End If

                ' A LogOutAutomatico value of 1 logs the cashier out after every successful
                ' receipt.
                If My.Settings.LogOutAutomatico = 1 Then
                    LogOutUtenteCassa()
                End If

            End If

            '20230119
            If dgArticoliOrdinati.RowCount = 0 Then
                'setto irif null
                m_ID_Tavolo_Selezionato = 0
            End If


            txtBarcode.Focus()


            'gestione multitavolo di sosta con trading 
            If m_dtSospesi IsNot Nothing And dgArticoliOrdinati.RowCount = 0 And m_ID_Tavolo_Selezionato > 0 And m_modulo_kiosk = False And m_tipo_invio_da_cassa = String.Empty Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

            ' Any remaining suspended rows set the form's DialogResult to OK; on a modally shown
            ' form this closes it and reports success to the caller.
            If m_dtSospesi IsNot Nothing Then
                If m_dtSospesi.Rows.Count > 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

            ' The pending send type is cleared on every pass so it cannot affect the next sale.
            m_tipo_invio_da_cassa = String.Empty

            '20200717 popoliamo i tavoli che hanno in gestione la logica del totale rimasto
            If dgArticoliOrdinati.RowCount > 0 Then
                ' When items remain, the label total is saved on the table as the remaining
                ' amount.
                setImportoTavolo(m_ID_Tavolo_Selezionato, lblTotale.Text, -1)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Issues a fiscal receipt document through the same permission and validation gates as
    ''' InitStampaScontrino, but with no payment devices or exports. It also refuses a zero total,
    ''' and CheckPrezziZero gets False instead of True.
    ''' </summary>
    Private Sub InitStampaRicevuta()


        Dim objMessage As Object = String.Empty

        ' The receipt-document function has its own permission key and mode setting, separate from
        ' those for receipts.
        If getAutorizzazioneUtente(m_Key_Fun_Ricevuta, True, True) = True Then

            If My.Settings.GestioneRicevute = 0 Then
                objMessage = "Attenzione, questa funzione non è abilitata. /n/n Contattare l'amministratore di sistema."
                getLanguage("key_message_fx_disab", objMessage, objMessage, False)
                MsgBoxExt(objMessage, False, False, False, Nothing, "")
                txtBarcode.Focus()
                Exit Sub
            End If

            ' A total of exactly 0 is rejected even when the grid has rows, for example an order
            ' of only free items.
            If CDec(lblTotale.Text) = 0 Or dgArticoliOrdinati.RowCount = 0 Then
                MsgBoxExt("Attenzione, non ci sono prodotti nella lista." & vbNewLine & vbNewLine & "Inserire dei prodotti per effettuare i pagamenti.", True, True, False, Nothing, "")
                txtBarcode.Focus()
                Exit Sub
            End If

            If CheckTotaleDocumento() = False Then
                Exit Sub
            End If

            If CheckPrezziZero(False) = False Then
                Exit Sub
            End If

            If CheckCoperto() = False Then
                Exit Sub
            End If


            ' The selected payment's value is passed straight to StampaRicevutaFiscale, since no
            ' device step runs in this path.
            If StampaRicevutaFiscale(False, 0, Nothing, cmbTipoPagamento.SelectedValue) = True Then

                ' When the table's order has been fully invoiced, a longer pause than the receipt
                ' path (250 ms) comes before closing the form.
                If m_ID_Tavolo_Selezionato > 0 And dgArticoliOrdinati.RowCount = 0 Then
                    Thread.Sleep(250)
                    Me.Close()
                End If

                If My.Settings.LogOutAutomatico = 1 Then
                    LogOutUtenteCassa()
                End If

            End If

            ' Focus returns to the barcode box whether printing succeeded or not.
            txtBarcode.Focus()

        End If

    End Sub

End Class
