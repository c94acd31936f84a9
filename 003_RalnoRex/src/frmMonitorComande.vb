' Shows a kitchen monitor that rebuilds one ucDelivery card per open order or per table from two
' database queries, and an optional panel of item totals. Compila runs once when the form is first
' activated, then again from the idle timer, from card events, after the options dialog and after
' an order is restored. The first query gives one header row per order and the second gives every
' pending item line; each header is matched to its item lines through a DataTable filter.
' CompilaArticoli fills the totals panel only while that panel is visible. A background thread
' started on first activation compares the web version and, when the user agrees, opens the
' downloader on the UI thread.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Public Class frmMonitorComande
    Public m_bol_message As Boolean = False
    ''' <summary>
    ''' Guards the one-time setup in the Activated handler, which fires every time the form regains
    ''' focus.
    ''' </summary>
    Dim bol_first_open As Boolean = False
    ''' <summary>
    ''' Header colours for the cards: colour 1 is for a blank order type, 2 for "R" and 3 for "C",
    ''' as chosen in Compila.
    ''' </summary>
    Private m_back_color_1 As Color = Color.FromArgb(60, 145, 220)
    Private m_back_color_2 As Color = Color.FromArgb(32, 175, 123)
    Private m_back_color_3 As Color = Color.FromArgb(231, 170, 66)
    Private m_back_color_4 As Color = Color.FromArgb(224, 86, 86)

    ''' <summary>
    ''' True gives one card per table that merges the items of all its orders; False gives one card
    ''' per order. It is set to False only for one specific m_Attivita_Piva value.
    ''' </summary>
    Private m_group_table As Boolean = True
    ''' <summary>
    ''' Card count from the previous Compila run, used to play the alarm only when the number of
    ''' cards grows.
    ''' </summary>
    Private m_count_order As Integer = 0
    ''' <summary>
    ''' Built with the form but started only once, in the first Activated pass; a Thread object
    ''' cannot be started twice.
    ''' </summary>
    Private thrUpdateVersion As New System.Threading.Thread(AddressOf getWebLastVersion)

    Private Sub frmMonitorComande_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F10 opens the options dialog. Disposing the default instance afterwards means the next
        ' F10 shows a freshly built form.
        If e.KeyCode = Keys.F10 Then
            frmOpzioni.ShowDialog()
            frmOpzioni.Dispose()
        End If
    End Sub

    Private Sub frmMonitorComande_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Opens the connection, loads the cards and starts the version thread on the first
        ' activation only. Later activations skip this, which also prevents a second Start on
        ' thrUpdateVersion, since that would throw.
        If Not bol_first_open Then
            '-- APRE LA CONNESIONE
            OpenConnection(False)
            '-- RIPRENDE LA PARTITA IVA SE NON ESISTE
            If m_Attivita_Piva = String.Empty Then m_Attivita_Piva = getAttivitaPartitaIva()
            '-- MOSTRA L'ORA E DATA CORRENTE
            lblTime.Text = Date.Today & " " & TimeOfDay.ToString("HH:mm")

            '-- TEST - NON VINCOLARE ORDINE PER TAVOLO
            If m_Attivita_Piva = "16269411001" Then
                ' For this m_Attivita_Piva value, Compila matches items by order id instead of
                ' table id, so two orders on the same table give two cards.
                m_group_table = False
            End If
            '-- CARICA 
            Compila()

            ' Starting the thread after Compila lets the cards load before any update prompt can
            ' appear.
            thrUpdateVersion.Start()
            bol_first_open = True

        End If

    End Sub

    Private Sub frmMonitorComande_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Done at Load, before Compila adds any cards.
        SetControlDoubleBuffered(Me)
        SetControlDoubleBuffered(flPanel)
    End Sub

    ''' <summary>
    ''' Rebuilds every card in flPanel. It reads the order headers, stops early if the result has no
    ''' columns, reads all pending item lines, then creates one ucDelivery per header that has
    ''' items. The sText parameter is not read by the body.
    ''' </summary>
    Private Sub Compila(Optional ByVal sText As String = "")
        Dim nCount As Integer = 0

        ' The cursor is reset to Default on both exit paths: the connection-failure exit and the
        ' normal end.
        Cursor = Cursors.WaitCursor

        '-- RIPRENDE LA TESTATA INIZIALE
        Dim sSql As String = "SELECT Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, Tavoli_Ordini.Data, Tavoli_Ordini.Ora," _
                             & " Sale.Nome AS Sala, Tavoli.Codice, Tavoli.Nome As Tavolo, Tavoli.Coperti," _
                             & " Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, Tavoli.Prenotazione_data, Tavoli.Prenotazione_Ora, " _
                             & " Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, Tavoli.prenotazione_provincia," _
                             & " Tavoli.Asporto, Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo " _
                             & " FROM Tavoli_Ordini_Articoli" _
                             & " INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys" _
                             & " INNER JOIN Tavoli On Tavoli_Ordini.Id_tav = Tavoli.Id_sys" _
                             & " INNER JOIN Sale On Tavoli.Id_Sal  = Sale.Id_sys" _
                             & " WHERE Tavoli_Ordini_Articoli.StatoComanda<>'E' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Articolo<>'COPERTO'" _
                             & " AND Tavoli_Ordini.Data>='" & (Date.Today.AddDays(-1)) & "' AND Tavoli_Ordini.Stato <>'M'"

        '-- CONTROLLA SE E STATO IMPOSTATO UN FILTRO PER I TAVOLI DA VISUALIZZARE
        If My.Settings.KitchenMonitorFilter <> String.Empty Then
            ' The setting is inserted verbatim inside IN ( ), so it must be a comma-separated list
            ' of id_rep values. The same clause is added to both queries so headers and items stay
            ' consistent.
            sSql = sSql & " AND Tavoli_Ordini_Articoli.id_rep IN (" & My.Settings.KitchenMonitorFilter & ")"
        End If

        '-- TEST
        If m_Attivita_Piva = "02713600357" Then
            'stato prenotazione
            sSql = sSql & " AND Tavoli_Ordini.Stato ='A'"

            ' The Replace calls run before GROUP BY and ORDER BY are appended, so they only
            ' rewrite the SELECT list; the later clauses already contain the CASE text. They
            ' substitute the order date when the reservation date is blank, and choose the time by
            ' prenotazione_tipo.
            sSql = Replace(sSql, "Tavoli.Prenotazione_data", "CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END AS Prenotazione_data")
            ' Replace is case-sensitive here, so only the exact text "Tavoli.Prenotazione_Ora" in
            ' the SELECT list is changed.
            sSql = Replace(sSql, "Tavoli.Prenotazione_Ora", "CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END AS Prenotazione_Ora")

            'aggiungo il group by per togliere eventuali doppioni della select
            sSql = sSql & " GROUP BY Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, Tavoli_Ordini.Data, Tavoli_Ordini.Ora, Sale.Nome, " _
                    & " Tavoli.Codice, Tavoli.Nome, Tavoli.Coperti, Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END," _
                    & " CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END," _
                    & " Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, Tavoli.prenotazione_provincia, Tavoli.Asporto," _
                    & " Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo "

            'mantengo il sort anche per data asporto
            sSql = sSql & "ORDER BY CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END," _
                 & " CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END "

        Else
            'aggiungo il group by per togliere eventuali doppioni della select
            sSql = sSql & " GROUP BY Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, Tavoli_Ordini.Data, Tavoli_Ordini.Ora, Sale.Nome, " _
                    & " Tavoli.Codice, Tavoli.Nome, Tavoli.Coperti, Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, Tavoli.Prenotazione_data, Tavoli.Prenotazione_Ora," _
                    & " Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, Tavoli.prenotazione_provincia, Tavoli.Asporto," _
                    & " Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo "
            ' The GROUP BY repeats every selected column so the join with the item table gives one
            ' row per order instead of one row per item line.
            sSql = sSql & " ORDER BY Tavoli_Ordini.Data, Tavoli_Ordini.Ora"
        End If

        '-- CARICA I DATI
        Dim oData As DataTable = getDataTable(sSql, "Table", Nothing, False)

        '-- CONTROLLO STABILITA COLLEGAMENTO
        If oData.Columns.Count = 0 Then
            ' A result with no columns is taken as a failed read. The icon switches to the failure
            ' image and the existing cards stay on screen, because this exit happens before the
            ' panel is cleared.
            btnConnection.Image = My.Resources.connect_ko
            btnConnection.Refresh()
            Cursor = Cursors.Default
            Exit Sub
        Else
            ' The icon is refreshed at once so the new image paints while the rest of the method
            ' is still running.
            btnConnection.Image = My.Resources.connect_ok
            btnConnection.Refresh()
        End If

        '-- RIPRENDE TUTTI GLI ARTICOLI DELLE COMANDE ATTIVE
        Dim sSqlA As String = "SELECT Tavoli_Ordini_Articoli.*, Articoli.id_cat, Articoli.id_sca, " _
                             & " Categorie_1.Descrizione AS Categoria, Categorie.Descrizione AS Sottocategoria, " _
                             & " Articoli.Note AS NoteStampa, Tavoli_Ordini.Id_tav, Tavoli_Ordini.Id_sys AS id_ordine, " _
                             & " Categorie_1.Posizione AS PosizioneCategoria, Categorie.Posizione AS PosizioneSottocategoria, Articoli.Posizione AS PosizioneArticolo, Articoli.StampanteReparto " _
                             & " FROM Tavoli_Ordini_Articoli" _
                             & " INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys" _
                             & " LEFT JOIN Articoli ON Tavoli_Ordini_Articoli.id_art = Articoli.id_sys " _
                             & " LEFT JOIN Categorie AS Categorie_1 ON Articoli.id_cat = Categorie_1.id_sys" _
                             & " LEFT JOIN Categorie ON Articoli.id_sca = Categorie.id_sys" _
                             & " WHERE Tavoli_Ordini_Articoli.StatoComanda<>'E' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Articolo<>'COPERTO' AND Tavoli_Ordini_Articoli.Articolo<>'SCONTO' AND Tavoli_Ordini_Articoli.Articolo<>'PAG. CONTANTI' AND Tavoli_Ordini_Articoli.id_rep<>999" _
                             & " AND Tavoli_Ordini.Data>='" & (Date.Today.AddDays(-1)) & "' AND Tavoli_Ordini.Stato <>'M'"

        '-- CONTROLLA SE E STATO IMPOSTATO UN FILTRO PER I TAVOLI DA VISUALIZZARE
        If My.Settings.KitchenMonitorFilter <> String.Empty Then
            ' The item query has the same department filter as the header query. It also drops
            ' SCONTO, PAG. CONTANTI and id_rep 999 lines, so a header whose lines are all of these
            ' gets no items and no card.
            sSqlA = sSqlA & " AND Tavoli_Ordini_Articoli.id_rep IN (" & My.Settings.KitchenMonitorFilter & ")"
        End If

        '-- COMPLETA LA CLAUSOLA
        sSqlA = sSqlA & " ORDER BY Tavoli_Ordini.id_tav, " _
                   & " Tavoli_Ordini_Articoli.Turno, Tavoli_Ordini_Articoli.StatoComanda, Tavoli_Ordini_Articoli.DataComanda, Tavoli_Ordini_Articoli.Posizione"

        '-- CARICA I DATI
        Dim oListOrder As DataTable = getDataTable(sSqlA, "Table", Nothing, False)

        ' getSortDataPrint takes the table ByRef and replaces oListOrder with a re-sorted copy, so
        ' the Select calls below read the new order.
        If m_Attivita_Piva = "02713600357" Then
            ' This re-sort runs only for this m_Attivita_Piva value. Other values keep the SQL
            ' order by table, turno, state, date and position.
            Call getSortDataPrint(oListOrder)
        End If

        ' Keys are "T" plus id_tav and record which tables already have a card in this run.
        Dim oGroup As New Collection

        '-- LIBERA LA MEMORIA OCCUPATA DAL PANNELLO
        DisposeControls(flPanel)

        '-- ELIMINA I CONTROLLI
        flPanel.Controls.Clear()

        '-- CREA I PANNELLI PER TAVOLO
        For Each oRow As DataRow In oData.Rows

            ' Cards are built in header order, which is date and time order unless the special
            ' query variant is active.
            Dim bolAdd As Boolean = True
            Dim oWSOrder() As DataRow
            If Not m_group_table Then
                ' The filter text is built from the row value with no quotes, so id_ord and id_tav
                ' are compared as numbers.
                oWSOrder = oListOrder.Select("id_ord=" & oRow("id_sys"))
            Else
                oWSOrder = oListOrder.Select("id_tav=" & oRow("id_tav"))
            End If


            ' Headers with no matching item lines get no card.
            If oWSOrder.Length > 0 Then
                '-- CONTROLLA SE ESISTE GIA IL CONTROLLO
                If Not oGroup.Contains("T" & oRow("id_tav")) Then
                    ' The key is added in both modes. Only when grouping by table does a repeated
                    ' key stop the card; for example, a second order on table 12 is skipped and
                    ' its items already appear on the first card through the id_tav filter.
                    oGroup.Add("T" & oRow("id_tav"), "T" & oRow("id_tav"))
                Else
                    If m_group_table Then bolAdd = False
                End If

                If bolAdd Then

                    ' nCount counts cards actually built, not header rows.
                    nCount = nCount + 1

                    Dim uc_temp As New ucDelivery

                    Dim sDate As String = String.Empty
                    Dim sInde As String = String.Empty

                    ' The resolved type is written back into the row, so every later test in this
                    ' loop sees the same value: blank takes prenotazione_tipo, and "C" with no
                    ' reservation name becomes "T".
                    If oRow.Item("tipo_asporto").ToString = String.Empty Then
                        oRow.Item("tipo_asporto") = oRow("prenotazione_tipo").ToString
                    End If

                    If oRow.Item("tipo_asporto").ToString = "C" And oRow("prenotazione_nome").ToString.Trim = "" Then
                        oRow.Item("tipo_asporto") = "T"
                    End If

                    If oRow.Item("tipo_asporto").ToString = "R" Or oRow.Item("tipo_asporto").ToString = "C" Then
                        ' A reservation time longer than five characters is taken as already
                        ' containing a date and is shown as it is. An "HH:mm" time goes through
                        ' the date checks below.
                        If oRow("prenotazione_ora").ToString.Length > 5 Then
                            sDate = oRow("prenotazione_ora").ToString
                        Else
                            ' A reservation date that is not a valid date is treated as today, so
                            ' the CDate on the next line cannot fail.
                            If Not IsDate(oRow("prenotazione_data")) Then
                                oRow.Item("prenotazione_data") = Date.Today
                            End If

                            ' Today's reservations show only the time. For example, a data of
                            ' yesterday and an ora of "20:30" show yesterday's date, a space and
                            ' "20:30".
                            If CDate(oRow("prenotazione_data")) = Date.Today Then
                                sDate = oRow("prenotazione_ora").ToString
                            Else
                                sDate = oRow("prenotazione_data") & " " & oRow("prenotazione_ora").ToString
                            End If
                        End If
                    Else
                        ' Orders that are not reservations use the order Data and Ora. Ora is
                        ' rewritten to "HH:mm" when it parses as a date, and the date is prefixed
                        ' only when it is not today.
                        If CDate(oRow("Data")) = Date.Today Then
                            If IsDate(oRow("Ora")) Then oRow("Ora") = CDate(oRow("Ora")).ToString("HH:mm")
                            sDate = oRow("Ora")

                            ' For this m_Attivita_Piva value, the header query already turned
                            ' prenotazione_ora into a CASE value that falls back to Tavoli.ora, so
                            ' that column is shown instead.
                            If m_Attivita_Piva = "02713600357" Then
                                sDate = oRow("prenotazione_ora").ToString
                            End If
                        Else
                            If IsDate(oRow("Ora")) Then oRow("Ora") = CDate(oRow("Ora")).ToString("HH:mm")
                            sDate = CDate(oRow("Data")).ToShortDateString & " " & oRow("Ora")
                        End If
                    End If

                    '-- SE RITIRO AL RISTORANTE
                    If oRow.Item("tipo_asporto").ToString = "R" Then
                        sInde = "RITIRO AL RISTORANTE"
                    ElseIf oRow.Item("tipo_asporto").ToString = "C" Then
                        ' A "C" order shows the address fields in upper case, separated by spaces.
                        sInde = oRow("prenotazione_indirizzo").ToString.ToUpper() & " " & oRow("prenotazione_cap").ToString.ToUpper() & " " & oRow("prenotazione_citta").ToString.ToUpper() & " " & oRow("prenotazione_provincia").ToString.ToUpper()
                    Else
                        '-- ASPORTO NORAMLE
                        If CInt(oRow("Coperti")) > 0 Then
                            ' sInde starts empty, so the result begins with " - ". One to four
                            ' covers give that many glyphs. Above four, five glyphs are followed
                            ' by "X" and the count; for example, 6 covers gives " - ☻ ☻ ☻ ☻ ☻ X6".
                            If CInt(oRow("Coperti")) = 1 Then sInde = sInde & " - " & "☻"
                            If CInt(oRow("Coperti")) = 2 Then sInde = sInde & " - " & "☻ ☻"
                            If CInt(oRow("Coperti")) = 3 Then sInde = sInde & " - " & "☻ ☻ ☻"
                            If CInt(oRow("Coperti")) = 4 Then sInde = sInde & " - " & "☻ ☻ ☻ ☻"
                            If CInt(oRow("Coperti")) > 4 Then sInde = sInde & " - ☻ ☻ ☻ ☻ ☻ X" & CInt(oRow("Coperti"))
                        End If
                    End If

                    Dim sTitle As String = String.Empty
                    If oRow.Item("tipo_asporto").ToString = "R" Or oRow.Item("tipo_asporto").ToString = "C" Then
                        ' "R" and "C" cards are titled with the reservation name; any other type
                        ' uses the table name.
                        sTitle = oRow("prenotazione_nome").ToString.ToUpper()
                    Else
                        sTitle = oRow("Tavolo").ToString.ToUpper()
                        ' A tag_nominativo is put before the cover glyphs, for example a tag value
                        ' followed by " - ☻ ☻".
                        If oRow("tag_nominativo").ToString <> String.Empty Then sInde = oRow("tag_nominativo").ToString.ToUpper() & sInde
                    End If

                    '-- TEST
                    If m_Attivita_Piva = "16269411001" Then
                        ' For this m_Attivita_Piva value, the subtitle is replaced by an eat-in or
                        ' take-away label with the daily progressive number. Orders whose Note
                        ' contains "WSIMPACT" get an "A-" prefix.
                        If oRow("Note").ToString.Contains("WSIMPACT") Then
                            '-- COMANDA DEL WEBSERVICE
                            If oRow.Item("tipo_asporto") = "Q" Or oRow.Item("tipo_asporto") = "R" Then
                                sInde = "MANGIA QUI #A-" & oRow("progressivo_giornaliero").ToString
                            ElseIf oRow.Item("tipo_asporto") = "V" Or oRow.Item("tipo_asporto") = "C" Then
                                sInde = "PORTA VIA #A-" & oRow("progressivo_giornaliero").ToString
                            End If

                        Else
                            '-- COMANDA DI FRONT-END
                            If oRow.Item("tipo_asporto") = "Q" Or oRow.Item("tipo_asporto") = "R" Then
                                sInde = "MANGIA QUI #" & oRow("progressivo_giornaliero").ToString
                            ElseIf oRow.Item("tipo_asporto") = "V" Or oRow.Item("tipo_asporto") = "C" Then
                                sInde = "PORTA VIA #" & oRow("progressivo_giornaliero").ToString
                            End If

                        End If
                    End If

                    ' The card receives the matched item rows themselves, not a copy of the table.
                    ' oListOrder is disposed at the end of this method, so the card relies on
                    ' those row references.
                    uc_temp.OrderId = oRow.Item("id_sys").ToString
                    uc_temp.OrderTableItem = oWSOrder
                    uc_temp.OrderTableId = oRow("id_tav")
                    uc_temp.OrderClientId = oRow("id_asp")
                    uc_temp.OrderType = oRow.Item("tipo_asporto").ToString
                    uc_temp.OrderIndirizzo = sInde
                    uc_temp.OrderDelivery = sTitle


                    '-- TEST
                    If m_Attivita_Piva = "16269411001" Then

                        If oRow("Note").ToString.Contains("WSIMPACT") Then
                            '-- COMANDA DEL WEBSERVICE
                            uc_temp.OrderReference = sTitle & " #A-" & Format(CInt(oRow("progressivo_giornaliero").ToString), "0000")
                        Else
                            '-- COMANDA DI FRONT-END
                            uc_temp.OrderReference = sTitle & " #" & Format(CInt(oRow("progressivo_giornaliero").ToString), "0000")
                        End If

                    Else
                        ' The reference is the title plus the daily progressive padded to four
                        ' digits; for example, 7 gives "TITLE #0007".
                        uc_temp.OrderReference = sTitle & " #" & Format(CInt(oRow("progressivo_giornaliero").ToString), "0000")
                    End If

                    uc_temp.OrderTime = sDate
                    uc_temp.OrderCloseComanda = True

                    '-- SE DA REMOTO 08 11 2016
                    If oRow("ClientGuid").ToString <> String.Empty Then
                        ' A non-empty ClientGuid marks the order as remote.
                        uc_temp.OrderRemote = True
                    End If


                    '-- DIMENSIONE
                    uc_temp.Width = My.Settings.KitchenMonitorCardWidth
                    ' A height setting of 0 or less makes the card the screen height minus 80
                    ' pixels.
                    If My.Settings.KitchenMonitorCardHeight > 0 Then
                        uc_temp.Height = My.Settings.KitchenMonitorCardHeight
                    Else
                        uc_temp.Height = My.Computer.Screen.Bounds.Size.Height - 80
                    End If

                    '-- COMPLETA I COLORI DELL'HEADER
                    Select Case oRow.Item("tipo_asporto").ToString
                        ' Types other than "", "R" and "C" keep the header colour the control
                        ' already has.
                        Case ""
                            uc_temp.pTop.BackColor = m_back_color_1
                        Case "R"
                            uc_temp.pTop.BackColor = m_back_color_2
                        Case "C"
                            uc_temp.pTop.BackColor = m_back_color_3
                    End Select


                    ' A handler is attached to every card. The next Compila disposes these cards
                    ' before building new ones.
                    AddHandler uc_temp.CardSelect, AddressOf EventCardSelect
                    AddHandler uc_temp.CardGridClick, AddressOf EventCardGridClick

                    '-- IMPOSTA IL DOUBLE BUFFER
                    SetControlDoubleBuffered(uc_temp)

                    '-- AGGIUNGE IL CONTROLLO
                    flPanel.Controls.Add(uc_temp)

                End If '<-- bol add

            End If '<-- ha row

        Next '<-- nRow

        '-- ELIMINA I RECORDSET
        oData.Dispose()
        ' Disposing the DataTable does not remove the rows the cards still hold.
        oListOrder.Dispose()

        ' With no cards, the info label and logo are shown in place of the empty panel.
        If nCount = 0 Then
            lblInfo.Visible = True
            picLogo.Visible = True
        Else
            lblInfo.Visible = False
            picLogo.Visible = False
        End If

        ' The alarm plays only when the card count rises above the previous run. On the first load
        ' any card at all triggers it, and after cards are closed a new order triggers it again.
        If flPanel.Controls.Count > m_count_order Then
            PlayWaveResource(My.Resources.soud_alarm)
        End If

        ' The count is stored after the comparison so the next run compares against this one.
        m_count_order = flPanel.Controls.Count

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the totals panel with one label per article: the summed quantity of still-pending
    ''' lines (StatoComanda 'I' or blank) on active orders from yesterday onward, largest total
    ''' first.
    ''' </summary>
    Private Sub CompilaArticoli()
        Cursor = Cursors.WaitCursor

        '-- LIBERA LA MEMORIA OCCUPATA DAL PANNELLO
        DisposeControls(flStatistiche)

        ' DisposeControls has already disposed the old labels. Clear also empties the collection
        ' if that loop stopped early.
        flStatistiche.Controls.Clear()

        '-- VALORIZZA LE STATISTICHE
        Dim sSql As String = "SELECT SUM(Tavoli_Ordini_Articoli.Quantita) AS nCount, Tavoli_Ordini_Articoli.Articolo " _
                             & " FROM Tavoli_Ordini_Articoli" _
                             & " INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys" _
                             & " LEFT JOIN Articoli ON Tavoli_Ordini_Articoli.id_art = Articoli.id_sys " _
                             & " LEFT JOIN Categorie AS Categorie_1 ON Articoli.id_cat = Categorie_1.id_sys" _
                             & " LEFT JOIN Categorie ON Articoli.id_sca = Categorie.id_sys" _
                             & " WHERE Tavoli_Ordini_Articoli.StatoComanda<>'E' AND Tavoli_Ordini.Stato ='A' " _
                             & " AND Tavoli_Ordini_Articoli.id_art>0 AND Tavoli_Ordini_Articoli.Articolo<>'COPERTO' AND Tavoli_Ordini_Articoli.id_rep<>999" _
                             & " AND Tavoli_Ordini.Data>='" & (Date.Today.AddDays(-1)) & "' AND (Tavoli_Ordini_Articoli.StatoComanda='I' OR Tavoli_Ordini_Articoli.StatoComanda='')"

        '-- CONTROLLA SE E STATO IMPOSTATO UN FILTRO PER I TAVOLI DA VISUALIZZARE
        If My.Settings.KitchenMonitorFilter <> String.Empty Then
            sSql = sSql & " AND Tavoli_Ordini_Articoli.id_rep IN (" & My.Settings.KitchenMonitorFilter & ")"
        End If

        ' Grouping by the article text merges lines with the same name from different orders.
        sSql = sSql & " GROUP BY Tavoli_Ordini_Articoli.Articolo ORDER BY SUM(Tavoli_Ordini_Articoli.Quantita) DESC"
        Dim oData As DataTable = getDataTable(sSql, "Table", Nothing, False)

        For Each oRow As DataRow In oData.Rows
            Dim lblCount As New Label

            lblCount.BackColor = Color.White
            ' The font size setting is converted with CInt, so a fractional value is rounded.
            lblCount.Font = New Font("Segoe UI", CInt(My.Settings.KitchenMonitorFontStat), FontStyle.Bold)
            ' For example, nCount 5 and Articolo "pizza" give "5X PIZZA".
            lblCount.Text = oRow("nCount") & "X " & oRow("Articolo").ToString.ToUpper
            lblCount.Width = 220
            lblCount.Height = 40
            lblCount.TextAlign = ContentAlignment.MiddleCenter
            lblCount.Visible = True
            lblCount.Margin = New Padding(10)

            flStatistiche.Controls.Add(lblCount)
        Next

        '-- ELIMINO IL RECORD SET
        oData.Dispose()

        Cursor = Cursors.Default
    End Sub

    Private Sub EventCardSelect(sender As Object, e As System.EventArgs)
        ' Any card selection rebuilds the whole monitor, so cards whose state changed disappear or
        ' update.
        Compila()
    End Sub

    Private Sub EventCardGridClick(sender As Object, e As System.EventArgs)
        ' flStatistiche.Visible is False whenever its containing panel is hidden, so the totals
        ' are reloaded only while the user can see them.
        If flStatistiche.Visible = True Then
            CompilaArticoli()
        End If
    End Sub


    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' The monitor closes only when the dialog returns OK.
        If MsgBoxExt("Vuoi chiudere il Monitor Kitchen?", False, False, False, Nothing) = DialogResult.OK Then Close()
    End Sub


    Private Sub txtFilter1_DoubleClick(sender As System.Object, e As System.EventArgs)
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub


    Private Sub flPanel_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles flPanel.Scroll
        ' Handles pending window messages during scrolling so the cards repaint while the panel
        ' moves.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fills blank category and position fields in each item row from the last non-blank value
    ''' above it, then replaces oTable with a copy sorted by turno, state, category, subcategory and
    ''' article position. For example, an item with no category placed after a row of category 3
    ''' takes category 3 and sorts beside it.
    ''' </summary>
    Public Sub getSortDataPrint(ByRef oTable As DataTable)
        Dim sIdCat As String = String.Empty
        Dim sCat_sca As String = String.Empty
        Dim sCategoria As String = String.Empty
        Dim sArticoloPo As String = String.Empty
        Dim sIdCatPo As String = String.Empty
        Dim sCat_scaPo As String = String.Empty

        '--rigenero i dati mancanti dei campi id_cat, id_sca, posizioneCategoria, posizioneSottocategoria, posizioneArticolo
        On Error Resume Next
        For Each oRow As DataRow In oTable.Rows

            ' The carried values start empty, so blank fields before the first filled row stay
            ' empty or become Val("") = 0.
            If oRow.Item("id_cat").ToString = String.Empty Then
                oRow.Item("id_cat") = sIdCat
            Else
                sIdCat = oRow.Item("id_cat")
            End If
            If oRow.Item("categoria").ToString = String.Empty Then
                oRow.Item("categoria") = sCategoria
            Else
                sCategoria = oRow.Item("categoria")
            End If

            If oRow.Item("id_sca").ToString = String.Empty Then
                oRow.Item("id_sca") = sCat_sca
            Else
                sCat_sca = oRow.Item("id_sca")
            End If

            ' Position fields are stored through Val, so the carried text is always numeric and
            ' the sort below orders them as numbers where the column type allows.
            If oRow.Item("posizioneCategoria").ToString = String.Empty Then
                oRow.Item("posizioneCategoria") = Val(sIdCatPo)
            Else
                sIdCatPo = Val(oRow.Item("posizioneCategoria"))
            End If

            If oRow.Item("posizioneSottocategoria").ToString = String.Empty Then
                oRow.Item("posizioneSottocategoria") = Val(sCat_scaPo)
            Else
                sCat_scaPo = Val(oRow.Item("posizioneSottocategoria"))
            End If

            If oRow.Item("posizioneArticolo").ToString = String.Empty Then
                oRow.Item("posizioneArticolo") = Val(sArticoloPo)
            Else
                sArticoloPo = Val(oRow.Item("posizioneArticolo"))
            End If

            If Val(oRow.Item("MenuGiorno").ToString > 1) Then
                oRow.Item("Articolo") = "(M) " & oRow.Item("Articolo")
                If oRow.Item("NoteStampa").ToString <> String.Empty Then oRow.Item("NoteStampa") = "(M) " & oRow.Item("NoteStampa")
            End If
        Next

        'riporto in ordine la table
        Dim dvTemp As New DataView(oTable)
        ' id_sys is the last sort key, so lines with equal positions keep a fixed order.
        dvTemp.Sort = "turno, StatoComanda, posizioneCategoria, posizioneSottoCategoria, posizioneArticolo, id_sys"
        ' ToTable builds a new DataTable. Because the parameter is ByRef, the caller's variable
        ' now points to the sorted copy.
        oTable = dvTemp.ToTable
        dvTemp.Dispose()
    End Sub

    Private Sub tTimer_Tick(sender As System.Object, e As System.EventArgs) Handles tTimer.Tick
        ' The Win32 structure must have its size set before the call, or GetLastInputInfo fails
        ' and leaves tickCount at the 0 set below.
        lastInputInfo.structSize = Marshal.SizeOf(lastInputInfo)
        lastInputInfo.tickCount = 0
        GetLastInputInfo(lastInputInfo)
        ' Idle seconds are the milliseconds since the last input divided by 1000, rounded by CInt.
        ' For example, 2500 ms gives 2 and no refresh, while 4200 ms gives 4 and a refresh.
        Dim nMaxSecIdle As Integer = CInt((Environment.TickCount - lastInputInfo.tickCount) / 1000)

        '-- SE FERMO DA OLTRE 3 SECONDI AGGIORNA L'ELENCO
        If nMaxSecIdle > 3 Then
            ' The monitor rebuilds only while the screen has gone untouched for more than three
            ' seconds, so cards are not replaced while someone is working on them.
            Compila()

            '-- MOSTRA L'ORA E DATA CORRENTE
            lblTime.Text = Date.Today & " " & TimeOfDay.ToString("HH:mm")

            ' The totals are refreshed on the same tick, but only while their panel is shown.
            If flStatistiche.Visible = True Then
                CompilaArticoli()
            End If
        End If
    End Sub


    Private Sub btnUtentiPush_Click(sender As System.Object, e As System.EventArgs) Handles btnUtentiPush.Click
        ' As with the options form, the default instance is disposed so the next click opens a new
        ' one.
        frmUtentiPush.ShowDialog()
        frmUtentiPush.Dispose()
    End Sub

    Private Sub btnStatistiche_Click(sender As System.Object, e As System.EventArgs) Handles btnStatistiche.Click
        ' Each click toggles the totals panel. The totals load when it opens, and the button
        ' colour shows the panel state.
        pnlStatistiche.Visible = Not pnlStatistiche.Visible

        If pnlStatistiche.Visible Then
            btnStatistiche.BackColor = Color.LightYellow
            CompilaArticoli()
        Else
            btnStatistiche.BackColor = Color.Transparent
        End If

    End Sub

    ''' <summary>
    ''' Hides the panel without reloading. The next open through btnStatistiche loads the totals
    ''' again.
    ''' </summary>
    Private Sub btnClosePanel_Click(sender As System.Object, e As System.EventArgs) Handles btnClosePanel.Click
        btnStatistiche.BackColor = Color.Transparent
        pnlStatistiche.Visible = False
    End Sub

    Private Sub btnOpzioni_Click(sender As System.Object, e As System.EventArgs) Handles btnOpzioni.Click
        ' The cards and totals are rebuilt only when the options dialog returns OK.
        If frmOpzioneMonitor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Compila()
            If flStatistiche.Visible Then CompilaArticoli()
        End If

        frmOpzioneMonitor.Dispose()
    End Sub


    ''' <summary>
    ''' Runs on thrUpdateVersion, not on the UI thread. It reads the published version, and the
    ''' prompt is shown from this thread; the downloader form is opened through ShowUpdateForm,
    ''' which moves the work to the UI thread.
    ''' </summary>
    Private Sub getWebLastVersion()

        Dim oWeb As XMLVersionWeb = getVersionApplicationWeb()

        '-- VERIFICA SE LA VERSIONE MESSA A DISPOSIZIONE SUL SITO E' SUPERIORE A QUELLA IN USO SU QUESTO POS
        If oWeb.Versione > Application.ProductVersion Then
            If MsgBoxExt("Attenzione, è disponibile il seguente aggiornamento:" & vbCrLf _
                & vbCrLf _
                & "Riepilogo aggiornamento versione: " & oWeb.Versione & vbCrLf _
                & oWeb.Descrizione & vbCrLf _
                & "Si vuole procedere con il Teleaggiornamento?", False, False, False, Nothing) = Windows.Forms.DialogResult.OK Then
                ' Called only after the user confirms the update prompt with OK.
                ShowUpdateForm()
            End If
        End If

        '-- ABORT DEL THREADING
        thrUpdateVersion.Abort()

    End Sub

    Private Sub ShowUpdateForm()
        ' When called from the version thread, the method queues itself on the form's UI thread
        ' and returns. The queued call then finds InvokeRequired False and shows the downloader
        ' modally over the monitor.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf ShowUpdateForm))
            Return
        End If

        Dim nform As New frmWebFileDownloader
        ' The downloader is told to start downloading by itself.
        nform.m_AutoDownload = True
        nform.ShowDialog(Me)
        nform.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes every child of the panel. The count is taken once at the start, and index 0 is
    ''' always used because disposing a WinForms control removes it from its parent's collection, so
    ''' the next control moves to index 0.
    ''' </summary>
    Private Sub DisposeControls(ByRef oFlow As FlowLayoutPanel)
        Dim count As Integer = 0

        ' Layout is suspended so the panel does not re-arrange after each removal.
        oFlow.SuspendLayout()

        '-- ELIMINA LA MEMORIA PER LE IMMAGINI E I CONTROLLI
        Try
            ' For example, with 4 cards the loop runs 4 times and disposes each card in turn from
            ' position 0. An exception ends the loop, and the rest of the controls are left for
            ' Clear.
            For count = 0 To oFlow.Controls.Count - 1
                If Not IsNothing(oFlow.Controls(0)) Then oFlow.Controls(0).Dispose()
            Next
        Catch ex As Exception

        End Try

        oFlow.ResumeLayout()

    End Sub

    Private Sub btnStorico_Click(sender As System.Object, e As System.EventArgs) Handles btnStorico.Click
        Dim txtDett As New TextBox()
        Dim txtT As New TextBox()
        Dim sIdTav As String = String.Empty
        Dim sOrder As Long = 0

        ' SceltaComandaEseguita lets the user pick a completed order; the order id is read from
        ' txtDett, and txtT is filled but not read here.
        If SceltaComandaEseguita(Me, txtDett, txtT) Then

            If MsgBoxExt("Vuoi, ripristinare l'ordine selezionato?", False, False, False, Nothing) = DialogResult.OK Then
                ' Val turns a non-numeric selection into 0, which is the id used in both UPDATE
                ' statements.
                sOrder = Val(txtDett.Text)

                ''stato comanda e note
                ExecuteQuery("UPDATE Tavoli_Ordini " _
                             & " SET Note='', " _
                             & " Data_Asporto='" & Now & "'" _
                             & " WHERE id_sys =" & Val(sOrder), True, Nothing)

                ''stato articoli comanda
                ExecuteQuery("UPDATE Tavoli_Ordini_Articoli " _
                             & " SET StatoComanda='', " _
                             & " DataComandaPronta='" & Now & "'" _
                             & " WHERE Tavoli_Ordini_Articoli.id_ord =" & Val(sOrder), True, Nothing)

                ' Setting every line of the order back to a blank StatoComanda passes Compila's
                ' filter, which excludes only 'E' and 'X', so the restored order reappears as a
                ' card. The cleared Note also removes any "WSIMPACT" marker from it.
                Compila()

                ' The totals count blank-state lines, so they are reloaded as well when visible.
                If flStatistiche.Visible = True Then
                    CompilaArticoli()
                End If

            End If
        End If
    End Sub
End Class
