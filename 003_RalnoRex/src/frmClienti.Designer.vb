Partial Class frmClienti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClienti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblIndirizzo = New System.Windows.Forms.Label()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.lblCittà = New System.Windows.Forms.Label()
        Me.txtCittà = New System.Windows.Forms.TextBox()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.lblProvincia = New System.Windows.Forms.Label()
        Me.lblPartitaIva = New System.Windows.Forms.Label()
        Me.txtPartitaIva = New System.Windows.Forms.TextBox()
        Me.txtCap = New System.Windows.Forms.TextBox()
        Me.lblCap = New System.Windows.Forms.Label()
        Me.lblCodFiscale = New System.Windows.Forms.Label()
        Me.txtCodFiscale = New System.Windows.Forms.TextBox()
        Me.txtIndirizzo = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblTelefono = New System.Windows.Forms.Label()
        Me.lblCognome = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtCognome = New System.Windows.Forms.TextBox()
        Me.lblNumTessera = New System.Windows.Forms.Label()
        Me.txtFidelityCard = New System.Windows.Forms.TextBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnImportExcel = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnRicarica = New System.Windows.Forms.Button()
        Me.btnPreferenze = New System.Windows.Forms.Button()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.dgMovimentoFidelity = New System.Windows.Forms.DataGridView()
        Me.lblFidelityCard = New System.Windows.Forms.Label()
        Me.lblMovimentiContabili = New System.Windows.Forms.Label()
        Me.dgMovimentoContabile = New System.Windows.Forms.DataGridView()
        Me.id_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icon_pdf = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ConData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConImporto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ConPagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lblSaldoAvere = New System.Windows.Forms.Label()
        Me.lblSconto = New System.Windows.Forms.Label()
        Me.txtSconto = New System.Windows.Forms.TextBox()
        Me.lblDelivery = New System.Windows.Forms.Label()
        Me.lblCodiceAzienda = New System.Windows.Forms.Label()
        Me.txtCodiceDestinatarioSDI = New System.Windows.Forms.TextBox()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.lblBlacklist = New System.Windows.Forms.Label()
        Me.cmbBalckList = New System.Windows.Forms.ComboBox()
        Me.lblPrivacyCaption = New System.Windows.Forms.Label()
        Me.lblPrivacy = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbNewsletter = New System.Windows.Forms.ComboBox()
        Me.txtFidelityCardPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRiferimentoCliente = New System.Windows.Forms.TextBox()
        Me.cmbDelivery = New System.Windows.Forms.ComboBox()
        Me.txtRiferiementoFattura = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTipoFidelityCard = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnFattura = New System.Windows.Forms.Button()
        Me.btnNotaCredito = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnStmpaGrid = New System.Windows.Forms.Button()
        Me.btnSceltaCliente = New System.Windows.Forms.Button()
        Me.btnFidelityPagamento = New System.Windows.Forms.Button()
        Me.btnReportRicariche = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.btnFidelityCard = New System.Windows.Forms.Button()
        Me.btnPrivacy = New System.Windows.Forms.Button()
        Me.btnBlacklist = New System.Windows.Forms.Button()
        Me.btnFindPiva = New System.Windows.Forms.Button()
        Me.btnSincronizzaUtenti = New System.Windows.Forms.Button()
        Me.txtPrefisso = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbDisattivato = New System.Windows.Forms.ComboBox()
        Me.btnPreventivo = New System.Windows.Forms.Button()
        Me.lblCategoriaCliente = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.btnRicercaCategoria = New System.Windows.Forms.Button()
        Me.btnEliminaFidelity = New System.Windows.Forms.Button()
        Me.btnWhatsApp = New System.Windows.Forms.Button()
        Me.btnNotaDebito = New System.Windows.Forms.Button()
        Me.cmbDeliveryListino = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTelefono2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblFidelityScadenza = New System.Windows.Forms.Label()
        Me.txtFidelityCardScadenza = New System.Windows.Forms.TextBox()
        Me.txtConto = New System.Windows.Forms.TextBox()
        Me.lblConto = New System.Windows.Forms.Label()
        Me.btnEmail = New System.Windows.Forms.Button()
        Me.btnStampaMovimentiCard = New System.Windows.Forms.Button()
        Me.btnGestioneCategoria = New System.Windows.Forms.Button()
        Me.btnDuplicaFidelityCard = New System.Windows.Forms.Button()
        Me.lblTag = New System.Windows.Forms.Label()
        Me.btnElencoTag = New System.Windows.Forms.Button()
        Me.btnRicercaTag = New System.Windows.Forms.Button()
        Me.btnRicercaConto = New System.Windows.Forms.Button()
        Me.flpTag = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnNuovoConto = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDataNascita = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbScontoId = New System.Windows.Forms.ComboBox()
        Me.btnPrenotazioni = New System.Windows.Forms.Button()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Punti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Minuti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMovimentoFidelity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMovimentoContabile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtID.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtID.Location = New System.Drawing.Point(12, 118)
        Me.txtID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(19, 27)
        Me.txtID.TabIndex = 0
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'lblIndirizzo
        '
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndirizzo.ForeColor = System.Drawing.Color.Black
        Me.lblIndirizzo.Location = New System.Drawing.Point(12, 154)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(61, 16)
        Me.lblIndirizzo.TabIndex = 7
        Me.lblIndirizzo.Text = "Indirizzo"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Black
        Me.lblNome.Location = New System.Drawing.Point(456, 99)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(43, 16)
        Me.lblNome.TabIndex = 1
        Me.lblNome.Text = "Nome"
        '
        'lblCittà
        '
        Me.lblCittà.AutoSize = True
        Me.lblCittà.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCittà.ForeColor = System.Drawing.Color.Black
        Me.lblCittà.Location = New System.Drawing.Point(454, 154)
        Me.lblCittà.Name = "lblCittà"
        Me.lblCittà.Size = New System.Drawing.Size(39, 16)
        Me.lblCittà.TabIndex = 11
        Me.lblCittà.Text = "Città"
        '
        'txtCittà
        '
        Me.txtCittà.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCittà.Location = New System.Drawing.Point(459, 173)
        Me.txtCittà.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCittà.MaxLength = 50
        Me.txtCittà.Name = "txtCittà"
        Me.txtCittà.Size = New System.Drawing.Size(231, 27)
        Me.txtCittà.TabIndex = 12
        '
        'txtProvincia
        '
        Me.txtProvincia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProvincia.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvincia.Location = New System.Drawing.Point(695, 173)
        Me.txtProvincia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtProvincia.MaxLength = 2
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(78, 27)
        Me.txtProvincia.TabIndex = 14
        Me.txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblProvincia
        '
        Me.lblProvincia.AutoSize = True
        Me.lblProvincia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia.ForeColor = System.Drawing.Color.Black
        Me.lblProvincia.Location = New System.Drawing.Point(692, 154)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(66, 16)
        Me.lblProvincia.TabIndex = 13
        Me.lblProvincia.Text = "Provincia"
        '
        'lblPartitaIva
        '
        Me.lblPartitaIva.AutoSize = True
        Me.lblPartitaIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartitaIva.ForeColor = System.Drawing.Color.Black
        Me.lblPartitaIva.Location = New System.Drawing.Point(185, 207)
        Me.lblPartitaIva.Name = "lblPartitaIva"
        Me.lblPartitaIva.Size = New System.Drawing.Size(77, 16)
        Me.lblPartitaIva.TabIndex = 20
        Me.lblPartitaIva.Text = "Partita Iva"
        '
        'txtPartitaIva
        '
        Me.txtPartitaIva.BackColor = System.Drawing.Color.White
        Me.txtPartitaIva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartitaIva.Location = New System.Drawing.Point(223, 226)
        Me.txtPartitaIva.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPartitaIva.MaxLength = 15
        Me.txtPartitaIva.Name = "txtPartitaIva"
        Me.txtPartitaIva.Size = New System.Drawing.Size(148, 27)
        Me.txtPartitaIva.TabIndex = 22
        Me.txtPartitaIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCap
        '
        Me.txtCap.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCap.Location = New System.Drawing.Point(377, 173)
        Me.txtCap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCap.MaxLength = 5
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(76, 27)
        Me.txtCap.TabIndex = 10
        Me.txtCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCap
        '
        Me.lblCap.AutoSize = True
        Me.lblCap.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCap.ForeColor = System.Drawing.Color.Black
        Me.lblCap.Location = New System.Drawing.Point(374, 154)
        Me.lblCap.Name = "lblCap"
        Me.lblCap.Size = New System.Drawing.Size(32, 16)
        Me.lblCap.TabIndex = 9
        Me.lblCap.Text = "Cap"
        '
        'lblCodFiscale
        '
        Me.lblCodFiscale.AutoSize = True
        Me.lblCodFiscale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodFiscale.ForeColor = System.Drawing.Color.Black
        Me.lblCodFiscale.Location = New System.Drawing.Point(414, 208)
        Me.lblCodFiscale.Name = "lblCodFiscale"
        Me.lblCodFiscale.Size = New System.Drawing.Size(101, 16)
        Me.lblCodFiscale.TabIndex = 24
        Me.lblCodFiscale.Text = "Codice Fiscale"
        '
        'txtCodFiscale
        '
        Me.txtCodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodFiscale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscale.Location = New System.Drawing.Point(417, 226)
        Me.txtCodFiscale.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCodFiscale.MaxLength = 16
        Me.txtCodFiscale.Name = "txtCodFiscale"
        Me.txtCodFiscale.Size = New System.Drawing.Size(203, 27)
        Me.txtCodFiscale.TabIndex = 25
        Me.txtCodFiscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndirizzo.Location = New System.Drawing.Point(12, 173)
        Me.txtIndirizzo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIndirizzo.MaxLength = 100
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(359, 27)
        Me.txtIndirizzo.TabIndex = 8
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(12, 389)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNote.MaxLength = 0
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNote.Size = New System.Drawing.Size(1000, 65)
        Me.txtNote.TabIndex = 81
        '
        'txtTelefono
        '
        Me.txtTelefono.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono.Location = New System.Drawing.Point(696, 226)
        Me.txtTelefono.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTelefono.MaxLength = 50
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(155, 27)
        Me.txtTelefono.TabIndex = 28
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Black
        Me.lblNote.Location = New System.Drawing.Point(12, 369)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(114, 16)
        Me.lblNote.TabIndex = 80
        Me.lblNote.Text = "Note/Preferenze"
        '
        'lblTelefono
        '
        Me.lblTelefono.AutoSize = True
        Me.lblTelefono.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefono.ForeColor = System.Drawing.Color.Black
        Me.lblTelefono.Location = New System.Drawing.Point(624, 208)
        Me.lblTelefono.Name = "lblTelefono"
        Me.lblTelefono.Size = New System.Drawing.Size(58, 16)
        Me.lblTelefono.TabIndex = 26
        Me.lblTelefono.Text = "Prefisso"
        '
        'lblCognome
        '
        Me.lblCognome.AutoSize = True
        Me.lblCognome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCognome.ForeColor = System.Drawing.Color.Black
        Me.lblCognome.Location = New System.Drawing.Point(9, 99)
        Me.lblCognome.Name = "lblCognome"
        Me.lblCognome.Size = New System.Drawing.Size(176, 16)
        Me.lblCognome.TabIndex = 0
        Me.lblCognome.Text = "Cognome/Ragione Sociale"
        '
        'txtNome
        '
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(459, 118)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNome.MaxLength = 100
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(314, 27)
        Me.txtNome.TabIndex = 2
        '
        'txtCognome
        '
        Me.txtCognome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCognome.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCognome.Location = New System.Drawing.Point(12, 118)
        Me.txtCognome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCognome.MaxLength = 100
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Size = New System.Drawing.Size(441, 27)
        Me.txtCognome.TabIndex = 1
        '
        'lblNumTessera
        '
        Me.lblNumTessera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumTessera.AutoSize = True
        Me.lblNumTessera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumTessera.ForeColor = System.Drawing.Color.Black
        Me.lblNumTessera.Location = New System.Drawing.Point(531, 462)
        Me.lblNumTessera.Name = "lblNumTessera"
        Me.lblNumTessera.Size = New System.Drawing.Size(143, 16)
        Me.lblNumTessera.TabIndex = 82
        Me.lblNumTessera.Text = "Numero Fidelity Card"
        '
        'txtFidelityCard
        '
        Me.txtFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFidelityCard.BackColor = System.Drawing.Color.White
        Me.txtFidelityCard.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFidelityCard.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCard.Location = New System.Drawing.Point(532, 481)
        Me.txtFidelityCard.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFidelityCard.MaxLength = 20
        Me.txtFidelityCard.Name = "txtFidelityCard"
        Me.txtFidelityCard.Size = New System.Drawing.Size(187, 27)
        Me.txtFidelityCard.TabIndex = 84
        Me.txtFidelityCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 70
        '
        'lblConnection
        '
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(435, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(489, 40)
        Me.lblConnection.TabIndex = 1
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTastiera
        '
        Me.btnTastiera.BackColor = System.Drawing.Color.Transparent
        Me.btnTastiera.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTastiera.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTastiera.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTastiera.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnTastiera.FlatAppearance.BorderSize = 0
        Me.btnTastiera.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnTastiera.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnTastiera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTastiera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTastiera.Image = CType(resources.GetObject("btnTastiera.Image"), System.Drawing.Image)
        Me.btnTastiera.Location = New System.Drawing.Point(924, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 2
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(380, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RalveRix - Anagrafica Clienti"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 32
        Me.picLogo.TabStop = False
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 3
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnImportExcel
        '
        Me.btnImportExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnImportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImportExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportExcel.FlatAppearance.BorderSize = 0
        Me.btnImportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportExcel.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnImportExcel.ForeColor = System.Drawing.Color.White
        Me.btnImportExcel.Location = New System.Drawing.Point(532, 721)
        Me.btnImportExcel.Name = "btnImportExcel"
        Me.btnImportExcel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnImportExcel.Size = New System.Drawing.Size(120, 40)
        Me.btnImportExcel.TabIndex = 12
        Me.btnImportExcel.TabStop = False
        Me.btnImportExcel.Text = "&IMPORT CLIENTI"
        Me.btnImportExcel.UseVisualStyleBackColor = False
        Me.btnImportExcel.Visible = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnSalva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Location = New System.Drawing.Point(12, 51)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSalva.Size = New System.Drawing.Size(130, 40)
        Me.btnSalva.TabIndex = 12
        Me.btnSalva.TabStop = False
        Me.btnSalva.Text = "&SALVA"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'btnRicarica
        '
        Me.btnRicarica.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRicarica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRicarica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicarica.FlatAppearance.BorderSize = 0
        Me.btnRicarica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicarica.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnRicarica.ForeColor = System.Drawing.Color.White
        Me.btnRicarica.Location = New System.Drawing.Point(294, 51)
        Me.btnRicarica.Name = "btnRicarica"
        Me.btnRicarica.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRicarica.Size = New System.Drawing.Size(130, 40)
        Me.btnRicarica.TabIndex = 11
        Me.btnRicarica.TabStop = False
        Me.btnRicarica.Text = "RI&CARICA CARD"
        Me.btnRicarica.UseVisualStyleBackColor = False
        '
        'btnPreferenze
        '
        Me.btnPreferenze.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPreferenze.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPreferenze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPreferenze.FlatAppearance.BorderSize = 0
        Me.btnPreferenze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreferenze.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnPreferenze.ForeColor = System.Drawing.Color.White
        Me.btnPreferenze.Location = New System.Drawing.Point(153, 51)
        Me.btnPreferenze.Name = "btnPreferenze"
        Me.btnPreferenze.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPreferenze.Size = New System.Drawing.Size(130, 40)
        Me.btnPreferenze.TabIndex = 0
        Me.btnPreferenze.TabStop = False
        Me.btnPreferenze.Text = "&PREFERENZE"
        Me.btnPreferenze.UseVisualStyleBackColor = False
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEmail.Location = New System.Drawing.Point(9, 261)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(125, 16)
        Me.lblEmail.TabIndex = 29
        Me.lblEmail.Text = "Email/Pec (SDI)"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(12, 279)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(286, 27)
        Me.txtEmail.TabIndex = 30
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dgMovimentoFidelity
        '
        Me.dgMovimentoFidelity.AllowUserToAddRows = False
        Me.dgMovimentoFidelity.AllowUserToDeleteRows = False
        Me.dgMovimentoFidelity.AllowUserToResizeColumns = False
        Me.dgMovimentoFidelity.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMovimentoFidelity.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgMovimentoFidelity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMovimentoFidelity.BackgroundColor = System.Drawing.Color.White
        Me.dgMovimentoFidelity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMovimentoFidelity.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgMovimentoFidelity.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMovimentoFidelity.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgMovimentoFidelity.ColumnHeadersHeight = 32
        Me.dgMovimentoFidelity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgMovimentoFidelity.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sys, Me.Data, Me.Tipo, Me.Importo, Me.Punti, Me.Minuti})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMovimentoFidelity.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgMovimentoFidelity.EnableHeadersVisualStyles = False
        Me.dgMovimentoFidelity.GridColor = System.Drawing.Color.Gainsboro
        Me.dgMovimentoFidelity.Location = New System.Drawing.Point(532, 597)
        Me.dgMovimentoFidelity.MultiSelect = False
        Me.dgMovimentoFidelity.Name = "dgMovimentoFidelity"
        Me.dgMovimentoFidelity.ReadOnly = True
        Me.dgMovimentoFidelity.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgMovimentoFidelity.RowHeadersVisible = False
        Me.dgMovimentoFidelity.RowHeadersWidth = 32
        Me.dgMovimentoFidelity.RowTemplate.Height = 32
        Me.dgMovimentoFidelity.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgMovimentoFidelity.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMovimentoFidelity.ShowCellErrors = False
        Me.dgMovimentoFidelity.ShowCellToolTips = False
        Me.dgMovimentoFidelity.ShowEditingIcon = False
        Me.dgMovimentoFidelity.ShowRowErrors = False
        Me.dgMovimentoFidelity.Size = New System.Drawing.Size(480, 164)
        Me.dgMovimentoFidelity.TabIndex = 98
        Me.dgMovimentoFidelity.TabStop = False
        '
        'lblFidelityCard
        '
        Me.lblFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFidelityCard.AutoSize = True
        Me.lblFidelityCard.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFidelityCard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblFidelityCard.Location = New System.Drawing.Point(529, 578)
        Me.lblFidelityCard.Name = "lblFidelityCard"
        Me.lblFidelityCard.Size = New System.Drawing.Size(184, 16)
        Me.lblFidelityCard.TabIndex = 97
        Me.lblFidelityCard.Text = "Movimenti Fidelity Card:"
        Me.lblFidelityCard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMovimentiContabili
        '
        Me.lblMovimentiContabili.AutoSize = True
        Me.lblMovimentiContabili.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMovimentiContabili.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblMovimentiContabili.Location = New System.Drawing.Point(9, 462)
        Me.lblMovimentiContabili.Name = "lblMovimentiContabili"
        Me.lblMovimentiContabili.Size = New System.Drawing.Size(156, 16)
        Me.lblMovimentiContabili.TabIndex = 81
        Me.lblMovimentiContabili.Text = "Movimenti Contabili:"
        Me.lblMovimentiContabili.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgMovimentoContabile
        '
        Me.dgMovimentoContabile.AllowUserToAddRows = False
        Me.dgMovimentoContabile.AllowUserToDeleteRows = False
        Me.dgMovimentoContabile.AllowUserToResizeColumns = False
        Me.dgMovimentoContabile.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMovimentoContabile.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgMovimentoContabile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMovimentoContabile.BackgroundColor = System.Drawing.Color.White
        Me.dgMovimentoContabile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMovimentoContabile.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgMovimentoContabile.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMovimentoContabile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgMovimentoContabile.ColumnHeadersHeight = 32
        Me.dgMovimentoContabile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgMovimentoContabile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_doc, Me.icon_pdf, Me.ConData, Me.ConNumero, Me.ConTipo, Me.ConImporto, Me.ConPagato})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMovimentoContabile.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgMovimentoContabile.EnableHeadersVisualStyles = False
        Me.dgMovimentoContabile.GridColor = System.Drawing.Color.Gainsboro
        Me.dgMovimentoContabile.Location = New System.Drawing.Point(12, 481)
        Me.dgMovimentoContabile.MultiSelect = False
        Me.dgMovimentoContabile.Name = "dgMovimentoContabile"
        Me.dgMovimentoContabile.ReadOnly = True
        Me.dgMovimentoContabile.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgMovimentoContabile.RowHeadersVisible = False
        Me.dgMovimentoContabile.RowHeadersWidth = 32
        Me.dgMovimentoContabile.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgMovimentoContabile.RowTemplate.Height = 32
        Me.dgMovimentoContabile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMovimentoContabile.ShowCellErrors = False
        Me.dgMovimentoContabile.ShowCellToolTips = False
        Me.dgMovimentoContabile.ShowEditingIcon = False
        Me.dgMovimentoContabile.ShowRowErrors = False
        Me.dgMovimentoContabile.Size = New System.Drawing.Size(508, 234)
        Me.dgMovimentoContabile.StandardTab = True
        Me.dgMovimentoContabile.TabIndex = 50
        Me.dgMovimentoContabile.TabStop = False
        '
        'id_doc
        '
        Me.id_doc.HeaderText = "id_doc"
        Me.id_doc.MinimumWidth = 8
        Me.id_doc.Name = "id_doc"
        Me.id_doc.ReadOnly = True
        Me.id_doc.Visible = False
        Me.id_doc.Width = 150
        '
        'icon_pdf
        '
        Me.icon_pdf.HeaderText = ""
        Me.icon_pdf.Image = CType(resources.GetObject("icon_pdf.Image"), System.Drawing.Image)
        Me.icon_pdf.MinimumWidth = 8
        Me.icon_pdf.Name = "icon_pdf"
        Me.icon_pdf.ReadOnly = True
        Me.icon_pdf.Width = 32
        '
        'ConData
        '
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.ConData.DefaultCellStyle = DataGridViewCellStyle7
        Me.ConData.HeaderText = "Data"
        Me.ConData.MinimumWidth = 8
        Me.ConData.Name = "ConData"
        Me.ConData.ReadOnly = True
        Me.ConData.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ConData.Width = 90
        '
        'ConNumero
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ConNumero.DefaultCellStyle = DataGridViewCellStyle8
        Me.ConNumero.HeaderText = "Numero"
        Me.ConNumero.MinimumWidth = 8
        Me.ConNumero.Name = "ConNumero"
        Me.ConNumero.ReadOnly = True
        Me.ConNumero.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConNumero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ConNumero.Width = 70
        '
        'ConTipo
        '
        Me.ConTipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ConTipo.HeaderText = "Documento"
        Me.ConTipo.MinimumWidth = 8
        Me.ConTipo.Name = "ConTipo"
        Me.ConTipo.ReadOnly = True
        Me.ConTipo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConTipo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ConImporto
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ConImporto.DefaultCellStyle = DataGridViewCellStyle9
        Me.ConImporto.HeaderText = "Importo"
        Me.ConImporto.MinimumWidth = 8
        Me.ConImporto.Name = "ConImporto"
        Me.ConImporto.ReadOnly = True
        Me.ConImporto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConImporto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ConImporto.Width = 90
        '
        'ConPagato
        '
        Me.ConPagato.HeaderText = "Pagato"
        Me.ConPagato.MinimumWidth = 8
        Me.ConPagato.Name = "ConPagato"
        Me.ConPagato.ReadOnly = True
        Me.ConPagato.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConPagato.Width = 60
        '
        'lblSaldoAvere
        '
        Me.lblSaldoAvere.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSaldoAvere.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoAvere.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSaldoAvere.Location = New System.Drawing.Point(215, 462)
        Me.lblSaldoAvere.Name = "lblSaldoAvere"
        Me.lblSaldoAvere.Size = New System.Drawing.Size(305, 16)
        Me.lblSaldoAvere.TabIndex = 51
        Me.lblSaldoAvere.Text = "[Saldo]"
        Me.lblSaldoAvere.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSconto
        '
        Me.lblSconto.AutoSize = True
        Me.lblSconto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSconto.ForeColor = System.Drawing.Color.Black
        Me.lblSconto.Location = New System.Drawing.Point(299, 261)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(72, 16)
        Me.lblSconto.TabIndex = 31
        Me.lblSconto.Text = "Sconto %"
        '
        'txtSconto
        '
        Me.txtSconto.BackColor = System.Drawing.Color.White
        Me.txtSconto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSconto.Location = New System.Drawing.Point(304, 279)
        Me.txtSconto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSconto.MaxLength = 2
        Me.txtSconto.Name = "txtSconto"
        Me.txtSconto.Size = New System.Drawing.Size(67, 27)
        Me.txtSconto.TabIndex = 32
        Me.txtSconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDelivery
        '
        Me.lblDelivery.AutoSize = True
        Me.lblDelivery.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelivery.ForeColor = System.Drawing.Color.Black
        Me.lblDelivery.Location = New System.Drawing.Point(496, 262)
        Me.lblDelivery.Name = "lblDelivery"
        Me.lblDelivery.Size = New System.Drawing.Size(59, 16)
        Me.lblDelivery.TabIndex = 35
        Me.lblDelivery.Text = "Delivery"
        '
        'lblCodiceAzienda
        '
        Me.lblCodiceAzienda.AutoSize = True
        Me.lblCodiceAzienda.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceAzienda.ForeColor = System.Drawing.Color.Black
        Me.lblCodiceAzienda.Location = New System.Drawing.Point(9, 208)
        Me.lblCodiceAzienda.Name = "lblCodiceAzienda"
        Me.lblCodiceAzienda.Size = New System.Drawing.Size(173, 13)
        Me.lblCodiceAzienda.TabIndex = 18
        Me.lblCodiceAzienda.Text = "Codice Destinatario (SDI)"
        '
        'txtCodiceDestinatarioSDI
        '
        Me.txtCodiceDestinatarioSDI.BackColor = System.Drawing.Color.White
        Me.txtCodiceDestinatarioSDI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceDestinatarioSDI.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceDestinatarioSDI.Location = New System.Drawing.Point(12, 226)
        Me.txtCodiceDestinatarioSDI.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCodiceDestinatarioSDI.MaxLength = 0
        Me.txtCodiceDestinatarioSDI.Name = "txtCodiceDestinatarioSDI"
        Me.txtCodiceDestinatarioSDI.Size = New System.Drawing.Size(170, 27)
        Me.txtCodiceDestinatarioSDI.TabIndex = 19
        Me.txtCodiceDestinatarioSDI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNazione
        '
        Me.txtNazione.BackColor = System.Drawing.Color.Ivory
        Me.txtNazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNazione.Location = New System.Drawing.Point(188, 226)
        Me.txtNazione.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNazione.MaxLength = 2
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.Size = New System.Drawing.Size(36, 27)
        Me.txtNazione.TabIndex = 21
        Me.txtNazione.TabStop = False
        Me.txtNazione.Text = "IT"
        Me.txtNazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBlacklist
        '
        Me.lblBlacklist.AutoSize = True
        Me.lblBlacklist.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlacklist.ForeColor = System.Drawing.Color.Black
        Me.lblBlacklist.Location = New System.Drawing.Point(818, 262)
        Me.lblBlacklist.Name = "lblBlacklist"
        Me.lblBlacklist.Size = New System.Drawing.Size(60, 16)
        Me.lblBlacklist.TabIndex = 42
        Me.lblBlacklist.Text = "Blacklist"
        '
        'cmbBalckList
        '
        Me.cmbBalckList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBalckList.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBalckList.ForeColor = System.Drawing.Color.Black
        Me.cmbBalckList.FormattingEnabled = True
        Me.cmbBalckList.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbBalckList.Location = New System.Drawing.Point(821, 281)
        Me.cmbBalckList.Name = "cmbBalckList"
        Me.cmbBalckList.Size = New System.Drawing.Size(58, 26)
        Me.cmbBalckList.TabIndex = 43
        '
        'lblPrivacyCaption
        '
        Me.lblPrivacyCaption.AutoSize = True
        Me.lblPrivacyCaption.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivacyCaption.ForeColor = System.Drawing.Color.Black
        Me.lblPrivacyCaption.Location = New System.Drawing.Point(624, 262)
        Me.lblPrivacyCaption.Name = "lblPrivacyCaption"
        Me.lblPrivacyCaption.Size = New System.Drawing.Size(148, 16)
        Me.lblPrivacyCaption.TabIndex = 39
        Me.lblPrivacyCaption.Text = "Privacy / Contratto"
        '
        'lblPrivacy
        '
        Me.lblPrivacy.BackColor = System.Drawing.Color.Ivory
        Me.lblPrivacy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrivacy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrivacy.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivacy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPrivacy.Location = New System.Drawing.Point(626, 281)
        Me.lblPrivacy.Name = "lblPrivacy"
        Me.lblPrivacy.Size = New System.Drawing.Size(147, 26)
        Me.lblPrivacy.TabIndex = 40
        Me.lblPrivacy.Text = "NON ACCETTATA"
        Me.lblPrivacy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(414, 317)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Newsletter"
        '
        'cmbNewsletter
        '
        Me.cmbNewsletter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNewsletter.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNewsletter.ForeColor = System.Drawing.Color.Black
        Me.cmbNewsletter.FormattingEnabled = True
        Me.cmbNewsletter.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbNewsletter.Location = New System.Drawing.Point(417, 335)
        Me.cmbNewsletter.Name = "cmbNewsletter"
        Me.cmbNewsletter.Size = New System.Drawing.Size(76, 26)
        Me.cmbNewsletter.TabIndex = 75
        '
        'txtFidelityCardPassword
        '
        Me.txtFidelityCardPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFidelityCardPassword.BackColor = System.Drawing.Color.White
        Me.txtFidelityCardPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFidelityCardPassword.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCardPassword.Location = New System.Drawing.Point(755, 481)
        Me.txtFidelityCardPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFidelityCardPassword.MaxLength = 20
        Me.txtFidelityCardPassword.Name = "txtFidelityCardPassword"
        Me.txtFidelityCardPassword.Size = New System.Drawing.Size(149, 27)
        Me.txtFidelityCardPassword.TabIndex = 86
        Me.txtFidelityCardPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(752, 462)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 16)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Password Fidelity Card"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(776, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Riferimento Cliente"
        '
        'txtRiferimentoCliente
        '
        Me.txtRiferimentoCliente.BackColor = System.Drawing.Color.White
        Me.txtRiferimentoCliente.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimentoCliente.Location = New System.Drawing.Point(779, 118)
        Me.txtRiferimentoCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRiferimentoCliente.MaxLength = 20
        Me.txtRiferimentoCliente.Name = "txtRiferimentoCliente"
        Me.txtRiferimentoCliente.Size = New System.Drawing.Size(161, 27)
        Me.txtRiferimentoCliente.TabIndex = 4
        Me.txtRiferimentoCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbDelivery
        '
        Me.cmbDelivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDelivery.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDelivery.ForeColor = System.Drawing.Color.Black
        Me.cmbDelivery.FormattingEnabled = True
        Me.cmbDelivery.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbDelivery.Location = New System.Drawing.Point(499, 281)
        Me.cmbDelivery.Name = "cmbDelivery"
        Me.cmbDelivery.Size = New System.Drawing.Size(57, 26)
        Me.cmbDelivery.TabIndex = 36
        '
        'txtRiferiementoFattura
        '
        Me.txtRiferiementoFattura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRiferiementoFattura.BackColor = System.Drawing.Color.White
        Me.txtRiferiementoFattura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRiferiementoFattura.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferiementoFattura.Location = New System.Drawing.Point(837, 533)
        Me.txtRiferiementoFattura.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRiferiementoFattura.MaxLength = 20
        Me.txtRiferiementoFattura.Name = "txtRiferiementoFattura"
        Me.txtRiferiementoFattura.ReadOnly = True
        Me.txtRiferiementoFattura.Size = New System.Drawing.Size(146, 27)
        Me.txtRiferiementoFattura.TabIndex = 95
        Me.txtRiferiementoFattura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(834, 514)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 16)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Riferimento Cliente Fattura"
        '
        'cmbTipoFidelityCard
        '
        Me.cmbTipoFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoFidelityCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFidelityCard.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoFidelityCard.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoFidelityCard.FormattingEnabled = True
        Me.cmbTipoFidelityCard.Items.AddRange(New Object() {"Credit Card", "Credit Card Sospeso", "Solo Raccolta Punti"})
        Me.cmbTipoFidelityCard.Location = New System.Drawing.Point(532, 533)
        Me.cmbTipoFidelityCard.Name = "cmbTipoFidelityCard"
        Me.cmbTipoFidelityCard.Size = New System.Drawing.Size(187, 26)
        Me.cmbTipoFidelityCard.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(531, 515)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 16)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "Tipo Fidelity Card"
        '
        'btnFattura
        '
        Me.btnFattura.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFattura.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFattura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFattura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFattura.FlatAppearance.BorderSize = 0
        Me.btnFattura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFattura.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnFattura.ForeColor = System.Drawing.Color.White
        Me.btnFattura.Location = New System.Drawing.Point(400, 721)
        Me.btnFattura.Name = "btnFattura"
        Me.btnFattura.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnFattura.Size = New System.Drawing.Size(118, 40)
        Me.btnFattura.TabIndex = 1
        Me.btnFattura.Text = "&NUOVA FATTURA"
        Me.btnFattura.UseVisualStyleBackColor = False
        '
        'btnNotaCredito
        '
        Me.btnNotaCredito.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNotaCredito.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnNotaCredito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNotaCredito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotaCredito.FlatAppearance.BorderSize = 0
        Me.btnNotaCredito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNotaCredito.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnNotaCredito.ForeColor = System.Drawing.Color.White
        Me.btnNotaCredito.Location = New System.Drawing.Point(271, 721)
        Me.btnNotaCredito.Name = "btnNotaCredito"
        Me.btnNotaCredito.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNotaCredito.Size = New System.Drawing.Size(118, 40)
        Me.btnNotaCredito.TabIndex = 4
        Me.btnNotaCredito.Text = "&NOTA CREDITO"
        Me.btnNotaCredito.UseVisualStyleBackColor = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.MinimumWidth = 8
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 32
        '
        'btnStmpaGrid
        '
        Me.btnStmpaGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnStmpaGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStmpaGrid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStmpaGrid.FlatAppearance.BorderSize = 0
        Me.btnStmpaGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStmpaGrid.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnStmpaGrid.ForeColor = System.Drawing.Color.White
        Me.btnStmpaGrid.Location = New System.Drawing.Point(435, 51)
        Me.btnStmpaGrid.Name = "btnStmpaGrid"
        Me.btnStmpaGrid.Size = New System.Drawing.Size(140, 40)
        Me.btnStmpaGrid.TabIndex = 58
        Me.btnStmpaGrid.Text = "STAMPA CONTABILE"
        Me.btnStmpaGrid.UseVisualStyleBackColor = False
        '
        'btnSceltaCliente
        '
        Me.btnSceltaCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSceltaCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSceltaCliente.BackgroundImage = CType(resources.GetObject("btnSceltaCliente.BackgroundImage"), System.Drawing.Image)
        Me.btnSceltaCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSceltaCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSceltaCliente.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnSceltaCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSceltaCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSceltaCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSceltaCliente.Location = New System.Drawing.Point(982, 533)
        Me.btnSceltaCliente.Name = "btnSceltaCliente"
        Me.btnSceltaCliente.Size = New System.Drawing.Size(30, 27)
        Me.btnSceltaCliente.TabIndex = 96
        Me.btnSceltaCliente.TabStop = False
        Me.btnSceltaCliente.UseVisualStyleBackColor = False
        '
        'btnFidelityPagamento
        '
        Me.btnFidelityPagamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFidelityPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFidelityPagamento.BackgroundImage = CType(resources.GetObject("btnFidelityPagamento.BackgroundImage"), System.Drawing.Image)
        Me.btnFidelityPagamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFidelityPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFidelityPagamento.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnFidelityPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFidelityPagamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFidelityPagamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFidelityPagamento.Location = New System.Drawing.Point(982, 481)
        Me.btnFidelityPagamento.Name = "btnFidelityPagamento"
        Me.btnFidelityPagamento.Size = New System.Drawing.Size(30, 27)
        Me.btnFidelityPagamento.TabIndex = 89
        Me.btnFidelityPagamento.TabStop = False
        Me.btnFidelityPagamento.UseVisualStyleBackColor = False
        '
        'btnReportRicariche
        '
        Me.btnReportRicariche.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnReportRicariche.BackgroundImage = CType(resources.GetObject("btnReportRicariche.BackgroundImage"), System.Drawing.Image)
        Me.btnReportRicariche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnReportRicariche.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReportRicariche.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnReportRicariche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportRicariche.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportRicariche.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReportRicariche.Location = New System.Drawing.Point(982, 118)
        Me.btnReportRicariche.Name = "btnReportRicariche"
        Me.btnReportRicariche.Size = New System.Drawing.Size(30, 27)
        Me.btnReportRicariche.TabIndex = 6
        Me.btnReportRicariche.TabStop = False
        Me.btnReportRicariche.UseVisualStyleBackColor = False
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampa.BackgroundImage = CType(resources.GetObject("btnStampa.BackgroundImage"), System.Drawing.Image)
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStampa.Location = New System.Drawing.Point(946, 118)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(30, 27)
        Me.btnStampa.TabIndex = 5
        Me.btnStampa.TabStop = False
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'btnFidelityCard
        '
        Me.btnFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFidelityCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFidelityCard.BackgroundImage = CType(resources.GetObject("btnFidelityCard.BackgroundImage"), System.Drawing.Image)
        Me.btnFidelityCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFidelityCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFidelityCard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnFidelityCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFidelityCard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFidelityCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFidelityCard.Location = New System.Drawing.Point(719, 481)
        Me.btnFidelityCard.Name = "btnFidelityCard"
        Me.btnFidelityCard.Size = New System.Drawing.Size(30, 27)
        Me.btnFidelityCard.TabIndex = 85
        Me.btnFidelityCard.TabStop = False
        Me.btnFidelityCard.UseVisualStyleBackColor = False
        '
        'btnPrivacy
        '
        Me.btnPrivacy.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPrivacy.BackgroundImage = CType(resources.GetObject("btnPrivacy.BackgroundImage"), System.Drawing.Image)
        Me.btnPrivacy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrivacy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrivacy.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnPrivacy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrivacy.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrivacy.ForeColor = System.Drawing.Color.White
        Me.btnPrivacy.Location = New System.Drawing.Point(779, 271)
        Me.btnPrivacy.Name = "btnPrivacy"
        Me.btnPrivacy.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPrivacy.Size = New System.Drawing.Size(36, 36)
        Me.btnPrivacy.TabIndex = 41
        Me.btnPrivacy.TabStop = False
        Me.btnPrivacy.UseVisualStyleBackColor = False
        '
        'btnBlacklist
        '
        Me.btnBlacklist.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnBlacklist.BackgroundImage = CType(resources.GetObject("btnBlacklist.BackgroundImage"), System.Drawing.Image)
        Me.btnBlacklist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBlacklist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBlacklist.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnBlacklist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlacklist.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBlacklist.ForeColor = System.Drawing.Color.White
        Me.btnBlacklist.Location = New System.Drawing.Point(885, 270)
        Me.btnBlacklist.Name = "btnBlacklist"
        Me.btnBlacklist.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnBlacklist.Size = New System.Drawing.Size(36, 36)
        Me.btnBlacklist.TabIndex = 44
        Me.btnBlacklist.TabStop = False
        Me.btnBlacklist.UseVisualStyleBackColor = False
        '
        'btnFindPiva
        '
        Me.btnFindPiva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFindPiva.BackgroundImage = CType(resources.GetObject("btnFindPiva.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPiva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFindPiva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFindPiva.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnFindPiva.FlatAppearance.BorderSize = 0
        Me.btnFindPiva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFindPiva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindPiva.ForeColor = System.Drawing.Color.White
        Me.btnFindPiva.Location = New System.Drawing.Point(376, 226)
        Me.btnFindPiva.Name = "btnFindPiva"
        Me.btnFindPiva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnFindPiva.Size = New System.Drawing.Size(30, 27)
        Me.btnFindPiva.TabIndex = 23
        Me.btnFindPiva.TabStop = False
        Me.btnFindPiva.UseVisualStyleBackColor = False
        '
        'btnSincronizzaUtenti
        '
        Me.btnSincronizzaUtenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSincronizzaUtenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnSincronizzaUtenti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSincronizzaUtenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSincronizzaUtenti.FlatAppearance.BorderSize = 0
        Me.btnSincronizzaUtenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSincronizzaUtenti.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnSincronizzaUtenti.ForeColor = System.Drawing.Color.White
        Me.btnSincronizzaUtenti.Location = New System.Drawing.Point(888, 51)
        Me.btnSincronizzaUtenti.Name = "btnSincronizzaUtenti"
        Me.btnSincronizzaUtenti.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSincronizzaUtenti.Size = New System.Drawing.Size(124, 40)
        Me.btnSincronizzaUtenti.TabIndex = 12
        Me.btnSincronizzaUtenti.TabStop = False
        Me.btnSincronizzaUtenti.Text = "&SINCRONIZZA"
        Me.btnSincronizzaUtenti.UseVisualStyleBackColor = False
        '
        'txtPrefisso
        '
        Me.txtPrefisso.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrefisso.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefisso.Location = New System.Drawing.Point(627, 226)
        Me.txtPrefisso.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPrefisso.MaxLength = 8
        Me.txtPrefisso.Name = "txtPrefisso"
        Me.txtPrefisso.Size = New System.Drawing.Size(63, 27)
        Me.txtPrefisso.TabIndex = 27
        Me.txtPrefisso.Text = "+39"
        Me.txtPrefisso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(924, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Disattivato"
        '
        'cmbDisattivato
        '
        Me.cmbDisattivato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisattivato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDisattivato.ForeColor = System.Drawing.Color.Black
        Me.cmbDisattivato.FormattingEnabled = True
        Me.cmbDisattivato.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbDisattivato.Location = New System.Drawing.Point(927, 280)
        Me.cmbDisattivato.Name = "cmbDisattivato"
        Me.cmbDisattivato.Size = New System.Drawing.Size(85, 26)
        Me.cmbDisattivato.TabIndex = 46
        '
        'btnPreventivo
        '
        Me.btnPreventivo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPreventivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPreventivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPreventivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPreventivo.FlatAppearance.BorderSize = 0
        Me.btnPreventivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreventivo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnPreventivo.ForeColor = System.Drawing.Color.White
        Me.btnPreventivo.Location = New System.Drawing.Point(13, 721)
        Me.btnPreventivo.Name = "btnPreventivo"
        Me.btnPreventivo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPreventivo.Size = New System.Drawing.Size(118, 40)
        Me.btnPreventivo.TabIndex = 3
        Me.btnPreventivo.Text = "&PREVENTIVI"
        Me.btnPreventivo.UseVisualStyleBackColor = False
        '
        'lblCategoriaCliente
        '
        Me.lblCategoriaCliente.AutoSize = True
        Me.lblCategoriaCliente.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoriaCliente.ForeColor = System.Drawing.Color.Black
        Me.lblCategoriaCliente.Location = New System.Drawing.Point(776, 154)
        Me.lblCategoriaCliente.Name = "lblCategoriaCliente"
        Me.lblCategoriaCliente.Size = New System.Drawing.Size(120, 16)
        Me.lblCategoriaCliente.TabIndex = 15
        Me.lblCategoriaCliente.Text = "Categoria Cliente"
        '
        'txtCategoria
        '
        Me.txtCategoria.BackColor = System.Drawing.Color.White
        Me.txtCategoria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCategoria.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoria.Location = New System.Drawing.Point(779, 173)
        Me.txtCategoria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCategoria.MaxLength = 20
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(161, 27)
        Me.txtCategoria.TabIndex = 16
        Me.txtCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRicercaCategoria
        '
        Me.btnRicercaCategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaCategoria.BackgroundImage = CType(resources.GetObject("btnRicercaCategoria.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaCategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaCategoria.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaCategoria.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaCategoria.Location = New System.Drawing.Point(982, 173)
        Me.btnRicercaCategoria.Name = "btnRicercaCategoria"
        Me.btnRicercaCategoria.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaCategoria.TabIndex = 17
        Me.btnRicercaCategoria.TabStop = False
        Me.btnRicercaCategoria.UseVisualStyleBackColor = False
        '
        'btnEliminaFidelity
        '
        Me.btnEliminaFidelity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminaFidelity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaFidelity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEliminaFidelity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaFidelity.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnEliminaFidelity.FlatAppearance.BorderSize = 0
        Me.btnEliminaFidelity.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaFidelity.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaFidelity.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaFidelity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaFidelity.Image = CType(resources.GetObject("btnEliminaFidelity.Image"), System.Drawing.Image)
        Me.btnEliminaFidelity.Location = New System.Drawing.Point(910, 481)
        Me.btnEliminaFidelity.Name = "btnEliminaFidelity"
        Me.btnEliminaFidelity.Size = New System.Drawing.Size(30, 27)
        Me.btnEliminaFidelity.TabIndex = 87
        Me.btnEliminaFidelity.TabStop = False
        Me.btnEliminaFidelity.UseVisualStyleBackColor = False
        '
        'btnWhatsApp
        '
        Me.btnWhatsApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.btnWhatsApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWhatsApp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWhatsApp.FlatAppearance.BorderSize = 0
        Me.btnWhatsApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhatsApp.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnWhatsApp.ForeColor = System.Drawing.Color.White
        Me.btnWhatsApp.Location = New System.Drawing.Point(737, 51)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnWhatsApp.Size = New System.Drawing.Size(140, 40)
        Me.btnWhatsApp.TabIndex = 12
        Me.btnWhatsApp.TabStop = False
        Me.btnWhatsApp.Text = "INVIA &WHATSAPP"
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        '
        'btnNotaDebito
        '
        Me.btnNotaDebito.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNotaDebito.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnNotaDebito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNotaDebito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotaDebito.FlatAppearance.BorderSize = 0
        Me.btnNotaDebito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNotaDebito.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnNotaDebito.ForeColor = System.Drawing.Color.White
        Me.btnNotaDebito.Location = New System.Drawing.Point(142, 721)
        Me.btnNotaDebito.Name = "btnNotaDebito"
        Me.btnNotaDebito.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNotaDebito.Size = New System.Drawing.Size(118, 40)
        Me.btnNotaDebito.TabIndex = 2
        Me.btnNotaDebito.Text = "&NOTA DEBITO"
        Me.btnNotaDebito.UseVisualStyleBackColor = False
        '
        'cmbDeliveryListino
        '
        Me.cmbDeliveryListino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeliveryListino.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDeliveryListino.ForeColor = System.Drawing.Color.Black
        Me.cmbDeliveryListino.FormattingEnabled = True
        Me.cmbDeliveryListino.Items.AddRange(New Object() {"Auto", "1", "2", "3", "4", "5"})
        Me.cmbDeliveryListino.Location = New System.Drawing.Point(562, 281)
        Me.cmbDeliveryListino.Name = "cmbDeliveryListino"
        Me.cmbDeliveryListino.Size = New System.Drawing.Size(58, 26)
        Me.cmbDeliveryListino.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(559, 262)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 16)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Listino"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(693, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 16)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Telefono Principale"
        '
        'txtTelefono2
        '
        Me.txtTelefono2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono2.Location = New System.Drawing.Point(857, 226)
        Me.txtTelefono2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTelefono2.MaxLength = 50
        Me.txtTelefono2.Name = "txtTelefono2"
        Me.txtTelefono2.Size = New System.Drawing.Size(155, 27)
        Me.txtTelefono2.TabIndex = 29
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(854, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(141, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Telefono Secondario"
        '
        'lblFidelityScadenza
        '
        Me.lblFidelityScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFidelityScadenza.AutoSize = True
        Me.lblFidelityScadenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFidelityScadenza.ForeColor = System.Drawing.Color.Black
        Me.lblFidelityScadenza.Location = New System.Drawing.Point(722, 514)
        Me.lblFidelityScadenza.Name = "lblFidelityScadenza"
        Me.lblFidelityScadenza.Size = New System.Drawing.Size(107, 16)
        Me.lblFidelityScadenza.TabIndex = 92
        Me.lblFidelityScadenza.Text = "Data Scadenza"
        '
        'txtFidelityCardScadenza
        '
        Me.txtFidelityCardScadenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFidelityCardScadenza.BackColor = System.Drawing.Color.White
        Me.txtFidelityCardScadenza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFidelityCardScadenza.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCardScadenza.Location = New System.Drawing.Point(725, 532)
        Me.txtFidelityCardScadenza.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFidelityCardScadenza.MaxLength = 10
        Me.txtFidelityCardScadenza.Name = "txtFidelityCardScadenza"
        Me.txtFidelityCardScadenza.Size = New System.Drawing.Size(106, 27)
        Me.txtFidelityCardScadenza.TabIndex = 93
        Me.txtFidelityCardScadenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConto
        '
        Me.txtConto.BackColor = System.Drawing.Color.White
        Me.txtConto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConto.Location = New System.Drawing.Point(12, 334)
        Me.txtConto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtConto.MaxLength = 11
        Me.txtConto.Name = "txtConto"
        Me.txtConto.Size = New System.Drawing.Size(232, 27)
        Me.txtConto.TabIndex = 72
        Me.txtConto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblConto
        '
        Me.lblConto.AutoSize = True
        Me.lblConto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConto.ForeColor = System.Drawing.Color.Black
        Me.lblConto.Location = New System.Drawing.Point(12, 315)
        Me.lblConto.Name = "lblConto"
        Me.lblConto.Size = New System.Drawing.Size(133, 16)
        Me.lblConto.TabIndex = 71
        Me.lblConto.Text = "Conto Economico"
        '
        'btnEmail
        '
        Me.btnEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEmail.BackgroundImage = CType(resources.GetObject("btnEmail.BackgroundImage"), System.Drawing.Image)
        Me.btnEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEmail.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEmail.Location = New System.Drawing.Point(946, 481)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(30, 27)
        Me.btnEmail.TabIndex = 88
        Me.btnEmail.TabStop = False
        Me.btnEmail.UseVisualStyleBackColor = False
        '
        'btnStampaMovimentiCard
        '
        Me.btnStampaMovimentiCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampaMovimentiCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaMovimentiCard.BackgroundImage = CType(resources.GetObject("btnStampaMovimentiCard.BackgroundImage"), System.Drawing.Image)
        Me.btnStampaMovimentiCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStampaMovimentiCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaMovimentiCard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnStampaMovimentiCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaMovimentiCard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaMovimentiCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStampaMovimentiCard.Location = New System.Drawing.Point(981, 570)
        Me.btnStampaMovimentiCard.Name = "btnStampaMovimentiCard"
        Me.btnStampaMovimentiCard.Size = New System.Drawing.Size(30, 27)
        Me.btnStampaMovimentiCard.TabIndex = 0
        Me.btnStampaMovimentiCard.TabStop = False
        Me.btnStampaMovimentiCard.UseVisualStyleBackColor = False
        '
        'btnGestioneCategoria
        '
        Me.btnGestioneCategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnGestioneCategoria.BackgroundImage = CType(resources.GetObject("btnGestioneCategoria.BackgroundImage"), System.Drawing.Image)
        Me.btnGestioneCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGestioneCategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGestioneCategoria.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnGestioneCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGestioneCategoria.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGestioneCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGestioneCategoria.Location = New System.Drawing.Point(946, 173)
        Me.btnGestioneCategoria.Name = "btnGestioneCategoria"
        Me.btnGestioneCategoria.Size = New System.Drawing.Size(30, 27)
        Me.btnGestioneCategoria.TabIndex = 17
        Me.btnGestioneCategoria.TabStop = False
        Me.btnGestioneCategoria.UseVisualStyleBackColor = False
        '
        'btnDuplicaFidelityCard
        '
        Me.btnDuplicaFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuplicaFidelityCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDuplicaFidelityCard.BackgroundImage = CType(resources.GetObject("btnDuplicaFidelityCard.BackgroundImage"), System.Drawing.Image)
        Me.btnDuplicaFidelityCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDuplicaFidelityCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDuplicaFidelityCard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnDuplicaFidelityCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDuplicaFidelityCard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDuplicaFidelityCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDuplicaFidelityCard.Location = New System.Drawing.Point(946, 570)
        Me.btnDuplicaFidelityCard.Name = "btnDuplicaFidelityCard"
        Me.btnDuplicaFidelityCard.Size = New System.Drawing.Size(30, 27)
        Me.btnDuplicaFidelityCard.TabIndex = 75
        Me.btnDuplicaFidelityCard.TabStop = False
        Me.btnDuplicaFidelityCard.UseVisualStyleBackColor = False
        Me.btnDuplicaFidelityCard.Visible = False
        '
        'lblTag
        '
        Me.lblTag.AutoSize = True
        Me.lblTag.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTag.ForeColor = System.Drawing.Color.Black
        Me.lblTag.Location = New System.Drawing.Point(496, 315)
        Me.lblTag.Name = "lblTag"
        Me.lblTag.Size = New System.Drawing.Size(109, 16)
        Me.lblTag.TabIndex = 76
        Me.lblTag.Text = "Tag Marketing"
        '
        'btnElencoTag
        '
        Me.btnElencoTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnElencoTag.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnElencoTag.BackgroundImage = CType(resources.GetObject("btnElencoTag.BackgroundImage"), System.Drawing.Image)
        Me.btnElencoTag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnElencoTag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElencoTag.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnElencoTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElencoTag.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElencoTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnElencoTag.Location = New System.Drawing.Point(946, 334)
        Me.btnElencoTag.Name = "btnElencoTag"
        Me.btnElencoTag.Size = New System.Drawing.Size(30, 27)
        Me.btnElencoTag.TabIndex = 78
        Me.btnElencoTag.TabStop = False
        Me.btnElencoTag.UseVisualStyleBackColor = False
        '
        'btnRicercaTag
        '
        Me.btnRicercaTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaTag.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaTag.BackgroundImage = CType(resources.GetObject("btnRicercaTag.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaTag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaTag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaTag.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaTag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaTag.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaTag.Location = New System.Drawing.Point(982, 334)
        Me.btnRicercaTag.Name = "btnRicercaTag"
        Me.btnRicercaTag.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaTag.TabIndex = 79
        Me.btnRicercaTag.TabStop = False
        Me.btnRicercaTag.UseVisualStyleBackColor = False
        '
        'btnRicercaConto
        '
        Me.btnRicercaConto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaConto.BackgroundImage = CType(resources.GetObject("btnRicercaConto.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaConto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaConto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaConto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaConto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaConto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaConto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaConto.Location = New System.Drawing.Point(286, 334)
        Me.btnRicercaConto.Name = "btnRicercaConto"
        Me.btnRicercaConto.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaConto.TabIndex = 17
        Me.btnRicercaConto.TabStop = False
        Me.btnRicercaConto.UseVisualStyleBackColor = False
        '
        'flpTag
        '
        Me.flpTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpTag.AutoScroll = True
        Me.flpTag.BackColor = System.Drawing.Color.White
        Me.flpTag.Location = New System.Drawing.Point(499, 334)
        Me.flpTag.Name = "flpTag"
        Me.flpTag.Size = New System.Drawing.Size(441, 27)
        Me.flpTag.TabIndex = 77
        Me.flpTag.WrapContents = False
        '
        'btnNuovoConto
        '
        Me.btnNuovoConto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovoConto.BackgroundImage = CType(resources.GetObject("btnNuovoConto.BackgroundImage"), System.Drawing.Image)
        Me.btnNuovoConto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNuovoConto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovoConto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnNuovoConto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovoConto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuovoConto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNuovoConto.Location = New System.Drawing.Point(250, 334)
        Me.btnNuovoConto.Name = "btnNuovoConto"
        Me.btnNuovoConto.Size = New System.Drawing.Size(30, 27)
        Me.btnNuovoConto.TabIndex = 17
        Me.btnNuovoConto.TabStop = False
        Me.btnNuovoConto.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(319, 317)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 16)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Data Nascita"
        '
        'txtDataNascita
        '
        Me.txtDataNascita.BackColor = System.Drawing.Color.White
        Me.txtDataNascita.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataNascita.Location = New System.Drawing.Point(322, 334)
        Me.txtDataNascita.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDataNascita.MaxLength = 10
        Me.txtDataNascita.Name = "txtDataNascita"
        Me.txtDataNascita.Size = New System.Drawing.Size(89, 27)
        Me.txtDataNascita.TabIndex = 74
        Me.txtDataNascita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(373, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 16)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Sconto Template"
        '
        'cmbScontoId
        '
        Me.cmbScontoId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScontoId.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScontoId.ForeColor = System.Drawing.Color.Black
        Me.cmbScontoId.FormattingEnabled = True
        Me.cmbScontoId.Location = New System.Drawing.Point(376, 280)
        Me.cmbScontoId.Name = "cmbScontoId"
        Me.cmbScontoId.Size = New System.Drawing.Size(116, 26)
        Me.cmbScontoId.TabIndex = 34
        '
        'btnPrenotazioni
        '
        Me.btnPrenotazioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPrenotazioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPrenotazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrenotazioni.FlatAppearance.BorderSize = 0
        Me.btnPrenotazioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrenotazioni.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.btnPrenotazioni.ForeColor = System.Drawing.Color.White
        Me.btnPrenotazioni.Location = New System.Drawing.Point(586, 51)
        Me.btnPrenotazioni.Name = "btnPrenotazioni"
        Me.btnPrenotazioni.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPrenotazioni.Size = New System.Drawing.Size(140, 40)
        Me.btnPrenotazioni.TabIndex = 0
        Me.btnPrenotazioni.TabStop = False
        Me.btnPrenotazioni.Text = "&PRENOTAZIONI"
        Me.btnPrenotazioni.UseVisualStyleBackColor = False
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.MinimumWidth = 8
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        Me.id_sys.Width = 150
        '
        'Data
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Data.DefaultCellStyle = DataGridViewCellStyle10
        Me.Data.HeaderText = "Data"
        Me.Data.MinimumWidth = 8
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Data.Width = 135
        '
        'Tipo
        '
        Me.Tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Tipo.DefaultCellStyle = DataGridViewCellStyle11
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.MinimumWidth = 8
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Tipo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Importo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle12
        Me.Importo.HeaderText = "Importo"
        Me.Importo.MinimumWidth = 8
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Width = 80
        '
        'Punti
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Punti.DefaultCellStyle = DataGridViewCellStyle13
        Me.Punti.HeaderText = "Punti"
        Me.Punti.MinimumWidth = 8
        Me.Punti.Name = "Punti"
        Me.Punti.ReadOnly = True
        Me.Punti.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Punti.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Punti.Width = 50
        '
        'Minuti
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Minuti.DefaultCellStyle = DataGridViewCellStyle14
        Me.Minuti.HeaderText = "Minuti"
        Me.Minuti.Name = "Minuti"
        Me.Minuti.ReadOnly = True
        Me.Minuti.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Minuti.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Minuti.Width = 50
        '
        'frmClienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.flpTag)
        Me.Controls.Add(Me.btnDuplicaFidelityCard)
        Me.Controls.Add(Me.txtConto)
        Me.Controls.Add(Me.lblTag)
        Me.Controls.Add(Me.lblConto)
        Me.Controls.Add(Me.cmbDeliveryListino)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnNotaDebito)
        Me.Controls.Add(Me.btnEliminaFidelity)
        Me.Controls.Add(Me.txtPrefisso)
        Me.Controls.Add(Me.btnWhatsApp)
        Me.Controls.Add(Me.btnImportExcel)
        Me.Controls.Add(Me.btnStmpaGrid)
        Me.Controls.Add(Me.btnPreventivo)
        Me.Controls.Add(Me.btnNotaCredito)
        Me.Controls.Add(Me.btnRicarica)
        Me.Controls.Add(Me.btnFattura)
        Me.Controls.Add(Me.btnPrenotazioni)
        Me.Controls.Add(Me.btnPreferenze)
        Me.Controls.Add(Me.cmbTipoFidelityCard)
        Me.Controls.Add(Me.btnSincronizzaUtenti)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSceltaCliente)
        Me.Controls.Add(Me.txtFidelityCardScadenza)
        Me.Controls.Add(Me.txtRiferiementoFattura)
        Me.Controls.Add(Me.lblFidelityScadenza)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.btnFidelityPagamento)
        Me.Controls.Add(Me.btnReportRicariche)
        Me.Controls.Add(Me.btnNuovoConto)
        Me.Controls.Add(Me.btnElencoTag)
        Me.Controls.Add(Me.btnGestioneCategoria)
        Me.Controls.Add(Me.btnRicercaConto)
        Me.Controls.Add(Me.btnRicercaTag)
        Me.Controls.Add(Me.btnRicercaCategoria)
        Me.Controls.Add(Me.btnStampaMovimentiCard)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.btnFidelityCard)
        Me.Controls.Add(Me.btnPrivacy)
        Me.Controls.Add(Me.btnBlacklist)
        Me.Controls.Add(Me.btnFindPiva)
        Me.Controls.Add(Me.cmbDisattivato)
        Me.Controls.Add(Me.cmbDelivery)
        Me.Controls.Add(Me.cmbScontoId)
        Me.Controls.Add(Me.cmbNewsletter)
        Me.Controls.Add(Me.cmbBalckList)
        Me.Controls.Add(Me.dgMovimentoContabile)
        Me.Controls.Add(Me.txtFidelityCardPassword)
        Me.Controls.Add(Me.txtFidelityCard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNumTessera)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.lblMovimentiContabili)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtTelefono2)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTelefono)
        Me.Controls.Add(Me.txtIndirizzo)
        Me.Controls.Add(Me.txtCategoria)
        Me.Controls.Add(Me.txtRiferimentoCliente)
        Me.Controls.Add(Me.txtDataNascita)
        Me.Controls.Add(Me.txtSconto)
        Me.Controls.Add(Me.txtCodiceDestinatarioSDI)
        Me.Controls.Add(Me.txtCodFiscale)
        Me.Controls.Add(Me.txtCap)
        Me.Controls.Add(Me.txtNazione)
        Me.Controls.Add(Me.txtPartitaIva)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtProvincia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCategoriaCliente)
        Me.Controls.Add(Me.lblCodiceAzienda)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblBlacklist)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblSconto)
        Me.Controls.Add(Me.lblDelivery)
        Me.Controls.Add(Me.txtCittà)
        Me.Controls.Add(Me.lblPrivacy)
        Me.Controls.Add(Me.lblCodFiscale)
        Me.Controls.Add(Me.lblCap)
        Me.Controls.Add(Me.lblPartitaIva)
        Me.Controls.Add(Me.lblProvincia)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblCittà)
        Me.Controls.Add(Me.lblIndirizzo)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.txtCognome)
        Me.Controls.Add(Me.lblCognome)
        Me.Controls.Add(Me.lblPrivacyCaption)
        Me.Controls.Add(Me.dgMovimentoFidelity)
        Me.Controls.Add(Me.lblFidelityCard)
        Me.Controls.Add(Me.lblSaldoAvere)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 650)
        Me.Name = "frmClienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Anagrafica Clienti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMovimentoFidelity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMovimentoContabile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
