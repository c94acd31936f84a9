' Prints a fiscal receipt for the order shown in the cash form and then updates the table, the
' grid and the log. StampaScontrino picks the customer, builds the receipt rows, saves the
' document, hands rows and document to sendECR, and then runs follow-up actions chosen by
' My.Settings.GestioneScontrini. It reads and resets many form fields such as m_Sconto,
' m_TavoloStato and m_dtPagamenti. When StampaProgressivo is 2, getProgressivoRep reads today's
' highest counter for a category and saveProgressivoRep writes the next value into the Progressivi
' table. Saving always happens before sendECR, and counters are written only after printing.
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Threading
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Management
Imports System.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when the grid is empty or a customer or digital-receipt dialog is
    ''' cancelled. A failed sendECR still returns True. With bolCustom the rows come from
    ''' nDescrizioneDocumento and nTotaleDocumento, and the table and grid are left untouched.
    ''' </summary>
    Private Function StampaScontrino(Optional ByVal bolCustom As Boolean = False, Optional ByVal nTotaleDocumento As Decimal = 0, Optional ByVal nDescrizioneDocumento As DataTable = Nothing, Optional ByVal nProgressivoGiornaliero As Long = 0) As Boolean
        Dim mySqlDB As New clsSqlDB
        Dim i As Integer = 0
        Dim strTesto As Object = String.Empty
        Dim myIDCliente As Long = 0
        Dim bolOrdineLimitato As Boolean = False
        Dim dtRigheArticoli As New DataTable
        Dim strTipoDocumento As String
        Dim nTaxCode As Long
        Dim strEmail As String
        Dim strCellulare As String
        Dim myDoc As New oDocumento

        ' The Italian message goes to getLanguage under a key, and whatever strTesto holds after
        ' that call is shown.
        If dgArticoliOrdinati.RowCount = 0 Then
            strTesto = "Attenzione, non ci sono prodotti nella lista." & vbCrLf & vbCrLf & "Inserire dei prodotti per stampare lo scontrino."
            getLanguage("key_message_null_list_product", strTesto, strTesto, False)
            MsgBoxExt(strTesto, False, , False)
            Return False
        Else

            ' myIDCliente is still 0 here, so this only adopts the fidelity customer when one is
            ' set.
            If myIDCliente = 0 And m_FidelityClienteID > 0 Then myIDCliente = m_FidelityClienteID

            ' A payment type whose text contains SOSPESO or SOSPESI, in any case, needs a
            ' customer. The dialog starts with the delivery customer of the table, or else the
            ' takeaway customer.
            If (InStr(Me.cmbTipoPagamento.Text.ToUpper, "SOSPESO") > 0 Or InStr(Me.cmbTipoPagamento.Text.ToUpper, "SOSPESI") > 0) And myIDCliente = 0 Then

                Dim myfrm As New frmClientiSospesi
                myfrm.m_totale_documento = getTotaleArticoliSelezionati()

                myfrm.m_id_cliente = getTavoloIdDelivery(m_ID_Tavolo_Selezionato)
                If myfrm.m_id_cliente = 0 And m_asporto_id_cliente > 0 Then
                    myfrm.m_id_cliente = m_asporto_id_cliente
                End If

                Dim myDialogResult As DialogResult = myfrm.ShowDialog()
                myIDCliente = myfrm.m_id_cliente
                myfrm.Dispose()
                ' Cursor and button have not been changed yet, so returning needs no UI restore.
                ' The payment combo goes back to its first entry only when StampaSospesiClienti is
                ' 0.
                If Not myDialogResult = DialogResult.OK Or myIDCliente = 0 Then
                    MsgBoxExt("Attenzione, per salvare un sospeso selezionare un cliente!", False, , False)
                    If My.Settings.StampaSospesiClienti = 0 Then
                        If Me.cmbTipoPagamento.Items.Count > 0 Then Me.cmbTipoPagamento.SelectedIndex = 0
                    End If

                    Return False
                End If
                ControllaScontoCliente(myIDCliente)
            End If

            If m_TavoloRichiestaCredito Then
                AzzeraCreditoTavolo()
            End If

            ' From here on, every exit re-enables the button and restores the cursor.
            Me.Cursor = Cursors.WaitCursor
            Me.btnStampaScontrino.Enabled = False

            If My.Settings.AsportoStampaPreconto = 1 And m_SalaAsporto Then
                StampaPreConto(False, False, 0, Nothing, "IT", False, False, "")
            End If

            ' The row source is chosen here. Without bolCustom and with no selected rows, the
            ' whole grid is grouped. With selected rows, only those rows are used, and
            ' bolOrdineLimitato later removes them and may keep the table open.
            If bolCustom Then

                dtRigheArticoli = getDataTableDivisioneConti(nDescrizioneDocumento, nTotaleDocumento)

            Else
                If getCountArticoliSelezionati() = 0 Then
                    bolOrdineLimitato = False
                    dtRigheArticoli = Me.RaggruppaArticoliStampa(dgArticoliOrdinati)
                Else
                    bolOrdineLimitato = True
                    dtRigheArticoli = getDataTableGrid(True)
                End If
            End If

            If My.Settings.DocumentiOrdinaArticoli = 1 Then
                Call sortDataTableArticoli(dtRigheArticoli)
            End If

            ' Customer precedence: the one from the suspended dialog or fidelity above, then
            ' fidelity, then the booking customer.
            If myIDCliente = 0 Then myIDCliente = m_FidelityClienteID
            If myIDCliente = 0 Then myIDCliente = m_id_cliente_prenotazione

            nTaxCode = 0
            strEmail = String.Empty
            strCellulare = String.Empty
            ' The digital-receipt dialog appears in mode 10 or when an email or phone is already
            ' known. Cancelling it aborts before anything is saved.
            If My.Settings.GestioneScontrini = 10 Or m_ScontrinoDigitaleEmail <> String.Empty Or m_ScontrinoDigitaleCellulare <> String.Empty Then
                frmScontrinoDigitale.m_email = m_ScontrinoDigitaleEmail
                frmScontrinoDigitale.m_phone = m_ScontrinoDigitaleCellulare
                frmScontrinoDigitale.m_id_tavolo = m_ID_Tavolo_Selezionato
                If frmScontrinoDigitale.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmScontrinoDigitale.m_id_cliente > 0 Then
                        ' The customer picked here is stored in m_id_cliente_prenotazione;
                        ' myIDCliente was resolved above and keeps its value for this receipt.
                        m_id_cliente_prenotazione = frmScontrinoDigitale.m_id_cliente
                    End If
                    nTaxCode = frmScontrinoDigitale.m_type
                    strEmail = frmScontrinoDigitale.m_email
                    strCellulare = frmScontrinoDigitale.m_phone
                    frmScontrinoDigitale.Dispose()
                Else
                    frmScontrinoDigitale.Dispose()
                    Me.btnStampaScontrino.Enabled = True
                    Me.Cursor = Cursors.Default
                    Return False
                End If
            End If

            ' The document is saved before printing, so myDoc ids are available to sendECR and to
            ' the later state and ticket calls.
            If bolCustom Then

                myDoc = SalvaScontrinoByDataTable(dtRigheArticoli, nTotaleDocumento, myIDCliente)

            Else
                myDoc = SalvaScontrino("SCO", dtRigheArticoli, myIDCliente)

            End If

            ' With StampaProgressivo 2 and m_Attivita_Piva equal to this fixed value, the daily
            ' number for category 7 is taken from the counters. For example, a highest value of 41
            ' today gives 42.
            If My.Settings.StampaProgressivo = 2 Then

                If m_Attivita_Piva = "01234567890" Then
                    Dim strCategoria As Integer = "7"
                    nProgressivoGiornaliero = getProgressivoRep(strCategoria) + 1
                End If

            End If

            ' A print failure only shows a red warning. The saved document stays, and the flow
            ' goes on as if printing had succeeded.
            If Not sendECR(dtRigheArticoli, nProgressivoGiornaliero, myDoc, myIDCliente, nTaxCode, strEmail, strCellulare) Then
                MsgBoxExt("Attenzione, errore nella stampa dello scontrino fiscale!" + vbCrLf + vbCrLf + "Verificare la causa ed eseguira una ristampa dello scontrino fiscale.", False, , False, Color.FromArgb(192, 0, 0))
            End If

            m_Sconto = 0

            ' The split-bill path only stores counters and restores the UI. Table state, log and
            ' grid reset are skipped.
            If bolCustom Then

                If My.Settings.StampaProgressivo = 2 Then
                    Call saveProgressivoRep(dtRigheArticoli)
                End If

                Me.btnStampaScontrino.Enabled = True
                Me.Cursor = Cursors.Default

                Return True

            Else

                ' For a partial receipt, the printed rows are removed and the totals and payment
                ' data are reset. If rows remain, the table stays open; if none remain, execution
                ' falls through and closes the table like a full receipt.
                If bolOrdineLimitato = True Then
                    removeRowsSelect()
                    CalcolaTotale()

                    Me.Cursor = Cursors.Default
                    Me.btnStampaScontrino.Enabled = True
                    PlayFineScontrino()
                    Me.txtBarcode.Focus()
                    If Me.cmbTipoPagamento.Items.Count > 0 Then Me.cmbTipoPagamento.SelectedIndex = 0
                    m_dtPagamenti = New DataTable
                    m_dtTicket = New DataTable
                    If Me.dgArticoliOrdinati.RowCount > 0 Then
                        Return True
                    End If
                End If

                ' Below mode 8 the table becomes "L" and the order linked to the document is
                ' deactivated. In mode 8 the table is set to "C" and then to "L" by the Else
                ' branch below. In mode 9, for takeaway with m_asporto_tipo other than "R", it
                ' stays "C" and the order stays active.
                If My.Settings.GestioneScontrini < 8 Then
                    Call setStatoTavolo(m_ID_Tavolo_Selezionato, "L", True, , , , , , , , m_TAG_SottoTavolo)
                    m_TavoloStato = "L"
                    Call setStatoOrdineDisattiva(m_ID_Tavolo_Selezionato, myDoc.tId_Documento, m_TAG_SottoTavolo)
                Else
                    If My.Settings.GestioneScontrini = 8 Then
                        Call setStatoTavolo(m_ID_Tavolo_Selezionato, "C", True, , , , , , , , m_TAG_SottoTavolo)
                    End If
                    If My.Settings.GestioneScontrini = 9 And m_SalaAsporto And m_asporto_tipo <> "R" Then
                        Call setStatoTavolo(m_ID_Tavolo_Selezionato, "C", True, , , , , , , , m_TAG_SottoTavolo)
                    Else
                        Call setStatoTavolo(m_ID_Tavolo_Selezionato, "L", True, , , , , , , , m_TAG_SottoTavolo)
                        m_TavoloStato = "L"
                        Call setStatoOrdineDisattiva(m_ID_Tavolo_Selezionato, myDoc.tId_Documento, m_TAG_SottoTavolo)
                    End If
                End If

                'STAMPA REPARTO NON FISCALE
                If Val(m_StampaRepartoNonFiscale) = 1 And dgArticoliOrdinati.RowCount > 0 Then
                    ' Runs only when m_StampaRepartoNonFiscale is 1 and rows are still in the
                    ' grid. After a 250 ms pause the preconto is printed, and the cash drawer is
                    ' opened through the driver matching m_RegCassaName, compared without regard
                    ' to case.
                    If ControllaStampaScontrinoNonFiscale(dgArticoliOrdinati) Then

                        Call Thread.Sleep(250)

                        StampaPreConto()

                        'FX-600
                        If UCase(m_RegCassaName) = "CUSTOM" Or UCase(m_RegCassaName) = "XON/XOFF" Then
                            CUSTOMApriCassetto(cSerialPort)
                        End If

                        'FX-600 ETHERNET
                        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                            Dim myECR As New clsRegXonXoff(1)
                            myECR.CashOpen()
                        End If

                        'RCH ETHERNET
                        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                            Dim myECR As New clsRegRCH(1)
                            myECR.CashOpen()
                        End If

                    End If
                End If

                Me.btnStampaScontrino.Enabled = True

                ' The amounts come from lblTotale as currently displayed and are converted with
                ' CDec, so the label must hold a number.
                Call WriteLogUtente(m_Login_Id, Now(), m_ID_Tavolo_Selezionato, "STAMPA SCONTRINO € " & FormatNumber(Me.lblTotale.Text, 2), "STA-SCO", CDec(Me.lblTotale.Text), , , , , , CDec(Me.lblTotale.Text), CDec(Me.lblTotale.Text))

                ' Modes 3, 11 and 16 print different consumption-ticket variants from the saved
                ' document. The checks below add mode 5, a document-data dialog; mode 6, a reprint
                ' on RCH Ethernet; mode 7, tickets; and mode 12, a preconto.
                If My.Settings.GestioneScontrini = 3 Then 'STAMPA TICKET CONSUMAZIONI
                    Call StampaTicketConsumazioni(myDoc.tId_Documento, myDoc.tNumeroDocumento)
                End If
                If My.Settings.GestioneScontrini = 11 Then 'STAMPA TICKET CONSUMAZIONI
                    Call StampaTicketConsumazioniT2(myDoc.tId_Documento)
                End If
                If My.Settings.GestioneScontrini = 16 Then 'STAMPA TICKET CONSUMAZIONI
                    Call StampaTicketConsumazioniT3(myDoc.tId_Documento, myDoc.tNumeroDocumento)
                End If
                If My.Settings.GestioneScontrini = 5 Then
                    frmSetDocumentDati.mIdDocument = myDoc.tId_Documento
                    frmSetDocumentDati.ShowDialog()
                    frmSetDocumentDati.Dispose()
                End If

                If My.Settings.GestioneScontrini = 6 Then 'RCH TS100 ETHERNET
                    If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                        RCH_ETHRistampaScontrino(myDoc.tId_Documento)
                    End If
                End If

                If My.Settings.GestioneScontrini = 7 Then
                    StampaBigliettiTickera()
                End If

                If My.Settings.GestioneScontrini = 12 Then
                    StampaPreConto(True)
                End If

                ' Mode 8 keeps the rows visible, highlighted, with prices written as "0,00" text.
                ' Every other mode clears the form through ValoriDeafult.
                If My.Settings.GestioneScontrini = 8 Then
                    For i = 0 To Me.dgArticoliOrdinati.Rows.Count - 1
                        Me.dgArticoliOrdinati.Rows(i).DefaultCellStyle.BackColor = Color.YellowGreen
                        Me.dgArticoliOrdinati.Rows(i).Cells("prezzo").Value = "0,00"
                        Me.dgArticoliOrdinati.Rows(i).Cells("importo").Value = "0,00"
                    Next
                    Me.dgArticoliOrdinati.ClearSelection()
                    CalcolaTotale()
                Else
                    ValoriDeafult()
                End If

                ' The counters are written after printing, so the number read at the
                ' StampaProgressivo check above did not yet include this receipt.
                If My.Settings.StampaProgressivo = 2 Then
                    Call saveProgressivoRep(dtRigheArticoli)
                End If

                PlayFineScontrino()
                Me.txtBarcode.Focus()

                Me.Cursor = Cursors.Default

                Return True

            End If

        End If

    End Function

    ''' <summary>
    ''' Adds one Progressivi row for today for each distinct id_rep among the receipt rows, stored
    ''' as id_cat with state "A" and value highest plus one. For example, rows with id_rep 3, 3, 5
    ''' give two inserts; if category 3 already has 10 today, it gets 11. The Collection key "K_"
    ''' plus id removes duplicates, and its index starts at 1.
    ''' </summary>
    Private Sub saveProgressivoRep(ByRef dtRigheArticoli As DataTable)

        Dim i As Integer = 0
        Dim myCategoria As Integer = 1
        Dim myProgressivo As Integer = 0
        Dim m_Rep_id_cat As New Collection
        Dim mySqlDB As clsSqlDB

        For i = 0 To dtRigheArticoli.Rows.Count - 1
            If Not m_Rep_id_cat.Contains("K_" & dtRigheArticoli.Rows(i)("id_rep")) Then
                m_Rep_id_cat.Add(dtRigheArticoli.Rows(i)("id_rep"), "K_" & dtRigheArticoli.Rows(i)("id_rep"))
            End If
        Next

        For i = 1 To m_Rep_id_cat.Count

            myCategoria = m_Rep_id_cat(i)
            myProgressivo = getProgressivoRep(myCategoria) + 1

            ' Each insert uses a fresh clsSqlDB on the shared connDB, so each category is written
            ' separately.
            mySqlDB = New clsSqlDB
            mySqlDB.sqlConnection = connDB
            mySqlDB.sqlTable = "Progressivi"
            mySqlDB.sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
            mySqlDB.sqlSetField("id_cat", myCategoria, clsSqlDB.sqlTipoDati.Numerico)
            mySqlDB.sqlSetField("progressivo", myProgressivo, clsSqlDB.sqlTipoDati.Numerico)
            mySqlDB.sqlSetField("stato", "A", clsSqlDB.sqlTipoDati.Testo)
            mySqlDB.sqlInsert(False)

        Next

    End Sub

    ''' <summary>
    ''' Returns today's highest Progressivo for nCategoria, or 0 when there is none. MAX over no
    ''' rows gives one row holding NULL, Val of its empty text is 0, and so the default stays.
    ''' </summary>
    Private Function getProgressivoRep(ByRef nCategoria As Integer) As Integer

        Dim myProgressivo As Integer = 0
        Dim strSql As String = String.Empty
        Dim myDt As New DataTable
        myDt = getDataTable("SELECT MAX(Progressivo) AS Progressivo FROM Progressivi WHERE data = '" & Today & "' AND id_cat = '" & nCategoria & "'", "Table")

        If myDt.Rows.Count > 0 Then
            If Val(myDt.Rows(0)("Progressivo").ToString) > 0 Then
                myProgressivo = myDt.Rows(0)("Progressivo")
            End If
        End If

        myDt.Dispose()

        getProgressivoRep = myProgressivo

    End Function

End Class
