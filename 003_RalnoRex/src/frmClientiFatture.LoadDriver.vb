' Holds the invoice form's keyboard, load and close handlers, its caption localisation, and the
' routines that send an invoice to a printer, a PDF file or an Epson fiscal printer. Load
' registers the fields to validate, sets defaults, loads the article table, computes totals and
' fills in customer data from whichever booking, receipt or fidelity ID is set. It then switches
' between edit mode (when txtID holds an ID) and new-invoice mode. The print routines pick a page
' handler from m_FatturaDaSospesiClienti and share form fields such as m_PageStampa and
' m_PageStampaCount with those handlers.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any key press marks the form as modified. Escape closes the form, and F10 unlocks the
    ''' invoice number and the register combo, which Load leaves locked.
    ''' </summary>
    Private Sub frmClientiFatture_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        m_modified = True
        'chiusura maschera
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F10 Then
            txtNumero.ReadOnly = False
            cmbRegistro.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Releases the validator and the article table built during Load; clsControllaCampi is set to
    ''' Nothing afterwards, so nothing may call it once the form has closed.
    ''' </summary>
    Private Sub frmClientiFatture_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        clsControllaCampi.Dispose()
        clsControllaCampi = Nothing

        mDataTableArticoli.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters: the totals must be computed before txtTotale is read, and the customer and
    ''' edit-mode steps run last so they override the defaults. When more than one customer source
    ''' ID is set, the last CompilaCliente call wins: fidelity over receipts over booking.
    ''' </summary>
    Private Sub frmClientiFatture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'formattazione delle form
        mdlWindowsUI.uiFormatForm(Me, True, False)
        txtCorrispettivo.Font = New Font("Segoe UI", 10.75, FontStyle.Bold)
        txtTotale.Font = New Font("Segoe UI", 10.75, FontStyle.Bold)
        txtNazione.Font = New Font("Segoe UI", 10.75, FontStyle.Bold)

        txtCorrispettivo.BackColor = Color.LightYellow
        txtTotale.BackColor = Color.LightYellow
        txtNazione.BackColor = Color.LightYellow

        setResolutionScreen(Me)
        setLanguage()

        'inserisco i controlli da validare
        clsControllaCampi.addControl(txtData, "Data Fattura", clsValidateDati.tipoControlli.data)
        clsControllaCampi.addControl(txtTipoPagamento, "Tipo Pagamento", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtCorrispettivo, "Corrispettivo", clsValidateDati.tipoControlli.numerico)
        clsControllaCampi.addControl(txtNazione, "Nazione", clsValidateDati.tipoControlli.testo)

        clsControllaCampi.addControl(txtCognome, "Ragione Sociale", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtIndirizzo, "Indirizzo", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtCap, "Cap", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtCittà, "Città", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtProvincia, "Provincia", clsValidateDati.tipoControlli.testo)
        clsControllaCampi.addControl(txtCodiceDestinatario, "Codice Destinatario SDI", clsValidateDati.tipoControlli.testo)

        clsControllaCampi.addControl(txtImponibile, "Imponibile", clsValidateDati.tipoControlli.numerico)
        clsControllaCampi.addControl(txtIva, "Iva", clsValidateDati.tipoControlli.numerico)
        clsControllaCampi.addControl(txtTotale, "Totale Fattura", clsValidateDati.tipoControlli.numerico)

        'valori di default
        txtData.Text = Today
        cmbPagato.SelectedIndex = 1
        cmbSplitPayment.Text = "NO"
        lblDettaglioPagamento.Text = String.Empty
        cmbTipoFattura.SelectedIndex = 0

        'modifica del 16/01/2019
        If m_Attivita_Piva = "12931561000" Then
            ' For one specific activity VAT number the paid combo defaults to index 0 instead of
            ' the usual index 1.
            cmbPagato.SelectedIndex = 0
        End If

        ' If the configured sales register cannot be applied, the exception is swallowed and the
        ' combo keeps its design-time text.
        Try
            cmbRegistro.Text = m_Attivita_RegistroVendite
        Catch ex As Exception
        End Try
        ' The register stays locked until F10 is pressed.
        cmbRegistro.Enabled = False

        ' A negative m_TipoPagamento means none was chosen, so payment code "1" is used.
        If m_TipoPagamento > -1 Then
            setTextBoxPagamento(txtTipoPagamento, CStr(m_TipoPagamento))
        Else
            setTextBoxPagamento(txtTipoPagamento, "1")
        End If
        mDataTableArticoli = getDataTable("SELECT id_sys, Articolo, PrezzoA, Listino1, Listino2, Listino3, Listino4, Listino5 FROM Articoli", "Table", Nothing, True)

        ' CDec throws on empty or non-numeric text, so txtTotale must hold a number before the
        ' next line. The amount paid starts equal to the invoice total.
        CalcolaTotali()
        m_TotaleFattura = CDec(txtTotale.Text)
        txtCorrispettivo.Text = CStr(m_TotaleFattura)

        'verifico se è stata inserita da Catalogo Vendita Globale
        If m_TavoloID > 0 Then
            ' A customer is looked up for the booking twice, with kind "C" for invoicing and kind
            ' "P" for preferences. When no preference customer exists (0), the invoicing one is
            ' used, which may itself be 0.
            Dim idcliente As Long = getIDClienteByPrenotazione(CInt(m_TavoloID), "C")
            If idcliente > 0 Then
                CompilaCliente(idcliente, True)
            End If
            Dim idclientepref As Long = getIDClienteByPrenotazione(CInt(m_TavoloID), "P")
            If idclientepref = 0 Then idclientepref = idcliente
            CompilaClientePreferenze(idclientepref)
        End If

        ' Invoices raised from receipts lock the paid flag and the customer search, and force
        ' payment to "Bonifico". If that code lookup fails, the default payment set above is kept.
        If m_RicevuteIDCliente > 0 Then
            CompilaCliente(m_RicevuteIDCliente, True)
            cmbPagato.Enabled = False
            btnCercaCliente.Enabled = False
            Try
                txtTipoPagamento.Tag = getCodicePagamento("Bonifico")
                txtTipoPagamento.Text = "Bonifico"
            Catch ex As Exception

            End Try
        End If

        If m_FidelityIDCliente > 0 Then
            CompilaCliente(m_FidelityIDCliente, True)
        End If

        'estrazione del prodotto per l'aggiornamento
        If txtID.Text <> String.Empty Then
            ' A non-empty txtID means an existing invoice is being edited. Date, number, type and
            ' discount are frozen, and only login type "A" may still change the customer.
            CompilaFattura()
            btnSalvaFattura.Text = "&SALVA FATTURA"
            btnStampa.Visible = True
            btnDocumentView.Visible = True
            btnElimina.Visible = True
            If m_Login_Type <> "A" Then
                btnCercaCliente.Enabled = False
            End If
            gbTotali.TabIndex = 0
            txtSconto.ReadOnly = True
            btnPercentuale.Enabled = False
            txtData.Enabled = False
            txtNumero.ReadOnly = True
            cmbTipoFattura.Enabled = False
            btnNotaCredito.Visible = True
        Else
            ' For a new invoice the label shows the next "FAT" number for the year of txtData
            ' (today, set above) in the selected register.
            lblNumero.Text = lblNumero.Text & " (" & getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(txtData.Text), "FAT", cmbRegistro.Text) & ")"
            btnStampa.Visible = False
            btnElimina.Visible = False
            btnNotaCredito.Visible = False
            txtPartitaIva.TabIndex = 0
            txtPartitaIva.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Each caption is looked up by its language key. The last argument is True only for the two
    ''' buttons.
    ''' </summary>
    Private Sub setLanguage()
        getLanguage("key_gb_datifattura", gbDatiFattura.Text, "", False)
        getLanguage("key_gb_daticlienti", gbCliente.Text, "", False)
        getLanguage("key_gb_eventuali_note", gbNote.Text, "", False)
        getLanguage("key_gb_totali", gbTotali.Text, "", False)

        getLanguage("key_button_elimina", btnElimina.Text, "", True)
        getLanguage("key_button_stampa", btnSalvaFattura.Text, "", True)

        getLanguage("key_caption_data", lblData.Text, "", False)
        getLanguage("key_caption_tipo_pagamento", lblTipoPagamento.Text, "", False)
        getLanguage("key_lbl_corrispettivo_pagato", lblCorrispettivoPagato.Text, "", False)
        getLanguage("key_caption_ragione_sociale", lblCognome.Text, "", False)
        getLanguage("key_caption_indirizzo", lblIndirizzo.Text, "", False)
        getLanguage("key_caption_nome", lblNome.Text, "", False)
        getLanguage("key_caption_cap", lblCap.Text, "", False)
        getLanguage("key_caption_citta", lblCittà.Text, "", False)
        getLanguage("key_caption_provincia", lblProvincia.Text, "", False)
        getLanguage("key_caption_partitaiva", lblPartitaIva.Text, "", False)
        getLanguage("key_caption_codice_fiscale", lblCodFiscale.Text, "", False)
        getLanguage("key_caption_note", lblNote.Text, "", False)
        getLanguage("key_caption_imponibile", lblImponibile.Text, "", False)
        getLanguage("key_caption_iva", lblIva.Text, "", False)
        getLanguage("key_caption_totale", lblTotale.Text, "", False)
        getLanguage("key_caption_sconto", lblSconto.Text, "", False)
        getLanguage("key_caption_numero", lblNumero.Text, "", False)
        getLanguage("key_caption_pagato", lblPagato.Text, "", False)

    End Sub
    ''' <summary>
    ''' StandardPrintController prints without the progress dialog. A named printer whose status
    ''' text is non-empty returns False before anything prints.
    ''' </summary>
    Private Function StampaFatturaDRIVER80(Optional ByVal sStampante As String = "") As Boolean
        Dim pd As New PrintDocument
        Dim strStampante As String = String.Empty
        pd.PrintController = New StandardPrintController

        If m_FatturaDaSospesiClienti = False Then
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFattura)
        Else
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFatturaDaRicevute)
        End If

        If My.Settings.StampanteFattura <> "Stampante Predefinita" Then
            pd.PrinterSettings.PrinterName = My.Settings.StampanteFattura

            If getStatusPrint(My.Settings.StampanteFattura) <> String.Empty Then
                pd.Dispose()
                Return False
            End If
        End If

        ' The sStampante override is applied after the status check, so that printer's status is
        ' not checked.
        If sStampante <> String.Empty Then
            pd.PrinterSettings.PrinterName = sStampante
        End If

        pd.Print()

        ' With the courtesy setting at 1, a second copy follows after a 500 ms pause.
        If My.Settings.StampaFatturaCortesia = 1 Then
            Threading.Thread.Sleep(500)
            pd.Print()
        End If

        pd.Dispose()

        Return True
    End Function
    ''' <summary>
    ''' Always prints two copies, 500 ms apart, with no printer status check, and always returns
    ''' True.
    ''' </summary>
    Private Function StampaFatturaDRIVER57() As Boolean
        Dim pd As New PrintDocument
        Dim strStampante As String = String.Empty

        AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFattura57)

        If My.Settings.StampanteFattura <> "Stampante Predefinita" Then
            pd.PrinterSettings.PrinterName = My.Settings.StampanteFattura
        End If
        pd.Print()
        Threading.Thread.Sleep(500)
        pd.Print()
        pd.Dispose()

        Return True
    End Function
    ''' <summary>
    ''' Used for pre-printed stationery; the handler depends on whether the invoice comes from
    ''' customer open items.
    ''' </summary>
    Private Function StampaFatturaPrestampataDRIVER() As Boolean
        Dim pd As New PrintDocument
        Dim strStampante As String = String.Empty

        If m_FatturaDaSospesiClienti = False Then
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFatturaPrestampata)
        Else
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFatturaPrestampataDaRicevute)
        End If
        If My.Settings.StampanteFattura <> "Stampante Predefinita" Then
            pd.PrinterSettings.PrinterName = My.Settings.StampanteFattura
        End If

        ' Pages of 17 rows: 20 rows give 20 / 17 = 1.176, rounded up to 2 pages. Any fractional
        ' part rounds up; an exact multiple such as
        ' 34 rows stays at 2.
        m_PageStampaCount = mDataTableOrdine.Rows.Count / 17

        If m_PageStampaCount > Int(m_PageStampaCount) Then
            m_PageStampaCount = Int(m_PageStampaCount) + 1
        End If

        Dim i As Integer = 0
        ' Each pass sets m_PageStampa, the 1-based page number, before Print, so the page handler
        ' can choose which block of rows to draw. With zero order rows the count is 0 and nothing
        ' prints.
        For i = 1 To CInt(m_PageStampaCount)
            m_PageStampa = i
            pd.Print()
            pd.Dispose()

        Next

        Return True
    End Function
    ''' <summary>
    ''' Prints landscape. Open-items invoices reuse the same receipts handler as the 80 mm routine.
    ''' </summary>
    Private Function StampaFatturaA4DRIVER() As Boolean
        Dim pd As New PrintDocument
        Dim strStampante As String = String.Empty

        If m_FatturaDaSospesiClienti = False Then
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFatturaA4)
        Else
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pStampaFatturaDaRicevute)
        End If

        If My.Settings.StampanteFattura <> "Stampante Predefinita" Then
            pd.PrinterSettings.PrinterName = My.Settings.StampanteFattura
        End If

        pd.DefaultPageSettings.Landscape = True
        pd.Print()
        pd.Dispose()

        Return True
    End Function
    Private Function StampaFatturaPDFDRIVER() As Boolean
        Dim strPath As String = String.Empty
        Dim myProcess As New Process()

        ' Val turns a non-numeric txtID into 0. An empty returned path means no PDF was produced,
        ' so the routine returns False.
        strPath = StampaFatturaVenditaPDF(CLng(Val(txtID.Text)), "", False, False)
        If strPath = String.Empty Then
            myProcess.Dispose()
            Return False
        End If

        ' After the message, the PDF is opened through its shell "OPEN" verb. A failure to launch
        ' the viewer is shown to the user and does not change the result.
        MsgBoxExt("La Fattura è stata salvata correttamente." & vbCrLf & vbCrLf & "Visulizzare il documento in pdf?", True, False, False, Nothing, "")

        Try
            myProcess.StartInfo.FileName = strPath
            myProcess.StartInfo.Verb = "OPEN"
            myProcess.Start()
        Catch ex As Exception
            MsgBoxExt(ex.Message, True, False, False, Nothing, "")
        End Try
        myProcess.Dispose()
        ' Setting DialogResult on a form shown modally closes it.
        Me.DialogResult = DialogResult.OK
        Return True
    End Function
    Private Function StampaFatturaEPSONFP(Optional ByVal sTavolo As String = "") As Boolean
        Dim strMessage As String = String.Empty

        ' Customer details are joined as "surname name" and "cap-city-province" before being
        ' passed, along with the order table and the numeric totals; CDec throws if any total box
        ' is not numeric.
        If EPSONFPFattura(EpsonFP, mDataTableOrdine, txtNumero.Text, txtData.Text, txtCognome.Text & " " & txtNome.Text, txtIndirizzo.Text, txtCap.Text & "-" & txtCittà.Text & "-" & txtProvincia.Text, txtPartitaIva.Text, txtCodFiscale.Text, 10, CDec(txtImponibile.Text), CDec(txtIva.Text), CDec(txtTotale.Text), sTavolo) = False Then
            strMessage = "Errore nella Stampa della Fattura!"
            getLanguage("key_message_error_stamp_fatt", strMessage, strMessage, False)
            MsgBoxExt(strMessage, True, False, False, Nothing, "")
        End If
        ' True is returned in either case; a fiscal printer failure surfaces only through the
        ' localised message.
        Return True

    End Function

End Class
