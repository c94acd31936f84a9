' Takes a card payment for a caller-supplied amount through the MultiSafepay JSON API. Load reads
' the API key and terminal id from the matching payment-type row and picks the live or test base
' URL. The init timer then calls initPay, which creates an order and, on success, starts the pay
' timer. Each pay tick asks for the order until its status leaves "initialized". msp_baseUrl,
' msp_apiKey and msp_orderId carry state across these steps, so Load must run before initPay and
' initPay before any polling or cancel request.
Imports Newtonsoft.Json

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Web.Script.Serialization

Public Class frmCashMultiSafePay

    ''' <summary>
    ''' Amount in euros, set by the caller before the form is shown; initPay turns it into whole
    ''' cents for the API.
    ''' </summary>
    Public m_ValoreDaPagare As Decimal = 0
    ''' <summary>
    ''' Payment code that selects which MultiSafepay row in dtTipoPagamenti supplies the
    ''' credentials.
    ''' </summary>
    Public m_CodicePagamento As String = String.Empty
    Public m_TavoloName As String = String.Empty

    Public m_resto As Decimal = 0
    Public m_dtPagamenti As DataTable = New DataTable

    ''' <summary>
    ''' False uses the live endpoint and true the test endpoint; nothing in the form changes it.
    ''' </summary>
    Private msp_demo_mode As Boolean = False

    Private msp_url_live As String = "https://api.multisafepay.com/v1/json"
    Private msp_url_test As String = "https://testapi.multisafepay.com/v1/json"

    Private msp_baseUrl As String = String.Empty
    Private msp_apiKey As String = String.Empty
    Private msp_terminalId As String = String.Empty
    ''' <summary>
    ''' Generated fresh by initPay and reused by the polling GET and the cancel POST, so it stays
    ''' empty until initPay runs.
    ''' </summary>
    Private msp_orderId As String = String.Empty

    ''' <summary>
    ''' The three result fields are filled only when a polled order reaches "completed"; the tip is
    ''' stored in euros.
    ''' </summary>
    Public m_result_pos_id As String = String.Empty
    Public m_result_card_type As String = String.Empty
    Public m_result_mancia As Decimal = 0

    Private Sub frmCashMultiSafePay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_pos_result_id = String.Empty
        m_pos_result_card_type = String.Empty
        m_pos_result_tips = 0

        Me.lblTotaleDaPagare.Text = "€ " & FormatNumber(m_ValoreDaPagare)

        Dim drDriver() As DataRow

        ' Keeps only active rows (Stato='A') for the MultiSafepay driver with this code, and only
        ' the first match is read. Quotes are doubled so a code such as O'K still forms a valid
        ' filter expression.
        drDriver = dtTipoPagamenti.Select("Stato='A' AND Driver='MultiSafepay' AND Codice='" & Me.m_CodicePagamento.Replace("'", "''") & "'")
        If drDriver.Length > 0 Then
            ' The DriverMerchantId column holds the value sent later as the api_key query
            ' parameter.
            Me.msp_apiKey = drDriver(0).Item("DriverMerchantId").ToString
            Me.msp_terminalId = drDriver(0).Item("DriverTerminalId").ToString
        End If

        ' Each of the two values is checked separately, so a row with a key but no terminal id
        ' still triggers the configuration message and a Cancel result.
        If (Me.msp_apiKey = String.Empty Or Me.msp_terminalId = String.Empty) Then
            MsgBoxExt("ERRORE CONFIGURAZIONE POS MULTISAFEPAY !!!")
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        If (Me.msp_demo_mode) = False Then
            Me.msp_baseUrl = msp_url_live
        Else
            Me.msp_baseUrl = msp_url_test
        End If

        If (Me.m_TavoloName <> String.Empty) Then
            Me.lblTitolo.Text = "PAGAMENTO POS - " & Me.m_TavoloName.ToUpper

        End If

    End Sub

    ''' <summary>
    ''' While the pay timer runs, the order is still open on the server, so the button first posts a
    ''' "cancelled" status for it. The response is not examined, and the form returns Cancel either
    ''' way.
    ''' </summary>
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Dim strRes As String = ""

        Me.btnOk.Focus()

        If (Me.tTimerPay.Enabled) Then

            Me.tTimerPay.Enabled = False

            strRes = postDataStringV2(Me.msp_baseUrl & "/orders/" & Me.msp_orderId & "?api_key=" & Me.msp_apiKey, "{""status"":""cancelled""}", "POST")

        End If

        Me.DialogResult = vbCancel

    End Sub


    ''' <summary>
    ''' The init timer is switched off before calling initPay so the order is created only once,
    ''' even if the request outlasts the interval.
    ''' </summary>
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimerInit.Tick
        Me.tTimerInit.Enabled = False

        Me.initPay()

    End Sub

    Private Sub initPay()
        Me.Cursor = Cursors.WaitCursor

        ' Decimal Math.Round rounds halves to even: 12.345 becomes 1234.5 and then 1234 cents, and
        ' 12.50 becomes 1250.
        Dim amount As Integer = Math.Round(Me.m_ValoreDaPagare * 100)

        ' Each attempt gets its own lowercase GUID-based id, so a retried payment never reuses an
        ' earlier order.
        Me.msp_orderId = "ralverix_" & Guid.NewGuid().ToString().ToLower()

        ' The request describes a redirect order in EUR with the amount in cents and an empty
        ' gateway, and it sends the configured terminal id in gateway_info.
        Dim dict_dati As New Dictionary(Of String, Object) From {
            {"type", "redirect"},
            {"order_id", Me.msp_orderId},
            {"gateway", ""},
            {"currency", "EUR"},
            {"amount", amount},
            {"description", "RalveRix Document"},
            {"payment_options", New Dictionary(Of String, Object) From {
                {"notification_url", ""},
                {"notification_method", "POST"}
            }},
            {"customer", New Dictionary(Of String, Object) From {
                {"locale", "it_IT"}
            }},
            {"gateway_info", New Dictionary(Of String, Object) From {
                {"terminal_id", Me.msp_terminalId}
            }}
        }

        ' A Nothing response is treated as a network failure with its own message. The literal
        ' "error" closes the form with Cancel and shows no message here.
        Dim strRes As String = postDataStringV2(Me.msp_baseUrl & "/orders?api_key=" & Me.msp_apiKey, dict_dati, "POST")

        If strRes Is Nothing Then
            MsgBox("Errore di rete: nessuna risposta dal server.", MsgBoxStyle.Critical)
            Me.DialogResult = vbCancel : Exit Sub
        End If

        If strRes = "error" Then
            Me.DialogResult = vbCancel : Exit Sub
        End If

        ' --- Deserializzazione della risposta JSON senza librerie esterne ---
        Dim serializer As New JavaScriptSerializer()
        Dim result As Dictionary(Of String, Object)

        Try
            ' Any response that cannot be parsed as a JSON object ends the attempt with Cancel.
            result = serializer.Deserialize(Of Dictionary(Of String, Object))(strRes)
        Catch ex As Exception
            MsgBox("Risposta API non valida: " & ex.Message, MsgBoxStyle.Critical)
            Me.DialogResult = vbCancel : Exit Sub
        End Try

        ' When success is false, the API's error_code and error_info are shown, with "?" and a
        ' generic text as fallbacks.
        If Not CBool(result("success")) Then
            Dim errCode = If(result.ContainsKey("error_code"), result("error_code").ToString(), "?")
            Dim errInfo = If(result.ContainsKey("error_info"), result("error_info").ToString(), "Errore sconosciuto")
            MsgBox($"Errore API [{errCode}]: {errInfo}", MsgBoxStyle.Critical)
            Me.DialogResult = vbCancel : Exit Sub
        End If

        ' --- Avvio polling stato transazione ---
        Me.tTimerPay.Enabled = True

    End Sub

    ''' <summary>
    ''' Each tick fetches the order by id. If there is no response or it does not parse, the tick
    ''' just returns with the timer still on, so the next tick retries.
    ''' </summary>
    Private Sub tTimerPay_Tick(sender As Object, e As EventArgs) Handles tTimerPay.Tick
        Dim strRes As String = ""

        Me.Cursor = Cursors.WaitCursor

        strRes = postDataStringV2(Me.msp_baseUrl & "/orders/" & Me.msp_orderId & "?api_key=" & Me.msp_apiKey, Nothing, "GET")

        If Not strRes Is Nothing Then
            Dim serializer As New JavaScriptSerializer()
            Dim esito As Dictionary(Of String, Object)

            Try
                esito = serializer.Deserialize(Of Dictionary(Of String, Object))(strRes)
            Catch : Exit Sub
            End Try

            ' A reply whose success is false changes nothing, and polling continues.
            If CBool(esito("success")) Then

                ' --- Estrae l'oggetto "data" (dettaglio ordine) dalla risposta ---
                Dim data = CType(esito("data"), Dictionary(Of String, Object))

                ' Stato ordine: "completed" | "void" | "declined" | ecc.
                Dim status As String = data("status").ToString().ToLower()

                Me.Cursor = Cursors.Default
                ' Polling continues while the order is still "initialized" and stops at any other
                ' status. Only "completed" counts as approved, and every other status goes to the error branch.
                If status = "initialized" Then Exit Sub
                ' The timer is stopped before the slow UI work and sleeps, so no later tick can
                ' process the same final status again.
                Me.tTimerPay.Enabled = False

                If status = "completed" Then

                    ' ============================================================
                    ' PAGAMENTO APPROVATO
                    ' ============================================================
                    Me.lblDesc.Text = "TRANSAZIONE AUTORIZZATA"
                    Me.lblDesc.BackColor = Color.Green
                    Me.lblDesc.ForeColor = Color.White
                    Me.lblDesc.Refresh()


                    Dim maskedPan As String = ""
                    Dim cardType As String = ""
                    Dim transactionId As String = getValueString(data, "transaction_id")
                    Dim tipAmount As Decimal = 0
                    Dim paymentDate As String = getValueString(data, "modified")


                    ' ------------------------------------
                    ' PRELIEVO PAN MASCHERATO e TIPO CARTA
                    ' ------------------------------------

                    ' Estrae i dati della carta dall'oggetto "payment_details"
                    If data.ContainsKey("payment_details") Then
                        Dim paymentDetails = TryCast(data("payment_details"), Dictionary(Of String, Object))

                        If Not paymentDetails Is Nothing Then

                            ' Tipo della carta utilizzata (visa, mastercard, amex, ecc.)
                            cardType = getValueString(paymentDetails, "type")

                            ' numero carta mascherato        
                            Dim accountId As String = getValueString(paymentDetails, "account_id")
                            ' Only the last four characters are kept; for example
                            ' "411111******1234" gives "1234", and anything shorter leaves the
                            ' value empty.
                            If accountId.Length >= 4 Then
                                maskedPan = accountId.Substring(accountId.Length - 4)
                            End If

                            ' Nome del titolare della carta
                            Dim accountHolderName As String = getValueString(paymentDetails, "account_holder_name")

                            ' numero di riferimento transazione MultiSafepay
                            Dim externalTransactionId As String = getValueString(paymentDetails, "external_transaction_id")


                        End If
                    End If

                    ' -------------------------------------------
                    ' CONTROLLO PRESENZA MANCIA nella data GATEWAY
                    ' -------------------------------------------


                    ' Estrae importo mancia (tip) e terminal_id da "gateway_info"
                    If data.ContainsKey("gateway_info") Then
                        Dim gatewayInfo = TryCast(data("gateway_info"), Dictionary(Of String, Object))

                        If Not gatewayInfo Is Nothing Then


                            ' Terminal ID del dispositivo POS
                            Dim terminalId As String = getValueString(gatewayInfo, "terminal_id")

                            ' Importo mancia opzionale (in centesimi)
                            If gatewayInfo.ContainsKey("tip") Then
                                Dim tipData = TryCast(gatewayInfo("tip"), Dictionary(Of String, Object))

                                If Not tipData Is Nothing Then
                                    If (tipData.ContainsKey("amount") AndAlso tipData("amount") IsNot Nothing) Then
                                        ' The tip arrives in cents and becomes euros: "150" gives
                                        ' 1.5. When gateway_info or its tip is absent, the tip
                                        ' stays 0.
                                        tipAmount = CType(tipData("amount").ToString(), Decimal) / 100
                                    End If
                                End If
                            End If

                        End If
                    End If


                    ' ------------------------------------------------

                    Me.m_result_pos_id = Me.msp_terminalId
                    ' The card type is empty when the response has no payment_details object. The
                    ' terminal id stored above comes from configuration, not from the response.
                    Me.m_result_card_type = cardType
                    Me.m_result_mancia = tipAmount

                    ' The string "250" is converted implicitly to milliseconds, and the short
                    ' pause lets the green label be seen before the form closes.
                    Threading.Thread.Sleep("250")

                    Me.DialogResult = vbOK
                Else

                    ' ============================================================
                    ' PAGAMENTO RIFIUTATO O ANNULLATO
                    ' ============================================================
                    Me.lblDesc.Text = "ERRORE TRANSAZIONE"
                    Me.lblDesc.BackColor = Color.FromArgb(192, 0, 0)
                    Me.lblDesc.ForeColor = Color.White
                    Me.lblDesc.Refresh()

                    ' The full raw response of every non-completed final status is logged under
                    ' "multisafepay".
                    CreateLogFiletTxt(strRes, "multisafepay")

                    Threading.Thread.Sleep("1000")

                    ' After a failed status the form stays open until the operator presses OK,
                    ' which returns vbOK, or presses close.
                    Me.btnOk.Visible = True
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed text for a present, non-null key and an empty string otherwise, so
    ''' callers can test Length without null checks.
    ''' </summary>
    Private Shared Function getValueString(ByVal d As Dictionary(Of String, Object), ByVal key As String) As String
        If (d.ContainsKey(key) AndAlso d(key) IsNot Nothing) Then
            Return d(key).ToString().Trim()
        End If
        Return String.Empty
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = vbOK
    End Sub
End Class
