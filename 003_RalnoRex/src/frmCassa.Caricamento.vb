' Prepares the cash register form when it opens, using application settings and session state: the
' login type, the selected table, booking, kiosk and document flags. The Load handler localizes
' the controls, fixes layout and button roles, and fills the category, article and payment lists.
' It then fills the order from the selected table or a mobile order, opens a stored document
' read-only, or starts a new order with covers or table credit. Later steps often overwrite the
' text, tag, visibility or enabled state that earlier steps set on the same button, so the order
' of the steps decides what the user finally sees. The helper routines below are called from that
' handler.
Imports RalnoRex.mdlConnection
Imports RalnoRex.mdlGenerale
Imports RalnoRex.mdlApplication


Partial Public Class frmCassa
    Inherits Form


    ''' <summary>
    ''' Runs once when the form loads. A button's Tag holds a mode letter or the name of a handler
    ''' routine, and the values set here decide which action that button takes later.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Translates the controls first, so that texts set later in this handler replace the
        ' translated ones where both apply.
        setLanguage()
        getUITemplate()

        ' A setting of 1 moves the account panel to the right edge, places categories on the left
        ' and lets the article grid fill the space between them.
        If My.Settings.CassaPosizioneConto = 1 Then
            pnlCategorie.Dock = DockStyle.Left
            dgArticoli.Dock = DockStyle.Fill
            pnlConto.Dock = DockStyle.Right
        End If
        If My.Settings.VistaCassa = 1 Then m_Template = 1 'VISTA DELIVERY
        
        ' Passing 0 makes the grid take its column count from the NColonne setting.
        SetColumnGrid(0)
        ' Customer logins and production bookings cannot print or take payment. The remaining
        ' buttons move into the slots of hidden ones, and the send button takes the drawer
        ' button's place and widens to 167.
        If m_Login_Type = "C" Or m_booking_produzione = True Then
            btnStampaScontrino.Visible = False
            btnStampaFattura.Visible = False
            btnStampaTraining.Visible = False
            btnPagamenti.Visible = False
            btnDivisioneConti.Visible = False
            btnStampaPreconto.Left = btnStampaTraining.Left
            lblCodiceLotteria.Visible = False
            btnVoucherDigitale.Enabled = False
            cmbTipoPagamento.Enabled = False
            btnApriCassetto.Visible = False
            btnInviaComanda.Left = btnApriCassetto.Left
            btnInviaComanda.Width = 167
            If m_booking_produzione = True Then
                btnMovimenti.Visible = False
                btnMaggiorazione.Enabled = False
                btnSconto.Enabled = False
            End If
        End If



        If My.Settings.CassaVistaCategorie = 3 Or My.Settings.CassaVistaCategorie = 4 Then
            CompilaCategorieNew()
        Else
            CompilaCategorie()
        End If
        CompilaComboPagamenti(cmbTipoPagamento, False, False, True, False, False)
        ' With receipts managed and fiscal tickets off, the ticket button prints a receipt
        ' instead, and the Tag "R" records that mode.
        If My.Settings.GestioneScontrini = 0 And My.Settings.GestioneRicevute > 0 Then
            btnStampaScontrino.Text = "RICEVUTA" : btnStampaScontrino.Tag = "R"
        End If
        If My.Settings.GestioneTicket = 4 Then btnStampaTraining.Visible = False

        ' The setting holds a port number, so 3 opens "COM3". If the port fails to open, the error
        ' is ignored and the serial barcode reader is simply not used.
        If My.Settings.LettoreBarcodeSeriale > 0 Then
            Try
                cSerialPortBarcode.PortName = "COM" & My.Settings.LettoreBarcodeSeriale
                cSerialPortBarcode.Open()
            Catch ex As Exception
            End Try
        End If

        dgArticoliOrdinati.RowTemplate.Height = My.Settings.CassaGridHeight
        dgCategorie.RowTemplate.Height = My.Settings.CassaGridHeight

        ' Without the numeric keypad, the ordered grid gains 200 pixels and the keypad panel
        ' shrinks to a 60-pixel strip holding only its show button. That strip sits directly under
        ' the grid, and the sub-account panel is placed just above it.
        If My.Settings.CassaTastieraNumerica = False Then
            dgArticoliOrdinati.Height = dgArticoliOrdinati.Height + 200
            pnlTastiera.Height = 60
            btnTastieraShow.Width = pnlTastiera.Width - 2
            pnlTastiera.Top = dgArticoliOrdinati.Top + dgArticoliOrdinati.Height
            If My.Settings.CassaSottoconti = 1 Then pnlSottoconti.Location = New Point(0, pnlTastiera.Top - pnlSottoconti.Height)
        End If

        m_RegCassaName = My.Settings.RegistratoreCassa
        m_RegCassaCom = My.Settings.ComCassa
        ' Val reads the leading number of the baud-rate text, so text that does not start with a
        ' number gives 0.
        m_RegBaundRate = Val(My.Settings.ComBaundRate)
        m_RegUser = My.Settings.CassaCredenziali
        m_RegCassa2Name = My.Settings.RegistratoreCassa2
        m_RegCassa2Com = My.Settings.ComCassa2
        m_RegBaund2Rate = Val(My.Settings.ComBaundRate2)
        m_RegUser2 = My.Settings.CassaCredenziali2
        m_StampaRepartoNonFiscale = My.Settings.RepartoNonFiscale
        m_ControllaScaricoMagazzino = (My.Settings.ControllaQuantitaMagazzino <> 0)

        m_Grassetto = My.Settings.Grassetto
        lblUltimoScontrino.Text = String.Empty
        txtDisplay.Text = FormatNumber(0, 2)
        m_FontSizeGrid = My.Settings.nFontSizeGrid
        ' A negative stored font size falls back to 12.
        If m_FontSizeGrid < 0 Then m_FontSizeGrid = "12"
        If m_Grassetto = True Then
            m_Font_Articolo = New Font(m_Font_Articolo.FontFamily.Name, m_FontSizeGrid, FontStyle.Bold)
        Else

            m_Font_Articolo = New Font(m_Font_Articolo.FontFamily.Name, m_FontSizeGrid, FontStyle.Regular)
        End If

        ' The price font uses the article font's family at one point smaller, and it is never
        ' bold.
        m_Font_Prezzo = New Font(m_Font_Articolo.FontFamily.Name, m_FontSizeGrid - 1, FontStyle.Regular)


        If My.Settings.PrelieviCassa = 1 Then
            getLanguage("key_button_movimenti_di_cassa", btnMovimenti.Text, "", True)
        Else
            btnMovimenti.Text = "SCARICA ZERO"
            getLanguage("key_button_scarico_zero", btnMovimenti.Text, "", True)
        End If

        If MSQL_Name <> String.Empty Then
            lblUtente.Text = MSQL_Name & " - " & m_Login_Name.ToUpper
        Else
            lblUtente.Text = m_Login_Name.ToUpper
        End If

        If bolDoppiaCassa = True Then
            pnlTop.BackColor = Color.FromArgb(180, 220, 250)
        End If

        ' Sets the role of the surcharge button. A setting of 0 turns it into a deposit button
        ' (Tag "C"). A negative value turns it into a discount, so -10 gives "SCONTO 10%" with Tag
        ' "S". The value -99 first passes the negative test, producing "SCONTO 99%", and is then
        ' turned into a return button with Tag "R".
        If My.Settings.ScontrinoMaggiorazione = 0 Then
            btnMaggiorazione.Tag = "C"
            btnMaggiorazione.Text = "ACCONTO"
            getLanguage("key_button_acconto", btnMaggiorazione.Text, "", True)
        End If
        If My.Settings.ScontrinoMaggiorazione < 0 Then
            btnMaggiorazione.Tag = "S"
            btnMaggiorazione.Text = "SCONTO " & Math.Abs(My.Settings.ScontrinoMaggiorazione) & "%"
        End If
        If My.Settings.ScontrinoMaggiorazione = -99 Then
            btnMaggiorazione.Tag = "R"
            btnMaggiorazione.Text = "RESO"
        End If

        ValoriDeafult(True)

        ' When a table is selected, the label shows the table name, its state (read by
        ' getStatoTavoloAdv into TavoloStato) and the sub-table tag. The state code is also kept
        ' in m_TavoloStato for use further down.
        If m_ID_Tavolo_Selezionato <> 0 Then
            Dim TavoloStato As String = String.Empty
            lblTavolo.Text = m_TavoloDescrizione & " " & m_TAG_SottoTavolo
            m_TavoloStato = getStatoTavoloAdv(m_ID_Tavolo_Selezionato, TavoloStato)
            If TavoloStato <> String.Empty Then lblTavolo.Text = m_TavoloDescrizione & " - " & TavoloStato & " " & m_TAG_SottoTavolo

            ' The payment-activation button is kept only when the activity name contains this
            ' literal; otherwise it is hidden.
            If InStr(m_Attivita_Nome.ToUpper, "BELTARA") > 0 Then
                If getTavoloAttivaConto(m_ID_Tavolo_Selezionato) = True Then btnAttivaPagamento.BackColor = Color.GreenYellow
            Else
                btnAttivaPagamento.Visible = False
            End If


            ' A positive amount means payments on this table are already under way, and it is
            ' shown in yellow.
            Dim ImportoDocumento As Decimal = getTavoloPagamentiInCorso(m_ID_Tavolo_Selezionato)
            If ImportoDocumento > 0 Then
                lblUltimoScontrino.Text = "IMPORTO PAGATO " & FormatCurrency(ImportoDocumento, 2)
                lblUltimoScontrino.ForeColor = Color.Yellow
            End If

        Else
            ' When no table is selected, the form works as a plain register. The price list shown
            ' is the configured one, or the one returned by getListinoPrezzi when the setting is
            ' 0.
            lblTavolo.Text = "CASSA " & m_RegCassaCountDoppia
            If My.Settings.ListinoCassa = 0 Then
                btnListino.Text = getListinoPrezzi(False, 1, 0)
            Else
                btnListino.Text = My.Settings.ListinoCassa
            End If
            btnNuovaCassa.Visible = True
            btnAttivaPagamento.Visible = False
        End If
        checkVariantiByCategorie()
        ' Article photos are loaded only when m_RegFotoArticoli has no table name yet, so a table
        ' that is already loaded is reused. The refresh repaints the form with the wait cursor
        ' before the query runs.
        If My.Settings.CassaFoto = 1 And m_RegFotoArticoli.TableName = String.Empty Then
            Cursor = Cursors.WaitCursor
            Me.Refresh()
            m_RegFotoArticoli = getDataTable("SELECT id_art, img_foto FROM Articoli_Foto", "Table", Nothing, True)
            Cursor = Cursors.Default
        End If

        LayoutGrid()

        ' Picks the first page of articles. A first category named like "PREFERITI" opens the
        ' favourites page. Category view 0 with at least two rows starts from the second row.
        ' Otherwise the first row is used, and view 3 clears its sub-category id.
        If dgCategorie.RowCount > 0 Then
            If dgCategorie.Item("Descrizione", 0).Value.ToString.ToUpper.Contains("PREFERITI") = True Then
                CompilaPage(0, 0, "", "Preferiti", False)
            Else
                If My.Settings.CassaVistaCategorie = 0 And dgCategorie.Rows.Count > 1 Then
                    m_id_cat = dgCategorie.Item("id_cat", 1).Value
                    m_id_sca = dgCategorie.Item("id_sca", 1).Value
                    dgCategorie.Rows(1).Selected = True
                Else
                    m_id_cat = dgCategorie.Item("id_cat", 0).Value
                    m_id_sca = dgCategorie.Item("id_sca", 0).Value
                    If My.Settings.CassaVistaCategorie = 3 Then m_id_sca = 0
                    dgCategorie.Rows(0).Selected = True
                End If
                CompilaPage(m_id_cat, m_id_sca, "", "", False)
            End If
            ' A table named "SELF" and the configured default category for tableless use both
            ' override the category chosen just above.
            If m_TavoloDescrizione.ToUpper = "SELF" Then ImpostaCategoriaByName("SELF")
            'AUTOSERVIZIO

            If m_ID_Tavolo_Selezionato = 0 And My.Settings.CassaCategoria <> String.Empty Then
                ImpostaCategoriaByName(My.Settings.CassaCategoria)
            End If
        End If


        ' For a table in state "L", the total of its last document is shown when it is not zero.
        If m_ID_Tavolo_Selezionato > 0 Then
            getOrdineTavolo(m_ID_Tavolo_Selezionato)
            If m_TavoloStato = "L" Then
                Dim ImportoUltimoScontrino As Decimal = getLastScontrinoTotale(m_ID_Tavolo_Selezionato)
                If ImportoUltimoScontrino <> 0 Then
                    lblUltimoScontrino.Text = "ULTIMO DOCUMENTO " & FormatCurrency(ImportoUltimoScontrino, 2)
                End If
            End If
        End If
        ' This lookup also runs when no table is selected, with id 0. A positive result replaces
        ' the last-document text with the booking customer, and the customer id is kept in the
        ' label's Tag.
        m_id_cliente_prenotazione = getIDClienteByPrenotazione(m_ID_Tavolo_Selezionato, "P")
        If m_id_cliente_prenotazione > 0 Then
            lblUltimoScontrino.Text = getCliente(m_id_cliente_prenotazione, False)
            lblUltimoScontrino.Tag = m_id_cliente_prenotazione
        End If
        If m_id_ordine_mobile > 0 Then getOrdineTavoloMobile(m_id_ordine_mobile)
        If m_id_odl_cliente > 0 Then getODLCliente(m_id_odl_cliente)

        If Not m_dtSospesi Is Nothing Then CompilaSospesi()

        ' With no table, the send button becomes an "ORDINE" button with Tag "A". Food booking and
        ' then production booking replace its text and Tag, so production wins when both are set.
        ' Kiosk mode changes only the colour and text.
        If m_ID_Tavolo_Selezionato <= 0 Then
            btnInviaComanda.Tag = "A"
            btnInviaComanda.Text = "&ORDINE"
            getLanguage("key_button_invia_ordine", btnInviaComanda.Text, "", True)
            btnInviaComanda.BackColor = Color.FromArgb(0, 103, 192)
        End If
        If m_booking_food = True Then
            btnInviaComanda.Text = "&SALVA"
            btnInviaComanda.Tag = "fxInviaComanda"
        End If
        If m_booking_produzione = True Then
            btnInviaComanda.Text = "&PRODUZIONE"
            btnInviaComanda.Tag = "fxInviaComanda"
        End If
        If m_modulo_kiosk = True Then
            btnInviaComanda.BackColor = Color.Orange
            btnInviaComanda.Text = "KIOSK"
        End If

        If InStr(m_Attivita_Nome.ToUpper, "QUASALOR") > 0 Then
            'ricevuta
            btnStampaScontrino.Top = btnDivisioneConti.Top
            btnPagamenti.Top = btnStampaFattura.Top

        End If
        ' A delivery charge is added as an order line only when a table is selected.
        If m_asporto_costo_consegna > 0 And m_ID_Tavolo_Selezionato > 0 Then
            AddRigaCostoConsegna(m_asporto_costo_consegna)
        End If
        ' Sub-accounts show the seat column and the sub-account panel, and the order grid shrinks
        ' by that panel's height to make room.
        If My.Settings.CassaSottoconti = 1 Then
            dgArticoliOrdinati.Columns("Posto").Visible = True
            pnlSottoconti.Visible = True
            dgArticoliOrdinati.Height = dgArticoliOrdinati.Height - pnlSottoconti.Height
        Else
            dgArticoliOrdinati.Columns("Posto").Visible = False
            pnlSottoconti.Visible = False
        End If

        checkCassaTabacchi()

        ' Resumes a split-bill operation flagged by bolDivisioneContiContinuazione.
        If bolDivisioneContiContinuazione = True Then fxDivisioneConti()

        ' Without the full licence the send button and the order grid's single-turn send stay disabled
        ' whatever mode set them above.
        If m_LicenseRalveRix.Contains("NFD-FULL") = False Then
            btnInviaComanda.Enabled = False
            btnInviraTurnoSingolo.Enabled = False
        End If


        ' A stored document opens read-only. Otherwise a new order may ask for covers, and it
        ' applies the table credit when that credit was requested.
        If m_id_document > 0 Then
            CompilaDocumento(m_id_document)
        Else
            If My.Settings.RichiediCoperto > 0 And m_booking_food = False Then 'COPERTO
                ' Marks the table as taken before covers are asked for, except when the activity
                ' name contains this literal.
                If InStr(m_Attivita_Nome.ToUpper, "BELTARA") = 0 Then setStatoTavolo(m_ID_Tavolo_Selezionato, "I", True, True, 0, False, "", 0, 0, "")  'METTE IL TAVOLO IN STATO IMPEGNATO PER ARRIVO CLIENTE
                If Not AddCoperti(m_ID_Tavolo_Selezionato, m_TavoloStato, m_SalaAsporto, m_SalaBilancia) Then
                    ' If covers are not added and the login type is "XXX", the form is closed and
                    ' the rest of the setup is skipped.
                    If m_Login_Type = "XXX" Then btnChiudi_Click(Nothing, Nothing) : Exit Sub
                End If
            End If

            'BOTTONE HA RICHIESTO IL CREDITO
            If m_TavoloRichiestaCredito = True Then
                btnMaggiorazione.Tag = "C"
                btnMaggiorazione.Text = "CREDITO TAVOLO"
                btnMaggiorazione.BackColor = Color.Orange
                ' The table credit is added only to an empty order, so reopening a table with
                ' lines already in it does not add it a second time.
                If dgArticoliOrdinati.Rows.Count = 0 Then
                    AddCreditoTavolo(m_ID_Tavolo_Selezionato)
                End If
            End If

        End If

        ' Mode 14 hides the ticket, split, payment and invoice buttons, whatever earlier steps set
        ' for them.
        If My.Settings.GestioneScontrini = 14 Then
            btnStampaScontrino.Visible = False  'RISTORAZIONE LIBERA
            btnDivisioneConti.Visible = False
            btnPagamenti.Visible = False
            btnStampaFattura.Visible = False
        End If
        ' The info panel appears only while the order has no lines.
        If dgArticoliOrdinati.Rows.Count = 0 Then pnlInfo.Visible = True
        getConfigurazioneCassa()
        txtBarcode.Focus()

    End Sub

    ''' <summary>
    ''' Adjusts the buttons for special register views; it is called near the end of Load, after the
    ''' send button has been set up.
    ''' </summary>
    Private Sub checkCassaTabacchi()
        'VISTA CASSA TABACCHI
        If My.Settings.VistaCassa = 2 And m_ID_Tavolo_Selezionato = 0 Then
            btnVariantiPiu.Enabled = False : btnVariantiPiu.Text = String.Empty
            btnVariantiMeno.Enabled = False : btnVariantiMeno.Text = String.Empty
            btnVariantiNote.Enabled = False : btnVariantiNote.Text = String.Empty
            btnMezzaPorzione.Enabled = False : btnMezzaPorzione.Text = String.Empty
            btnRistampaReparti.Enabled = False : btnRistampaReparti.BackgroundImage = Nothing
            btnNotaLibera.Enabled = False : btnNotaLibera.BackgroundImage = Nothing
            btnInviaComanda.Enabled = False
            btnDivisioneConti.Enabled = True
            btnDivisioneConti.Text = "SCARICA ZERO" : btnDivisioneConti.Tag = "fxScaricaPrezzoZero"
        End If


        ' View 3 hides all six course buttons.
        If My.Settings.VistaCassa = 3 Then  'AZIONE OBBLIGATORIA
            btnTurno1.Visible = False
            btnTurno2.Visible = False
            btnTurno3.Visible = False
            btnTurno4.Visible = False
            btnTurno5.Visible = False
            btnTurno6.Visible = False

        End If

        ' At 100 percent the half-portion button is disabled.
        If My.Settings.PercentualiMezzePorzioni = 100 Then btnMezzaPorzione.Enabled = False

    End Sub


    ''' <summary>
    ''' Rebuilds the article grid as zoomed image columns; a value of 0 or no argument uses the
    ''' NColonne setting.
    ''' </summary>
    Private Sub SetColumnGrid(Optional ByVal nColonne As Integer = 0)
        Dim i As Integer = 0
        dgArticoli.Columns.Clear()
        If nColonne = 0 Then nColonne = My.Settings.NColonne
        For i = 1 To nColonne
            Dim dgCol As New DataGridViewImageColumn
            dgCol.ImageLayout = DataGridViewImageCellLayout.Zoom
            ' Cells without an image show bmpImageNull instead.
            dgCol.DefaultCellStyle.NullValue = bmpImageNull
            dgArticoli.Columns.Add(dgCol)
        Next

    End Sub

    Private Sub setLanguage()
        ' Italian needs no lookup. Several controls are passed more than one key, and the later
        ' call for a control runs last.
        If m_Language_System.ToUpper <> "IT" Then
            getLanguage("key_button_variantipiu", btnVariantiPiu.Text, "", True)
            getLanguage("key_button_variantimeno", btnVariantiMeno.Text, "", True)
            getLanguage("key_button_sconto", btnSconto.Text, "", True)
            getLanguage("key_button_fattura", btnStampaFattura.Text, "", True)
            getLanguage("key_button_scontrino", btnStampaScontrino.Text, "", True)
            getLanguage("key_button_ticket", btnStampaTraining.Text, "", True)
            getLanguage("key_button_inviamessaggio", btnVariantiNote.Text, "", True)
            getLanguage("key_button_stampa_preconto", btnStampaPreconto.Text, "", True)
            getLanguage("key_button_resto", btnPagamenti.Text, "", True)
            getLanguage("key_button_dividi_conti", btnDivisioneConti.Text, "", True)
            getLanguage("key_button_resto", btnPagamenti.Text, "", True)
            getLanguage("key_button_invia_ordine", btnInviaComanda.Text, "", True)
            getLanguage("key_text_inseriscibarcode", txtBarcode.Text, "", True)

            getLanguage("key_button_note", btnVariantiNote.Text, "", True)
            getLanguage("key_button_training", btnStampaTraining.Text, "", True)
            getLanguage("key_button_movimenti_di_cassa", btnMovimenti.Text, "", True)
            getLanguage("key_button_dividi_conto", btnDivisioneConti.Text, "", True)
            getLanguage("key_button_pagamenti", btnPagamenti.Text, "", True)
            getLanguage("key_caption_attesa_barcode", txtBarcode.Text, "", True)
            getLanguage("key_caption_contanti", cmbTipoPagamento.Text, "", True)
            getLanguage("key_caption_cassa", lblTavolo.Text, "", True)
        End If

    End Sub

    ''' <summary>
    ''' Shows a stored document's lines in the order grid. It then disables the actions that would
    ''' change or send the order, and recalculates the total.
    ''' </summary>
    Private Sub CompilaDocumento(ByVal id_document As Integer)
        Dim myCmd As New SqlClient.SqlCommand
        Dim DbRead As SqlClient.SqlDataReader
        Dim sQta As String = String.Empty, nReparto As Integer = 0
        ' A failing query, row or field stops the load and leaves an empty, read-only order.
        On Error GoTo ErrCompilaDocumento
        ' The grid and total are cleared before the id check, so an id of 0 also leaves an empty
        ' order.
        dgArticoliOrdinati.Rows.Clear()
        lblTotale.Text = FormatCurrency("0", 2)
        If id_document = 0 Then Exit Sub
        myCmd = New SqlClient.SqlCommand
        myCmd.Connection = connDB
        ' Joins the header to its lines through id_rif = id_sys and filters by the document's
        ' id_sys; the header supplies the table, date and time.
        myCmd.CommandText = "SELECT Documenti_Item.id_art, Documenti.id_tav, Documenti.Data, Documenti.Ora, Documenti_Item.Articolo, Documenti_Item.Quantita, Documenti_Item.Prezzo, Documenti_Item.Importo, Documenti_Item.Variante, Documenti_Item.Note, Documenti_Item.id_rep " &
                            " FROM Documenti, Documenti_Item WHERE Documenti.id_sys=Documenti_Item.id_rif AND Documenti.id_sys='" & id_document & "'"

        DbRead = myCmd.ExecuteReader
        While DbRead.Read
            sQta = DbRead!Quantita.ToString
            ' A zero quantity is shown as an empty cell.
            If sQta = 0 Then sQta = ""
            nReparto = getArticoloMenuGiorno(DbRead!id_art.ToString)

            ' Each line fills 14 cells in column order. Price and amount get two decimals. The
            ' time has dots replaced by colons before formatting, so "12.30" is read as 12:30, and
            ' it is joined to the short date in the last cell.
            dgArticoliOrdinati.Rows.Add("0", DbRead!id_art.ToString, sQta, DbRead!Articolo.ToString, FormatNumber(DbRead!Prezzo.ToString, 2), FormatNumber(DbRead!Importo.ToString, 2), CStr(DbRead!Variante.ToString), DbRead!Note.ToString, "0", DbRead!id_rep.ToString, 1, nReparto, 1, FormatDateTime(DbRead!data, DateFormat.ShortDate) & " " & FormatDateTime(Replace(DbRead!ora, ".", ":"), DateFormat.ShortTime))

        End While
        ' The table label is refreshed only when a table is selected.
        If m_ID_Tavolo_Selezionato > 0 Then
            lblTavolo.Text = getNomeTavolo(m_ID_Tavolo_Selezionato)
        End If

        Select Case m_id_document_type
            Case "SCO"

        End Select
        ' The document stays read-only: movement, split, payment, send and cancel are all
        ' disabled.
        btnMovimenti.Enabled = False : btnDivisioneConti.Enabled = False : btnPagamenti.Enabled = False : btnInviaComanda.Enabled = False : btnAnnullaComanda.Enabled = False

        DbRead.Close() : myCmd.Dispose()
        ' The total is rebuilt from the rows that were just added.
        CalcolaTotale()
        Exit Sub
ErrCompilaDocumento:
        If DbRead IsNot Nothing AndAlso Not DbRead.IsClosed Then DbRead.Close()
        myCmd.Dispose()
        dgArticoliOrdinati.Rows.Clear()
        lblTotale.Text = FormatCurrency("0", 2)
        btnMovimenti.Enabled = False : btnDivisioneConti.Enabled = False : btnPagamenti.Enabled = False : btnInviaComanda.Enabled = False : btnAnnullaComanda.Enabled = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
