' Drives the form that records stock movements of articles: loading, return or unloading, chosen
' by m_TIPO. On load it applies translated captions and resets or reloads the document. It then
' sets the title for the movement type, opens an optional serial barcode reader and fills rows
' from any ODA values already set. Layout is formatted only on the first activation. Closing the
' form releases the field validator and the serial port. Key presses mark the form modified and
' convert the decimal separator to the current culture's.
Imports System.Globalization

Partial Public Class frmArticoliCaricoScarico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validator for the controls registered in Load; FormClosed disposes and clears it, so it
    ''' cannot be used after the form closes.
    ''' </summary>
    Dim clsControllaCampi As New clsValidateDati

    ''' <summary>
    ''' Movement type, compared case-insensitively in Load: "C" takes the loading path, "R" and "S"
    ''' the unloading path, and any other value keeps the captions set by setLanguage.
    ''' </summary>
    Public m_TIPO As String = String.Empty
    Dim m_NOTE As String = String.Empty
    ''' <summary>
    ''' When greater than zero, Load fills the grid from this ODA through CompilaODA.
    ''' </summary>
    Public m_ODA As Long = 0
    Dim m_ODA_List As String = String.Empty
    ''' <summary>
    ''' Set to True by every key press handled by the form.
    ''' </summary>
    Dim m_modified As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmArticoliCaricoScarico_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        m_modified = True

        ' Rewrites either separator key to the culture's decimal separator, so typing "." under a
        ' comma culture enters "," and vice versa; all other keys pass unchanged.
        If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
            If e.KeyChar = "." Then
                e.KeyChar = ","c
                e.Handled = False
            End If
        Else
            If e.KeyChar = "," Then
                e.KeyChar = "."c
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub frmCaricoScarico_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Released here because Load registered form controls with it.
        clsControllaCampi.Dispose()
        clsControllaCampi = Nothing

        ' Closed whatever happened in Load, including when the setting was 0 or opening failed and
        ' the port was never opened.
        cSerialPortBarcode.Close()
    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' Static keeps the flag between calls, because Activated fires each time the form regains
        ' focus; without it the form would be resized again on every activation.
        Static FormatedForm As Boolean = False

        ' autodimensiona solo la prima volta
        If FormatedForm = False Then
            uiFormatForm(Me, True, False)

            ' aggiungi riga attiva
            Me.dgArticoli.AllowUserToAddRows = True

            FormatedForm = True
        End If
    End Sub

    Private Sub frmCaricoScarico_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Runs before the movement-type branches below, which overwrite the lblDestinatario
        ' caption it sets.
        setLanguage()

        ' Called with Nothing for sender and args, so the reset handler must not depend on them. A
        ' document the caller named in txtID_SYS is kept, so that it loads below.
        If txtID_SYS.Text = String.Empty Then btnNuovo_Click(Nothing, Nothing)

        ' stato connessione
        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If

        ' FORM = Cliente
        clsControllaCampi.addControl(txtDestinatario, "Destinatario", clsValidateDati.tipoControlli.testo)

        clsControllaCampi.addControl(cmbFattura, "Fattura", clsValidateDati.tipoControlli.testo)

        ' tipo di movimento
        If UCase(m_TIPO) = "C" Then
            ' Loading path: an existing document is reloaded through CompilaCarico, and both
            ' expiry search buttons are hidden.
            lblTitolo.Text = " RalveRix - Carico Magazzino"
            lblDestinatario.Text = "Seleziona Fornitore"

            If txtID_SYS.Text <> String.Empty Then
                CompilaCarico(False)
            End If

            btnRicercaScadenza.Visible = False
            btnRicercaScadenza2.Visible = False

            'Import/Export
            btnArticoloFornitore.Visible = True
        End If

        If UCase(m_TIPO) = "R" Then
            lblTitolo.Text = " RalveRix - Reso Magazzino"
            lblDestinatario.Text = "Seleziona Cliente"

            ' Returns reload through the same routine, CompilaScarico, as the "S" branch.
            If txtID_SYS.Text <> String.Empty Then
                CompilaScarico(False)
            End If

            'Import/Export
            btnArticoloFornitore.Visible = False
        End If

        If UCase(m_TIPO) = "S" Then
            lblTitolo.Text = " RalveRix - Scarico Magazzino"
            lblDestinatario.Text = "Seleziona Cliente"

            If txtID_SYS.Text <> String.Empty Then
                CompilaScarico(False)
            End If

            'Import/Export
            btnArticoloFornitore.Visible = False
        End If

        ' A value of 0 or less disables the reader; for example, a setting of 3 opens "COM3".
        If My.Settings.LettoreBarcodeSeriale > 0 Then
            Try
                cSerialPortBarcode.PortName = "COM" & My.Settings.LettoreBarcodeSeriale
                ' Any failure to open is swallowed, so the form still loads without a scanner.
                cSerialPortBarcode.Open()
            Catch ex As Exception
            End Try
        End If

        ' Selects the first entry, so cmbFattura must hold at least one item or this throws.
        cmbFattura.SelectedIndex = 0

        ' The single ODA and the ODA list are checked independently, so when both are set,
        ' CompilaODA runs twice.
        If m_ODA > 0 Then
            CompilaODA(m_ODA, "")
        End If

        If m_ODA_List <> String.Empty Then
            CompilaODA(0, m_ODA_List)
        End If

        If m_NOTE <> String.Empty Then
            txtNote.Text = m_NOTE
        End If

        ' nascondi colonne
        If m_Attivita_Tabacchi_Update = 1 Then
            ' Expiry and progressive columns are hidden only when m_Attivita_Tabacchi_Update
            ' equals 1.
            Me.dgArticoli.Columns("Scadenza").Visible = False
            Me.dgArticoli.Columns("Progressivo").Visible = False
        End If

    End Sub

    Private Sub setLanguage()
        Call getLanguage("key_button_salva", btnSalva.Text, "SALVA", True)
        Call getLanguage("key_button_ricerca", btnRicerca.Text, "RICERCA", True)
        Call getLanguage("key_button_nuovo", btnNuovo.Text, "NUOVO", True)
        Call getLanguage("key_button_elimina", btnElimina.Text, "ELIMINA", True)
        Call getLanguage("key_button_stampa", btnStampa.Text, "STAMPA", True)


        Call getLanguage("key_button_scadenze", btnScadenze.Text, "Scadenze", True)
        Call getLanguage("key_button_ultimo_documento", btnUltimoDocumento.Text, "Ultimo Doc.", True)
        Call getLanguage("key_button_calcolatotali", btnTotali.Text, "Calcola Totali", True)
        Call getLanguage("key_button_calcolatotalieresto", btnTotaliReso.Text, "Calcola Tot e Resto", True)

        Call getLanguage("key_gb_dati", gbDati.Text, "Dati", True)
        Call getLanguage("key_caption_data", lblData.Text, "", False)
        Call getLanguage("key_caption_nregistrazione", lblNumeroRegistrazione.Text, "N° Registrazione", False)
        Call getLanguage("key_caption_seleziona_destinatario", lblDestinatario.Text, "Seleziona Destinatario", False)
        Call getLanguage("key_caption_note", lblNote.Text, "", False)

        Call getLanguage("key_gb_riferimenti", gbRiferimenti.Text, "", False)
        Call getLanguage("key_caption_data_riferimento", lblRiferimentoFattura.Text, "", False)
        Call getLanguage("key_caption_fattura", lblFattura.Text, "", False)
        Call getLanguage("key_caption_riferimento_documento", lblRiferimentoFattura.Text, "", False)

        Call getLanguage("key_caption_dati_contabili", gbDatiContabili.Text, "", False)
        Call getLanguage("key_caption_iva", lblIva.Text, "", False)
        Call getLanguage("key_caption_totale", lblTotale.Text, "", False)

        Call getLanguage("key_tab_articoli_da_movimentare", TabPage1.Text, "", False)
        Call getLanguage("key_tab_articoli_resi", TabPage2.Text, "", False)

        Call getLanguage("key_caption_data_riferimento", lblDataRiferimento.Text, "", False)
        Call getLanguage("key_caption_numero_prezzi", lblIva.Text, "", False)

        Call getLanguage("key_column_codice", dgArticoli.Columns("Codice").HeaderText, "Codice", False)
        Call getLanguage("key_column_descrizione_articolo", dgArticoli.Columns("Descrizione").HeaderText, "Descrizione Articolo", False)
        Call getLanguage("key_column_prezzoa", dgArticoli.Columns("PrezzoA").HeaderText, "PrezzoA", False)
        Call getLanguage("key_column_prezzov", dgArticoli.Columns("PrezzoV").HeaderText, "PrezzoV", False)
        Call getLanguage("key_column_quantita", dgArticoli.Columns("Quantita").HeaderText, "Quantità", False)

        ' The return grid reuses the dgArticoli keys and defaults, so both grids show the same
        ' header texts.
        Call getLanguage("key_column_codice", dgReso.Columns("Codice2").HeaderText, "Codice", False)
        Call getLanguage("key_column_descrizione_articolo", dgReso.Columns("Descrizione2").HeaderText, "Descrizione Articolo", False)
        Call getLanguage("key_column_prezzoa", dgReso.Columns("PrezzoA2").HeaderText, "PrezzoA", False)
        Call getLanguage("key_column_prezzov", dgReso.Columns("PrezzoV2").HeaderText, "PrezzoV", False)
        Call getLanguage("key_column_quantita", dgReso.Columns("Quantita2").HeaderText, "Quantità", False)

    End Sub
End Class
