' Drives one cash payment on a Glory cash machine through the BrueBoxService SOAP client. On load
' the form resolves the machine address and shows the amount. A one-shot timer then checks the
' machine status and requests the cash inventory asynchronously. The inventory completion fills
' the denomination boxes and starts the change operation exactly once. While that asynchronous
' change runs, a second timer polls the cash status to show the amount collected. The change
' completion either ends the payment, filling m_dtPagamenti and returning OK, or shows the
' shortage button that prints a receipt; closing or Escape asks for confirmation and cancels the
' started transaction.
Imports RalnoRex.com.glory.fcc.service

Public Class frmCashGloryV2

    Private m_glory_ip As String = "192.168.1.25"
    ''' <summary>
    ''' Chooses who calls EndPay: when True, the poll timer ends the payment as soon as the cash
    ''' collected covers the total; when False, ChangeOperationCompleted ends it on success. It is
    ''' never changed in this class.
    ''' </summary>
    Private m_glory_cassa_veloce As Boolean = False

    ''' <summary>
    ''' Set by the caller before the form loads; Load uses it to look up the machine address.
    ''' </summary>
    Public m_PagamentoID As String = "1"
    Public m_ValoreDaPagare As Decimal = 0
    ''' <summary>
    ''' Receives the payment row built by EndPay, so the caller can read it after the form returns
    ''' OK.
    ''' </summary>
    Public m_dtPagamenti As New DataTable

    ''' <summary>
    ''' Set just before InitPay runs, so the change starts only once and the close button knows
    ''' whether there is a transaction to cancel.
    ''' </summary>
    Private bol_init_pay As Boolean = False

    ''' <summary>
    ''' One id per form instance, used as both Id and SeqNo by InitPay and CancelCurrentPay, so the
    ''' cancel request names the same transaction as the change.
    ''' </summary>
    Private s_guid As String = System.Guid.NewGuid().ToString

    ''' <summary>
    ''' Indexed directly by a denomination's Status value, so statuses 0 to 4 map to these colours
    ''' in order.
    ''' </summary>
    Private bkColors() As System.Drawing.Color = New Color() {Color.Red, Color.Yellow, Color.Green, Color.Aqua, Color.Blue}

    Private WithEvents clsBrueBoxService As com.glory.fcc.service.BrueBoxService = New com.glory.fcc.service.BrueBoxService

    ' FCC procedure results
    Private Shared FCC_SUCCESS As Integer = 0
    ''' <summary>
    ''' Of these codes only FCC_SUCCESS is referenced by name; the shortage check in
    ''' ChangeOperationCompleted uses the literal 10, which equals FCC_SHORTAGE.
    ''' </summary>
    Private Shared FCC_CANCEL As Integer = 1
    Private Shared FCC_SHORTAGE_CANCEL As Integer = 9
    Private Shared FCC_SHORTAGE As Integer = 10
    Private Shared FCC_EXCLUSIVE_ERROR As Integer = 11
    Private Shared FCC_INVENTORY_ERROR As Integer = 12
    Private Shared FCC_INTERNAL_ERROR As Integer = 99
    Private Shared FCC_MACHINE_ERROR As Integer = 100

    Private Sub frmCashGloryV2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same confirmation and cancel path as the close buttons.
            btnChiudi_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmCashGloryV2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The address is resolved in increasing priority: from the payment id, then the GLORYAPI
        ' entry if that gave nothing, and finally the custom setting overrides both when it is not
        ' empty.
        If Me.m_PagamentoID.ToString <> String.Empty Then
            m_glory_ip = mdlGenerale.getvneIPByPagamento(Me.m_PagamentoID)
        End If

        If m_glory_ip.ToString = String.Empty Then
            m_glory_ip = getvneIP("GLORYAPI")
        End If

        If Not My.Settings.PagamentiIpCustom = String.Empty Then
            m_glory_ip = My.Settings.PagamentiIpCustom
        End If

        If m_glory_ip = String.Empty Then
            MsgBox("Attenzione, errore configurazione ip!", MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        ' The 5000 ms timeout applies to the synchronous calls (status, cancel, shortage change);
        ' InitPay lifts it only while sending the asynchronous change.
        clsBrueBoxService.Url = "http://" & m_glory_ip & "/axis2/services/BrueBoxService"
        clsBrueBoxService.Timeout = 5000

        ' The amount is rounded to 2 decimals here, before it is displayed and before InitPay
        ' converts it to cents.
        m_ValoreDaPagare = mdlGenerale.ArrotondaNumeroPerEccesso(m_ValoreDaPagare, 2)
        lblTotale.Text = FormatCurrency(m_ValoreDaPagare, 2)
        lblLog.Text = String.Empty

        Me.Refresh()
        ' Machine calls are deferred to tTimerInit so the form is painted before the blocking
        ' status request.
        tTimerInit.Enabled = True

    End Sub

    Private Sub InitPay()
        ' Start a change operation
        Dim request As ChangeRequestType = New ChangeRequestType()
        request.Id = s_guid
        request.SeqNo = s_guid
        ' The amount is formatted to two decimals and multiplied by 100 to get cents; for example
        ' 12.35 becomes "12.35" and then 1235.
        request.Amount = CLng(CDbl(Format(Convert.ToDouble(m_ValoreDaPagare), "##0.#0")) * 100)

        Try
            ' The change waits for the customer's money: Mono, unlike .NET, applies Timeout to an
            ' asynchronous call too, so this one is sent without it.
            clsBrueBoxService.Timeout = System.Threading.Timeout.Infinite
            clsBrueBoxService.ChangeOperationAsync(request)
            ' Restores the limit for the synchronous GetStatus calls made by tTimerPay, which is
            ' started next to poll the collected cash.
            clsBrueBoxService.Timeout = 5000
            Me.tTimerPay.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub CancelCurrentPay()

        ' Reuses s_guid so the machine cancels the change begun by InitPay.
        Dim request As ChangeCancelRequestType = New ChangeCancelRequestType()
        request.Id = s_guid
        request.SeqNo = s_guid
        Try
            clsBrueBoxService.ChangeCancelOperation(request)
        Catch ex As Exception
            Me.picStatus.BackColor = Color.Red
            Me.lblLog.Text = ex.Message.ToString.ToUpper
            Me.lblLog.Visible = True
        End Try

    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click, btnAnnulla.Click

        If MsgBoxExt("Vuoi annullare l'operazione in corso?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then

            ' The shortage button is visible only after a change result of 10, so the negative
            ' change is sent only in that case, before the cancel.
            If Me.btnMancatoResto.Visible Then
                Me.getMancatoResto()
            End If

            If bol_init_pay Then
                CancelCurrentPay()
            End If

            Me.Close()
        End If
    End Sub

    Private Sub getMancatoResto()
        ' Start a change operation
        Dim request As ChangeRequestType = New ChangeRequestType()
        ' A separate transaction with fresh ids; it does not reuse s_guid.
        request.Id = System.Guid.NewGuid().ToString
        request.SeqNo = System.Guid.NewGuid().ToString
        ' The collected amount shown on screen is negated and converted to cents; for example
        ' 20.00 collected sends -2000.
        request.Amount = -CLng(CDbl(Format(CDbl(Me.lblIncassato.Text), "##0.#0")) * 100)

        Try
            clsBrueBoxService.ChangeOperation(request)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clsBrueBoxService_ChangeOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.ChangeOperationCompletedEventArgs) Handles clsBrueBoxService.ChangeOperationCompleted

        ' A failed async completion stops the poll timer and shows the error.
        If Not IsNothing(e.Error) Then
            Me.tTimerPay.Enabled = False
            Me.picStatus.BackColor = Color.Red
            Me.lblLog.Text = e.Error.Message.ToString.ToUpper
            Me.lblLog.Visible = True
            Exit Sub
        End If

        If e.Result.result = FCC_SUCCESS Then

            ' In fast-cash mode the poll timer has already called EndPay, so it is not repeated
            ' here.
            If Not m_glory_cassa_veloce Then
                EndPay()
            End If

            ' Setting DialogResult closes a form shown modally and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        ElseIf e.Result.result = 10 Then
            Me.btnMancatoResto.Visible = True
            Me.lblLog.Text = "*** ATTENZIONE RESTO INSUFFICIENTE ***"
        End If
    End Sub

    Private Function getGloryStatus() As Boolean
        getGloryStatus = False
        Dim request As StatusRequestType = New StatusRequestType()
        request.Id = System.Guid.NewGuid().ToString
        request.SeqNo = System.Guid.NewGuid().ToString
        request.Option = New StatusOptionType
        ' Option type 0 is the status request used only to test that the machine answers; any
        ' exception marks the machine unreachable in red.
        request.Option.type = 0

        Me.Cursor = Cursors.WaitCursor
        Try
            clsBrueBoxService.GetStatus(request)
            Me.picStatus.BackColor = Color.Green
            Me.lblLog.Text = String.Empty
            getGloryStatus = True
        Catch ex As Exception
            Me.picStatus.BackColor = Color.Red
            Me.lblLog.Text = ex.Message.ToString.ToUpper
            getGloryStatus = False
        End Try

        Me.Cursor = Cursors.Default

    End Function

    Private Sub getGloryLivelli()
        Dim request As InventoryRequestType = New InventoryRequestType()
        With request
            .Id = System.Guid.NewGuid().ToString
            .SeqNo = System.Guid.NewGuid().ToString
            .Option = New InventoryOptionType
            ' Requests the inventory by option type 2; the answer arrives in
            ' InventoryOperationCompleted, which also starts the payment.
            .Option.type = 2
        End With

        Try
            clsBrueBoxService.InventoryOperationAsync(request)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub clsBrueBoxService_InventoryOperationCompleted(ByVal sender As Object, ByVal e As com.glory.fcc.service.InventoryOperationCompletedEventArgs) Handles clsBrueBoxService.InventoryOperationCompleted
        Dim i As Integer
        Dim objDenomination() As DenominationType
        Dim contaVersamenti As Integer
        Dim contaPrelevamenti As Integer
        Dim monete As Decimal = 0
        Dim banconote As Decimal = 0

        If Not IsNothing(e.Error) Then
            Me.picStatus.BackColor = Color.Red
            Me.lblLog.Text = e.Error.Message.ToString.ToUpper
            Exit Sub
        End If

        ' On an error or a non-zero result the method returns before InitPay, so the payment is
        ' never started and the form waits for the operator to close it.
        If e.Result.result <> 0 Then
            Exit Sub
        End If

        ' Only the first cash entry is read, and only when its type is 4.
        If e.Result.Cash(0).type = 4 Then
            objDenomination = e.Result.Cash(0).Denomination
            If objDenomination.GetLength(0) > 0 Then

                For i = 0 To objDenomination.GetLength(0) - 1

                    ' fv is the face value in cents, so fv 5 gives 0.05 and fills the third coin
                    ' box, and fv 1000 gives 10 and fills the second note box; values not listed
                    ' here leave the boxes unchanged.
                    Dim tmp As Decimal = CDbl(objDenomination(i).fv) / 100
                    Dim tmp_status As String = objDenomination(i).Status ' Value : 0 = normal, 1 = about to be empty, 2 = empty

                    ' Fractional values are compared as Double against the Double literals; whole
                    ' values are compared as Decimal.
                    If Convert.ToDouble(tmp) = 0.01 Then
                        Me.txtCoinValue1.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel1.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf Convert.ToDouble(tmp) = 0.02 Then
                        Me.txtCoinValue2.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel2.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf Convert.ToDouble(tmp) = 0.05 Then
                        Me.txtCoinValue3.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel3.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf Convert.ToDouble(tmp) = 0.1 Then
                        Me.txtCoinValue4.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel4.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf Convert.ToDouble(tmp) = 0.2 Then
                        Me.txtCoinValue5.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel5.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf Convert.ToDouble(tmp) = 0.5 Then
                        Me.txtCoinValue6.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel6.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 1 Then
                        Me.txtCoinValue7.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel7.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 2 Then
                        Me.txtCoinValue8.Text = objDenomination(i).Piece
                        Me.txtCoinWarnLabel8.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 5 Then
                        Me.txtNoteValue1.Text = objDenomination(i).Piece
                        Me.txtNoteWarnLabel1.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 10 Then
                        Me.txtNoteValue2.Text = objDenomination(i).Piece
                        Me.txtNoteWarnLabel2.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 20 Then
                        Me.txtNoteValue3.Text = objDenomination(i).Piece
                        Me.txtNoteWarnLabel3.BackColor = bkColors(objDenomination(i).Status)
                    ElseIf tmp = 50 Then
                        Me.txtNoteValue4.Text = objDenomination(i).Piece
                        Me.txtNoteWarnLabel4.BackColor = bkColors(objDenomination(i).Status)
                    End If

                    If objDenomination(i).devid = 2 Then
                        contaVersamenti += 1
                    End If
                    If objDenomination(i).devid = 1 Then
                        contaPrelevamenti += 1
                    End If

                    monete += objDenomination(i).Piece
                    banconote += Convert.ToDouble(tmp) * objDenomination(i).Piece

                Next

            End If
        End If

        ' The change starts only after a successful inventory, and the flag stops a later
        ' inventory completion from starting it again.
        If Not bol_init_pay Then
            bol_init_pay = True
            InitPay()
        End If

    End Sub

    Private Sub EndPay()
        ' Stops polling first, so the collected amount on screen is final when it is read below.
        tTimerPay.Enabled = False
        lblLog.Visible = True
        lblLog.Text = "°°° TRANSAZIONE CONCLUSA °°°"
        lblLog.Refresh()

        ' inserisco Totale Pagamenti
        Dim totPagamenti As Decimal = CDec(lblIncassato.Text)
        Dim totFatture As Decimal = CDec(lblTotale.Text)
        ' The payment row is added only when the collected cash covers the total; Resto is the
        ' difference, for example 20.00 collected on 12.35 gives 7.65.
        If totPagamenti >= totFatture Then
            Me.m_dtPagamenti.Columns.Add("Codice", Type.GetType("System.String"))
            Me.m_dtPagamenti.Columns.Add("Totale", Type.GetType("System.Decimal"))
            Me.m_dtPagamenti.Columns.Add("Resto", Type.GetType("System.Decimal"))
            ' The row stores the payment id looked up by the GLORYAPI code, not m_PagamentoID.
            Dim PagamentoId As Integer = mdlGenerale.getPagamentoByCodice("GLORYAPI", False)
            Me.m_dtPagamenti.Rows.Add(New Object() {PagamentoId, FormatNumber(totPagamenti, 2), FormatNumber(totPagamenti - totFatture, 2)})
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tTimerPay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTimerPay.Tick

        Dim request As StatusRequestType = New StatusRequestType()
        Dim response As StatusResponseType = New StatusResponseType()
        Dim i As Integer = 0
        Dim c_totale As Decimal = 0

        request.Id = System.Guid.NewGuid().ToString
        request.SeqNo = System.Guid.NewGuid().ToString
        request.Option = New StatusOptionType
        ' Option type 1 returns the cash counted in the current transaction, so the sum below is
        ' the amount inserted so far.
        request.Option.type = 1 'cash

        Try
            response = clsBrueBoxService.GetStatus(request)
            ' No denominations means nothing to show yet; the next tick asks again.
            If response.Cash.Denomination Is Nothing Then
                Exit Sub
            End If

            For i = 0 To response.Cash.Denomination.Length - 1
                ' Each denomination adds face value in cents times pieces, divided by 100; for
                ' example fv 1000 with Piece 2 adds 20.
                c_totale += CDec(response.Cash.Denomination(i).fv) * CDec(response.Cash.Denomination(i).Piece) / 100
            Next

            Me.lblIncassato.Text = FormatCurrency(c_totale, 2)

            If m_glory_cassa_veloce Then
                If CDec(Me.lblIncassato.Text) >= CDec(Me.lblTotale.Text) Then EndPay()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMancatoResto_Click(sender As Object, e As EventArgs) Handles btnMancatoResto.Click
        ' The receipt's result is not checked, so EndPay runs even when printing fails.
        StampaRicevuta80MM()
        EndPay()
    End Sub

    Private Function StampaRicevuta80MM() As Boolean
        Dim print80 As New clsPrint80mm
        Dim s_local_printer_name As String = String.Empty
        Dim b_is_escpos As Boolean = False
        Dim s_esc_pos_ip As String = String.Empty
        Dim b_esito As Boolean = True

        ' Any runtime error in the rest of the function is skipped and execution continues at the
        ' next statement.
        On Error Resume Next

        s_local_printer_name = My.Settings.StampaPreconto

        ' For any other print setting nothing is printed and the function still reaches the end
        ' label and returns True.
        If s_local_printer_name = "Driver Windows 80mm" Or s_local_printer_name = "Stampante di Reparto" Then

            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                print80.m_printer_name = My.Settings.StampantePreconto
            End If

            If s_local_printer_name = "Stampante di Reparto" Then

                ' A department printer whose driver entry is a valid IP address is driven directly
                ' over ESC/POS; otherwise the Windows driver is used.
                Dim s_ipStr As String = mdlGenerale.getDriverStampante(My.Settings.StampantePreconto)

                If mdlGenerale.getIpIsValid(s_ipStr) Then
                    b_is_escpos = True
                    s_esc_pos_ip = s_ipStr
                Else
                    b_is_escpos = False
                End If

            End If

            print80.PrintIntestazioneAzienda(1, 9, False, 0, False, False, True)

            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            print80.PrintRow("CASSETTO MANCATO RESTO", 1, 11, True, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")

            print80.PrintRow("ACQUISTATO: " & "EURO " & FormatNumber(CDec(Me.lblTotale.Text), 2), 1, 11, False, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            print80.PrintRow("PAGATO: " & "EURO " & FormatNumber(CDec(Me.lblIncassato.Text), 2), 1, 11, False, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            Dim totDaPagare As Decimal = 0

            ' The amount not dispensed is collected minus total; for example 20.00 paid on 12.35
            ' prints 7.65.
            totDaPagare = CDec(Me.lblIncassato.Text) - CDec(Me.lblTotale.Text)

            print80.PrintRow("NON EROGATO: " & "EURO " & FormatNumber(totDaPagare, 2), 1, 11, True, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            print80.PrintRow(String.Empty, 0, 10, False, 0, False, "")
            print80.PrintRow(Today & "  " & TimeOfDay, 1, 10, True, 0, False, "")

            If Not b_is_escpos Then
                ' The Windows printer prints only when its status check returns an empty string;
                ' any other status takes the error label.
                If mdlGenerale.getStatusPrint(print80.m_printer_name) = String.Empty Then
                    print80.Print(1)
                Else
                    GoTo err_print_preconto
                End If

            Else
                print80.m_esc_pos_ip = s_esc_pos_ip
                If Not print80.escposSendGetStatus() Then
                    GoTo err_print_preconto
                End If
                print80.PrintEscPos(1, True)
            End If

            GoTo end_print_preconto

        End If

end_print_preconto:
        print80 = Nothing
        Return b_esito

err_print_preconto:
        ' The error label returns False, the opposite of the success flag.
        Return Not b_esito

    End Function

    Private Sub tTimerInit_Tick(sender As Object, e As EventArgs) Handles tTimerInit.Tick
        ' Disabling first makes this a one-shot timer, so the status and inventory requests are
        ' sent only once.
        Me.tTimerInit.Enabled = False
        If getGloryStatus() Then getGloryLivelli()
    End Sub

End Class
