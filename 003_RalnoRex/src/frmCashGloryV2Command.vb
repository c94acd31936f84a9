' Drives an automatic cash machine through the clsBrueBoxService web service from a Windows Forms
' screen: it shows stock levels, takes deposits, pays out amounts or chosen denominations,
' collects notes above their minimum levels, restarts or resets the machine, and locks or opens
' its units. On load the form resolves the machine address and starts tTimerStatus. Each tick
' checks status synchronously and, while the machine answers, sends two asynchronous inventory
' requests; their completion handler first rebuilds and then merges the dgLivelli grid. That grid
' is the shared state: the payout panel, the note collection, the stock slip and the CSV upload
' all read it, and they skip or detect the summary row that the merge pass appends last.
' Operations that change stock turn the timer off first and back on when they finish, so no
' refresh runs while they are in progress, and successful deposits and withdrawals print a receipt
' through StampaRicevuta80MM.
Imports System
Imports System.Threading
Imports System.Web.Script.Serialization
Imports RalnoRex.com.glory.fcc.service

Public Class frmCashGloryV2Command

    ''' <summary>
    ''' Only a starting value; the Load handler replaces it with the resolved address and closes the
    ''' form if none is found.
    ''' </summary>
    Private m_glory_ip As String = "192.168.1.25"
    Public m_ValoreDaPagare As Decimal = 0.0
    ''' <summary>
    ''' Payment identifier the caller sets before showing the form; Load uses it first when looking
    ''' up the machine address.
    ''' </summary>
    Public m_PagamentoID As String = String.Empty
    Public m_dtPagamenti As DataTable = New DataTable

    ''' <summary>
    ''' Colour per stock status: a denomination's Status value indexes this array, so 0 (EMP) paints
    ''' the STATO cell red and 4 (FULL) paints it blue.
    ''' </summary>
    Private bkColors() As Color = New Color() {Color.Red,
                                                                                Color.Yellow,
                                                                                Color.Green,
                                                                                Color.Aqua,
                                                                                Color.Blue}

    ''' <summary>
    ''' Option and type codes placed into requests: inventory scope, the partial-collection type,
    ''' the cash type used by collect requests, and the two devid values assigned to denominations
    ''' by their value in hundredths.
    ''' </summary>
    Public Shared FCC_REQ_All_INV As Integer = 0
    Public Shared FCC_REQ_MACHINE_INV As Integer = 1
    Public Shared FCC_REQ_DISPENSABLE_INV As Integer = 2
    Public Shared FCC_REQ_CASSETTE_INV As Integer = 3
    Public Shared COLLECT_PRTL_TYPE_CASH As Integer = 1
    Public Shared COLLECT_PRTL_TYPE_FILE As Integer = 2
    Public Shared FCC_REQ_COLLECTION_CASH_INFO As Integer = 5
    Public Shared DEVID_RBW100 As Integer = 1
    Public Shared DEVID_RCW100 As Integer = 2

    ''' <summary>
    ''' Collection destinations; btnAllineaBanconote_Click sends FCC_REQ_COLLECTION_TO_CST.
    ''' </summary>
    Public FCC_REQ_COLLECTION_TO_CST As Integer = 0
    Public FCC_REQ_COLLECTION_TO_EXIT As Integer = 1

    ''' <summary>
    ''' Declared WithEvents so that the *Completed handlers below receive the results of the Async
    ''' calls; Load sets its Url and Timeout before the timer first uses it.
    ''' </summary>
    Private WithEvents clsBrueBoxService As New BrueBoxService
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' ridisegno
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

    End Sub

    ''' <summary>
    ''' Escape closes the dialog with Cancel; F10 edits the comma-separated minimum levels kept in
    ''' My.Settings.GloryLevel.
    ''' </summary>
    Private Sub frmCashGloryCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        If e.KeyCode = Keys.F10 Then

            Dim glory_liv As String = InputBox("Imposta i livelli", "Livelli Glory", My.Settings.GloryLevel)
            ' InputBox returns an empty string on Cancel, so an empty answer keeps the stored
            ' levels unchanged.
            If glory_liv <> String.Empty Then
                My.Settings.GloryLevel = glory_liv
                My.Settings.Save()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Resolves the machine address, hides administrative buttons for restricted logins, points the
    ''' service proxy at the machine and starts polling.
    ''' </summary>
    Private Sub frmCashGloryCommand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Address order: first the one tied to m_PagamentoID, then the GLORYAPI entry; a non-empty
        ' PagamentiIpCustom setting overrides both.
        m_glory_ip = getvneIPByPagamento(m_PagamentoID)

        If m_glory_ip = String.Empty Then
            m_glory_ip = getvneIP("GLORYAPI")
        End If

        If My.Settings.PagamentiIpCustom <> String.Empty Then
            m_glory_ip = My.Settings.PagamentiIpCustom
        End If

        ' Without an address the proxy URL would be invalid, so the form reports the error and
        ' closes before the timer is enabled.
        If m_glory_ip = String.Empty Then
            MsgBox("Attenzione, errore configurazione ip!", MsgBoxStyle.Critical)
            Me.Close()
            Return
        End If


        ' A login whose RFID text contains NP, in any case, loses the payout, door, reset,
        ' alignment, cash box and web page buttons; deposit, restart, exit cover and slip printing
        ' stay visible.
        If m_Login_RFID.ToUpper.Contains("NP") Then

            btnPrelievoStandard.Visible = False
            btnSbloccaSafeDoor.Visible = False
            btnSpostaInValigia.Visible = False
            btnAllineaMonete.Visible = False
            btnBloccaSafeDoor.Visible = False
            btnAzzeraCashbox.Visible = False
            btnReset.Visible = False
            btnPrelievoTagli.Visible = False
            btnWebApp.Visible = False

        End If

        clsBrueBoxService.Url = "http://" & m_glory_ip & "/axis2/services/BrueBoxService"
        ' This short timeout limits how long each synchronous status check can block the UI
        ' thread. getGloryPrelievo raises it to 5000 ms and leaves it there for all later calls.
        clsBrueBoxService.Timeout = 2500
        tTimerStatus.Enabled = True

    End Sub

    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends a PowerControl request with option type 1 synchronously; a
    ''' result of "0" counts as success.
    ''' </summary>
    Private Sub bntRiavvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntRiavvio.Click

        If MsgBoxExt("Vuoi riavviare la cassa automatica?") = DialogResult.OK Then

            Dim clsRequest As New PowerControlRequestType
            Dim clsResponse As New PowerControlResponseType

            Me.Cursor = Cursors.WaitCursor

            ' This request passes 1 as Id, while SeqNo is a fresh GUID on every call.
            clsRequest.Id = 1
            clsRequest.SeqNo = System.Guid.NewGuid.ToString
            clsRequest.Option = New PowerControlOptionType()
            clsRequest.Option.type = 1

            Try
                clsResponse = clsBrueBoxService.PowerControlOperation(clsRequest)

                If clsResponse.result.ToString = "0" Then
                    MsgAlert("Cassa automatica riavviata con successo!")
                Else
                    MsgBoxExt("Errore riavvio cassa automatica")
                End If

            Catch ex As Exception
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End Try

            ' Reached after both success and failure, because the Try catches every exception.
            Me.Cursor = Cursors.Default

        End If

    End Sub
    ''' <summary>
    ''' Toggles a deposit session, using btnVersamento.Tag as the state: "R" means idle and starts
    ''' cash-in, and any other Tag ends it. The timer stays off for the whole session, so inventory
    ''' refreshes do not run while notes are being counted.
    ''' </summary>
    Private Sub bntRicarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVersamento.Click


        Dim clsRequest As New PowerControlRequestType
        Dim clsResponse As New PowerControlResponseType

        Me.Cursor = Cursors.WaitCursor

        If btnVersamento.Tag = "R" Then

            tTimerStatus.Enabled = False

            btnVersamento.Tag = "I"
            btnVersamento.Text = "STOP VERSAMENTO"
            btnVersamento.BackColor = Color.Orange

            Dim request = New StartCashinRequestType()

            request.Id = System.Guid.NewGuid.ToString()
            request.SeqNo = System.Guid.NewGuid.ToString()

            Try

                ' The start is sent asynchronously. The other cash and door buttons are disabled
                ' only after the request is handed off without an exception.
                clsBrueBoxService.StartCashinOperationAsync(request)

                btnPrelievoStandard.Enabled = False
                btnPrelievoTagli.Enabled = False
                bntRiavvio.Enabled = False
                btnSpostaInValigia.Enabled = False
                btnReset.Enabled = False
                btnApriExitCover.Enabled = False
                btnSbloccaSafeDoor.Enabled = False
                btnBloccaSafeDoor.Enabled = False

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        Else

            btnVersamento.Tag = "R"
            btnVersamento.Text = "VERSAMENTO"
            btnVersamento.BackColor = Color.FromArgb(255, 255, 255)

            ' Ends the session; the counted total arrives later in
            ' clsBrueBoxService_EndCashinOperationCompleted, which prints the receipt.
            Dim request = New EndCashinRequestType()

            request.Id = 1
            request.SeqNo = System.Guid.NewGuid.ToString()

            Try

                clsBrueBoxService.EndCashinOperationAsync(request)

                btnPrelievoStandard.Enabled = True
                btnPrelievoTagli.Enabled = True
                bntRiavvio.Enabled = True
                btnSpostaInValigia.Enabled = True
                btnReset.Enabled = True
                btnApriExitCover.Enabled = True
                btnSbloccaSafeDoor.Enabled = True
                btnBloccaSafeDoor.Enabled = True

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            ' Polling resumes whether or not ending the session threw.
            tTimerStatus.Enabled = True

        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads an amount from the numeric keypad dialog; a value of zero or below sends nothing to
    ''' the machine.
    ''' </summary>
    Private Sub btnPrelievoStandard_Click(sender As Object, e As EventArgs) Handles btnPrelievoStandard.Click

        Dim objFrm As New frmTastieraNumerica
        Dim nValue As Decimal = 0.0

        objFrm.m_Title = "PRELIEVO CASSA"
        objFrm.ShowDialog()
        nValue = objFrm.m_Value
        objFrm.Dispose()

        If nValue > 0 Then
            getGloryPrelievo(nValue)
        End If

    End Sub

    ''' <summary>
    ''' Pays out nValue synchronously with a ChangeOperation and prints a PRELIEVO receipt when the
    ''' result is "0". The timer is paused for the call and restarted afterwards, also after an
    ''' exception.
    ''' </summary>
    Function getGloryPrelievo(ByVal nValue As Decimal) As ChangeResponseType

        Dim clsResponse As New ChangeResponseType
        Dim clsRequest As New ChangeRequestType

        tTimerStatus.Enabled = False

        clsRequest.Id = System.Guid.NewGuid.ToString()
        clsRequest.SeqNo = System.Guid.NewGuid.ToString()
        ' Amount is the negated value in hundredths, as text: 12.5 formats as 12.50, times 100
        ' gives 1250, and "-1250" is sent.
        clsRequest.Amount = CStr(-CLng(Format(Convert.ToDouble(nValue), "##0.#0") * 100))

        Try
            ' Payouts get a longer timeout; it is not restored afterwards, so later status checks
            ' also wait up to 5000 ms.
            clsBrueBoxService.Timeout = 5000
            clsResponse = clsBrueBoxService.ChangeOperation(clsRequest)

            If clsResponse.result = "0" Then
                StampaRicevuta80MM("PRELIEVO", nValue)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        tTimerStatus.Enabled = True

        ' On an exception the caller receives the empty response created above.
        Return clsResponse

    End Function

    ''' <summary>
    ''' Opens the denomination payout panel the same way btnPrelievoTagli_Click does; the Boolean it
    ''' returns keeps its default value of False.
    ''' </summary>
    Function getGloryPrelievoDistinta(ByVal nValue As Decimal) As Boolean

        tTimerStatus.Enabled = False

        pnlPrelievo.Visible = True

        Dim bResponse As Boolean
        Dim nCurrentIndex As Integer = 0

        lblTitoloPrelievo.Text = "PRELIEVO DI CASSA"

        dgPrelievo.DefaultCellStyle.Font = New Font("Verdana", 14)
        dgPrelievo.RowTemplate.Height = 40
        dgPrelievo.Rows.Clear()

        ' Stops before the last grid row, which is the summary row added by the merge pass, and
        ' copies only denominations whose second column (the quantity) is above zero.
        For nCurrentIndex = 0 To dgLivelli.Rows.Count - 2
            If dgLivelli.Item(1, nCurrentIndex).Value > 0 Then
                dgPrelievo.Rows.Add(dgLivelli.Item(0, nCurrentIndex).Value, dgLivelli.Item(1, nCurrentIndex).Value)
            End If
        Next

        dgPrelievo.ClearSelection()

        Return bResponse

    End Function


    ''' <summary>
    ''' Queues two asynchronous inventory requests, dispensable stock first and then all stock; both
    ''' results arrive in clsBrueBoxService_InventoryOperationCompleted.
    ''' </summary>
    Private Sub getGloryLivelli()

        dgLivelli.DefaultCellStyle.Font = New Font("Verdana", 14)
        dgLivelli.RowTemplate.Height = 50

        Try

            Dim clsRequest As New InventoryRequestType

            clsRequest.Id = System.Guid.NewGuid.ToString()
            clsRequest.SeqNo = System.Guid.NewGuid.ToString()
            clsRequest.Option = New InventoryOptionType()
            clsRequest.Option.type = FCC_REQ_DISPENSABLE_INV
            clsBrueBoxService.InventoryOperationAsync(clsRequest)

            ' Spaces the two requests 250 ms apart on the UI thread; the merge branch of the
            ' handler expects the rows built from the other reply to be present already.
            Thread.Sleep(250)

            clsRequest.Id = System.Guid.NewGuid.ToString()
            clsRequest.SeqNo = System.Guid.NewGuid.ToString()
            clsRequest.Option = New InventoryOptionType()
            clsRequest.Option.type = FCC_REQ_All_INV
            clsBrueBoxService.InventoryOperationAsync(clsRequest)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try


    End Sub

    ''' <summary>
    ''' Fills dgLivelli from an inventory reply. A Cash(0).type of 4 clears the grid and adds one
    ''' row per denomination. A type of 3 merges into those rows, adds missing notes, appends the
    ''' summary row, writes the minimum levels and uploads the CSV. A reply with an error or a
    ''' nonzero result leaves the grid untouched.
    ''' </summary>
    Private Sub clsBrueBoxService_InventoryOperationCompleted(sender As Object, e As InventoryOperationCompletedEventArgs) Handles clsBrueBoxService.InventoryOperationCompleted

        Dim nCurrentIndex As Integer = 0
        Dim nCurrentRowIndex As Integer = 0
        Dim nDenominationRows() As DenominationType
        Dim nTotalRecycler As Integer
        Dim nTotalCashBox As Integer
        Dim nTotalPiece As Decimal = 0.0
        Dim nTotalAmount As Decimal = 0.0
        Dim nTotalCashBoxAmount As Decimal = 0.0
        Dim lngRowCount As Integer = 0

        If e.Error Is Nothing Then

            If e.Result.result = 0 Then

                ' Layout is suspended while rows are added and resumed at the end of the
                ' successful branch.
                Me.SuspendLayout()

                If e.Result.Cash(0).type = 4 Then

                    'svuoto la tabella
                    dgLivelli.Rows.Clear()

                    nDenominationRows = e.Result.Cash(0).Denomination

                    ' A reply with no denominations adds no rows, yet the grid has already
                    ' been cleared.
                    If nDenominationRows.GetLength(0) > 0 Then

                        For nCurrentIndex = 0 To (nDenominationRows.GetLength(0) - 1)

                            ' fv is divided by 100, so 500 gives 5 and 20 gives 0.2.
                            Dim nCurrTaglio As Decimal = nDenominationRows(nCurrentIndex).fv / 100
                            Dim nCurrHopper As Integer = 0
                            Dim nCurrCashBox As Integer = 0
                            Dim nCurrLivello As String = nDenominationRows(nCurrentIndex).Status
                            Dim nCurrStookStatus As String = String.Empty

                            ' Status values 0 to 4 map to EMP, LOW, EXIST, HIGH and FULL; any
                            ' other value leaves the text empty.
                            Select Case nCurrLivello
                                Case 0
                                    nCurrStookStatus = "EMP"
                                Case 1
                                    nCurrStookStatus = "LOW"
                                Case 2
                                    nCurrStookStatus = "EXIST"
                                Case 3
                                    nCurrStookStatus = "HIGH"
                                Case 4
                                    nCurrStookStatus = "FULL"
                            End Select

                            ' Rows are added only for devid 2 and devid 1, with zeros in the
                            ' fourth and fifth columns; the merge pass fills the CASHBOX value
                            ' later.
                            If nDenominationRows(nCurrentIndex).devid = 2 Then

                                nTotalRecycler = nTotalRecycler + 1

                                dgLivelli.Rows.Add( _
                                                    CDec(FormatNumber(nCurrTaglio, 2)), _
                                                    nDenominationRows(nCurrentIndex).Piece, _
                                                    FormatNumber(nCurrTaglio * nDenominationRows(nCurrentIndex).Piece, 2), _
                                                    nCurrHopper, _
                                                    nCurrCashBox, _
                                                    nCurrStookStatus _
                                                  )

                            End If

                            If nDenominationRows(nCurrentIndex).devid = 1 Then

                                nTotalCashBox = nTotalCashBox + 1

                                dgLivelli.Rows.Add( _
                                                    CDec(FormatNumber(nCurrTaglio, 2)), _
                                                    nDenominationRows(nCurrentIndex).Piece, _
                                                    FormatNumber(nCurrTaglio * nDenominationRows(nCurrentIndex).Piece, 2), _
                                                    nCurrHopper, _
                                                    nCurrCashBox, _
                                                    nCurrStookStatus _
                                                  )

                            End If

                            ' The STATO cell of the last row in the grid is coloured from bkColors
                            ' according to Status.
                            dgLivelli("STATO", dgLivelli.Rows.Count - 1).Style.BackColor = bkColors(CInt(nDenominationRows(nCurrentIndex).Status))

                            ' These totals are accumulated but not shown by this pass; the summary
                            ' row is written only by the type 3 branch, from its own locals.
                            nTotalPiece += nDenominationRows(nCurrentIndex).Piece
                            nTotalAmount += nCurrTaglio * nDenominationRows(nCurrentIndex).Piece

                        Next

                    End If

                    ' Sorting by TAGLIO puts the denominations in ascending order before the merge
                    ' pass searches them. The order also decides which minimum level from the
                    ' settings each row receives.
                    dgLivelli.Sort(dgLivelli.Columns("TAGLIO"), System.ComponentModel.ListSortDirection.Ascending)
                    dgLivelli.ClearSelection()

                End If

                ' Merge pass: for each denomination in this reply, CASHBOX becomes this reply's
                ' quantity minus the QUANTITA already shown.
                If e.Result.Cash(0).type = 3 Then

                    nDenominationRows = e.Result.Cash(0).Denomination

                    If nDenominationRows.GetLength(0) > 0 Then

                        For nCurrentIndex = 0 To (nDenominationRows.GetLength(0) - 1)

                            Dim nCurrTaglio As Decimal = nDenominationRows(nCurrentIndex).fv / 100
                            Dim nCurrQuantita As Integer = nDenominationRows(nCurrentIndex).Piece
                            Dim nCurrLivello As String = nDenominationRows(nCurrentIndex).Status
                            Dim nCurrStookStatus As String = String.Empty

                            Select Case nCurrLivello
                                Case 0
                                    nCurrStookStatus = "EMP"
                                Case 1
                                    nCurrStookStatus = "LOW"
                                Case 2
                                    nCurrStookStatus = "EXIST"
                                Case 3
                                    nCurrStookStatus = "HIGH"
                                Case 4
                                    nCurrStookStatus = "FULL"
                            End Select

                            Dim nTagliDaAggiungere As Boolean = False

                            For nCurrentRowIndex = 0 To dgLivelli.Rows.Count - 1

                                ' Cells are matched on the value rounded to two decimals; if
                                ' several rows match, each of them is updated.
                                If dgLivelli.Rows(nCurrentRowIndex).Cells("TAGLIO").Value = CDec(FormatNumber(nCurrTaglio, 2)).ToString Then

                                    nTagliDaAggiungere = True

                                    ' Example: this reply reports 25 notes of 10 and the row shows
                                    ' QUANTITA 15. CASHBOX becomes 10, the row's TOTALE of 150 is
                                    ' added to nTotalAmount, and 100 is added to the cash box
                                    ' amount.
                                    dgLivelli.Rows(nCurrentRowIndex).Cells("CASHBOX").Value = nCurrQuantita - dgLivelli.Rows(nCurrentRowIndex).Cells("QUANTITA").Value

                                    nTotalAmount += dgLivelli.Rows(nCurrentRowIndex).Cells("TOTALE").Value
                                    nTotalCashBoxAmount += nCurrTaglio * dgLivelli.Rows(nCurrentRowIndex).Cells("CASHBOX").Value

                                End If

                            Next

                            ' An unmatched denomination is added only when its count is positive
                            ' and its value is above 2. It gets QUANTITA 0 with the count in the
                            ' fourth column, and its full value counts toward the cash box amount.
                            If Not nTagliDaAggiungere And nCurrQuantita > 0 And nCurrTaglio > 2 Then

                                dgLivelli.Rows.Add(CDec(FormatNumber(nCurrTaglio, 2)),
                                                   0,
                                                   FormatNumber(Convert.ToDouble(nCurrTaglio * nDenominationRows(nCurrentIndex).Piece), 2),
                                                   nCurrQuantita,
                                                   0,
                                                   nCurrStookStatus)

                                dgLivelli("STATO", dgLivelli.Rows.Count - 1).Style.BackColor = bkColors(CInt(nCurrLivello))

                                nTotalCashBoxAmount += FormatNumber(Convert.ToDouble(nCurrTaglio * nDenominationRows(nCurrentIndex).Piece), 2)


                            End If

                        Next

                    End If

                    ' Summary row: the first cell holds the text QUANTITA and the second holds the
                    ' matched rows' total; TOTALE gets the cash box amount plus that total, and
                    ' CASHBOX gets the cash box total. Other code skips this row by its last
                    ' position or detects it by that text.
                    lngRowCount = dgLivelli.Rows.Add("QUANTITA", FormatCurrency(nTotalAmount, 2))

                    dgLivelli.Rows(lngRowCount).DefaultCellStyle.BackColor = Color.FromArgb(0, 0, 192)
                    dgLivelli.Rows(lngRowCount).DefaultCellStyle.ForeColor = Color.FromArgb(255, 255, 255)
                    dgLivelli.Rows(lngRowCount).Cells("TOTALE").Value = FormatCurrency(CDec(nTotalCashBoxAmount + nTotalAmount), 2)
                    dgLivelli.Rows(lngRowCount).Cells("CASHBOX").Value = FormatCurrency(CDec(nTotalCashBoxAmount), 2)

                    ' Minimum levels from the comma-separated setting are assigned by row position
                    ' after sorting, skipping the summary row. With fewer values than rows, the
                    ' index error is swallowed and the remaining rows keep their LIVELLO; for
                    ' example, "10,20" over four rows sets only the first two.
                    For nCurrentIndex = 0 To dgLivelli.Rows.Count - 2

                        Dim nLivelliMinimi() As String = My.Settings.GloryLevel.ToString.Split(",")

                        Try
                            dgLivelli.Rows(nCurrentIndex).Cells("LIVELLO").Value = nLivelliMinimi(nCurrentIndex).ToString
                        Catch ex As Exception

                        End Try

                    Next

                    ' Uploads the grid as CSV, together with the configured CassaID, each time a
                    ' merge pass completes.
                    setCassaAutomaticaLevelLive(My.Settings.CassaID, getCashMaticLevelCsv)

                End If

                Me.ResumeLayout()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the machine's web page at the resolved address with the default handler for http
    ''' links.
    ''' </summary>
    Private Sub btnWebApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebApp.Click
        Dim sSito As String = "http://" & m_glory_ip
        System.Diagnostics.Process.Start(sSito)
    End Sub
    ''' <summary>
    ''' Sends a reset synchronously after confirmation; a nonzero result or an exception is only
    ''' reported.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        If MsgBoxExt("Vuoi fare il reset la cassa automatica?") = System.Windows.Forms.DialogResult.OK Then

            Dim request = New ResetRequestType()
            Dim response = New ResetResponseType()

            request.Id = System.Guid.NewGuid.ToString
            request.SeqNo = System.Guid.NewGuid.ToString

            Try
                response = clsBrueBoxService.ResetOperation(request)
                If response.result <> 0 Then
                    MsgBox("Reset could not be achieved.")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Unlock, lock and exit cover follow the same pattern: a confirmation, a synchronous request
    ''' with option type 1 where an option exists, and a message on a nonzero result or an
    ''' exception.
    ''' </summary>
    Private Sub btnSbloccaSafeDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSbloccaSafeDoor.Click

        If MsgBoxExt("Vuoi sbloccare la Safe Door?") = DialogResult.OK Then

            Dim request As UnLockUnitRequestType = New UnLockUnitRequestType()
            Dim response As UnLockUnitResponseType = New UnLockUnitResponseType()

            request.Id = 1
            request.SeqNo = System.Guid.NewGuid.ToString()
            request.Option = New UnLockUnitOptionType()
            request.Option.type = 1

            Try
                response = clsBrueBoxService.UnLockUnitOperation(request)
                If response.result <> 0 Then
                    MsgBox("UnLockUnit failed. " + response.result, MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        End If

    End Sub
    Private Sub btnBloccaSafeDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaSafeDoor.Click

        If MsgBoxExt("Vuoi bloccare la Safe Door?") = System.Windows.Forms.DialogResult.OK Then

            Dim request As LockUnitRequestType = New LockUnitRequestType()
            Dim response As LockUnitResponseType = New LockUnitResponseType()

            request.Id = System.Guid.NewGuid.ToString()
            request.SeqNo = System.Guid.NewGuid.ToString()
            request.Option = New LockUnitOptionType()
            request.Option.type = 1

            Try
                response = clsBrueBoxService.LockUnitOperation(request)
                If response.result <> 0 Then
                    MsgBox("LockUnit failed. " + response.result, MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        End If

    End Sub

    Private Sub btnApriExitCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApriExitCover.Click

        If MsgBoxExt("Vuoi aprire Exit Cover ?") = DialogResult.OK Then

            Dim request As OpenExitCoverRequestType = New OpenExitCoverRequestType()
            Dim response As OpenExitCoverResponseType = New OpenExitCoverResponseType()


            request.Id = System.Guid.NewGuid.ToString()
            request.SeqNo = System.Guid.NewGuid.ToString()

            Try
                response = clsBrueBoxService.OpenExitCoverOperation(request)
                If response.result <> 0 Then
                    MsgBox("OpenExitCover failed. " + response.result, MsgBoxStyle.Critical)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Prints a movement receipt with the type, amount, user, date and time. It returns False only
    ''' when the printer status check fails; with any other StampaPreconto value it prints nothing
    ''' and returns True.
    ''' </summary>
    Private Function StampaRicevuta80MM(Optional ByVal sTipoMovimneto As String = "", Optional ByVal sImportoMovimento As Decimal = 0, Optional ByVal sNomeStampante As String = "") As Boolean

        Dim objPrintPreconto As New clsPrint80mm
        Dim sPrintPreconto As String = String.Empty
        Dim bIsStampante As Boolean = False
        Dim sIp As String = String.Empty
        Dim bPrintResponse As Boolean = True

        ' Any failing statement is skipped and execution continues with the next one, so a print
        ' error does not reach the caller or change the result.
        On Error Resume Next

        'get-strategia di stampa
        sPrintPreconto = My.Settings.StampaPreconto

        If sPrintPreconto = "Driver Windows 80mm" Or sPrintPreconto = "Stampante di Reparto" Then

            'seleziono la stampante
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                objPrintPreconto.m_printer_name = My.Settings.StampantePreconto
            End If

            If sPrintPreconto = "Stampante di Reparto" Then
                ' For a department printer the lookup may return an IP address, which selects the
                ' escpos network path, or a printer name, which replaces the name set above.
                Dim sResponse As String = getDriverStampante(My.Settings.StampantePreconto)
                If getIpIsValid(sResponse) Then
                    bIsStampante = True
                    sIp = sResponse
                Else
                    bIsStampante = False
                    sNomeStampante = sResponse
                End If
            End If

            ' A printer name passed by the caller takes precedence over both.
            If sNomeStampante <> String.Empty Then
                objPrintPreconto.m_printer_name = sNomeStampante
            End If

            objPrintPreconto.PrintIntestazioneAzienda(1, 9)

            objPrintPreconto.PrintRow(String.Empty, 0, 10, False)
            objPrintPreconto.PrintRow("TIPO: " & sTipoMovimneto.ToUpper, 0, 11, True)
            objPrintPreconto.PrintRow(String.Empty, 0, 10, False)
            objPrintPreconto.PrintRow("IMPORTO: EURO " & FormatNumber(sImportoMovimento, 2), 0, 11, True)
            objPrintPreconto.PrintRow(String.Empty, 0, 10, False)
            ' Guards the ToUpper call below against a missing login name.
            If m_Login_Name Is Nothing Then
                m_Login_Name = String.Empty
            End If
            objPrintPreconto.PrintRow("UTENTE: " & m_Login_Name.ToUpper, 0, 11, True)
            objPrintPreconto.PrintRow(String.Empty, 0, 10, False)
            objPrintPreconto.PrintRow(Today & "  " & TimeOfDay, 2, 10, False)
            objPrintPreconto.PrintRow(String.Empty, 0, 10, False)

            ' Driver path: a non-empty status text from getStatusPrint means the printer is not
            ' ready, so nothing is sent and False is returned.
            If bIsStampante = False Then

                If getStatusPrint(objPrintPreconto.m_printer_name) <> String.Empty Then
                    Return False
                End If

                objPrintPreconto.Print()

            Else

                ' Network path: the status query must succeed before the buffered rows are sent.
                objPrintPreconto.m_esc_pos_ip = sIp

                If objPrintPreconto.escposSendGetStatus = False Then
                    Return False
                End If

                objPrintPreconto.PrintEscPos()

            End If

        End If

        objPrintPreconto = Nothing

        Return bPrintResponse

    End Function

    ''' <summary>
    ''' Totals a finished deposit as the sum of fv times Piece, divided by 100. For example, fv 2000
    ''' with 3 pieces plus fv 500 with 2 pieces gives 60 + 10 = 70. It then prints the receipt and
    ''' shows the amount; nothing is printed when the reply has no denominations or a nonzero
    ''' result.
    ''' </summary>
    Private Sub clsBrueBoxService_EndCashinOperationCompleted(sender As Object, e As EndCashinOperationCompletedEventArgs) Handles clsBrueBoxService.EndCashinOperationCompleted

        Dim nCurrentIndex As Integer = 0
        Dim nTotalAmount As Decimal = 0.0

        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical)
        ElseIf e.Result.result = "0" Then

            If e.Result.Cash.Denomination IsNot Nothing Then

                For nCurrentIndex = 0 To e.Result.Cash.Denomination.Length - 1
                    nTotalAmount += (CDec(e.Result.Cash.Denomination(nCurrentIndex).fv) * CDec(e.Result.Cash.Denomination(nCurrentIndex).Piece)) / 100
                Next

                'stampo lo scontrino
                StampaRicevuta80MM("VERSAMENTO", nTotalAmount)

                'apro la modale
                MsgBoxExt("HAI FATTO UN VERSAMENTO DI " & ChrW(&H20AC) & " " & FormatNumber(nTotalAmount, 2))

            End If

        End If

    End Sub

    ''' <summary>
    ''' When the result is "0", divides the paid-out Amount by 100 (1250 becomes 12.50), prints a
    ''' PRELIEVO receipt and shows the amount.
    ''' </summary>
    Private Sub clsBrueBoxService_ChangeOperationCompleted(sender As Object, e As ChangeOperationCompletedEventArgs) Handles clsBrueBoxService.ChangeOperationCompleted

        If e.Result.result = "0" Then

            Dim nCurrentAmount As Decimal = e.Result.Amount / 100

            'stampo lo scontrino
            StampaRicevuta80MM("PRELIEVO", nCurrentAmount)

            'apro la modale
            MsgBoxExt("HAI FATTO UN PRELIEVO DI " & ChrW(&H20AC) & " " & FormatNumber(nCurrentAmount, 2))

        End If

    End Sub

    ''' <summary>
    ''' Prints the stock slip from dgLivelli with the same printer selection as StampaRicevuta80MM,
    ''' except that a department printer without an IP keeps the configured name.
    ''' </summary>
    Private Sub StampaDistinta()

        Dim objPrintDistinta As New clsPrint80mm
        Dim sPrintDistinta As String = String.Empty
        Dim bIsStampante As Boolean = False
        Dim sIp As String = String.Empty
        Dim nCurrentIndex As Integer = 0

        On Error Resume Next

        'get-strategia di stampa
        sPrintDistinta = My.Settings.StampaPreconto

        If sPrintDistinta = "Driver Windows 80mm" Or sPrintDistinta = "Stampante di Reparto" Then

            'seleziono la stampante
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                objPrintDistinta.m_printer_name = My.Settings.StampantePreconto
            End If

            If sPrintDistinta = "Stampante di Reparto" Then
                Dim sResponse As String = getDriverStampante(My.Settings.StampantePreconto)
                If getIpIsValid(sResponse) Then
                    bIsStampante = True
                    sIp = sResponse
                Else
                    bIsStampante = False
                End If
            End If

            objPrintDistinta.PrintIntestazioneAzienda(1, 9)

            objPrintDistinta.PrintRow(String.Empty, 0, 10, False)
            objPrintDistinta.PrintRow("STAMPA DISTINTA CASSA AUTOMATICA", 1, 10, True)
            objPrintDistinta.PrintRow(String.Empty, 0, 10, False)

            objPrintDistinta.PrintRow(" TAGLIO          HOP          VAL             TOT  ", 0, 10, True)

            ' Every row is printed, including the summary row, which is recognised by the QUANTITA
            ' text in TAGLIO and printed in bold with its own spacing.
            For nCurrentIndex = 0 To dgLivelli.Rows.Count - 1

                Dim cTaglio As String = dgLivelli("TAGLIO", nCurrentIndex).Value
                Dim cTotale As String = dgLivelli("TOTALE", nCurrentIndex).Value

                If dgLivelli("TAGLIO", nCurrentIndex).Value.ToString.ToUpper = "QUANTITA" Then
                    objPrintDistinta.PrintRow(cTaglio & "            " & dgLivelli("QUANTITA", nCurrentIndex).Value & "        " & dgLivelli("CASHBOX", nCurrentIndex).Value & "                   " & cTotale, 0, 10, True)
                Else
                    objPrintDistinta.PrintRow(cTaglio & "              " & dgLivelli("QUANTITA", nCurrentIndex).Value & "            " & dgLivelli("CASHBOX", nCurrentIndex).Value & "          " & cTotale, 0, 10, False)
                End If

            Next

            objPrintDistinta.PrintRow(String.Empty, 0, 10, False)
            If m_Login_Name Is Nothing Then
                m_Login_Name = String.Empty
            End If
            objPrintDistinta.PrintRow("UTENTE: " & m_Login_Name.ToUpper, 0, 10, True)
            objPrintDistinta.PrintRow(String.Empty, 0, 10, False)
            objPrintDistinta.PrintRow(Today & "  " & TimeOfDay, 2, 10, False)
            objPrintDistinta.PrintRow(String.Empty, 0, 10, False)

            ' Both early returns abandon the slip when the printer reports a problem; errors
            ' elsewhere are skipped by On Error Resume Next.
            If bIsStampante = False Then
                If getStatusPrint(objPrintDistinta.m_printer_name) <> String.Empty Then
                    Return
                End If
                objPrintDistinta.Print()
            Else
                objPrintDistinta.m_esc_pos_ip = sIp
                If objPrintDistinta.escposSendGetStatus = False Then
                    Return
                End If
                objPrintDistinta.PrintEscPos()
            End If


        End If

        objPrintDistinta = Nothing

    End Sub
    ''' <summary>
    ''' Collects notes above their minimum level: for each denomination worth at least 5 (500 after
    ''' multiplying by 100) whose QUANTITA exceeds LIVELLO, the excess is sent in a single
    ''' CollectOperation with FCC_REQ_COLLECTION_TO_CST.
    ''' </summary>
    Private Sub btnAllineaBanconote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpostaInValigia.Click

        If MsgBoxExt("Vuoi spostare le banconote in eccesso ai livelli impostati?") = System.Windows.Forms.DialogResult.OK Then

            Dim clsRequest As CollectRequestType
            Dim clsDenomination As DenominationType
            Dim arrDenominations As List(Of DenominationType)
            Dim nCurrentIndex As Integer = 0

            Me.Cursor = Cursors.WaitCursor

            clsRequest = New CollectRequestType()
            arrDenominations = New List(Of DenominationType)

            clsRequest.Id = System.Guid.NewGuid.ToString
            clsRequest.SeqNo = System.Guid.NewGuid.ToString
            clsRequest.Option = New CollectOptionType()
            clsRequest.Option.type = FCC_REQ_COLLECTION_TO_CST

            clsRequest.Partial = New CollectPartialType()
            clsRequest.Partial.type = COLLECT_PRTL_TYPE_CASH

            clsRequest.Cash = New CashType()
            clsRequest.Cash.type = FCC_REQ_COLLECTION_CASH_INFO

            ' The summary row is skipped. Non-numeric cells are overwritten with 0 in the grid
            ' itself, so the conversions below cannot fail.
            For nCurrentIndex = 0 To dgLivelli.Rows.Count - 2

                If Not IsNumeric(dgLivelli("TAGLIO", nCurrentIndex).Value) Then
                    dgLivelli("TAGLIO", nCurrentIndex).Value = 0
                End If

                If Not IsNumeric(dgLivelli("QUANTITA", nCurrentIndex).Value) Then
                    dgLivelli("QUANTITA", nCurrentIndex).Value = 0
                End If

                If Not IsNumeric(dgLivelli("LIVELLO", nCurrentIndex).Value) Then
                    dgLivelli("LIVELLO", nCurrentIndex).Value = 0
                End If

                ' The value is multiplied by 100 and truncated: 0.5 gives 50 and 20 gives 2000.
                ' Values below 500 are never collected here.
                Dim nCurrentTaglio As String = Int(CDec(dgLivelli("TAGLIO", nCurrentIndex).Value) * 100)
                Dim nCurrentQuantita As Integer = Int(dgLivelli("QUANTITA", nCurrentIndex).Value)
                Dim nCurrentLivello As Integer = Int(dgLivelli("LIVELLO", nCurrentIndex).Value)

                If nCurrentTaglio >= 500 And nCurrentQuantita > nCurrentLivello Then

                    clsDenomination = New DenominationType()

                    clsDenomination.cc = "EUR"
                    clsDenomination.fv = nCurrentTaglio

                    If 500 <= nCurrentTaglio Then
                        clsDenomination.devid = DEVID_RBW100
                    Else
                        clsDenomination.devid = DEVID_RCW100
                    End If

                    clsDenomination.Status = 0

                    If nCurrentQuantita > nCurrentLivello Then
                        ' Example: TAGLIO 20, QUANTITA 35 and LIVELLO 20 give fv 2000 and Piece
                        ' 15.
                        clsDenomination.Piece = nCurrentQuantita - nCurrentLivello
                    Else
                        clsDenomination.Piece = 0
                    End If

                    arrDenominations.Add(clsDenomination)

                End If

            Next

            ' No request is sent when no denomination exceeds its level; the cursor is reset in
            ' every case.
            If arrDenominations.Count > 0 Then
                clsRequest.Cash.Denomination = arrDenominations.ToArray

                Try

                    If clsBrueBoxService.CollectOperation(clsRequest).result = "0" Then
                        MsgBoxExt("Allineamento eseguito con sussesso.")
                    Else
                        MsgBox("Errore allineamento livelli banconote!", MsgBoxStyle.Critical)
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try

            End If

            Me.Cursor = Cursors.Default

        End If


    End Sub

    ''' <summary>
    ''' Both handlers only ask for confirmation and then report that the function is not available.
    ''' </summary>
    Private Sub btnPrelievoDenominazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllineaMonete.Click
        If MsgBoxExt("Vuoi allineare i livelli delle monete?") = System.Windows.Forms.DialogResult.OK Then
            MsgBox("Funzione non disponibile!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnAzzeraCashbox_Click(sender As Object, e As EventArgs) Handles btnAzzeraCashbox.Click
        If MsgBoxExt("Vuoi azzerare i valori del CashBox?") = System.Windows.Forms.DialogResult.OK Then
            MsgBox("Funzione non disponibile!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnStampaDistinta.Click
        StampaDistinta()
    End Sub

    ''' <summary>
    ''' Synchronous status probe used as a liveness check: any reply turns picStatus green and
    ''' returns True, and any exception turns it red and returns False. The content of the reply is
    ''' not examined.
    ''' </summary>
    Private Function getGloryStatus() As Boolean

        getGloryStatus = False

        Dim clsGetRequest As New StatusRequestType
        clsGetRequest.Id = System.Guid.NewGuid.ToString()
        clsGetRequest.SeqNo = System.Guid.NewGuid.ToString()
        clsGetRequest.Option = New StatusOptionType()
        clsGetRequest.Option.type = 0

        Me.Cursor = Cursors.WaitCursor

        Try

            clsBrueBoxService.GetStatus(clsGetRequest)
            picStatus.BackColor = Color.Green
            getGloryStatus = True

        Catch ex As Exception

            picStatus.BackColor = Color.Red
            getGloryStatus = False

        End Try

        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Polls every 2500 ms while the machine answers and refreshes the levels on each tick. After a
    ''' failed check the interval widens to 5000 ms and no inventory is requested.
    ''' </summary>
    Private Sub tTimerStatus_Tick(sender As Object, e As EventArgs) Handles tTimerStatus.Tick

        If getGloryStatus() Then
            tTimerStatus.Interval = 2500
            getGloryLivelli()
        Else
            tTimerStatus.Interval = 5000
        End If


    End Sub

    ''' <summary>
    ''' Builds the semicolon-separated CSV that is uploaded after each merge pass: one header line,
    ''' then one CRLF-terminated line per grid row.
    ''' </summary>
    Private Function getCashMaticLevelCsv() As String


        Dim nCurrentIndex As Integer = 0
        Dim sXMLContent As String = String.Empty

        On Error Resume Next

        'intestazione csv
        sXMLContent += "Taglio;Quantita;Livello;Recycler;Cashbox;Totale" & ControlChars.CrLf

        For nCurrentIndex = 0 To dgLivelli.Rows.Count - 1

            Dim sHopper As Integer = 0

            ' The third field is always 0 and the fourth is QUANTITA times TAGLIO. A row whose
            ' product cannot be computed, such as the summary row with text in TAGLIO, is dropped
            ' by On Error Resume Next instead of stopping the export.
            sXMLContent += _
                            dgLivelli("TAGLIO", nCurrentIndex).Value & ";" &
                            dgLivelli("QUANTITA", nCurrentIndex).Value & ";" &
                            sHopper & ";" &
                            dgLivelli("QUANTITA", nCurrentIndex).Value * dgLivelli("TAGLIO", nCurrentIndex).Value & ";" &
                            dgLivelli("CASHBOX", nCurrentIndex).Value & ";" &
                            dgLivelli("TOTALE", nCurrentIndex).Value & ControlChars.CrLf

        Next

        Return sXMLContent

    End Function

    ''' <summary>
    ''' Closing or cancelling the payout panel restarts the polling that was paused when the panel
    ''' opened.
    ''' </summary>
    Private Sub btnAnnullaPrelievo_Click(sender As Object, e As EventArgs) Handles btnChiudiPrelievo.Click, btnAnnullaPrelievo.Click
        tTimerStatus.Enabled = True
        pnlPrelievo.Visible = False
    End Sub

    ''' <summary>
    ''' Digit buttons append their text to the current cell only in the third column (the amount to
    ''' pay out), then recompute the panel total. Example: a cell holding 1 becomes 15 after
    ''' pressing 5, and at TAGLIO 20 that row adds 300.
    ''' </summary>
    Private Sub btnN1_Click(sender As Object, e As EventArgs) Handles btnN6.Click, btnN5.Click, btnN4.Click, btnN3.Click, btnN2.Click, btnN1.Click, btnN9.Click, btnN8.Click, btnN7.Click, btnN0.Click
        If dgPrelievo.CurrentCell IsNot Nothing AndAlso dgPrelievo.CurrentCell.ColumnIndex = 2 Then

            dgPrelievo.CurrentCell.Value = dgPrelievo.CurrentCell.Value & sender.Text

            Dim nRowIndex As Integer = 0
            Dim nTotale As Decimal = 0.0

            ' Rows with an empty or zero amount are left out of the total.
            For nRowIndex = 0 To dgPrelievo.Rows.Count - 1
                If dgPrelievo("PRPRELIEVO", nRowIndex).Value > 0 Then
                    nTotale += dgPrelievo("PRTAGLIO", nRowIndex).Value * dgPrelievo("PRPRELIEVO", nRowIndex).Value
                End If

            Next

            lblTitoloPrelievo.Text = "PRELIEVO DI CASSA " & ChrW(&H20AC) & " " & FormatNumber(nTotale, 2)

        End If
    End Sub

    ''' <summary>
    ''' Clears only the amount column; the total in the title is not recalculated until the next
    ''' digit is pressed.
    ''' </summary>
    Private Sub btnNClear_Click(sender As Object, e As EventArgs) Handles btnNClear.Click

        If dgPrelievo.CurrentCell IsNot Nothing AndAlso dgPrelievo.CurrentCell.ColumnIndex = 2 Then
            dgPrelievo.CurrentCell.Value = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Pays out the amounts entered in the panel with one synchronous CashoutOperation and prints a
    ''' receipt when the result is "0".
    ''' </summary>
    Private Sub btnConfermaPrelievo_Click(sender As Object, e As EventArgs) Handles btnConfermaPrelievo.Click

        Dim clsRequest As New CashoutRequestType
        Dim nCurrentIndex As Integer = 0
        Dim nObjectToPrelieveIndex As Integer = 0
        Dim nObjectToPrelieveCount As Integer = 0
        Dim clsCash As CashType
        Dim nTotal As Decimal = 0.0

        clsRequest.Id = System.Guid.NewGuid.ToString()
        clsRequest.SeqNo = System.Guid.NewGuid.ToString()
        clsRequest.SessionID = "1"

        ' The first pass counts the rows to pay so that the denomination array can be sized
        ' exactly; the second pass fills it in the same row order.
        For nCurrentIndex = 0 To dgPrelievo.Rows.Count - 1
            If dgPrelievo("PRPRELIEVO", nCurrentIndex).Value > 0 Then
                nObjectToPrelieveCount += 1
            End If
        Next

        If nObjectToPrelieveCount <> 0 Then

            clsCash = New CashType()
            clsCash.type = 2
            ' An upper bound of count - 1 gives exactly count elements.
            clsCash.Denomination = New DenominationType(nObjectToPrelieveCount - 1) {}
            nTotal = 0.0

            For nCurrentIndex = 0 To dgPrelievo.Rows.Count - 1

                If dgPrelievo("PRPRELIEVO", nCurrentIndex).Value > 0 Then

                    nObjectToPrelieveIndex += 1
                    clsCash.Denomination(nObjectToPrelieveIndex - 1) = New DenominationType()
                    clsCash.Denomination(nObjectToPrelieveIndex - 1).cc = "EUR"

                    ' Values below 5 (under 500 after multiplying by 100) get devid 2 and the rest
                    ' get devid 1. For example, 0.50 gives fv 50 on devid 2, and 20 gives fv 2000
                    ' on devid 1.
                    If (Int(CDec(dgPrelievo("PRTAGLIO", nCurrentIndex).Value) * 100) < 500) Then
                        clsCash.Denomination(nObjectToPrelieveIndex - 1).devid = 2
                    Else
                        clsCash.Denomination(nObjectToPrelieveIndex - 1).devid = 1
                    End If

                    clsCash.Denomination(nObjectToPrelieveIndex - 1).fv = Int(CDec(dgPrelievo("PRTAGLIO", nCurrentIndex).Value) * 100)
                    clsCash.Denomination(nObjectToPrelieveIndex - 1).Piece = dgPrelievo("PRPRELIEVO", nCurrentIndex).Value
                    clsCash.Denomination(nObjectToPrelieveIndex - 1).Status = 0

                    ' The receipt amount is the sum of amount times denomination over the rows
                    ' that were sent.
                    nTotal += CDec(dgPrelievo("PRPRELIEVO", nCurrentIndex).Value) * CDec(dgPrelievo("PRTAGLIO", nCurrentIndex).Value)

                End If

            Next

            clsRequest.Cash = clsCash

            Try
                If clsBrueBoxService.CashoutOperation(clsRequest).result = "0" Then
                    StampaRicevuta80MM("PRELIEVO", nTotal)
                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            ' The panel closes and polling resumes after the call, even if it failed. With no
            ' amounts entered nothing happens and the panel stays open.
            pnlPrelievo.Visible = False
            tTimerStatus.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the payout panel listing every denomination with a positive quantity, and pauses the
    ''' timer so the grid is not refreshed while amounts are entered.
    ''' </summary>
    Private Sub btnPrelievoTagli_Click(sender As Object, e As EventArgs) Handles btnPrelievoTagli.Click

        tTimerStatus.Enabled = False
        pnlPrelievo.Visible = True
        Dim nCurrentIndex As Integer = 0


        lblTitoloPrelievo.Text = "PRELIEVO DI CASSA"

        dgPrelievo.DefaultCellStyle.Font = New Font("Verdana", 14)
        dgPrelievo.RowTemplate.Height = 40
        dgPrelievo.Rows.Clear()

        For nCurrentIndex = 0 To dgLivelli.Rows.Count - 2
            If dgLivelli.Item(1, nCurrentIndex).Value > 0 Then
                dgPrelievo.Rows.Add(dgLivelli.Item(0, nCurrentIndex).Value, dgLivelli.Item(1, nCurrentIndex).Value)
            End If
        Next

        dgPrelievo.ClearSelection()

    End Sub
End Class
