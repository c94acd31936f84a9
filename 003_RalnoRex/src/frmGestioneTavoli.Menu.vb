' Menu and popup actions for the table-management form: seating covers on a free table, asking for
' a pre-bill, printing a table QR code, opening the last document, sending WhatsApp order updates
' and closing a table after an electronic payment. Most handlers act on the table currently
' selected on the form, held in m_Select_TavoloID and m_Select_TavoloStato, and change it through
' setStatoTavolo and direct inserts or updates on Tavoli_Ordini. A looping poller reads incoming
' phone calls from a configured URL and raises a tray balloon. Clicking that balloon starts a
' takeaway lookup for the stored number.
Imports System.Net
Imports System.Text
Imports System.Xml.Serialization
Imports System.Printing
Imports System.ServiceProcess
Partial Public Class frmGestioneTavoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seats nCoperti covers on a table and returns True only after the table is set to "P" and a
    ''' new order holding one cover line has been written. It returns False when no cover article
    ''' exists or when the table is not free ("L") or already "P".
    ''' </summary>
    Private Function OccupaTavolo(ByVal id_tav As Long, ByVal nCoperti As Integer) As Boolean

        Dim sqlDB As New clsSqlDB
        Dim dtArticoloCoperto As DataTable
        Dim strStato As String = String.Empty
        Dim n_id_ord As Long = 0

        ' The cover article is matched by either spelling. If both rows exist, only the first row
        ' returned is used for the id, name and price below.
        dtArticoloCoperto = getDataTable("SELECT * FROM ARTICOLI WHERE Articolo='COPERTO' OR Articolo='COPERTI'", "Table", Nothing, True)

        If dtArticoloCoperto.Rows.Count = 0 Then

            MsgBox("Attenzione, non esiste un articolo Coperto!")
            ' The article table is disposed only on this early exit.
            dtArticoloCoperto.Dispose()
            Return False

        End If

        strStato = getStatoTavolo(id_tav)

        ' The check ignores case, so a stored "l" or "p" also passes. Any other state, such as "C"
        ' or "U", ends up in the Else branch.
        If UCase(strStato) = "L" Or UCase(strStato) = "P" Then

            'Aggiornare lo stato del tavolo
            setStatoTavolo(id_tav, "P", True, True, nCoperti, False, "", 0, 0, "")

        Else
            'Uscire perchè il tavolo non può essere occupato con coperti
            MsgBoxExt("Attenzione, il tavolo selezionato non risulta libero!", False, False, False, Nothing, "")
            Return False

        End If

        'Creo l'ordine
        sqlDB = New clsSqlDB
        ' Writes the order header with status "A" and daily progressive 0. The id generated by the
        ' insert is read from sqlID and links the cover line below to this order.
        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "Tavoli_Ordini"
        sqlDB.sqlSetField("id_tav", id_tav, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("id_cam", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Progressivo_Giornaliero", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("data", CStr(Today), clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("ora", CStr(TimeOfDay), clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("ClientGuid", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("FidelityCard", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("id_asp", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Stato", "A", clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlInsert(False)
        n_id_ord = sqlDB.sqlID

        'Aggiungere il /i coperti/o
        sqlDB = New clsSqlDB
        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "Tavoli_Ordini_Articoli"
        ' The cover line carries the article's own id and name, with the number of covers as its
        ' quantity.
        sqlDB.sqlSetField("id_ord", n_id_ord, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("id_art", CStr(dtArticoloCoperto.Rows(0).Item("id_sys").ToString), clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("id_rep", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("articolo", CStr(dtArticoloCoperto.Rows(0).Item("articolo").ToString), clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("quantita", CStr(nCoperti), clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("quantitaScarico", 0, clsSqlDB.sqlTipoDati.Numerico)

        ' Picks the price column for the active price list. For example, list 2 with listino2 =
        ' 2.50 and 4 covers gives prezzo 2.50 and importo 10. A result other than 1, 2 or 3
        ' matches no Case, so prezzo and importo are not set on the line.
        Select Case getListinoPrezzi(False, 1, 0)

            Case 1

                sqlDB.sqlSetField("prezzo", CStr(dtArticoloCoperto.Rows(0).Item("listino1").ToString), clsSqlDB.sqlTipoDati.Numerico)
                sqlDB.sqlSetField("importo", CStr(CDbl(dtArticoloCoperto.Rows(0).Item("listino1").ToString) * CDbl(nCoperti)), clsSqlDB.sqlTipoDati.Numerico)

            Case 2

                sqlDB.sqlSetField("prezzo", CStr(dtArticoloCoperto.Rows(0).Item("listino2").ToString), clsSqlDB.sqlTipoDati.Numerico)
                sqlDB.sqlSetField("importo", CStr(CDbl(dtArticoloCoperto.Rows(0).Item("listino2").ToString) * CDbl(nCoperti)), clsSqlDB.sqlTipoDati.Numerico)

            Case 3

                sqlDB.sqlSetField("prezzo", CStr(dtArticoloCoperto.Rows(0).Item("listino3").ToString), clsSqlDB.sqlTipoDati.Numerico)
                sqlDB.sqlSetField("importo", CStr(CDbl(dtArticoloCoperto.Rows(0).Item("listino3").ToString) * CDbl(nCoperti)), clsSqlDB.sqlTipoDati.Numerico)

        End Select

        sqlDB.sqlSetField("MenuGiorno", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Turno", 1, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Variante", 0, clsSqlDB.sqlTipoDati.Booleano)
        sqlDB.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Posizione", 1, clsSqlDB.sqlTipoDati.Numerico)
        ' DataComanda gets the full current date and time, while the header above stores the date
        ' and the time separately as text.
        sqlDB.sqlSetField("DataComanda", Now, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Stampa", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("NoteMonitor", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("Pagato", 0, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("StatoComanda", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlInsert(False)
        sqlDB = Nothing

        Return True

    End Function

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        ' The mouse position is in screen coordinates, as the menu expects.
        mnuGrid.Show(MousePosition)

    End Sub

    Private Sub mnuStampaQrCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaQrCode.Click

        ' The QR code is refused when no table is selected or when the selected table's state is
        ' "L" or "U".
        If m_Select_TavoloID = 0 Or m_Select_TavoloStato = "L" Or m_Select_TavoloStato = "U" Then

            MsgBoxExt("Attenzione, non è possibile stampare il QrCode!", False, False, False, Nothing, "")

        Else

            ' Printing needs a named pre-bill printer in the settings. The literal "Stampante
            ' Predefinita" is treated as not configured, so the user is warned instead.
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then

                'Stampo il QrCode per il pagamento elettronico
                StampaQrCodeTavoloRistampa(My.Settings.StampantePreconto, m_Select_TavoloID, m_Select_TavoloCodice)

            Else

                MsgBoxExt("Attenzione, controllare la stampante predefinita dei preconti!", True, True, False, Nothing, "")

            End If

        End If

    End Sub

    Private Sub muRichiediPreconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRichiediPreconto.Click

        ' The user's permission is checked before the table selection, so an unauthorised user
        ' never reaches the prompts below.
        If getAutorizzazioneUtente(m_Key_Fun_Preconto, True, True) = False Then Exit Sub

        If m_Select_TavoloID = 0 Then

            MsgBoxExt("Attenzione, selezionare un tavolo per richiedere il preconto!", False, False, False, Nothing, "")
            Exit Sub

        End If

        ' The state is read again from the database rather than from m_Select_TavoloStato. A free
        ' table is skipped silently, and any other state can be moved to "C" once the user
        ' confirms.
        If getStatoTavolo(m_Select_TavoloID) <> "L" Then

            If MsgBoxExt("Vuoi richiedere il preconto al " & getNomeTavolo(m_Select_TavoloID), False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then

                'Richiedere il preconto del tavolo
                setStatoTavolo(m_Select_TavoloID, "C", True, True, 0, False, "", 0, 0, "")

                MsgBoxExt("Preconto richiesto con successo!", True, True, False, Nothing, "")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Polls the telephony URL until that setting is empty. Each pass downloads a JSON payload and
    ''' picks either the first active call or, when there is none, the first entry of the call list.
    ''' The balloon appears only when that call's key differs from the one last saved. If the
    ''' setting is already empty on entry, the loop body runs once without doing anything and then
    ''' the loop ends.
    ''' </summary>
    Private Sub getRealTimeCall()

        Do

        Dim QueryResult As String = String.Empty
        Dim StringOutput As String = String.Empty
        Dim KeyCall As String = String.Empty
        Dim TimeCall As String = String.Empty
        Dim PhoneNumber As String = String.Empty

        If My.Settings.UrlTelefonCall <> String.Empty Then

            Try

                QueryResult = New System.Net.WebClient().DownloadString(My.Settings.UrlTelefonCall)

            Catch ex As Exception

                ' On a download failure it waits the normal interval. Continue Do jumps to the
                ' Loop While test, so an emptied URL setting still stops the loop.
                System.Threading.Thread.Sleep(2500)
                Continue Do

            End Try

            Try

                ' After unescaping, the first and last characters are removed. For example, a
                ' reply that arrives as a quoted string "{...}" becomes the bare {...} before it
                ' is parsed.
                StringOutput = System.Text.RegularExpressions.Regex.Unescape(QueryResult)
                StringOutput = StringOutput.Remove(0, 1)
                StringOutput = StringOutput.Remove(StringOutput.Length - 1, 1)

                ' The result is declared as Object, so the member chain below is resolved at run
                ' time. A missing member or an empty array throws and is caught by the empty
                ' Catch, which leaves the three values as they were.
                Dim ResultJSon As Object = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Object)(StringOutput)

                If ResultJSon.data.foncalls.activecalls Is Nothing Then

                    KeyCall = ResultJSon.data.foncalls.calls(0).date
                    TimeCall = ResultJSon.data.foncalls.calls(0).time
                    PhoneNumber = ResultJSon.data.foncalls.calls(0).number

                Else

                    KeyCall = ResultJSon.data.foncalls.activecalls(0).date
                    TimeCall = ResultJSon.data.foncalls.activecalls(0).time

                    ' An active call with no time gets the current short time, so its key and
                    ' balloon title still show a time.
                    If TimeCall = String.Empty Then TimeCall = TimeOfDay.ToShortTimeString

                    PhoneNumber = ResultJSon.data.foncalls.activecalls(0).number

                End If

            Catch ex As Exception

            End Try

            ' The key joins the call's date and time and identifies one call. The same call seen
            ' again on later polls produces the same key.
            Dim KeyCallFull As String = KeyCall + TimeCall + TimeCall

            ' The key is saved to the settings before the balloon is shown. This prevents repeat
            ' balloons for the same call on later polls and also after the program restarts.
            If My.Settings.KeyTelefonCall <> KeyCallFull And KeyCallFull <> String.Empty Then

                My.Settings.KeyTelefonCall = KeyCallFull
                My.Settings.Save()

                ' The number is kept in the tray icon's Tag so the balloon-click handler can read
                ' it later.
                niCall.Tag = PhoneNumber

                niCall.ShowBalloonTip(20000, "Chiamata in corso " & TimeCall & " ...", PhoneNumber & " " & getClienteByTelefono(PhoneNumber), ToolTipIcon.Info)

            End If

            ' Polls every 2.5 seconds, until the URL setting is emptied.
            System.Threading.Thread.Sleep(2500)

        End If

        Loop While My.Settings.UrlTelefonCall <> String.Empty

    End Sub

    Private Sub niCall_BalloonTipClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles niCall.BalloonTipClicked

        ' Looks up a takeaway order using the phone number of the last call that was notified.
        getAsportoByTelefono(CStr(niCall.Tag))

    End Sub

    Private Sub lblTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTime.Click
    End Sub

    Private Sub mnuUltimoDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUltimoDocumento.Click

        Dim n_id_doc As Long = 0

        ' A value of 0 or less means no document exists for the selected table, and in that case
        ' nothing opens.
        n_id_doc = getIdDocumentoByTavolo(m_Select_TavoloID)

        If n_id_doc > 0 Then

            Dim ifrmScontrino As New frmScontrino
            ifrmScontrino.m_Id_DOC = n_id_doc

            ifrmScontrino.ShowDialog()
            ' The receipt form is a new instance on each call and is disposed once its modal
            ' dialog closes.
            ifrmScontrino.Dispose()

        End If

    End Sub

    Private Sub mnuWhatsAppPreparazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsAppPreparazione.Click

        InviaWhatsApp("Il tuo ordine è in preparazione")

    End Sub

    Private Sub mnuWhatsAppPronto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsAppPronto.Click

        InviaWhatsApp("Il tuo ordine è in pronto")

    End Sub

    Private Sub mnuWhatsAppSpedito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsAppSpedito.Click

        InviaWhatsApp("Il tuo ordine sta partendo dal punto vendita")

    End Sub

    Private Sub mnuWhatsAppLibero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsAppLibero.Click

        ' An empty text opens the WhatsApp form with no preset message, so the user can write a
        ' free message.
        InviaWhatsApp("")

    End Sub

    ''' <summary>
    ''' Reads the booking name and phone of the selected table and opens the WhatsApp form with them
    ''' and the given message. Nothing opens when the table row is not found.
    ''' </summary>
    Public Sub InviaWhatsApp(ByVal sTipoMessaggio As Object)

        Dim datatab As New DataTable

        datatab = getDataTable("SELECT * FROM Tavoli WHERE id_sys=" & CStr(m_Select_TavoloID), "Table", Nothing, True)

        If datatab.Rows.Count > 0 Then

            ' frmMarketingWhatsApp is the form's default instance. After Dispose, the next access
            ' creates a new one, so stale values from a previous send are not kept.
            frmMarketingWhatsApp.w_cliente = datatab.Rows(0).Item("prenotazione_nome").ToString
            frmMarketingWhatsApp.w_messaggio = CStr(sTipoMessaggio)
            frmMarketingWhatsApp.w_numero = FormatTelefonoText(datatab.Rows(0).Item("prenotazione_telefono").ToString)

            frmMarketingWhatsApp.ShowDialog()
            frmMarketingWhatsApp.Dispose()

        End If

        datatab.Dispose()

    End Sub

    Private Sub lblCmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCmdInfo.Click

        ' Forwards the click to the mobile-client handler only when the mobile counter label is
        ' visible.
        If lblCountMobile.Visible = True Then

            picMobileClient_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub mnuMonitorKicthen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonitorKicthen.Click

        ' Uses the default instance of the monitor form, which is disposed after closing and
        ' recreated on the next access.
        frmMonitorComande.ShowDialog()
        frmMonitorComande.Dispose()

    End Sub

    ''' <summary>
    ''' Closes a table after an electronic payment, but only when the configured register is one of
    ''' the two Ethernet models (the name check ignores case). For other registers nothing happens.
    ''' </summary>
    Private Sub createPagamentoOnLine(ByVal id_tavolo As Long)

        If m_RegCassaName.ToUpper = "EPSON ETHERNET" Or m_RegCassaName.ToUpper = "CUSTOM ETHERNET" Then

            Me.Cursor = Cursors.WaitCursor

            ' The receipt and the digital receipt are produced before the orders are marked "D"
            ' and the table is freed.
            createScontrino(id_tavolo)

            createRicevutaDigitale(id_tavolo)

            Dim sqlDb As New clsSqlDB

            sqlDb.sqlConnection = connDB
            sqlDb.sqlTable = "Tavoli_Ordini"
            sqlDb.sqlSetField("stato", "D", clsSqlDB.sqlTipoDati.Testo)
            ' The update matches every row of Tavoli_Ordini for this table, not just a single
            ' order.
            sqlDb.sqlSetWhere("id_tav", id_tavolo, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlUpdate(False)

            setStatoTavolo(id_tavolo, "L", True, True, 0, False, "", 0, 0, "")

            ' The POS result fields are cleared so the next payment starts without this one's
            ' transaction id, card type or tip.
            m_pos_result_id = String.Empty
            m_pos_result_card_type = String.Empty
            m_pos_result_tips = 0

            Me.Cursor = Cursors.Default

        End If

    End Sub

End Class
