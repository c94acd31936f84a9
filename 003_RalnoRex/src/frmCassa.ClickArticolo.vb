' Handles a left click on a product cell of the cash-register grid and turns it into one or more
' rows of the order grid dgArticoliOrdinati. The clicked cell's Tag is a pipe-separated record,
' and its fields decide the path: id, description, price, item type, the id stored as id_rep, card
' recharge flag, quantity/menu mode, daily-menu flag and a discount. Depending on those fields,
' the click opens a menu, weight, quantity, note or condiment dialog, merges into an existing row,
' attaches a variant under the current row, or appends a plain row. Most paths end by
' recalculating totals and resetting the m_PER multiplier and txtDisplay.
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.Data.OleDb

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

#Region "************************* DEFINIZIONE VARIABILE LOCALI ***************************"

#End Region


#Region "**************************** EVENTI GRID CLICK *****************************"

    ''' <summary>
    ''' Runs a chain of guards first (opening timer, empty cell, Shift, table state, stock), then
    ''' dispatches on Tag field 6 (QuantitaNeed) and then field 3 (item type); each branch that
    ''' leaves early skips the common total/reset tail at the bottom.
    ''' </summary>
    Private Sub GridCellClick()

        ' DESCRIZIONE: MOUSE CLICK (LEFT BUTTON) SU CELLA GRID (ARTICOLI CLICKABLI)

        Dim n As Integer = 0
        ' Tag fields split on "|": 0 id, 1 description, 2 price, 3 item type, 4 id stored as
        ' id_rep, 5 card-recharge value, 6 quantity/menu mode, 8 daily-menu flag, 9 discount text.
        Dim stack As String()
        Dim idArticolo As String = String.Empty
        Dim idWooCommerce As Long = 0
        Dim QuantitaNeed As Integer = 0
        Dim MenuGiorno As Integer = 0
        Dim QuantitaMenu As Decimal = 0
        Dim messaggio As Object = String.Empty
        Dim new_row_index As Integer = 0
        Dim new_row_prodotto_conarticolisignolo As String = String.Empty

        ' Runtime errors do not stop the handler; execution carries on with the following
        ' statement, so a failing step does not abort the rest of the click.
        On Error Resume Next

        ' CONTROLLARE L'INIZIO ORDINE


        If tTimerFirstOpen.Enabled = True Then

            ' While the opening timer is still running, clicks are ignored so no item is added
            ' before the order is ready.
            Exit Sub

        End If


        ' CONTROLLARE SE CLICK SI PROPRIO IL GRID

        If dgArticoli.SelectedCells(0).Tag.ToString = String.Empty Then
            ' A cell with an empty Tag carries no product, so the click is cancelled with a beep
            ' and focus goes back to the barcode box.
            dgArticoli.ClearSelection()
            Beep()
            txtBarcode.Focus()
            Exit Sub
        End If

        ' CONTROLLO PREMUTO SHIFT

        If My.Computer.Keyboard.ShiftKeyDown Then
            ' Shift+click opens the grid context menu at the pointer instead of adding the item.
            mnuGrid.Show(MousePosition)
            Exit Sub
        End If

        ' BLOCCARE L'AGGIUNTA ARTICOLO DOPO PRECONTO/SCONTRINO

        If m_TavoloStato = "R" And getAutorizzazioneUtente(m_Key_Fun_BloccaPreconti, False, False) = True Then
            ' State "R" blocks additions only when the user's authorization check for blocking
            ' after the pre-bill returns True; state "S" below blocks them unconditionally.
            MsgBoxExt("Attenzione, non è possibile aggiungere articoli dopo la stampa del preconto!", False, False, False, Nothing, "")
            txtBarcode.Focus()
            Exit Sub
        End If

        ' BLOCCARE L'AGGIUNTA ARTICOLO DOPO PAGAMENTO

        If m_TavoloStato = "S" Then
            MsgBoxExt("Attenzione, non è possibile aggiungere articoli dopo il pagamento!", False, False, False, Nothing, "")
            txtBarcode.Focus()
            Exit Sub
        End If

        ' STACK DI MEMORIZZAZIONE PARAMETRI ARTICOLO SELEZIONATO

        stack = Split(dgArticoli.SelectedCells(0).Tag, "|")
        ' idArticolo is a string but is compared with numbers below; negative ids mark variants,
        ' positive ids real products.
        idArticolo = stack(0)

        ' CONTROLLO GESTIONE SCORTE MAGAZZINO

        If m_ControllaScaricoMagazzino = True And idArticolo > 0 Then

            ' SCARICO MAGAZZINO

            Dim scortaMinima As Integer = 0
            Dim giacenzaMagazzino As Integer = 0

            ' Stock is read only when stock control is on and the id is positive; scortaMinima is
            ' passed in and then compared against the returned quantity.
            giacenzaMagazzino = getArticoloDisponibilita(idArticolo, scortaMinima)

            ' CONTROLLO GIACENZA DISPONIBILE

            If giacenzaMagazzino < 1 Then

                ' With nothing in stock (quantity below 1) the user may still confirm the sale;
                ' answering No leaves without adding anything.
                messaggio = "Attenzione, non ci sono disponibilità in magazzino!" & vbCrLf & vbCrLf & "Vuoi scaricare lo stesso l'articolo?"
                ' getLanguage gets the message both as key default and as output, so it may
                ' replace the text before it is shown.
                getLanguage("key_message_imp_selez_non_dispo", messaggio, messaggio, False)

                If MsgBoxExt(messaggio, False, False, True, Nothing, "") = DialogResult.No Then

                    Exit Sub

                End If

                ' CONTROLLO SCORTA MINIMA

            ElseIf scortaMinima > 0 And giacenzaMagazzino <= scortaMinima Then
                ' Only a warning, the item is still added: e.g. stock 3 with a minimum of 5 shows
                ' this, stock 6 does not, and a minimum of 0 disables the check.
                MsgBoxExt("Attenzione, controllare la scorta minima del prodotto!" & vbCrLf & vbCrLf & "Quantita in magazzino: " & giacenzaMagazzino & vbCrLf & vbCrLf & "Scorta Minima: " & scortaMinima, False, False, False, Nothing, "")
            End If

        End If


        ' CONTROLLI PRIMA DELL'INSERIMENTO ARTICOLO 

        If Val(stack(3)) = 4 Then

            ' CONTROLLO VOCE DI MENU OGGETTO TESTO FISSO

            dgArticoli.ClearSelection()
            ' Type 4 is a fixed-text menu entry and can never be ordered.
            Beep()
            txtBarcode.Focus()
            Exit Sub

        Else

            ' EVITARE INSERIMENTO DOPPIO SE RAPIDITA' ATTIVO

            bolAddArticolo = True

            ' EVITARE INSERIMENTO DOPPIO SE QUANTITA' NUMERO > 1 >5 ecc... 

            If Val(txtDisplay.Text) > 0 Then
                ' A positive number typed on the display becomes the quantity multiplier m_PER,
                ' e.g. 3 on the display then a 2.50 item gives quantity 3 and amount 7.50.
                m_PER = Val(txtDisplay.Text)
            End If

            ' Both fields are assigned to Integer variables, so non-numeric text here raises a
            ' runtime error, which the Resume Next handler passes over.
            QuantitaNeed = stack(6) ' richiesta quantità prod
            MenuGiorno = stack(8) ' richiesta menu del giorno

        End If

        ' AGGIUNGI ARTICOLI

        If QuantitaNeed = 1 Then

            ' ASSEGNAZIONE PRENOTAZIONE RAPIDA

            If MenuGiorno = 0 Then

                ' Mode 1 without the daily-menu flag fills a normal-price menu; mode 3 below makes
                ' the same call with the first flag True.
                CompilaMenuPrezzoNormale(idArticolo, False, True)

            Else

                ' The dialog's results are read before Dispose, and nothing is added unless it
                ' returns OK with at least one selected item.
                Dim r As New frmMenuGiornoNew
                Dim ArticoliMenuGiorno2 As DataTable
                Dim resp2 As DialogResult
                Dim MenuPrezzoFinale2 As Decimal = 0

                With r

                    .m_IdArticolo = idArticolo
                    ' Turn and seat are kept as strings with a letter suffix; Val strips it, e.g.
                    ' "2T" becomes 2.
                    .m_TurnoMenuDay = Val(m_current_turno)
                    .m_Posto = Val(m_current_posto)
                    .m_Listino = Val(btnListino.Text)

                    resp2 = .ShowDialog()

                    ' Written back before the OK check, so the current turn and seat change even
                    ' if the dialog is cancelled, e.g. turn 2 is stored as "2T".
                    m_current_turno = Val(.m_TurnoMenuDay) & "T"
                    m_current_posto = Val(.m_Posto) & "P"

                    ArticoliMenuGiorno2 = .m_ArticoliSelezionati
                    QuantitaMenu = .m_Quantita
                    MenuPrezzoFinale2 = .m_MenuPrezzoCustom

                    ' A multiplier above 1 from the display overrides the quantity chosen in the
                    ' dialog.
                    If m_PER > 1 Then
                        QuantitaMenu = m_PER
                    End If

                    .Dispose()

                    If resp2 <> DialogResult.OK Then
                        Exit Sub
                    End If

                    If ArticoliMenuGiorno2.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    ' The seventh argument is 0 here and 100 in the check-menu branch; the call
                    ' passes the dialog's custom price as the final menu price.
                    Call AddMenuGiorno(idArticolo, QuantitaMenu, ArticoliMenuGiorno2, 0, MenuPrezzoFinale2, 0, 0, True)

                    m_PER = 1
                    txtDisplay.Text = FormatNumber(0, 2)
                    btnPer.BackColor = Color.FromArgb(255, 255, 255)

                End With

            End If

            ' ASSEGNAZIONE TIPO ARTICOLI MENU ALL YOU CAN EAT
        ElseIf QuantitaNeed = 2 Then

            ' Mode 2 hands the whole insertion to the all-you-can-eat routine; QuantitaMenu is
            ' still 0 at this point.
            getMenuAllYouCanEat(idArticolo, QuantitaMenu, True, -1, 0)


            ' ASSEGNAZIONE TIPO ARTICOLI MENU PREZZO NORMALE
        ElseIf QuantitaNeed = 3 Then

            CompilaMenuPrezzoNormale(idArticolo, True, True)

            ' ASSEGNAZIONE TIPO ARTICOLI MENU PREZZO CHECK
        ElseIf QuantitaNeed = 4 Then


            ' Same dialog pattern as the daily menu, but without price list or turn write-back,
            ' and the multiplier is not reset afterwards.
            Dim r As New frmMenuGiornoCheck
            Dim ArticoliMenuGiorno2 As DataTable
            Dim resp2 As DialogResult
            Dim MenuPrezzoFinale2 As Decimal = 0

            With r

                .m_IdArticolo = idArticolo
                .m_Turno = Val(m_current_turno)
                .m_Posto = Val(m_current_posto)
                resp2 = .ShowDialog()
                ArticoliMenuGiorno2 = .m_ArticoliSelezionati
                QuantitaMenu = .m_Quantita
                MenuPrezzoFinale2 = .m_MenuPrezzoFinale

                .Dispose()

                If resp2 <> DialogResult.OK Then
                    Exit Sub
                End If

                If ArticoliMenuGiorno2.Rows.Count = 0 Then
                    Exit Sub
                End If

                Call AddMenuGiorno(idArticolo, QuantitaMenu, ArticoliMenuGiorno2, 0, MenuPrezzoFinale2, 0, 100, True)

            End With

            ' COMPOSIZIONE PRODOTTO CONDIMENTI
        ElseIf QuantitaNeed = 6 Then

            ' Condiment composition uses the V2 insertion routine; like the other dialogs, Cancel
            ' or an empty selection adds nothing.
            Dim oMenuG As New frmMenuGiornoCondimenti
            Dim pArticoli As DataTable
            Dim pRespDialogoMenuGiorno As DialogResult
            Dim pMenuPrezzoFinale As Decimal = 0

            With oMenuG

                .m_IdArticolo = idArticolo

                pRespDialogoMenuGiorno = .ShowDialog()
                pArticoli = .m_ArticoliSelezionati
                QuantitaMenu = .m_Quantita
                pMenuPrezzoFinale = .m_MenuPrezzoFinale

                .Dispose()

                If pRespDialogoMenuGiorno <> System.Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                If pArticoli.Rows.Count = 0 Then
                    Exit Sub
                End If

                Call AddMenuGiornoV2(idArticolo, QuantitaMenu, pArticoli, 0, pMenuPrezzoFinale, 0, 0, True)

                m_PER = 1
                txtDisplay.Text = FormatNumber(0, 2)
                btnPer.BackColor = Color.FromArgb(255, 255, 255)

            End With

            ' RESET DELLA POSIZIONE DELL'ARTICOLO CON PREZZO > 0
        ElseIf QuantitaNeed = 7 Then

            ' Mode 7 only resets the position of the item through AddMenuGiornoAzzeraItem; no new
            ' row is built here.
            AddMenuGiornoAzzeraItem(idArticolo)

            ' ASSEGNAZIONE TIPO ARTICOLO QTA RICHIESTA
        ElseIf Val(stack(3)) = 1 Or Val(stack(3)) = 2 Then

            ' Holds the amount returned by the quantity or weight dialog, used below to decide
            ' whether a card recharge follows.
            Dim pPrezzoCaricatoCassaFinale As Decimal = 0 'quanto carica il cliente
            Dim ricaricaCardPostazione As Integer = 0

            idWooCommerce = Val(stack(4))
            ricaricaCardPostazione = Val(stack(5))

            ' Quantity is asked when the station has no scale or the type is 1; otherwise type 2
            ' goes through the weight dialog with the description and price from the Tag.
            If m_Bilancia_Postazione = False Or stack(3) = 1 Then
                pPrezzoCaricatoCassaFinale = ArticoloRichiestaQuantita(idArticolo, idWooCommerce, ricaricaCardPostazione, QuantitaNeed)
            Else
                pPrezzoCaricatoCassaFinale = ArticoloRichiestaPeso(idArticolo, stack(1), stack(2), idWooCommerce, ricaricaCardPostazione, QuantitaNeed, -1)
                ' dialogo note solo se articoli (non menu)
                If m_Attivita_Piva = "01234567890" Then
                    ' The free-note dialog is shown after weighing only when the business VAT
                    ' number equals this specific value.
                    fxVarianteNote()
                End If
            End If

            ' INSERIMENTO TELECARICA NELLA CARD
            If stack(1).Trim.ToUpper = "RICARICA CARD" And pPrezzoCaricatoCassaFinale <> 0 Then
                ' A "RICARICA CARD" item with a non-zero amount then opens the fidelity card form,
                ' passing that amount as the recharge.
                frmFidelityCardScelta.m_ricarica_euro = pPrezzoCaricatoCassaFinale
                frmFidelityCardScelta.ShowDialog()
                frmFidelityCardScelta.Dispose()
            End If

            bolAddArticolo = True

            ' AGGIUNTA NOTE

        ElseIf Val(stack(3)) = 3 Then

            ' Type 3 items only add note descriptions to the order through
            ' ArticoloAddNoteDescrizioni.
            ArticoloAddNoteDescrizioni(idArticolo)

        Else

            ' AGGIUNTA NOTE PER ARTICOLI GENERICI

            If Val(stack(3)) = 8 Then

                ' Type 8 lets the user rename a generic item; the edited text replaces the Tag
                ' description for the row built below, and Cancel keeps the original.
                frmNotaLibera.m_Titolo = "INSERIRE DESCRIZIONE ARTICOLO "
                frmNotaLibera.m_Nota_Libera = stack(1).Trim.ToUpper
                If frmNotaLibera.ShowDialog = DialogResult.OK Then
                    stack(1) = frmNotaLibera.m_Nota_Libera
                End If
                frmNotaLibera.Dispose()

            End If

            ' IF CATEGORIA FX     ( VOCE DI MENU )

            If Val(stack(3)) = 9 Then

                ' Type 9 is a function entry handled by getFx and never becomes an order row.
                getFx(idArticolo)

            Else


                ' AGGIUNTA NORMALE (NO RICHIESTA QUANTITA')

                ' verifica duplicato rapido ( no pizza ) RAPIDITA



                If My.Settings.DuplicaArticolo = 0 Then

                    ' With DuplicaArticolo set to 0, a product already on the order (id_sys "0",
                    ' same id_art) gets one more unit instead of a new row.
                    For n = 0 To (dgArticoliOrdinati.RowCount - 1)

                        If dgArticoliOrdinati.Item("id_sys", n).Value = "0" Then

                            ' Ids -1, -4 and below are variants, which are never merged into an
                            ' existing row.
                            If idArticolo = -1 Then Exit For
                            ' Ids -2 and -3 are not excluded here, so they can still be merged
                            ' into a row with the same id.
                            If idArticolo <= -4 Then Exit For

                            If idArticolo = dgArticoliOrdinati.Item("id_art", n).Value Then
                                ' The merge always adds exactly 1, ignoring m_PER; e.g. quantity 2
                                ' at 3.50 becomes 3 with amount 10.50.
                                dgArticoliOrdinati.Item("Quantita", n).Value += 1
                                dgArticoliOrdinati.Item("Importo", n).Value = FormatNumber((dgArticoliOrdinati.Item("Quantita", n).Value * dgArticoliOrdinati.Item("Prezzo", n).Value), 2)
                                dgArticoliOrdinati.Rows.Item(n).Selected = True

                                CalcolaTotale()

                                txtBarcode.Focus()
                                bolAddArticolo = True

                                ' Returning here skips the row insertion and the common reset
                                ' tail, so m_PER and the display keep their values.
                                Exit Sub
                            End If

                        End If

                    Next

                End If

                ' AGGIUNGI VARIANTE

                If idArticolo < 0 Then

                    ' Ids -1 and below -4 attach to the row chosen by getPosizioneVariante; -4 is
                    ' handled separately below, and -2 and -3 add no row in this block.
                    If idArticolo = -1 Or idArticolo < -4 Then

                        Dim pPosizioneCurrent As Integer = 0
                        Dim pQta As Integer = 1
                        Dim pTurno As String = String.Empty
                        Dim pPosto As String = String.Empty
                        Dim pMenuDay As String = String.Empty
                        Dim pIdFor As String = String.Empty
                        Dim pIdArticoloModificato As String = String.Empty

                        ' The variant takes its quantity, turn, seat and daily-menu value from
                        ' this parent row and flags the parent with HasVariante.
                        pPosizioneCurrent = getPosizioneVariante()

                        'determinare se tipo articolo o tipo menu
                        pIdFor = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("id_sys").Value.ToString

                        'verifica se si tratta di anteprima del menu
                        If Val(pIdFor) > 0 Then

                            'menu
                            pIdArticoloModificato = "MODIFICA " & dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("ARTICOLO").Value

                        End If

                        ' Assigned to a Long, so a non-numeric id_rep here raises a runtime error,
                        ' which the Resume Next handler passes over.
                        idWooCommerce = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("id_rep").Value.ToString

                        dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("HasVariante").Value = True

                        pQta = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Quantita").Value
                        pTurno = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Turno").Value
                        pPosto = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Posto").Value
                        pMenuDay = dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("MenuGiorno").Value

                        ' A description in square brackets toggles text on the selected row itself
                        ' instead of inserting a variant row.
                        If stack(1).ToString.Contains("[") And stack(1).ToString.Contains("]") Then

                            'gestione variante data da []

                            Dim pCell As Integer = 0
                            Dim pTesto As String = String.Empty
                            Dim pPrezzoVariante As String = String.Empty

                            ' Uses the row of the selected cell, not pPosizioneCurrent, and acts
                            ' only when that row holds a real product (id_art > 0).
                            pCell = dgArticoliOrdinati.SelectedCells(0).RowIndex

                            If Val(dgArticoliOrdinati.Rows(pCell).Cells("id_art").Value.ToString) > 0 Then

                                pTesto = stack(1).ToString.Trim.ToUpper
                                pPrezzoVariante = CDec(stack(2).ToString)

                                pTesto = Replace(pTesto, "[", "", , , CompareMethod.Binary)
                                pTesto = Replace(pTesto, "]", "", , , CompareMethod.Binary)

                                If dgArticoliOrdinati.Rows(pCell).Cells("Articolo").Value.ToString.Contains(pTesto) Then

                                    ' Clicking the same bracket variant twice undoes it: e.g.
                                    ' "PIZZA EXTRA" at 9.50 with a 1.50 variant goes back to
                                    ' "PIZZA" at 8.00.
                                    dgArticoliOrdinati.Rows(pCell).Cells("Articolo").Value = dgArticoliOrdinati.Rows(pCell).Cells("Articolo").Value.ToString.Replace(pTesto, "").Trim

                                    If CDec(pPrezzoVariante) <> 0 Then

                                        dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value = FormatNumber(dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value - CDec(pPrezzoVariante), 2)
                                        dgArticoliOrdinati.Rows(pCell).Cells("Importo").Value = FormatNumber(dgArticoliOrdinati.Rows(pCell).Cells("Quantita").Value * dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value, 2)

                                    End If

                                Else


                                    ' First click appends the text and adds the price, e.g.
                                    ' "PIZZA" at 8.00 plus "[EXTRA]" at 1.50 becomes "PIZZA EXTRA"
                                    ' at 9.50; with quantity 2 the amount becomes 19.00.
                                    dgArticoliOrdinati.Rows(pCell).Cells("Articolo").Value = dgArticoliOrdinati.Rows(pCell).Cells("Articolo").Value & " " & pTesto

                                    If CDec(pPrezzoVariante) <> 0 Then

                                        dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value = FormatNumber(dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value + CDec(pPrezzoVariante), 2)
                                        dgArticoliOrdinati.Rows(pCell).Cells("Importo").Value = FormatNumber(dgArticoliOrdinati.Rows(pCell).Cells("Quantita").Value * dgArticoliOrdinati.Rows(pCell).Cells("Prezzo").Value, 2)

                                    End If


                                End If

                            End If

                        Else

                            'FORM VARIANTI

                            Dim pPercentualeSconto As String = stack(9)

                            ' A discount like "10%" in field 9 becomes -10 and is passed with the
                            ' parent's price to getScontoValue, whose result replaces the parent
                            ' price and amount.
                            If pPercentualeSconto.Contains("%") Then

                                pPercentualeSconto = pPercentualeSconto.Replace("%", "")

                                If IsNumeric(pPercentualeSconto) Then

                                    pPercentualeSconto = CDbl(pPercentualeSconto) * -1

                                    dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Prezzo").Value = FormatNumber(getScontoValue(CDec(dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Prezzo").Value), CDec(pPercentualeSconto)), 2)
                                    dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Importo").Value = FormatNumber(dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Quantita").Value * dgArticoliOrdinati.Rows(pPosizioneCurrent).Cells("Prezzo").Value, 2)
                                End If

                            End If

                            ' The variant row goes directly below its parent, with the parent's
                            ' quantity and amount = quantity × variant price.
                            dgArticoliOrdinati.Rows.Insert(pPosizioneCurrent + 1, "0", idArticolo, pQta, stack(1).Trim.ToUpper, stack(2), FormatNumber((pQta * CDbl(stack(2))), 2), True, pIdArticoloModificato, "0", idWooCommerce, stack(5), pMenuDay, pTurno, Now, "", False, bmpImageNull, "", pPosto)

                            'colorazione grid e integrazione ordine
                            If CDec(dgArticoliOrdinati("Importo", pPosizioneCurrent + 1).Value) = 0 Then
                                ' Zero amounts and the variant's quantity are drawn transparent so
                                ' only the description shows under the parent row.
                                dgArticoliOrdinati("Importo", pPosizioneCurrent + 1).Style.ForeColor = Color.Transparent
                            End If
                            dgArticoliOrdinati("Quantita", pPosizioneCurrent + 1).Style.ForeColor = Color.Transparent

                        End If

                    End If

                    ' A free variant (-4) is appended at the end of the order with quantity left
                    ' blank, its price as the amount, and the current turn and seat.
                    If idArticolo = -4 Then

                        'inserimento variante libera
                        new_row_index = dgArticoliOrdinati.Rows.Add("0", idArticolo, "", stack(1).Trim.ToUpper, stack(2), stack(2), True, "", "0", stack(4), stack(5), 0, m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)

                        'controlli
                        If CDec(dgArticoliOrdinati("Importo", new_row_index).Value) = 0 Then
                            dgArticoliOrdinati("Importo", new_row_index).Style.ForeColor = Color.Transparent
                        End If

                    End If

                    ' IL PREFISSO NEGATIVO PERMETTE DI DISTINGUERE UN ARTICOLO DA INSERIRE COME VARIANTE
                Else

                    'QUANTITA / PER
                    If m_PER <= 0 Then
                        ' A multiplier of 0 or less falls back to 1, so every plain row gets at
                        ' least one unit.
                        m_PER = 1
                    End If

                    m_id_articolo_last = idArticolo '				id sequenziale per sistema di controllo per proposta rapidità

                    'controllo valore
                    If Val(stack(3)) = 5 Then
                        ' Type 5 marks the row with "%" in the column that otherwise stays empty.
                        new_row_prodotto_conarticolisignolo = "%" ' campo varchar 5
                    End If

                    '           
                    '           AGGIUNTA NORMALE DA GRID
                    '

                    new_row_index = dgArticoliOrdinati.Rows.Add("0", idArticolo, 1 * m_PER, stack(1).Trim.ToUpper, FormatNumber(stack(2), 2), FormatNumber((CDbl(stack(2)) * m_PER), 2), False, new_row_prodotto_conarticolisignolo, "0", stack(4), stack(5), QuantitaNeed, m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)

                    ' id_for is looked up from m_id_sca, not from the clicked id.
                    dgArticoliOrdinati.Item("id_for", new_row_index).Value = getFormatoArticoloByID(m_id_sca)

                    'controlli

                    If CDec(dgArticoliOrdinati("Importo", new_row_index).Value) = 0 Then
                        ' A zero amount stays in the row but is drawn transparent.
                        dgArticoliOrdinati("Importo", new_row_index).Style.ForeColor = Color.Transparent
                    End If

                    If QuantitaNeed = 2 Then
                        ' Marks mode-2 rows yellow and flags them as daily menu.
                        dgArticoliOrdinati.Rows(new_row_index).DefaultCellStyle.BackColor = Color.Yellow
                        dgArticoliOrdinati("MenuGiorno", new_row_index).Value = 1
                    End If

                    If My.Settings.CassaSetDisplay = 1 Then
                        ' When the customer display is enabled it shows the multiplier and
                        ' description, e.g. "2X COLA" with "PREZZO 5.00" for a 2.50 item.
                        ImpostaDisplayCliente(m_PER & "X " & stack(1).Trim.ToUpper, "PREZZO " & FormatNumber((CDbl(stack(2)) * m_PER), 2), False)
                    End If

                End If

                ' JUMP SU RIGA INSERITA E CALCOLO TOTALE

                Call CalcolaTotale()

                ' GESTIONE GRID TABELLA USCITE

                With dgArticoliOrdinati

                    ' Scrolls to the last row; only a positive id selects it, so variants inserted
                    ' mid-list do not move the selection.
                    .FirstDisplayedScrollingRowIndex = dgArticoliOrdinati.RowCount - 1

                    If idArticolo > 0 Then
                        .Rows(dgArticoliOrdinati.RowCount - 1).Selected = True
                    End If

                End With

                ' RESET VARIABILE QUANTITA' E DISPLAY

                m_PER = 1
                ' The multiplier, display and Per button colour are reset so the next click starts
                ' from quantity 1.
                txtDisplay.Text = FormatNumber(0, 2)
                btnPer.BackColor = Color.FromArgb(255, 255, 255)

                ' FOCUS SU BARCODE

                txtBarcode.Focus()

            End If

        End If

    End Sub

#End Region


End Class
