' Handles clicks on the ordered-items grid of the cash form, plus the price-list, paging and
' cash-drawer buttons. A cell click picks an action from the clicked column and the row's
' MenuGiorno and id_art values: add one unit, select a partial quantity together with its
' dependent variant rows, reopen the daily-menu dialog, run the all-you-can-eat or weighing flow,
' or edit the row in a dialog. Row state lives in the grid cells, and each row's Tag holds its
' original back color while the row is highlighted. Most edit paths then recompute the total with
' CalcolaTotale and return focus to txtBarcode so scanning can continue.
Imports RalnoRex.mdlGenerale
Imports RalnoRex.mdlApplication
Imports RalnoRex.frmCassaTavoli

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

#Region "Declare"

#End Region


#Region "Menu Funzionalita"

    ''' <summary>
    ''' Acts on the grid's selected row, not on e.RowIndex, and uses e only to learn which column
    ''' was clicked. Rows of a table already in state "S" cannot be changed.
    ''' </summary>
    Private Sub ClickCellaArticoli(ByVal e As DataGridViewCellEventArgs)
        Dim nRowIndex As Integer = 0
        Dim nArticolo_modificato As Integer = 0
        Dim bolSboccoTurnoProduzione As Boolean = False
        ' With no row selected there is nothing to edit.
        If dgArticoliOrdinati.SelectedRows.Count = 0 Then Exit Sub
        ' With On Error Resume Next, a failing statement is skipped and the handler carries on.
        On Error Resume Next
        nRowIndex = dgArticoliOrdinati.SelectedRows.Item(0).Index
        ' Rows with an empty id_art cell are not editable.
        If Convert.ToString(dgArticoliOrdinati.Item("id_art", nRowIndex).Value) = String.Empty Then Exit Sub
        If m_TavoloStato = "S" Then
            MsgBoxExt("Attenzione, non è possibile modificare articoli dopo il pagamento!", False, False, False, Nothing, "")
            txtBarcode.Focus()
            Exit Sub
        End If

        ' A Quantita click adds one unit only when the row has no id_sys and is not a menu row.
        ' For example, quantity 2 at price 3.50 becomes 3, and Importo becomes 10.50.
        If e.ColumnIndex = dgArticoliOrdinati.Columns.Item("Quantita").Index Then
            If Val(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value.ToString) = 0 And Val(dgArticoliOrdinati.Item("MenuGiorno", nRowIndex).Value.ToString) = 0 Then
                dgArticoliOrdinati.Item("Quantita", nRowIndex).Value += 1
                dgArticoliOrdinati.Item("Importo", nRowIndex).Value = FormatNumber(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value * dgArticoliOrdinati.Item("Prezzo", nRowIndex).Value, 2)
                'Controllo gli Accessori (varianti)
                CheckVariantiQuantita(nRowIndex, dgArticoliOrdinati.Item("Quantita", nRowIndex).Value)
                ' The total is recomputed first, then the article page is rebuilt with the current
                ' m_id_cat and m_id_sca.
                CalcolaTotale()

                CompilaPage(m_id_cat, m_id_sca, "", "", False)
            End If

        Else
            ' A Turno click on a turn above 1 that is not yet unlocked unlocks that turn and
            ' stops, so the row is not selected on that click.
            If e.ColumnIndex = dgArticoliOrdinati.Columns.Item("Turno").Index Then
                If Val(dgArticoliOrdinati.Item("Turno", nRowIndex).Value) > 1 Then
                    If getTurnoIsSbloccato(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value) = False Then
                        SbloccaTurnoInCorso(Val(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value), Val(dgArticoliOrdinati.Item("Turno", nRowIndex).Value))
                        Exit Sub
                    End If
                End If
            End If


            ' These four columns toggle a partial selection of the row rather than editing it.
            If e.ColumnIndex = dgArticoliOrdinati.Columns.Item("Turno").Index _
            Or e.ColumnIndex = dgArticoliOrdinati.Columns.Item("QuantitaSelezionate").Index _
            Or e.ColumnIndex = dgArticoliOrdinati.Columns.Item("Importo").Index _
            Or e.ColumnIndex = dgArticoliOrdinati.Columns.Item("stato_comanda").Index Then
                Dim nQuantita_selezionate As Integer = Val(dgArticoliOrdinati.Item("QuantitaSelezionate", nRowIndex).Value)
                Dim nQuantita_articoli As Integer = Val(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value)
                ' A zero quantity is treated as 1 so that at least one unit can be selected.
                If nQuantita_articoli = 0 Then nQuantita_articoli = 1
                ' With an empty or zero display, each click adds one, so a row with quantity 3
                ' goes 1, 2, 3 and is cleared on the fourth click. A typed number replaces the
                ' count and clears the row if it exceeds the quantity.
                If Val(txtDisplay.Text) = 0 Then
                    nQuantita_selezionate += 1
                Else
                    nQuantita_selezionate = Val(txtDisplay.Text)
                End If

                If nQuantita_selezionate > nQuantita_articoli Then
                    dgArticoliOrdinati.Item("QuantitaSelezionate", nRowIndex).Value = String.Empty
                    ' Deselecting restores the color saved in the row Tag when the row was first
                    ' highlighted.
                    dgArticoliOrdinati.Rows(nRowIndex).DefaultCellStyle.BackColor = dgArticoliOrdinati.Rows(nRowIndex).Tag

                    'seleziono/deseleziono anche le righe ACCESSORIO
                    SelezionaVarianti(nRowIndex, False)
                Else
                    dgArticoliOrdinati.Item("QuantitaSelezionate", nRowIndex).Value = nQuantita_selezionate
                    'Setto Tag riga
                    If dgArticoliOrdinati.Rows(nRowIndex).DefaultCellStyle.BackColor <> m_row_select_back_color Then
                        dgArticoliOrdinati.Rows(nRowIndex).Tag = dgArticoliOrdinati.Rows(nRowIndex).DefaultCellStyle.BackColor
                    End If
                    dgArticoliOrdinati.Rows(nRowIndex).DefaultCellStyle.BackColor = m_row_select_back_color

                    'seleziono anche le righe ACCESSORIO
                    SelezionaVarianti(nRowIndex, True, nQuantita_selezionate)
                End If

                ' Refreshes the selected-rows value label, then clears the grid selection so the
                ' next click on this row raises the handler again.
                Call setLabelValoreRowsSelect()
                dgArticoliOrdinati.ClearSelection()
                txtBarcode.Focus()

            ElseIf Val(dgArticoliOrdinati.Item("MenuGiorno", nRowIndex).Value) = 1 And Val(dgArticoliOrdinati.Item("id_art", nRowIndex).Value.ToString) > 0 Then
                ' Daily-menu head rows (MenuGiorno 1 with an article) reopen the menu dialog,
                ' prefilled from the row.
                Dim dtMenuGiorno As DataTable
                Dim nQuantita As Decimal = 0
                Dim dlgResult As DialogResult
                Dim nTurnoMD As Integer = 0
                Dim nIDORDART As Long = 0
                Dim lIDART As Long = 0
                nIDORDART = Val(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value.ToString)
                lIDART = Val(dgArticoliOrdinati.Item("id_art", nRowIndex).Value.ToString)


                Dim frmMGN As New frmMenuGiornoNew()
                frmMGN.m_RowIndex = nRowIndex

                frmMGN.m_TurnoMenuDay = Val(dgArticoliOrdinati.Item("Turno", nRowIndex).Value.ToString)

                frmMGN.m_IdOrdArticolo = nIDORDART
                frmMGN.m_IdArticolo = lIDART
                frmMGN.m_Posto = Val(dgArticoliOrdinati.Item("Posto", nRowIndex).Value.ToString)
                ' When the row quantity is zero, the dialog keeps its own default quantity, which
                ' is read back after it closes.
                If Val(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value.ToString) > 0 Then
                    frmMGN.m_Quantita = Val(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value.ToString)
                Else
                    nQuantita = frmMGN.m_Quantita
                End If
                If IsNumeric(dgArticoliOrdinati.Item("QntRichiesta", nRowIndex).Value) Then
                    frmMGN.m_PesoKG = dgArticoliOrdinati.Item("QntRichiesta", nRowIndex).Value
                End If
                frmMGN.m_MenuPrezzoCustom = dgArticoliOrdinati.Item("Prezzo", nRowIndex).Value.ToString
                frmMGN.m_Allergeni = dgArticoliOrdinati.Item("Note", nRowIndex).Value.ToString
                dlgResult = frmMGN.ShowDialog()
                ' Results are copied out before the dialog is disposed.
                dtMenuGiorno = frmMGN.m_ArticoliSelezionati
                nQuantita = frmMGN.m_Quantita
                nTurnoMD = frmMGN.m_TurnoMenuDay
                frmMGN.Dispose()
                ' A cancelled dialog or an empty item selection leaves the grid unchanged.
                If dlgResult <> Windows.Forms.DialogResult.OK Then Exit Sub
                If dtMenuGiorno.Rows.Count = 0 Then Exit Sub

                ' The menu is rebuilt from the dialog's selection, passing the row index just
                ' below the head row.
                AddMenuGiorno(lIDART, nQuantita, dtMenuGiorno, nRowIndex + 1, frmMGN.m_MenuPrezzoCustom, nTurnoMD, 0, True)

            Else

                Dim nIdOrdArticolo As Long = Val(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value)
                Dim nIdArticolo As Long = Val(dgArticoliOrdinati.Item("id_art", nRowIndex).Value)
                ' getArticoloMenuGiorno returns 2 for all-you-can-eat articles, which are handled
                ' by their own flow using the row quantity.
                Dim nTipoArticolo As Integer = getArticoloMenuGiorno(nIdArticolo)
                If nTipoArticolo = 2 Then 'All You Can Eat
                    Dim nQta As Long = Val(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value)
                    Call getMenuAllYouCanEat(nIdArticolo, nQta, False, nRowIndex, nIdOrdArticolo)
                    txtBarcode.Focus()
                Else
                    Dim nVisualizzazione As Integer = getArticoloTipoView(nIdArticolo)
                    ' View type 2 asks for a quantity. Without a scale at this station the
                    ' quantity dialog is used, and with a scale the weighing flow runs instead.
                    If nVisualizzazione = 2 Then 'Richiesta Quantità
                        If m_Bilancia_Postazione = False Then
                            Dim pForm As New frmCassaImpostaQuantita
                            pForm.nTipoVisualizzazione = nVisualizzazione
                            pForm.m_IdOrdArticolo = Val(dgArticoliOrdinati.Item("id_sys", nRowIndex).Value)
                            pForm.m_IDART = nIdArticolo
                            pForm.m_SboccoTurnoIndex = Val(dgArticoliOrdinati.Item("Turno", nRowIndex).Value)
                            pForm.m_Articolo = dgArticoliOrdinati.Item("Articolo", nRowIndex).Value
                            pForm.m_Importo = dgArticoliOrdinati.Item("Importo", nRowIndex).Value
                            pForm.m_QuantitaCassa = dgArticoliOrdinati.Item("Quantita", nRowIndex).Value
                            If pForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                dgArticoliOrdinati.Item("Articolo", nRowIndex).Value = pForm.m_Articolo.Trim.ToUpper
                                dgArticoliOrdinati.Item("Prezzo", nRowIndex).Value = pForm.m_Prezzo
                                dgArticoliOrdinati.Item("Importo", nRowIndex).Value = pForm.m_Importo
                                ' The turn is written back with a "T" suffix, as the grid shows
                                ' it.
                                dgArticoliOrdinati.Item("Turno", nRowIndex).Value = pForm.m_SboccoTurnoIndex & "T"
                                dgArticoliOrdinati.Item("Quantita", nRowIndex).Value = pForm.m_QuantitaCassa
                                dgArticoliOrdinati.Item("QntRichiesta", nRowIndex).Value = pForm.m_QuantitaScarico
                                ' The note is set and departments reprinted only when the dialog
                                ' reports a quantity change and StampaVariazioniCassa is 1.
                                If pForm.m_IsCambioQuantita And My.Settings.StampaVariazioniCassa = 1 Then
                                    dgArticoliOrdinati.Item("Note", nRowIndex).Value = "CAMBIO DELLA Q.TA"
                                    RistampaReparti(nRowIndex, False, True) 'stampa solo se variazione prezzo o quantita
                                End If
                            End If
                            pForm.Dispose()
                        Else
                            'Se articolo BILANCIA e BILANCIA ATTIVA
                            Dim nPrezzo As Decimal = getArticoloPrezzo(nIdArticolo, 1)
                            Dim sArticolo As String = getArticolo(nIdArticolo)
                            ' Requests a fresh weight for this row, using the list-1 price and the
                            ' row's department. bolAddArticolo is then set.
                            ArticoloRichiestaPeso(nIdArticolo, sArticolo, nPrezzo, dgArticoliOrdinati.Item("id_rep", nRowIndex).Value, 0, nRowIndex, -1)
                            bolAddArticolo = True
                        End If
                    Else
                        ' Any other article opens the shared frmCassaRigaOrdine instance, loaded
                        ' field by field from the grid row.
                        frmCassaRigaOrdine.m_nRow = nRowIndex
                        frmCassaRigaOrdine.m_IdOrdArticolo = nIdOrdArticolo
                        frmCassaRigaOrdine.m_QuantitaIniziale = Val(dgArticoliOrdinati.Item("Quantita", nRowIndex).Value)
                        frmCassaRigaOrdine.txtIdArt.Text = dgArticoliOrdinati.Item("id_art", nRowIndex).Value
                        If Val(frmCassaRigaOrdine.txtIdArt.Text) <= 0 Then
                            frmCassaRigaOrdine.txtArticolo.Text = dgArticoliOrdinati.Item("Articolo", nRowIndex).Value
                        Else
                            frmCassaRigaOrdine.txtArticolo.Text = dgArticoliOrdinati.Item("Articolo", nRowIndex).Value
                        End If
                        frmCassaRigaOrdine.txtQuantita.Text = dgArticoliOrdinati.Item("Quantita", nRowIndex).Value
                        ' The dialog never opens with a quantity below 1.
                        If Val(frmCassaRigaOrdine.txtQuantita.Text) <= 0 Then frmCassaRigaOrdine.txtQuantita.Text = 1
                        frmCassaRigaOrdine.txtPrezzo.Text = FormatCurrency(dgArticoliOrdinati.Item("Prezzo", nRowIndex).Value, 2)
                        frmCassaRigaOrdine.txtNote.Text = dgArticoliOrdinati.Item("Note", nRowIndex).Value
                        frmCassaRigaOrdine.cmbTurni.Text = dgArticoliOrdinati.Item("Turno", nRowIndex).Value
                        frmCassaRigaOrdine.cmbPosto.Text = dgArticoliOrdinati.Item("Posto", nRowIndex).Value

                        frmCassaRigaOrdine.ShowDialog()
                        ' Reads the change flags before disposing: a nonzero m_ModificaQuantita
                        ' means price or quantity changed, and m_SboccoTurno means a production
                        ' turn was released.
                        nArticolo_modificato = frmCassaRigaOrdine.m_ModificaQuantita
                        bolSboccoTurnoProduzione = frmCassaRigaOrdine.m_SboccoTurno
                        frmCassaRigaOrdine.Dispose()
                    End If

                    CalcolaTotale()

                    ' Department reprints follow the same StampaVariazioniCassa setting as the
                    ' quantity dialog.
                    If nArticolo_modificato And My.Settings.StampaVariazioniCassa = 1 Then
                        RistampaReparti(nRowIndex, False, True) 'stampa solo se variazione prezzo o quantita
                    End If
                    If nArticolo_modificato Then
                        ' After the reprint, the row note is cleared and the table amount is saved
                        ' from the recomputed lblTotale.
                        Threading.Thread.Sleep(500)
                        dgArticoliOrdinati.Item("Note", nRowIndex).Value = String.Empty
                        Call setImportoTavolo(m_ID_Tavolo_Selezionato, CDec(lblTotale.Text), -1)
                    End If
                    If bolSboccoTurnoProduzione Then
                        ' The order is reloaded from the table only when no document is open
                        ' (m_id_document is 0).
                        If m_id_document = 0 Then getOrdineTavolo(m_ID_Tavolo_Selezionato)
                    End If

                    ' When the grid ends up empty, the info panel is shown again.
                    If dgArticoliOrdinati.Rows.Count = 0 Then pnlInfo.Visible = True
                    txtBarcode.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks down from nRow and applies the same selection state to the head row's dependent rows:
    ''' variant rows and rows whose MenuGiorno is above 1. It stops at the next article head row
    ''' (MenuGiorno 1 or 101 with an article) or at the first row that is neither kind.
    ''' </summary>
    Private Sub SelezionaVarianti(ByVal nRow As Integer, ByVal bolSelect As Boolean, Optional ByVal nQuantita As Integer = 1)
        Dim bContinue As Boolean = False
        Dim vNext As String = dgArticoliOrdinati.Rows(nRow).Cells("MenuGiorno").Value
        ' When the starting row is a 101 head, its own QuantitaSelezionate sets the quantity.
        ' Starting rows above 101 are themselves dependents and do nothing.
        If vNext = 101 Then
            nQuantita = Val(dgArticoliOrdinati.Rows(nRow).Cells("QuantitaSelezionate").Value)
        ElseIf vNext > 101 Then
            Exit Sub
        End If
        ' The quantity is at least 1, so an empty selection still marks one unit.
        If nQuantita < 1 Then nQuantita = 1
        Do
            nRow = nRow + 1
            ' Stops after the last grid row.
            If nRow = dgArticoliOrdinati.RowCount Then Exit Do
            If (Val(dgArticoliOrdinati.Rows(nRow).Cells("MenuGiorno").Value) = 101 And (Val(dgArticoliOrdinati.Rows(nRow).Cells("id_art").Value) > 0)) _
            OrElse (Val(dgArticoliOrdinati.Rows(nRow).Cells("MenuGiorno").Value) = 1 And (Val(dgArticoliOrdinati.Rows(nRow).Cells("id_art").Value) > 0)) _
            Then
                Exit Do
            ElseIf Val(dgArticoliOrdinati.Rows(nRow).Cells("MenuGiorno").Value) > 1 Then
                bContinue = True
            End If
            If CBool(dgArticoliOrdinati.Rows(nRow).Cells("variante").Value) Then
                bContinue = True
            End If
            ' bContinue is set per row and reset at the end of each pass, so one non-dependent row
            ' ends the walk.
            If bContinue = False Then Exit Do
            If bolSelect Then
                dgArticoliOrdinati.Rows(nRow).Cells("QuantitaSelezionate").Value = nQuantita
                dgArticoliOrdinati.Rows(nRow).DefaultCellStyle.BackColor = m_row_select_back_color
            Else
                dgArticoliOrdinati.Rows(nRow).Cells("QuantitaSelezionate").Value = String.Empty
                ' Deselected dependents become white rather than taking back a saved Tag color.
                dgArticoliOrdinati.Rows(nRow).DefaultCellStyle.BackColor = Drawing.Color.White
            End If
            ' The copied quantity is capped at the dependent row's own quantity: a head selection
            ' of 3 over a variant of quantity 1 leaves 1.
            If Val(dgArticoliOrdinati.Rows(nRow).Cells("QuantitaSelezionate").Value) > Val(dgArticoliOrdinati.Rows(nRow).Cells("Quantita").Value) Then
                dgArticoliOrdinati.Rows(nRow).Cells("QuantitaSelezionate").Value = dgArticoliOrdinati.Rows(nRow).Cells("Quantita").Value
            End If
            bContinue = False
        Loop
    End Sub

    ''' <summary>
    ''' After authorization, the button text cycles the price list 1 through 5 and back to 1. Any
    ''' other text resets it to 1.
    ''' </summary>
    Private Sub btnListino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListino.Click
        If getAutorizzazioneUtente(m_Key_Fun_CambioListinoCassa, True, True) = True Then
            Select Case btnListino.Text
                Case 1 : btnListino.Text = 2
                Case 2 : btnListino.Text = 3
                Case 3 : btnListino.Text = 4
                Case 4 : btnListino.Text = 5
                Case 5 : btnListino.Text = 1
                Case Else : btnListino.Text = 1
            End Select
            ' For the one activity VAT number checked here, only lists 1 and 2 are used, so 3
            ' wraps back to 1.
            If m_Attivita_Piva = "02833110642" Then
                If Val(btnListino.Text) > 2 Then btnListino.Text = 1
            End If

            ' The current article page is redrawn with the new price list.
            CompilaArticoli(m_PageCurrent)
            txtBarcode.Focus()
        End If

    End Sub

    Private Sub btnPageAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageAvanti.Click
        txtBarcode.Focus()
        ' Moves forward only while the current page is not the last one.
        If m_PageCurrent <> m_PageCount Then
            m_PageCurrent += 1
            CompilaArticoli(m_PageCurrent)
        End If
    End Sub

    Private Sub btnPageDietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageDietro.Click
        txtBarcode.Focus()
        ' Moves back only while the current page is not page 1.
        If m_PageCurrent <> 1 Then
            m_PageCurrent -= 1
            CompilaArticoli(m_PageCurrent)
        End If
    End Sub

    Private Sub EliminaOrdineArticolo(ByVal nIdOrdArticolo As Long)
        ' Deletes one ordered line by id_sys. The value is a Long, so only digits reach the query
        ' text.
        ExecuteQuery("DELETE FROM Tavoli_Ordini_Articoli  WHERE id_sys='" & nIdOrdArticolo & "'", True, Nothing)
    End Sub

    Private Sub btnApriCassetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApriCassetto.Click
        ApriCassetto()
    End Sub

    ''' <summary>
    ''' Opens the drawer after authorization, with bolMessageAuth controlling whether a refusal is
    ''' shown. Each driver is matched by a separate case-insensitive comparison of m_RegCassaName.
    ''' The ESC/POS setting and the Waiterless key check are tested on their own, so they can fire
    ''' alongside a register match.
    ''' </summary>
    Private Sub ApriCassetto(Optional ByVal bolMessageAuth As Boolean = True)
        If getAutorizzazioneUtente(m_Key_Fun_AperturaCassetto, bolMessageAuth, True) = True Then

            If UCase(m_RegCassaName) = "DATAPROCESS" Then DATAPROCESSApriCassetto()
            If UCase(m_RegCassaName) = "CUSTOM" _
            Or UCase(m_RegCassaName) = "XON/XOFF" Then CUSTOMApriCassetto(cSerialPort)
            If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                ' Each network driver is created with argument 1 for a single CashOpen call.
                Dim RcXXE As New clsRegXonXoff(1)
                RcXXE.CashOpen()
            End If

            If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                Dim RCHE As New clsRegRCH(1)
                RCHE.CashOpen()
            End If

            If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
                Dim RcEPE As New clsRegEpsonPos(1)
                RcEPE.CashOpen()
            End If
            If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
                Dim RcCUSTOME As New clsRegCustomPos(1)
                RcCUSTOME.CashOpen()
            End If
            If UCase(m_RegCassaName) = "MICRELEC ETHERNET" _
            Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
                ' Both Micrelec network variants use the same driver, created with arguments 1 and
                ' 0.
                Dim cRCME As New clsRegMicrelec(1, 0)
                cRCME.CashOpen()
            End If

            If UCase(m_RegCassaName) = "MICRELEC" Then MICRELECApriCassetto()

            'WinECR
            If UCase(m_RegCassaName) = "DITRON WINECR" Then
                Dim RcDitronWinEcr As New clsDitronWinEcr
                RcDitronWinEcr.CashOpen()
            End If

            'ESC-POS
            If My.Settings.StampaPreconto.ToUpper = "ESC/POS" Then
                ' An ESC/POS preconto printer opens its drawer over COM, whichever register is
                ' configured.
                escposApriCassetto("COM", "")
            End If

            ' One specific Waiterless key, on cash ID 1 only, also opens a drawer over the
            ' network.
            If m_Attivita_KeyWaiterless = "RAINBOW_SANMARINO" And My.Settings.CassaID = 1 Then
                escposApriCassetto("ETH", "192.168.0.111")
            End If

            ' Focus goes back to the barcode box only when authorization succeeded.
            txtBarcode.Focus()
        End If
    End Sub

#End Region

End Class
