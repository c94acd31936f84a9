''' <summary>
''' Modal dialog that settles a document total against a customer's fidelity card. The caller sets
''' m_id_cliente and m_totale_documento before showing it. Load reads the card through
''' getClienteFidelityCard, shows the total and the credit before and after payment, and enables or
''' hides buttons by card type and My.Settings. The four document buttons share ConfermaSelezione,
''' which fills the m_result_* fields and closes with OK. Escape and Chiudi close with No. A points
''' redemption changes the shown total and m_result_fidelity_credito_euro, which ConfermaSelezione
''' later subtracts before computing earned points.
''' </summary>
Public Class frmClientiFidelityCard

    ''' <summary>
    ''' Must be set before the form loads, because Load and the recharge and confirm paths all query
    ''' the card with it.
    ''' </summary>
    Public m_id_cliente As Long = 0
    Public m_totale_documento As Decimal = 0.0

    ''' <summary>
    ''' Taken from the combo's SelectedValue on confirmation; forced to 6 when the chosen payment's
    ''' description is SOSPESO.
    ''' </summary>
    Public m_result_tipo_pagamento As Long = 0
    ''' <summary>
    ''' One of "S", "F", "T" or "P", depending on which document button confirmed the dialog.
    ''' </summary>
    Public m_result_tipo_documento As String = String.Empty

    Public m_result_fidelity_card As String = String.Empty
    ''' <summary>
    ''' Card type from the card record: 0 credit card, 1 suspended, 2 points collection; -1 stops
    ''' ConfermaSelezione.
    ''' </summary>
    Public m_result_fidelity_card_tipo As Integer = 0
    ''' <summary>
    ''' Filled on confirmation from the parsed "after payment" text box, so it reflects any recharge
    ''' or redemption made in the dialog.
    ''' </summary>
    Public m_result_fidelity_card_saldo As Decimal = 0.0
    Public m_result_fidelity_punti As Decimal = 0.0
    ''' <summary>
    ''' Stays 0 unless a points redemption is confirmed in btnScaricoPunti_Click.
    ''' </summary>
    Public m_result_fidelity_scarico_punti As Integer = 0
    ''' <summary>
    ''' Euro discount from redeemed points; subtracted from the total before earned points are
    ''' computed.
    ''' </summary>
    Public m_result_fidelity_credito_euro As Decimal = 0.0

    Private Sub frmClientiFidelityCard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.No
        End If
    End Sub

    Private Sub frmClientiFidelityCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oFidelityCard As New oDatiFidelityCard

        SetLanguage()

        CompilaComboPagamenti(cmbTipoPagamento, False, False, True, False, False)

        oFidelityCard = getClienteFidelityCard(m_id_cliente, "")

        txtTotaleDaPagare.Text = FormatCurrency(m_totale_documento, 2)

        m_result_fidelity_card = oFidelityCard.fidelity_card
        m_result_fidelity_card_tipo = oFidelityCard.fidelity_card_tipo
        txtCliente.Text = m_result_fidelity_card & " - " & oFidelityCard.cliente

        txtFidelityCardCredito.Text = FormatCurrency(oFidelityCard.fidelity_card_credito, 2)

        ' The remaining credit is computed by parsing the two formatted currency texts back. For
        ' example, a credit of 50.00 and a total of 12.50 give 37.50. A negative result is what
        ' ConfermaSelezione rejects for type 0 cards.
        txtFidelityCardCreditoDopo.Text = FormatCurrency(CDbl(txtFidelityCardCredito.Text) - CDbl(txtTotaleDaPagare.Text), 2)

        cmbTipoPagamento.SelectedIndex = 0
        If IsDate(oFidelityCard.fidelity_data_scadenza) Then
            ' Only expiry dates after 2010 that are already past make lblLog visible. Earlier
            ' years are ignored.
            If oFidelityCard.fidelity_data_scadenza.Year > 2010 And oFidelityCard.fidelity_data_scadenza < Today Then
                lblLog.Visible = True
            End If
        End If

        ' Preselects the payment type saved at the last confirmation. If the assignment throws,
        ' the first item is used instead.
        Try
            cmbTipoPagamento.SelectedValue = My.Settings.FidelityScontoAPagare
        Catch ex As Exception
            cmbTipoPagamento.SelectedIndex = 0
        End Try

        If m_result_fidelity_card_tipo = 0 Then lblTipoCard.Text = "TIPO CREDIT CARD"
        ' A suspended card forces the SOSPESO payment text and blocks recharging.
        If m_result_fidelity_card_tipo = 1 Then
            lblTipoCard.Text = "TIPO CREDIT CARD SOSPESO"
            cmbTipoPagamento.Text = "SOSPESO"
            btnRicaricaCard.Enabled = False
        End If
        If m_result_fidelity_card_tipo = 2 Then
            lblTipoCard.Text = "RACCOLTA PUNTI"
            btnRicaricaCard.Enabled = False
            btnScaricoPunti.Visible = True
        End If

        ' With a zero or negative total, no document can be issued from this dialog.
        If m_totale_documento <= 0 Then
            btnPreconto.Enabled = False
            btnScontrino.Enabled = False
            btnFattura.Enabled = False
            btnTraining.Enabled = False
        End If

        ' In points mode both credit boxes are repurposed, overwriting the currency values set
        ' above. The first shows points earned on this document, Fix(total × FidelityCardPunti),
        ' so 23.70 × 1 gives 23. The second shows the stored points balance, which
        ' btnScaricoPunti_Click checks requests against.
        If My.Settings.FidelityCardTipo = 1 Then
            btnRicaricaCard.Visible = False
            btnPreconto.Visible = False
            lblCreditoFidelityCard.Text = "Punti Transazione"
            lblCreditoDopoPagato.Text = "Storico Punti"
            txtFidelityCardCredito.Text = Fix(m_totale_documento * My.Settings.FidelityCardPunti)
            txtFidelityCardCreditoDopo.Text = getClienteFidelityCard(m_id_cliente, "").fidelity_card_punti
        End If

        If My.Settings.GestioneTicket = 0 Then
            btnPreconto.Visible = False
            btnTraining.Visible = False
        End If

    End Sub

    Private Sub SetLanguage()

        ' FORM TITOLO 
        getLanguage("key_title_pagamento_fidelity_card", Me.pnlTtop.Text, "", True)

        ' lblDescDoc.Text
        getLanguage("key_caption_cliente_selezionato", Me.lblDescDoc.Text, "", False)

        ' txtCliente.Text
        getLanguage("key_caption_cliente", Me.txtCliente.Text, "", True)

        ' btnRicaricaCard.Text
        getLanguage("key_button_ricarica", Me.btnRicaricaCard.Text, "", True)

        ' btnPreconto.Text
        getLanguage("key_button_preconto", Me.btnPreconto.Text, "", False)

        ' btnScontrino.Text
        getLanguage("key_button_scontrino", Me.btnScontrino.Text, "", False)

        ' btnFattura.Text
        getLanguage("key_button_fattura", btnFattura.Text, "", False)

        ' lblDaPagare.Text
        getLanguage("key_lbl_totale_da_pagare", Me.lblDaPagare.Text, "", False)

        ' lblCreditoDopoPagato.Text
        getLanguage("key_caption_credito_dopo_pagato", Me.lblCreditoDopoPagato.Text, "", False)

        ' lblCreditoFidelityCard.Text
        getLanguage("key_caption_credito_fidelity_card", Me.lblCreditoFidelityCard.Text, "", False)

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub btnRicaricaCard_Click(sender As Object, e As EventArgs) Handles btnRicaricaCard.Click
        ' Recharging requires user authorization. The numeric keypad returns the amount in m_Value
        ' and a multiplier in m_PER.
        If getAutorizzazioneUtente(m_Key_Fun_RicaricaFidelityCard, True, True) Then
            Dim frm As New frmTastieraNumerica
            Dim sMsg As Object = String.Empty
            Dim sTitle As String = String.Empty
            frm.m_RicaricaCard = True
            frm.m_Title = "Ricarica Card"
            frm.ShowDialog()
            Dim sMoltiplicatore As Decimal = frm.m_PER
            Dim dRicaricaFidelityCard As Decimal = frm.m_Value
            frm.Dispose()

            ' A zero amount ends the recharge with no message.
            If 0 <> dRicaricaFidelityCard Then
                sMsg = "Vuoi confermare la ricarica di"
                getLanguage("key_message_confermare_ricarica_di", sMsg, sMsg, False)
                If MsgBoxExt(sMsg & " " & FormatCurrency(dRicaricaFidelityCard, 2) & "?", False, False, True, Nothing, "") = DialogResult.OK Then
                    If setClienteFidelityCardRicarica(m_id_cliente, dRicaricaFidelityCard, 0, 0) Then
                        ' After the recharge is stored, the credit is read again from the card
                        ' record rather than added locally, and the remaining credit is
                        ' recomputed.
                        txtFidelityCardCredito.Text = FormatCurrency(getClienteFidelityCard(m_id_cliente, "").fidelity_card_credito, 2)
                        txtFidelityCardCreditoDopo.Text = FormatCurrency(CDbl(txtFidelityCardCredito.Text) - CDbl(txtTotaleDaPagare.Text), 2)

                        WriteLogUtente(m_Login_Id, Now, 0, "CARD N. " & txtCliente.Text & " - " & FormatCurrency(dRicaricaFidelityCard, 2), "RIC-CRD", 0, String.Empty, 0, String.Empty, 0, 0, 0, 0, "")

                        frmFidelityCardPagamento.m_id_cliente = m_id_cliente
                        frmFidelityCardPagamento.m_card_cliente = m_result_fidelity_card
                        frmFidelityCardPagamento.m_ricarica_euro = dRicaricaFidelityCard
                        ' A multiplier above 1 marks the recharge as meal vouchers for the payment
                        ' form.
                        If sMoltiplicatore > 1 Then
                            frmFidelityCardPagamento.m_buoni_pasto = True
                        End If

                        frmFidelityCardPagamento.ShowDialog()
                        frmFidelityCardPagamento.Dispose()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnScontrino_Click(sender As Object, e As EventArgs) Handles btnScontrino.Click
        ConfermaSelezione("S")
    End Sub

    Private Sub btnFattura_Click(sender As Object, e As EventArgs) Handles btnFattura.Click
        ConfermaSelezione("F")
    End Sub

    Private Sub btnTraining_Click(sender As Object, e As EventArgs) Handles btnTraining.Click
        ConfermaSelezione("T")
    End Sub

    Private Sub btnPreconto_Click(sender As Object, e As EventArgs) Handles btnPreconto.Click
        ConfermaSelezione("P")
    End Sub

    ''' <summary>
    ''' Shared confirmation path for the four document buttons. On any validation failure it exits
    ''' without setting DialogResult, so the dialog stays open.
    ''' </summary>
    Private Sub ConfermaSelezione(ByVal sTipo As String)
        Dim sMsg As Object

        sMsg = String.Empty
        If CDec(txtTotaleDaPagare.Text) = 0 Then Exit Sub

        ' Only credit-type cards (0) are blocked on negative remaining credit. Suspended and
        ' points cards may go below zero.
        If m_result_fidelity_card_tipo = 0 AndAlso CDec(txtFidelityCardCreditoDopo.Text) < 0 Then
            sMsg = "Attenzione, credito fidelity card insufficiente! /n/n Eseguire una ricarica!"
            getLanguage("key_message_credito_fidelitycard_insufficiente_ricarica", sMsg, sMsg, False)
            MsgBoxExt(sMsg, True, True, False, Nothing, "")
            Exit Sub
        End If

        If m_result_fidelity_card_tipo = 0 Then lblTipoCard.Text = "TIPO CREDIT CARD"
        If m_result_fidelity_card_tipo = 1 Then lblTipoCard.Text = "TIPO CREDIT CARD SOSPESO"
        If m_result_fidelity_card_tipo = 2 Then lblTipoCard.Text = "RACCOLTA PUNTI"

        If m_result_fidelity_card_tipo = -1 Then
            MsgBoxExt("Attenzione, errore nel tipo di fidelity card!", False, False, False, Nothing, "")
            Exit Sub
        End If

        m_result_tipo_pagamento = cmbTipoPagamento.SelectedValue
        If getPagamento(cmbTipoPagamento.SelectedValue, True).ToString.ToUpper = "SOSPESO" Then m_result_tipo_pagamento = 6
        ' Saved so that the next Load preselects the same payment type.
        My.Settings.FidelityScontoAPagare = cmbTipoPagamento.SelectedValue
        My.Settings.Save()

        m_result_tipo_documento = sTipo
        m_result_fidelity_card_saldo = CDbl(txtFidelityCardCreditoDopo.Text)
        ' Points are earned on the amount net of any redeemed cashback, truncated by Fix. For
        ' example, a total of 30.00, a cashback of 5.00 and FidelityCardPunti 1 give 25 points.
        m_result_fidelity_punti = Fix((m_totale_documento - m_result_fidelity_credito_euro) * My.Settings.FidelityCardPunti)
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Button shown only for points cards (type 2). It converts points into a euro discount on this
    ''' document.
    ''' </summary>
    Private Sub btnScaricoPunti_Click(sender As Object, e As EventArgs) Handles btnScaricoPunti.Click
        Dim ScaricoPunti As Integer = 0
        Dim ScaricoEuro As Decimal = 0.0

        frmTastieraNumerica.m_Title = "SCARICO PUNTI"
        frmTastieraNumerica.ShowDialog()
        ScaricoPunti = frmTastieraNumerica.m_Value
        ' Euro value = points × FidelityCardCashBack, rounded to two decimals. For example, 200
        ' points at 0.05 give 10.00.
        ScaricoEuro = FormatNumber(ScaricoPunti * My.Settings.FidelityCardCashBack, 2)
        frmTastieraNumerica.Dispose()

        If ScaricoPunti = 0 Then
            MsgBoxExt("Attenzione, scelta non valida!", True, True, False, Nothing, "")
            Exit Sub
        End If

        ' Here the "after" box holds the points balance set in points mode. Val reads its leading
        ' number.
        If ScaricoPunti > Val(txtFidelityCardCreditoDopo.Text) Then
            MsgBoxExt("Attenzione, non sono disponibili i punti richiesti!", True, True, False, Nothing, "")
            Exit Sub
        End If

        ' The discount may not exceed the total currently shown.
        If ScaricoEuro > CDec(txtTotaleDaPagare.Text) Then
            MsgBoxExt("Attenzione, il cashback " & FormatCurrency(ScaricoEuro, 2) & " supera il totale " & FormatCurrency(txtTotaleDaPagare.Text, 2) & " !", True, True, False, Nothing, "")
            Exit Sub
        End If

        If MsgBoxExt("Vuoi scaricare " & ScaricoPunti & " punti per un sconto di € " & FormatNumber(ScaricoEuro, 2) & " ?", False, False, False, Nothing, "") = DialogResult.OK Then

            m_result_fidelity_scarico_punti = ScaricoPunti
            m_result_fidelity_credito_euro = ScaricoEuro

            lblLog.Visible = True
            lblLog.BackColor = Color.Green
            lblLog.Text = "PUNTI SCARICATI " & ScaricoPunti & " SCONTO EURO " & FormatNumber(ScaricoEuro, 2)

            ' Applies the redemption to the display: net total, reduced points balance, and earned
            ' points recomputed on the net total.
            txtTotaleDaPagare.Text = FormatCurrency(m_totale_documento - m_result_fidelity_credito_euro, 2)
            txtFidelityCardCreditoDopo.Text = CDbl(txtFidelityCardCreditoDopo.Text) - m_result_fidelity_scarico_punti
            txtFidelityCardCredito.Text = Fix((m_totale_documento - m_result_fidelity_credito_euro) * My.Settings.FidelityCardPunti)

            txtTotaleDaPagare.BackColor = Color.LightYellow
            txtFidelityCardCreditoDopo.BackColor = Color.LightYellow
            txtFidelityCardCredito.BackColor = Color.LightYellow
            ' Disabled after one redemption, because a second would overwrite the m_result_*
            ' values and subtract from an already reduced total.
            btnScaricoPunti.Enabled = False
        End If

    End Sub

End Class
