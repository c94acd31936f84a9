Imports Newtonsoft.Json
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    'VARIABILE PER STABILIRE SE IL DOCUMENTO FISCALE E'
    'CONSEGNA A DOMICILIO

    'VARIABILI TAVOLO

    'VARIABILE PER SALVARE I PAGAMENTI EFFETTUATI

    'VARIABILE PER SALVARE I TICKET STAMPATI

    'VARIABILE PER SALVARE SCONTO APPLICATO

    'VARIABILE PER SALVARE IL CODICE LOTTERIA INSERITO

    'VARIABILE PER SALVARE L'ID DEL CLIENTE FEDELTà

    ''' <summary>
    ''' Runs once per document and calls itself for the next one. nNumeroDocumenti counts the
    ''' documents still to issue, and nCountDocumenti is handed through unchanged. bolExit is True
    ''' only on the outer call, where a cancel just returns. Nested calls pass False, so a cancel
    ''' there re-enables printing instead.
    ''' </summary>
    Private Sub DivisioneConti(Optional ByVal nNumeroDocumenti As Integer = 1, _
                               Optional ByVal nCodiceCausale As Integer = -1, _
                               Optional ByVal nCountDocumenti As Integer = -1, _
                               Optional ByVal bolExit As Boolean = True)

        Dim sqlDB As New clsSqlDB

        'VARIABILI
        Dim sTipoDocumento As String = String.Empty
        Dim dImporto As Decimal = 0.0
        Dim dMancia As Decimal = 0.0
        Dim dtDescrizione As DataTable = Nothing
        Dim cQuantita As Integer = 0
        Dim nIdPagamento As Integer = 0
        Dim bolSalva As Boolean = False
        Dim sSconto As String = String.Empty
        Dim cTotaleIncassato As Decimal = 0.0


        GridClearSelection()

        ' Tips from a previous pass must not carry into this document.
        m_pos_result_tips = 0.0

        'RICHIAMA IL FORM PER LA DIVISIONE
        Dim frmDivisioneConti As New frmCassaDivisioneConti

        With frmDivisioneConti
            .m_numero_documenti = nNumeroDocumenti
            .m_count_documenti = nCountDocumenti
            .m_codice_causale = nCodiceCausale
            .m_id_tavolo = m_Tavolo
            .m_divisione_continuazione = bolDivisioneContiContinuazione
            'TOTALE CASSA
            .m_totale_cassa = CType(lblTotale.Text, Decimal)
            If IsNumeric(lblTotaleIncassato.Text) Then
                'SE E' LA PRIMA VOLTA CHE ENTRA
                If cTotaleIncassato = 0 Then
                    .m_totale_pagato = CType(lblTotaleIncassato.Text, Decimal)
                Else
                    .m_totale_pagato = 0.0
                End If
            Else
                .m_totale_pagato = 0.0
            End If
        End With

        ' Results are taken only on OK. On cancel sTipoDocumento stays empty, and the empty branch
        ' below handles it.
        If frmDivisioneConti.ShowDialog() = Windows.Forms.DialogResult.OK Then

            sTipoDocumento = frmDivisioneConti.m_result_tipo
            dImporto = frmDivisioneConti.m_result_totale
            dMancia = frmDivisioneConti.m_result_mancia
            nCodiceCausale = frmDivisioneConti.m_codice_causale
            dtDescrizione = frmDivisioneConti.m_result_descrizione
            cQuantita = frmDivisioneConti.m_result_quantita
            nIdPagamento = frmDivisioneConti.m_result_pagamento
            nNumeroDocumenti = frmDivisioneConti.m_numero_documenti
            nCountDocumenti = frmDivisioneConti.m_count_documenti
            ' The payments table is replaced as a whole on every pass with the dialog's own table.
            m_dtPagamenti = frmDivisioneConti.m_dtPagamenti
            m_dtTicket = frmDivisioneConti.m_dtTicket
            'SCONTO
            m_Sconto = frmDivisioneConti.m_Sconto

            ' The lottery code survives across recursive passes. A pass without a code keeps the
            ' earlier one.
            If frmDivisioneConti.m_CodiceLotteria <> String.Empty Then
                m_CodiceLotteria = frmDivisioneConti.m_CodiceLotteria
            End If

            'INSERISCE IL TAVOLO IN COMANDA PAGATO
            'SCARICO GLI IMPORTI PAGATI
            Call setStatoTavolo(m_ID_Tavolo_Selezionato, "O", True, True, 0, False, "", 0D, 0L, "")

        End If

        ' Every result is copied out above, because the dialog is not read after this point.
        frmDivisioneConti.Dispose()

        'SE NON HA SELEZIONATO NULLA NE DA SCONTO IMPOSTATO
        If sTipoDocumento = String.Empty Then

            'SALVA IL TOTALE
            If bolExit = False Then

                Dim nID_Row As Integer
                ' In the nested calls made here, a document was saved before, so
                ' lblTotaleIncassato holds a number. Only a non-negative row index is highlighted.
                nID_Row = CalcolaSconto("DIVISIONE CONTI", CDec(lblTotaleIncassato.Text), False, -2, False)

                'SE TROVA UN'ARTICOLO CON QUELLE CARATTERISTISCHE ALLORA CONTINUA
                If nID_Row > -1 Then
                    'LO SELEZIONA
                    dgArticoliOrdinati.Rows(nID_Row).DefaultCellStyle.BackColor = Color.Orange
                End If

                'DESELEZIONA TUTTO
                dgArticoliOrdinati.ClearSelection()

                'ABILITA IL PULSANTE
                btnStampaScontrino.Enabled = True

                ' Returning here keeps the table open and the print button usable for the
                ' remaining items.
                Exit Sub

            End If

        Else

            'CASO DI STAMPA
            Select Case sTipoDocumento
                Case "P"
                    m_TipoStampaNonFiscale = "P"
                    ' The payment type is set before printing, because it is read from the combo
                    ' rather than passed. R and F get nIdPagamento as an argument instead.
                    Me.cmbTipoPagamento.SelectedValue = nIdPagamento.ToString
                    'lo stampo
                    bolSalva = StampaPreConto(False, True, (dImporto + dMancia), dtDescrizione, "IT", False, True, "")

                Case "T"
                    m_TipoStampaNonFiscale = "T"
                    Me.cmbTipoPagamento.SelectedValue = nIdPagamento.ToString
                    'lo stampo
                    bolSalva = StampaTraining(False, True, (dImporto + dMancia), dtDescrizione)

                Case "R"
                    'qui non devo toccare niente, StampaRicevutaFiscale apre da sola la cassa
                    bolSalva = StampaRicevutaFiscale(True, (dImporto + dMancia), dtDescrizione, nIdPagamento)

                Case "F"
                    'qui non devo toccare niente, StampaFatturaFiscale apre da sola la cassa
                    bolSalva = StampaFatturaFiscale(True, (dImporto + dMancia), dtDescrizione, nIdPagamento)

                Case "S"
                    Me.cmbTipoPagamento.SelectedValue = nIdPagamento.ToString
                    bolSalva = StampaScontrino(True, (dImporto + dMancia), dtDescrizione, 0L)

            End Select

            'VERIFICA SE HA SALVATO O MENO
            If bolSalva = False Then

                ' The print was not completed. In a nested call the same document is offered
                ' again, with counts unchanged, as long as rows remain. On the outer call nothing
                ' is recorded.
                If bolExit = False Then

                    bolSalva = True

                    If dgArticoliOrdinati.RowCount > 0 Then
                        Call DivisioneConti(nNumeroDocumenti, nCodiceCausale, nCountDocumenti, False)
                    End If

                Else
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else

                'CONTROLLO
                If IsNumeric(lblTotaleIncassato.Text) Then
                    ' Only the amount is added here, while the printed document carried amount
                    ' plus tip. For example, 30,00 with a 5,00 tip prints 35,00 but raises the
                    ' collected total by 30,00. The table is therefore closed against lblTotale
                    ' without tips.
                    lblTotaleIncassato.Text = FormatNumber(CDec(lblTotaleIncassato.Text) + dImporto, 2)
                Else
                    lblTotaleIncassato.Text = FormatNumber(dImporto, 2)
                End If

                'STAMPA LO SCONTRINO FISCALE SE RICHIESTO
                If My.Settings.GestioneScontrini = 12 Then
                    'lo stampo
                    Call StampaPreConto(False, True, (dImporto + dMancia), dtDescrizione, "IT", False, True, "")
                End If

                'VERIFICA SE CHIAMARE LO SCARICO A 0,00 EURO
                If IsNumeric(lblTotaleIncassato.Text) And IsNumeric(lblTotale.Text) Then

                    ' Only exact equality frees the table. Any other collected amount, lower or
                    ' higher, reopens the split dialog with one document fewer. For example, a
                    ' 90,00 bill in 3 parts gives 30 (recall with 2), then 60 (recall with 1),
                    ' then 90 (table freed).
                    If CDec(lblTotaleIncassato.Text) = CDec(lblTotale.Text) Then

                        'SCARICA SE I PREZZI SONO A zero e se ha il consenso dall'opzione del sistema 'Ordine Articoli Prezzo 0 nuovi pagato'
                        Me.Cursor = Cursors.WaitCursor

                        'SCARICA PREZZI A ZERO
                        Call ScaricaPrezzoZero(False, True)

                        'INSERISCE IL TAVOLO IN COMANDA PAGATO
                        'SCARICO GLI IMPORTI PAGATI
                        Call setStatoTavolo(m_ID_Tavolo_Selezionato, "L", True, True, 0, False, "", 0D, 0L, "")

                        'TOGLI L'ORDINE DAL TERMINALE CENTRALE
                        Call setStatoOrdineDisattiva(m_ID_Tavolo_Selezionato, 0L, "")

                        'IMPOSTA I VALORI REGISTRATI
                        Call ValoriDeafult(False)

                        'PLAY AUDIO
                        Call mdlGenerale.PlayFineScontrino()

                        'RIATTIVA IL CURSORE
                        Me.Cursor = Cursors.Default

                        'SETTA IL FUOCO SUL BARCODE
                        txtBarcode.Focus()

                        'VERIFICA SE LA SUA ORIGINE E' DA UN TAVOLO IL QUAL ORDINE E' RIMANDATO ALLA CASSA
                        If m_ID_Tavolo_Selezionato > 0 And dgArticoliOrdinati.RowCount = 0 Then

                            'RITARDA DI 100 millisecondi
                            System.Threading.Thread.Sleep(100)

                            'CHIUDI IMMEDIATAMENTE
                            Me.Close()

                        End If

                    Else

                        'SE NON SI HA ANCORA INCASSATO TUTTO RI-RICHIAMA LA FUNZIONE
                        Call DivisioneConti(nNumeroDocumenti - 1, nCodiceCausale, nCountDocumenti, False)

                    End If

                End If

                Me.Cursor = Cursors.Default
            End If
        End If

    End Sub

    'FUNZIONE CHE TOGLIE/SCARICA IL MAGAZZINO
    Private Sub ScaricaArticoli(ByVal sTipoDocumento As String, _
                                ByVal dtRigheArticoli As DataTable)
        Dim dblQnt As Decimal = 0.0
        Dim dblImporto As Decimal = 0.0
        Dim sqlDB As New clsSqlDB
        Dim lNumeroDocumento As Long = 0
        Dim nIdDocumento As Long = 0

        'OTTIENE IL NUMERO DEL DOCUMENTO
        lNumeroDocumento = getNumeroScontrino(connDB, Today(), "TIC")

        'SALVA NELLA TABELLA DOCUMENTI
        sqlDB = New clsSqlDB
        sqlDB.sqlConnection = connDB
        sqlDB.sqlTable = "Documenti"

        'IMPOSTA I PARAMETRI
        sqlDB.sqlSetField("id_cassa", CStr(My.Settings.CassaID), clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("tipoDocumento", "TIC", clsSqlDB.sqlTipoDati.Testo)
        ' Date and time are stored as text in the current culture's format.
        sqlDB.sqlSetField("data", CStr(Today), clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("ora", CStr(TimeOfDay), clsSqlDB.sqlTipoDati.Testo)
        sqlDB.sqlSetField("numero", CStr(lNumeroDocumento), clsSqlDB.sqlTipoDati.Numerico)

        'variabili intere
        sqlDB.sqlSetField("id_cli", "0", clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("tipoPagamento", Me.cmbTipoPagamento.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Corrispettivo", "", clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Imponibile", "", clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Aliquota", "", clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Iva", "", clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("Totale", CStr(0), clsSqlDB.sqlTipoDati.Numerico)

        sqlDB.sqlSetField("Note", "", clsSqlDB.sqlTipoDati.Testo)

        'VALORI AGGIUNTIVI
        sqlDB.sqlSetField("id_tav", CStr(m_ID_Tavolo_Selezionato), clsSqlDB.sqlTipoDati.Numerico)
        sqlDB.sqlSetField("asporto", CStr(m_SalaAsporto), clsSqlDB.sqlTipoDati.Booleano)

        'INDICA L'UTENTE
        If My.Settings.ContabilitaUtentiCassieri = 0 Or m_ID_Tavolo_Selezionato = 0 Then
            ' The logged-in cashier owns the document when per-cashier accounting is 0 or there is
            ' no table. Otherwise the user who took the table's order owns it.
            sqlDB.sqlSetField("id_usr", CStr(m_Login_Id), clsSqlDB.sqlTipoDati.Numerico)
        Else
            sqlDB.sqlSetField("id_usr", CStr(getTavoloUtenteComanda(m_ID_Tavolo_Selezionato)), clsSqlDB.sqlTipoDati.Numerico)
        End If

        'ESEGUE LO SCARICO DEI VALORI
        sqlDB.sqlInsert(False)

        'VERIFICA NUMERO ERRORE
        If sqlDB.sqlErrorNumber <> 0 Then
            MsgBox(sqlDB.sqlErrorDescription, MsgBoxStyle.Critical)
            ' If the header insert fails, no item rows or stock movements are written.
            Exit Sub
        End If

        'RECUPERA L'ID DEL DOCUMENTO
        nIdDocumento = sqlDB.sqlID

        'SALVA LE RIGHE DEL DOCUMENTO
        Dim row As DataRow
        ' Exit For ends the whole loop, so every row after the first one with an empty id_art is
        ' left out as well.
        For Each row In dtRigheArticoli.Rows
            'VERIFICA L'ID
            If row("id_art").ToString = String.Empty Then
                Exit For 'SICCOME SONO QUELLI CANCELLATI NON INTERESSAO 
            End If

            'CALCOLO QUANTITA
            dblQnt = CDec(row("QntRichiesta").ToString)
            ' QntRichiesta wins when it is above 0, otherwise Quantita is used. For example, 2 and
            ' 5 give 2, while 0 and 5 give 5. QntRichiesta must already hold a number here,
            ' because only Quantita is defaulted.
            If dblQnt > 0 Then
                dblImporto = dblQnt

            Else
                'SICCOME DEVE PARTIRE DA 1 A MENO CHE IL PAGATO SEIA > 1
                'SE LA QUANTITA E' IN STRING VUOTA
                If row("Quantita").ToString = String.Empty Then
                    ' This writes the 0 back into the caller's table, not only into the local
                    ' value.
                    row("Quantita") = 0
                End If

                dblImporto = CDec(row("Quantita").ToString)

            End If

            'SALVA NELLA TABELLA DOCUMENTI
            sqlDB = New clsSqlDB
            sqlDB.sqlConnection = connDB
            sqlDB.sqlTable = "Documenti_Item"

            'IMPOSTA IL DOCUMENTO PRINCIPE
            sqlDB.sqlSetField("id_rif", CStr(nIdDocumento), clsSqlDB.sqlTipoDati.Numerico)

            'IMPOSTA I PARAMETRI
            sqlDB.sqlSetField("id_art", CStr(row("id_art")), clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("id_rep", CStr(row("id_rep")), clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("articolo", CStr(row("articolo")), clsSqlDB.sqlTipoDati.Testo)
            sqlDB.sqlSetField("quantita", CStr(dblImporto), clsSqlDB.sqlTipoDati.Numerico)
            ' Ticket lines carry quantity only, with price and amount fixed at 0.
            sqlDB.sqlSetField("prezzo", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("importo", CStr(0), clsSqlDB.sqlTipoDati.Numerico)

            sqlDB.sqlSetField("variante", CStr(row("variante")), clsSqlDB.sqlTipoDati.Booleano)
            sqlDB.sqlSetField("note", CStr(row("note")), clsSqlDB.sqlTipoDati.Testo)

            'ESEGUE
            sqlDB.sqlInsert(False)

            'VERIFICA NUMERO ERRORE
            If sqlDB.sqlErrorNumber <> 0 Then
                MsgBox(sqlDB.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If

            sTipoDocumento = "TICKET"
            ' The passed sTipoDocumento is overwritten, and every movement here is recorded as
            ' TICKET.
            SalvaMovimentiArticoli("S", Now, lNumeroDocumento, sTipoDocumento, CLng(row("id_art")), "", 0D, 0D, dblImporto, "", "", 0L, "TIC", False, "", True, "", 0L)
        Next

    End Sub

    'FUNZIONE PER SCARICARE SOLO ARTICOLI / RIMUOVI DALLA CLASSE DOCUMENTI
    Private Sub ScaricaSoloArticoli(ByVal sTipoDocumento As String, ByVal sNumeroDocumento As String, ByVal dtRigheArticoli As DataTable)
        Dim cdQnt As Decimal = 0.0
        Dim dblQnt As Decimal = 0.0
        Dim cdImporto As Decimal = 0.0
        Dim sDocumento As String = String.Empty
        Dim cdPrezzoAcquisto As Decimal = 0.0
        Dim sNomeCliente As String = String.Empty
        Dim sqlDB As New clsSqlDB


        ' The client id must fit in an Integer for CInt. With 0 or less, the movement carries an
        ' empty client name.
        If m_FidelityClienteID > 0 Then
            sNomeCliente = getCliente(CInt(m_FidelityClienteID), False)
        End If

        Dim row As DataRow
        For Each row In dtRigheArticoli.Rows
            'VERIFICA L'ID
            If row("id_art").ToString = String.Empty Then
                Exit For 'SICCOME SONO QUELLI CANCELLATI NON INTERESSAO 
            End If

            'SE LA QUANTITA RICHIESTA E' IN STRING VUOTA
            If row("QntRichiesta").ToString = String.Empty Then
                row("QntRichiesta") = 0
            End If

            'CALCOLO QUANTITA
            dblQnt = CDec(row("QntRichiesta").ToString)
            If dblQnt > 0 Then
                cdQnt = dblQnt
                ' Unit price comes from the row amount, for example importo 12,00 with
                ' QntRichiesta 3 gives 4,00 each. QntRichiesta is above 0 here, so the division
                ' cannot be by zero.
                cdImporto = CDec(row("importo") / row("QntRichiesta"))
            Else
                'SICCOME DEVE PARTIRE DA 1 A MENO CHE IL PAGATO SEIA > 1
                'SE LA QUANTITA E' IN STRING VUOTA
                If row("Quantita").ToString = String.Empty Then
                    row("Quantita") = 0
                End If
                cdQnt = CDec(row("Quantita").ToString)
                cdImporto = CDec(row("prezzo"))
            End If

            'VERIFICA IL PREZZO DI ACQUISTO DELL'ARTICOLO
            cdPrezzoAcquisto = getArticoloPrezzoAcquisto(CLng(row("id_art")))

            'TIPO_DOCUMENTO
            If sTipoDocumento = "SCO" Then
                sDocumento = "SCONTRINO"
            End If

            ' TIC and TRA are both booked as TRAINING. Any code not listed leaves sDocumento
            ' empty.
            If sTipoDocumento = "TIC" Or sTipoDocumento = "TRA" Then
                sDocumento = "TRAINING"
            End If

            If sTipoDocumento = "FAT" Then
                sDocumento = "FATTURA"
            End If

            If sTipoDocumento = "RIC" Then
                sDocumento = "RICEVUTA"
            End If

            If sTipoDocumento = "PRE" Then
                sDocumento = "PRECONTO"
            End If

            ' sNumeroDocumento must be numeric, because CLng throws otherwise.
            Call SalvaMovimentiArticoli("S", Now, CLng(sNumeroDocumento), sDocumento, CLng(row("id_art")), sNomeCliente, cdPrezzoAcquisto, cdImporto, cdQnt, "", "", 0L, sTipoDocumento, False, "", True, "", 0L)

            'AZZERA L'INDICATORE DI PAGAMENTO PARZIALE "setStatoPagato"
            setStatoPagato(CType(row("id_sys").ToString, Integer), CType(Val(row("QntSaldo").ToString), Integer), CType(row("prezzo").ToString, Decimal))

            'VERIFICA NUMERO ERRORE
            If sqlDB.sqlErrorNumber <> 0 Then
                MsgBox(sqlDB.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If

        Next

    End Sub

    'FUNZIONE PER VERIFICARE I MOVIMENTI
    Private Sub fxMovimenti()
        'VERIFICA I MOVIMENTI
        Dim bolchiusuraTurno As Boolean = False
        Dim bolChiusuraFiscale As Boolean = False

        ' Withdrawals and the zero-price write-off share the same authorization key.
        If getAutorizzazioneUtente(m_Key_Fun_ScaricaZero, True, True) Then

            ' A value of 1 turns this key into cash withdrawals. Any other value opens the
            ' zero-price write-off.
            If My.Settings.PrelieviCassa = 1 Then

                'PRELIEVO
                If frmCassaPrelievi.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'SCRIVE SU UN LABEL IL VALORE PRELEVATO
                    Me.lblUltimoScontrino.Text = "PRELIEVO CASSA DI " & FormatCurrency(frmCassaPrelievi.mPrelievo, 2)
                End If

                'SALVA IL VALORE DI USCITA
                bolchiusuraTurno = frmCassaPrelievi.m_ChiusuraTurno
                ' Both flags are read even when the dialog was cancelled. They must be taken
                ' before Dispose.
                bolChiusuraFiscale = frmCassaPrelievi.m_ChiusuraFiscale

                'DISPOSE
                'ELIMINA LA MASCHERA CHIUDE LID
                frmCassaPrelievi.Dispose()

                'SE CLICCA SULLA CHIUSURA LOGOUT
                If bolchiusuraTurno = True Or bolChiusuraFiscale = True Then
                    'LOGOUT
                    LogOutUtenteCassa()
                End If

            Else
                'CHIAMATA ALTRE OPZIONI
                Call InitScaricaPrezzoZero()

            End If

            'SETTA IL FUOCO SUL BARCODE
            txtBarcode.Focus()

        End If

    End Sub

    'FUNZIONE PER SCARICARE PREZZO A ZERO
    Private Sub fxScaricaPrezzoZero()

        'VERIFICA I MOVIMENTI
        If getAutorizzazioneUtente(m_Key_Fun_ScaricaZero, True, True) Then

            'SCARICHI PREZZO A ZERO
            'SCARICA I PREZZI A ZERO
            Call InitScaricaPrezzoZero()

            'SETTA IL FUOCO SUL BARCODE
            txtBarcode.Focus()

        End If

    End Sub

    'FUNZIONE CHE ESEGUE LO SCARICO A ZERO DELLE MERCI
    Private Sub InitScaricaPrezzoZero()

        'SE HA AUTORIZZAZIONI
        If getAutorizzazioneUtente(m_Key_Fun_ScaricaZero, True, True) Then

            'VARIABILI
            Dim sCausale As String
            ' Starts as Cancel, so nothing is written off unless the dialog returns OK.
            Dim nScaricaZero As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel

            'OPEN FORM PER RICHIEDERE LA CAUSALE DI SCARICO
            With frmScaricaZero

                'ESEGUE IL FORM
                nScaricaZero = .ShowDialog()

                'RACCOGLIE I PARAMETRI
                sCausale = .m_causale

                'DISPOSE
                .Dispose()
            End With

            'VERIFICA SE DEVE SCARICARE
            If nScaricaZero = Windows.Forms.DialogResult.OK Then

                'SCARICO
                Call ScaricaMagazzinoZero(True, sCausale)

                'STAMPA SUL REPORT
                Call StampaPreConto(True, False, 0.0, Nothing, "IT", False, True, "SCARICO ZERO" & vbNewLine & sCausale.ToString)

                ' Only a real table is freed and its orders deactivated. A counter sale (table 0)
                ' only resets the form.
                If m_ID_Tavolo_Selezionato > 0 Then
                    'INSERISCE IL TAVOLO IN COMANDA PAGATO
                    'SCARICO GLI IMPORTI PAGATI
                    Call setStatoTavolo(m_ID_Tavolo_Selezionato, "L", True, True, 0, False, "", 0D, 0L, "")

                    'TOGLI L''ORDINE DAL TERMINALE CENTRALE
                    Dim sqlOrdineRigaOpen As New clsSqlDB
                    ' The WHERE filters only on id_tav, so every order row of this table becomes D
                    ' whatever its current state.
                    With sqlOrdineRigaOpen
                        .sqlConnection = connDB
                        .sqlTable = "Tavoli_Ordini"

                        'COMPLETAMENTE DISATTIVA L'ORDINE A DESTINAZIONE 
                        .sqlSetField("stato", "D", clsSqlDB.sqlTipoDati.Testo)

                        'FONDAMENTALE PER GLI SCONTRINI FISCALI
                        .sqlSetWhere("id_tav", CStr(m_ID_Tavolo_Selezionato), clsSqlDB.sqlTipoDati.Numerico)

                        'ESEGUE L'UPDATE
                        .sqlUpdate(False)
                    End With
                End If

                'IMPOSTA I VALORI DI DEFAULT
                Call ValoriDeafult(False)

            End If

        End If

    End Sub

End Class
