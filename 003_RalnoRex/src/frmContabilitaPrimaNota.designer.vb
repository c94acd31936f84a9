Partial Class frmContabilitaPrimaNota
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContabilitaPrimaNota))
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnPdc = New System.Windows.Forms.Button()
        Me.btnEliminaMovimento = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.lblCausaleCodice = New System.Windows.Forms.Label()
        Me.txtCausaleCodice = New System.Windows.Forms.TextBox()
        Me.lblDataRegistrazione = New System.Windows.Forms.Label()
        Me.btnRicercaCausale = New System.Windows.Forms.Button()
        Me.dtDataRegistrazione = New System.Windows.Forms.DateTimePicker()
        Me.txtCausaleDescrizione = New System.Windows.Forms.TextBox()
        Me.lblCausaleDescrizione = New System.Windows.Forms.Label()
        Me.txtTipoMovimento = New System.Windows.Forms.TextBox()
        Me.lblTipoMovimento = New System.Windows.Forms.Label()
        Me.txtNumRegistro = New System.Windows.Forms.TextBox()
        Me.lblNumRegistro = New System.Windows.Forms.Label()
        Me.txtDescrizioneMC = New System.Windows.Forms.TextBox()
        Me.lblDescrizioneMC = New System.Windows.Forms.Label()
        Me.lblCodiceCliente = New System.Windows.Forms.Label()
        Me.txtRagioneSociale = New System.Windows.Forms.TextBox()
        Me.txtCodiceDestinatario = New System.Windows.Forms.TextBox()
        Me.lblRagioneSociale = New System.Windows.Forms.Label()
        Me.btnRicercaDestinatario = New System.Windows.Forms.Button()
        Me.txtPartitaIva = New System.Windows.Forms.TextBox()
        Me.lblPartitaIva = New System.Windows.Forms.Label()
        Me.txtProtocollo = New System.Windows.Forms.TextBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.lblProtocollo = New System.Windows.Forms.Label()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.dtDataDocumento = New System.Windows.Forms.DateTimePicker()
        Me.lblDataDocumento = New System.Windows.Forms.Label()
        Me.lblPagamentoCodice = New System.Windows.Forms.Label()
        Me.txtPagamentoDescrizione = New System.Windows.Forms.TextBox()
        Me.txtPagamentoCodice = New System.Windows.Forms.TextBox()
        Me.lblPagamentoDescrizione = New System.Windows.Forms.Label()
        Me.btnRicercaPagamento = New System.Windows.Forms.Button()
        Me.gbScritturaContabile = New System.Windows.Forms.GroupBox()
        Me.dgMC = New System.Windows.Forms.DataGridView()
        Me.imgScelta2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_con = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Conto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescrizioneConto = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteConto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Saldo = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Tipo2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Dare = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Avere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_cli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_for = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_com = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_pro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ragione_sociale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_protocollo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gbIva = New System.Windows.Forms.GroupBox()
        Me.dgIVA = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.pnlDatiFattura = New System.Windows.Forms.Panel()
        Me.dtDataScadenza = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCodiceCentro = New System.Windows.Forms.Label()
        Me.txtCentroDescrizione = New System.Windows.Forms.TextBox()
        Me.txtCodiceCentro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRicercaCentro = New System.Windows.Forms.Button()
        Me.btnStampaMovimento = New System.Windows.Forms.Button()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodiceIva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aliquota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Imponibile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        Me.gbScritturaContabile.SuspendLayout()
        CType(Me.dgMC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIva.SuspendLayout()
        CType(Me.dgIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDati.SuspendLayout()
        Me.pnlDatiFattura.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.btnPdc)
        Me.pnlTop.Controls.Add(Me.btnEliminaMovimento)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 12
        '
        'btnPdc
        '
        Me.btnPdc.BackColor = System.Drawing.Color.Transparent
        Me.btnPdc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPdc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPdc.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPdc.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnPdc.FlatAppearance.BorderSize = 0
        Me.btnPdc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnPdc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPdc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPdc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPdc.Image = CType(resources.GetObject("btnPdc.Image"), System.Drawing.Image)
        Me.btnPdc.Location = New System.Drawing.Point(892, 0)
        Me.btnPdc.Name = "btnPdc"
        Me.btnPdc.Size = New System.Drawing.Size(44, 40)
        Me.btnPdc.TabIndex = 37
        Me.btnPdc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPdc.UseVisualStyleBackColor = False
        '
        'btnEliminaMovimento
        '
        Me.btnEliminaMovimento.BackColor = System.Drawing.Color.Transparent
        Me.btnEliminaMovimento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEliminaMovimento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaMovimento.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEliminaMovimento.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnEliminaMovimento.FlatAppearance.BorderSize = 0
        Me.btnEliminaMovimento.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnEliminaMovimento.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnEliminaMovimento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaMovimento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminaMovimento.Image = CType(resources.GetObject("btnEliminaMovimento.Image"), System.Drawing.Image)
        Me.btnEliminaMovimento.Location = New System.Drawing.Point(936, 0)
        Me.btnEliminaMovimento.Name = "btnEliminaMovimento"
        Me.btnEliminaMovimento.Size = New System.Drawing.Size(44, 40)
        Me.btnEliminaMovimento.TabIndex = 36
        Me.btnEliminaMovimento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminaMovimento.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(980, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix - Prima Nota"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 1
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSalva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Location = New System.Drawing.Point(832, 719)
        Me.btnSalva.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(180, 40)
        Me.btnSalva.TabIndex = 20
        Me.btnSalva.Text = "&SALVA MOVIMENTO"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'lblCausaleCodice
        '
        Me.lblCausaleCodice.AutoSize = True
        Me.lblCausaleCodice.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausaleCodice.Location = New System.Drawing.Point(145, 52)
        Me.lblCausaleCodice.Name = "lblCausaleCodice"
        Me.lblCausaleCodice.Size = New System.Drawing.Size(124, 16)
        Me.lblCausaleCodice.TabIndex = 2
        Me.lblCausaleCodice.Text = "Causale Contabile"
        '
        'txtCausaleCodice
        '
        Me.txtCausaleCodice.BackColor = System.Drawing.Color.White
        Me.txtCausaleCodice.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCausaleCodice.Location = New System.Drawing.Point(148, 71)
        Me.txtCausaleCodice.MaxLength = 8
        Me.txtCausaleCodice.Name = "txtCausaleCodice"
        Me.txtCausaleCodice.ReadOnly = True
        Me.txtCausaleCodice.Size = New System.Drawing.Size(122, 27)
        Me.txtCausaleCodice.TabIndex = 3
        '
        'lblDataRegistrazione
        '
        Me.lblDataRegistrazione.AutoSize = True
        Me.lblDataRegistrazione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataRegistrazione.Location = New System.Drawing.Point(9, 52)
        Me.lblDataRegistrazione.Name = "lblDataRegistrazione"
        Me.lblDataRegistrazione.Size = New System.Drawing.Size(130, 16)
        Me.lblDataRegistrazione.TabIndex = 0
        Me.lblDataRegistrazione.Text = "Data Registrazione"
        '
        'btnRicercaCausale
        '
        Me.btnRicercaCausale.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaCausale.BackgroundImage = CType(resources.GetObject("btnRicercaCausale.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaCausale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaCausale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaCausale.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaCausale.FlatAppearance.BorderSize = 0
        Me.btnRicercaCausale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaCausale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaCausale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaCausale.Location = New System.Drawing.Point(276, 71)
        Me.btnRicercaCausale.Name = "btnRicercaCausale"
        Me.btnRicercaCausale.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaCausale.TabIndex = 4
        Me.btnRicercaCausale.TabStop = False
        Me.btnRicercaCausale.UseVisualStyleBackColor = False
        '
        'dtDataRegistrazione
        '
        Me.dtDataRegistrazione.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataRegistrazione.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataRegistrazione.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtDataRegistrazione.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtDataRegistrazione.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtDataRegistrazione.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataRegistrazione.Location = New System.Drawing.Point(12, 71)
        Me.dtDataRegistrazione.Name = "dtDataRegistrazione"
        Me.dtDataRegistrazione.Size = New System.Drawing.Size(130, 27)
        Me.dtDataRegistrazione.TabIndex = 1
        '
        'txtCausaleDescrizione
        '
        Me.txtCausaleDescrizione.BackColor = System.Drawing.Color.LightYellow
        Me.txtCausaleDescrizione.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCausaleDescrizione.Location = New System.Drawing.Point(312, 71)
        Me.txtCausaleDescrizione.MaxLength = 50
        Me.txtCausaleDescrizione.Name = "txtCausaleDescrizione"
        Me.txtCausaleDescrizione.ReadOnly = True
        Me.txtCausaleDescrizione.Size = New System.Drawing.Size(478, 27)
        Me.txtCausaleDescrizione.TabIndex = 6
        '
        'lblCausaleDescrizione
        '
        Me.lblCausaleDescrizione.AutoSize = True
        Me.lblCausaleDescrizione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausaleDescrizione.Location = New System.Drawing.Point(309, 52)
        Me.lblCausaleDescrizione.Name = "lblCausaleDescrizione"
        Me.lblCausaleDescrizione.Size = New System.Drawing.Size(203, 16)
        Me.lblCausaleDescrizione.TabIndex = 5
        Me.lblCausaleDescrizione.Text = "Descrizione Causale Contabile"
        '
        'txtTipoMovimento
        '
        Me.txtTipoMovimento.BackColor = System.Drawing.Color.LightYellow
        Me.txtTipoMovimento.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtTipoMovimento.Location = New System.Drawing.Point(796, 71)
        Me.txtTipoMovimento.MaxLength = 50
        Me.txtTipoMovimento.Name = "txtTipoMovimento"
        Me.txtTipoMovimento.ReadOnly = True
        Me.txtTipoMovimento.Size = New System.Drawing.Size(118, 27)
        Me.txtTipoMovimento.TabIndex = 8
        '
        'lblTipoMovimento
        '
        Me.lblTipoMovimento.AutoSize = True
        Me.lblTipoMovimento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoMovimento.Location = New System.Drawing.Point(793, 52)
        Me.lblTipoMovimento.Name = "lblTipoMovimento"
        Me.lblTipoMovimento.Size = New System.Drawing.Size(111, 16)
        Me.lblTipoMovimento.TabIndex = 7
        Me.lblTipoMovimento.Text = "Tipo Movimento"
        '
        'txtNumRegistro
        '
        Me.txtNumRegistro.BackColor = System.Drawing.Color.LightYellow
        Me.txtNumRegistro.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtNumRegistro.Location = New System.Drawing.Point(920, 71)
        Me.txtNumRegistro.MaxLength = 50
        Me.txtNumRegistro.Name = "txtNumRegistro"
        Me.txtNumRegistro.ReadOnly = True
        Me.txtNumRegistro.Size = New System.Drawing.Size(86, 27)
        Me.txtNumRegistro.TabIndex = 10
        '
        'lblNumRegistro
        '
        Me.lblNumRegistro.AutoSize = True
        Me.lblNumRegistro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumRegistro.Location = New System.Drawing.Point(917, 52)
        Me.lblNumRegistro.Name = "lblNumRegistro"
        Me.lblNumRegistro.Size = New System.Drawing.Size(81, 16)
        Me.lblNumRegistro.TabIndex = 9
        Me.lblNumRegistro.Text = "N° Registro"
        '
        'txtDescrizioneMC
        '
        Me.txtDescrizioneMC.BackColor = System.Drawing.Color.White
        Me.txtDescrizioneMC.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtDescrizioneMC.Location = New System.Drawing.Point(12, 130)
        Me.txtDescrizioneMC.MaxLength = 50
        Me.txtDescrizioneMC.Name = "txtDescrizioneMC"
        Me.txtDescrizioneMC.Size = New System.Drawing.Size(492, 27)
        Me.txtDescrizioneMC.TabIndex = 11
        '
        'lblDescrizioneMC
        '
        Me.lblDescrizioneMC.AutoSize = True
        Me.lblDescrizioneMC.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizioneMC.Location = New System.Drawing.Point(9, 111)
        Me.lblDescrizioneMC.Name = "lblDescrizioneMC"
        Me.lblDescrizioneMC.Size = New System.Drawing.Size(157, 16)
        Me.lblDescrizioneMC.TabIndex = 12
        Me.lblDescrizioneMC.Text = "Descrizione Movimento"
        '
        'lblCodiceCliente
        '
        Me.lblCodiceCliente.AutoSize = True
        Me.lblCodiceCliente.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceCliente.Location = New System.Drawing.Point(6, 18)
        Me.lblCodiceCliente.Name = "lblCodiceCliente"
        Me.lblCodiceCliente.Size = New System.Drawing.Size(51, 16)
        Me.lblCodiceCliente.TabIndex = 2
        Me.lblCodiceCliente.Text = "Codice"
        '
        'txtRagioneSociale
        '
        Me.txtRagioneSociale.BackColor = System.Drawing.Color.LightYellow
        Me.txtRagioneSociale.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtRagioneSociale.Location = New System.Drawing.Point(164, 37)
        Me.txtRagioneSociale.MaxLength = 50
        Me.txtRagioneSociale.Name = "txtRagioneSociale"
        Me.txtRagioneSociale.ReadOnly = True
        Me.txtRagioneSociale.Size = New System.Drawing.Size(495, 27)
        Me.txtRagioneSociale.TabIndex = 6
        '
        'txtCodiceDestinatario
        '
        Me.txtCodiceDestinatario.BackColor = System.Drawing.Color.White
        Me.txtCodiceDestinatario.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCodiceDestinatario.Location = New System.Drawing.Point(9, 37)
        Me.txtCodiceDestinatario.MaxLength = 8
        Me.txtCodiceDestinatario.Name = "txtCodiceDestinatario"
        Me.txtCodiceDestinatario.ReadOnly = True
        Me.txtCodiceDestinatario.Size = New System.Drawing.Size(113, 27)
        Me.txtCodiceDestinatario.TabIndex = 3
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.AutoSize = True
        Me.lblRagioneSociale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRagioneSociale.Location = New System.Drawing.Point(164, 19)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(110, 16)
        Me.lblRagioneSociale.TabIndex = 5
        Me.lblRagioneSociale.Text = "Ragione Sociale"
        '
        'btnRicercaDestinatario
        '
        Me.btnRicercaDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaDestinatario.BackgroundImage = CType(resources.GetObject("btnRicercaDestinatario.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaDestinatario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaDestinatario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaDestinatario.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaDestinatario.FlatAppearance.BorderSize = 0
        Me.btnRicercaDestinatario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaDestinatario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaDestinatario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaDestinatario.Location = New System.Drawing.Point(128, 37)
        Me.btnRicercaDestinatario.Name = "btnRicercaDestinatario"
        Me.btnRicercaDestinatario.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaDestinatario.TabIndex = 4
        Me.btnRicercaDestinatario.TabStop = False
        Me.btnRicercaDestinatario.UseVisualStyleBackColor = False
        '
        'txtPartitaIva
        '
        Me.txtPartitaIva.BackColor = System.Drawing.Color.LightYellow
        Me.txtPartitaIva.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtPartitaIva.Location = New System.Drawing.Point(665, 37)
        Me.txtPartitaIva.MaxLength = 50
        Me.txtPartitaIva.Name = "txtPartitaIva"
        Me.txtPartitaIva.ReadOnly = True
        Me.txtPartitaIva.Size = New System.Drawing.Size(329, 27)
        Me.txtPartitaIva.TabIndex = 8
        '
        'lblPartitaIva
        '
        Me.lblPartitaIva.AutoSize = True
        Me.lblPartitaIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartitaIva.Location = New System.Drawing.Point(662, 19)
        Me.lblPartitaIva.Name = "lblPartitaIva"
        Me.lblPartitaIva.Size = New System.Drawing.Size(77, 16)
        Me.lblPartitaIva.TabIndex = 7
        Me.lblPartitaIva.Text = "Partita Iva"
        '
        'txtProtocollo
        '
        Me.txtProtocollo.BackColor = System.Drawing.Color.LightYellow
        Me.txtProtocollo.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtProtocollo.Location = New System.Drawing.Point(6, 26)
        Me.txtProtocollo.MaxLength = 50
        Me.txtProtocollo.Name = "txtProtocollo"
        Me.txtProtocollo.ReadOnly = True
        Me.txtProtocollo.Size = New System.Drawing.Size(146, 27)
        Me.txtProtocollo.TabIndex = 3
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.Color.LightYellow
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtNumero.Location = New System.Drawing.Point(158, 26)
        Me.txtNumero.MaxLength = 50
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(193, 27)
        Me.txtNumero.TabIndex = 5
        '
        'lblProtocollo
        '
        Me.lblProtocollo.AutoSize = True
        Me.lblProtocollo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProtocollo.Location = New System.Drawing.Point(3, 7)
        Me.lblProtocollo.Name = "lblProtocollo"
        Me.lblProtocollo.Size = New System.Drawing.Size(72, 16)
        Me.lblProtocollo.TabIndex = 2
        Me.lblProtocollo.Text = "Protocollo"
        '
        'lblNumero
        '
        Me.lblNumero.AutoSize = True
        Me.lblNumero.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.Location = New System.Drawing.Point(158, 7)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(56, 16)
        Me.lblNumero.TabIndex = 4
        Me.lblNumero.Text = "Numero"
        '
        'dtDataDocumento
        '
        Me.dtDataDocumento.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataDocumento.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataDocumento.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtDataDocumento.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtDataDocumento.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtDataDocumento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataDocumento.Location = New System.Drawing.Point(357, 26)
        Me.dtDataDocumento.Name = "dtDataDocumento"
        Me.dtDataDocumento.Size = New System.Drawing.Size(130, 27)
        Me.dtDataDocumento.TabIndex = 7
        '
        'lblDataDocumento
        '
        Me.lblDataDocumento.AutoSize = True
        Me.lblDataDocumento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDocumento.Location = New System.Drawing.Point(354, 7)
        Me.lblDataDocumento.Name = "lblDataDocumento"
        Me.lblDataDocumento.Size = New System.Drawing.Size(117, 16)
        Me.lblDataDocumento.TabIndex = 6
        Me.lblDataDocumento.Text = "Data Documento"
        '
        'lblPagamentoCodice
        '
        Me.lblPagamentoCodice.AutoSize = True
        Me.lblPagamentoCodice.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagamentoCodice.Location = New System.Drawing.Point(490, 7)
        Me.lblPagamentoCodice.Name = "lblPagamentoCodice"
        Me.lblPagamentoCodice.Size = New System.Drawing.Size(129, 16)
        Me.lblPagamentoCodice.TabIndex = 8
        Me.lblPagamentoCodice.Text = "Codice Pagamento"
        '
        'txtPagamentoDescrizione
        '
        Me.txtPagamentoDescrizione.BackColor = System.Drawing.Color.LightYellow
        Me.txtPagamentoDescrizione.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtPagamentoDescrizione.Location = New System.Drawing.Point(662, 26)
        Me.txtPagamentoDescrizione.MaxLength = 50
        Me.txtPagamentoDescrizione.Name = "txtPagamentoDescrizione"
        Me.txtPagamentoDescrizione.ReadOnly = True
        Me.txtPagamentoDescrizione.Size = New System.Drawing.Size(193, 27)
        Me.txtPagamentoDescrizione.TabIndex = 1
        '
        'txtPagamentoCodice
        '
        Me.txtPagamentoCodice.BackColor = System.Drawing.Color.White
        Me.txtPagamentoCodice.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtPagamentoCodice.Location = New System.Drawing.Point(493, 26)
        Me.txtPagamentoCodice.MaxLength = 8
        Me.txtPagamentoCodice.Name = "txtPagamentoCodice"
        Me.txtPagamentoCodice.ReadOnly = True
        Me.txtPagamentoCodice.Size = New System.Drawing.Size(129, 27)
        Me.txtPagamentoCodice.TabIndex = 9
        '
        'lblPagamentoDescrizione
        '
        Me.lblPagamentoDescrizione.AutoSize = True
        Me.lblPagamentoDescrizione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagamentoDescrizione.Location = New System.Drawing.Point(659, 7)
        Me.lblPagamentoDescrizione.Name = "lblPagamentoDescrizione"
        Me.lblPagamentoDescrizione.Size = New System.Drawing.Size(159, 16)
        Me.lblPagamentoDescrizione.TabIndex = 0
        Me.lblPagamentoDescrizione.Text = "Descrizione Pagamento"
        '
        'btnRicercaPagamento
        '
        Me.btnRicercaPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaPagamento.BackgroundImage = CType(resources.GetObject("btnRicercaPagamento.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaPagamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaPagamento.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaPagamento.FlatAppearance.BorderSize = 0
        Me.btnRicercaPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaPagamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaPagamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaPagamento.Location = New System.Drawing.Point(626, 26)
        Me.btnRicercaPagamento.Name = "btnRicercaPagamento"
        Me.btnRicercaPagamento.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaPagamento.TabIndex = 10
        Me.btnRicercaPagamento.TabStop = False
        Me.btnRicercaPagamento.UseVisualStyleBackColor = False
        '
        'gbScritturaContabile
        '
        Me.gbScritturaContabile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbScritturaContabile.Controls.Add(Me.dgMC)
        Me.gbScritturaContabile.Controls.Add(Me.Label15)
        Me.gbScritturaContabile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbScritturaContabile.Location = New System.Drawing.Point(12, 519)
        Me.gbScritturaContabile.Name = "gbScritturaContabile"
        Me.gbScritturaContabile.Size = New System.Drawing.Size(1000, 190)
        Me.gbScritturaContabile.TabIndex = 19
        Me.gbScritturaContabile.TabStop = False
        Me.gbScritturaContabile.Text = "Scrittura Contabile"
        '
        'dgMC
        '
        Me.dgMC.AllowUserToResizeColumns = False
        Me.dgMC.AllowUserToResizeRows = False
        Me.dgMC.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgMC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMC.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgMC.ColumnHeadersHeight = 25
        Me.dgMC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgMC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta2, Me.id_mov, Me.id_con, Me.Conto, Me.DescrizioneConto, Me.Tipo, Me.NoteConto, Me.Saldo, Me.Tipo2, Me.Dare, Me.Avere, Me.id_cli, Me.id_for, Me.id_com, Me.id_pro, Me.ragione_sociale, Me.doc_numero, Me.doc_protocollo, Me.doc_anno, Me.doc_data})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMC.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgMC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgMC.EnableHeadersVisualStyles = False
        Me.dgMC.GridColor = System.Drawing.Color.Silver
        Me.dgMC.Location = New System.Drawing.Point(3, 19)
        Me.dgMC.MultiSelect = False
        Me.dgMC.Name = "dgMC"
        Me.dgMC.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMC.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgMC.RowHeadersWidth = 36
        Me.dgMC.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgMC.RowTemplate.Height = 25
        Me.dgMC.ShowCellErrors = False
        Me.dgMC.ShowEditingIcon = False
        Me.dgMC.ShowRowErrors = False
        Me.dgMC.Size = New System.Drawing.Size(994, 168)
        Me.dgMC.TabIndex = 0
        '
        'imgScelta2
        '
        Me.imgScelta2.HeaderText = ""
        Me.imgScelta2.Image = My.Resources.Resources.icons8_ricerca_2022
        Me.imgScelta2.Name = "imgScelta2"
        Me.imgScelta2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta2.Width = 36
        '
        'id_mov
        '
        Me.id_mov.HeaderText = "id_sys"
        Me.id_mov.Name = "id_mov"
        Me.id_mov.ReadOnly = True
        Me.id_mov.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_mov.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_mov.Visible = False
        '
        'id_con
        '
        Me.id_con.HeaderText = "id_con"
        Me.id_con.Name = "id_con"
        Me.id_con.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_con.Visible = False
        '
        'Conto
        '
        Me.Conto.HeaderText = "Conto"
        Me.Conto.MaxInputLength = 50
        Me.Conto.Name = "Conto"
        Me.Conto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Conto.Width = 85
        '
        'DescrizioneConto
        '
        Me.DescrizioneConto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DescrizioneConto.DefaultCellStyle = DataGridViewCellStyle4
        Me.DescrizioneConto.HeaderText = "Descrizione"
        Me.DescrizioneConto.Name = "DescrizioneConto"
        Me.DescrizioneConto.ReadOnly = True
        Me.DescrizioneConto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Tipo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Tipo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Tipo.HeaderText = "T"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tipo.Width = 40
        '
        'NoteConto
        '
        Me.NoteConto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NoteConto.HeaderText = "Note"
        Me.NoteConto.MaxInputLength = 100
        Me.NoteConto.Name = "NoteConto"
        Me.NoteConto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Saldo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.Format = "C2"
        Me.Saldo.DefaultCellStyle = DataGridViewCellStyle6
        Me.Saldo.HeaderText = "Saldo Conto"
        Me.Saldo.Name = "Saldo"
        Me.Saldo.ReadOnly = True
        Me.Saldo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Saldo.Width = 110
        '
        'Tipo2
        '
        Me.Tipo2.HeaderText = "Tipo"
        Me.Tipo2.Items.AddRange(New Object() {"Dare", "Avere"})
        Me.Tipo2.Name = "Tipo2"
        Me.Tipo2.Width = 75
        '
        'Dare
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Dare.DefaultCellStyle = DataGridViewCellStyle7
        Me.Dare.HeaderText = "Dare"
        Me.Dare.MaxInputLength = 15
        Me.Dare.Name = "Dare"
        Me.Dare.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dare.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dare.Width = 90
        '
        'Avere
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Avere.DefaultCellStyle = DataGridViewCellStyle8
        Me.Avere.HeaderText = "Avere"
        Me.Avere.MaxInputLength = 15
        Me.Avere.Name = "Avere"
        Me.Avere.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Avere.Width = 90
        '
        'id_cli
        '
        DataGridViewCellStyle9.NullValue = "0"
        Me.id_cli.DefaultCellStyle = DataGridViewCellStyle9
        Me.id_cli.HeaderText = "id_cli"
        Me.id_cli.MaxInputLength = 50
        Me.id_cli.Name = "id_cli"
        Me.id_cli.Visible = False
        '
        'id_for
        '
        DataGridViewCellStyle10.NullValue = "0"
        Me.id_for.DefaultCellStyle = DataGridViewCellStyle10
        Me.id_for.HeaderText = "id_for"
        Me.id_for.MaxInputLength = 50
        Me.id_for.Name = "id_for"
        Me.id_for.Visible = False
        '
        'id_com
        '
        DataGridViewCellStyle11.NullValue = "0"
        Me.id_com.DefaultCellStyle = DataGridViewCellStyle11
        Me.id_com.HeaderText = "id_com"
        Me.id_com.MaxInputLength = 50
        Me.id_com.Name = "id_com"
        Me.id_com.Visible = False
        '
        'id_pro
        '
        DataGridViewCellStyle12.NullValue = "0"
        Me.id_pro.DefaultCellStyle = DataGridViewCellStyle12
        Me.id_pro.HeaderText = "id_pro"
        Me.id_pro.MaxInputLength = 50
        Me.id_pro.Name = "id_pro"
        Me.id_pro.Visible = False
        '
        'ragione_sociale
        '
        DataGridViewCellStyle13.NullValue = " "
        Me.ragione_sociale.DefaultCellStyle = DataGridViewCellStyle13
        Me.ragione_sociale.HeaderText = "ragione_sociale"
        Me.ragione_sociale.MaxInputLength = 100
        Me.ragione_sociale.Name = "ragione_sociale"
        Me.ragione_sociale.Visible = False
        '
        'doc_numero
        '
        DataGridViewCellStyle14.NullValue = "0"
        Me.doc_numero.DefaultCellStyle = DataGridViewCellStyle14
        Me.doc_numero.HeaderText = "doc_numero"
        Me.doc_numero.MaxInputLength = 50
        Me.doc_numero.Name = "doc_numero"
        Me.doc_numero.Visible = False
        '
        'doc_protocollo
        '
        DataGridViewCellStyle15.NullValue = "0"
        Me.doc_protocollo.DefaultCellStyle = DataGridViewCellStyle15
        Me.doc_protocollo.HeaderText = "doc_protocollo"
        Me.doc_protocollo.MaxInputLength = 50
        Me.doc_protocollo.Name = "doc_protocollo"
        Me.doc_protocollo.Visible = False
        '
        'doc_anno
        '
        Me.doc_anno.HeaderText = "doc_anno"
        Me.doc_anno.MaxInputLength = 50
        Me.doc_anno.Name = "doc_anno"
        Me.doc_anno.Visible = False
        '
        'doc_data
        '
        Me.doc_data.HeaderText = "doc_data"
        Me.doc_data.MaxInputLength = 50
        Me.doc_data.Name = "doc_data"
        Me.doc_data.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(339, -26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Cliente"
        '
        'gbIva
        '
        Me.gbIva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbIva.Controls.Add(Me.dgIVA)
        Me.gbIva.Controls.Add(Me.Label14)
        Me.gbIva.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbIva.Location = New System.Drawing.Point(12, 323)
        Me.gbIva.Name = "gbIva"
        Me.gbIva.Size = New System.Drawing.Size(1000, 190)
        Me.gbIva.TabIndex = 18
        Me.gbIva.TabStop = False
        Me.gbIva.Text = "Iva"
        '
        'dgIVA
        '
        Me.dgIVA.AllowUserToResizeColumns = False
        Me.dgIVA.AllowUserToResizeRows = False
        Me.dgIVA.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgIVA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgIVA.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgIVA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgIVA.ColumnHeadersHeight = 25
        Me.dgIVA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgIVA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.CodiceIva, Me.Descrizione, Me.Aliquota, Me.Imponibile, Me.Iva, Me.Importo})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgIVA.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgIVA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgIVA.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgIVA.EnableHeadersVisualStyles = False
        Me.dgIVA.GridColor = System.Drawing.Color.Silver
        Me.dgIVA.Location = New System.Drawing.Point(3, 19)
        Me.dgIVA.MultiSelect = False
        Me.dgIVA.Name = "dgIVA"
        Me.dgIVA.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgIVA.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgIVA.RowHeadersWidth = 36
        Me.dgIVA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgIVA.RowTemplate.Height = 25
        Me.dgIVA.ShowCellErrors = False
        Me.dgIVA.ShowEditingIcon = False
        Me.dgIVA.ShowRowErrors = False
        Me.dgIVA.Size = New System.Drawing.Size(994, 168)
        Me.dgIVA.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(339, -26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Cliente"
        '
        'gbDati
        '
        Me.gbDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDati.Controls.Add(Me.pnlDatiFattura)
        Me.gbDati.Controls.Add(Me.Label1)
        Me.gbDati.Controls.Add(Me.txtCodiceDestinatario)
        Me.gbDati.Controls.Add(Me.lblCodiceCliente)
        Me.gbDati.Controls.Add(Me.btnRicercaDestinatario)
        Me.gbDati.Controls.Add(Me.txtPartitaIva)
        Me.gbDati.Controls.Add(Me.txtRagioneSociale)
        Me.gbDati.Controls.Add(Me.lblRagioneSociale)
        Me.gbDati.Controls.Add(Me.lblPartitaIva)
        Me.gbDati.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbDati.Location = New System.Drawing.Point(12, 169)
        Me.gbDati.Name = "gbDati"
        Me.gbDati.Size = New System.Drawing.Size(1000, 146)
        Me.gbDati.TabIndex = 18
        Me.gbDati.TabStop = False
        Me.gbDati.Text = "Dati"
        '
        'pnlDatiFattura
        '
        Me.pnlDatiFattura.Controls.Add(Me.lblProtocollo)
        Me.pnlDatiFattura.Controls.Add(Me.lblPagamentoCodice)
        Me.pnlDatiFattura.Controls.Add(Me.txtProtocollo)
        Me.pnlDatiFattura.Controls.Add(Me.dtDataScadenza)
        Me.pnlDatiFattura.Controls.Add(Me.dtDataDocumento)
        Me.pnlDatiFattura.Controls.Add(Me.txtPagamentoDescrizione)
        Me.pnlDatiFattura.Controls.Add(Me.lblDataDocumento)
        Me.pnlDatiFattura.Controls.Add(Me.txtNumero)
        Me.pnlDatiFattura.Controls.Add(Me.txtPagamentoCodice)
        Me.pnlDatiFattura.Controls.Add(Me.lblPagamentoDescrizione)
        Me.pnlDatiFattura.Controls.Add(Me.btnRicercaPagamento)
        Me.pnlDatiFattura.Controls.Add(Me.lblNumero)
        Me.pnlDatiFattura.Controls.Add(Me.Label2)
        Me.pnlDatiFattura.Location = New System.Drawing.Point(3, 77)
        Me.pnlDatiFattura.Name = "pnlDatiFattura"
        Me.pnlDatiFattura.Size = New System.Drawing.Size(1003, 64)
        Me.pnlDatiFattura.TabIndex = 3
        '
        'dtDataScadenza
        '
        Me.dtDataScadenza.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataScadenza.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataScadenza.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtDataScadenza.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtDataScadenza.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtDataScadenza.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataScadenza.Location = New System.Drawing.Point(861, 26)
        Me.dtDataScadenza.Name = "dtDataScadenza"
        Me.dtDataScadenza.Size = New System.Drawing.Size(130, 27)
        Me.dtDataScadenza.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(858, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data Scadenza"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(339, -26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        '
        'lblCodiceCentro
        '
        Me.lblCodiceCentro.AutoSize = True
        Me.lblCodiceCentro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceCentro.Location = New System.Drawing.Point(507, 111)
        Me.lblCodiceCentro.Name = "lblCodiceCentro"
        Me.lblCodiceCentro.Size = New System.Drawing.Size(51, 16)
        Me.lblCodiceCentro.TabIndex = 13
        Me.lblCodiceCentro.Text = "Codice"
        '
        'txtCentroDescrizione
        '
        Me.txtCentroDescrizione.BackColor = System.Drawing.Color.LightYellow
        Me.txtCentroDescrizione.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCentroDescrizione.Location = New System.Drawing.Point(674, 130)
        Me.txtCentroDescrizione.MaxLength = 50
        Me.txtCentroDescrizione.Name = "txtCentroDescrizione"
        Me.txtCentroDescrizione.ReadOnly = True
        Me.txtCentroDescrizione.Size = New System.Drawing.Size(332, 27)
        Me.txtCentroDescrizione.TabIndex = 17
        '
        'txtCodiceCentro
        '
        Me.txtCodiceCentro.BackColor = System.Drawing.Color.White
        Me.txtCodiceCentro.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCodiceCentro.Location = New System.Drawing.Point(510, 130)
        Me.txtCodiceCentro.MaxLength = 8
        Me.txtCodiceCentro.Name = "txtCodiceCentro"
        Me.txtCodiceCentro.ReadOnly = True
        Me.txtCodiceCentro.Size = New System.Drawing.Size(122, 27)
        Me.txtCodiceCentro.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(674, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Descrizione Centro di Costo"
        '
        'btnRicercaCentro
        '
        Me.btnRicercaCentro.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaCentro.BackgroundImage = CType(resources.GetObject("btnRicercaCentro.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaCentro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaCentro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaCentro.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaCentro.FlatAppearance.BorderSize = 0
        Me.btnRicercaCentro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaCentro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaCentro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaCentro.Location = New System.Drawing.Point(638, 130)
        Me.btnRicercaCentro.Name = "btnRicercaCentro"
        Me.btnRicercaCentro.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaCentro.TabIndex = 15
        Me.btnRicercaCentro.TabStop = False
        Me.btnRicercaCentro.UseVisualStyleBackColor = False
        '
        'btnStampaMovimento
        '
        Me.btnStampaMovimento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampaMovimento.BackColor = System.Drawing.Color.Green
        Me.btnStampaMovimento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaMovimento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaMovimento.FlatAppearance.BorderSize = 0
        Me.btnStampaMovimento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaMovimento.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaMovimento.ForeColor = System.Drawing.Color.White
        Me.btnStampaMovimento.Location = New System.Drawing.Point(641, 719)
        Me.btnStampaMovimento.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStampaMovimento.Name = "btnStampaMovimento"
        Me.btnStampaMovimento.Size = New System.Drawing.Size(180, 40)
        Me.btnStampaMovimento.TabIndex = 20
        Me.btnStampaMovimento.Text = "&STAMPA MOVIMENTO"
        Me.btnStampaMovimento.UseVisualStyleBackColor = False
        '
        'imgScelta
        '
        Me.imgScelta.HeaderText = ""
        Me.imgScelta.Image = My.Resources.Resources.icons8_ricerca_2022
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imgScelta.Width = 36
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        '
        'CodiceIva
        '
        Me.CodiceIva.HeaderText = "Codice Iva"
        Me.CodiceIva.Name = "CodiceIva"
        Me.CodiceIva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CodiceIva.Width = 110
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Descrizione.DefaultCellStyle = DataGridViewCellStyle19
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aliquota
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Aliquota.DefaultCellStyle = DataGridViewCellStyle20
        Me.Aliquota.HeaderText = "Iva %"
        Me.Aliquota.Name = "Aliquota"
        Me.Aliquota.ReadOnly = True
        Me.Aliquota.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Imponibile
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Imponibile.DefaultCellStyle = DataGridViewCellStyle21
        Me.Imponibile.HeaderText = "Imponibile"
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iva
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle22
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Importo
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle23
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmContabilitaPrimaNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbDati)
        Me.Controls.Add(Me.gbScritturaContabile)
        Me.Controls.Add(Me.gbIva)
        Me.Controls.Add(Me.dtDataRegistrazione)
        Me.Controls.Add(Me.btnRicercaCentro)
        Me.Controls.Add(Me.btnRicercaCausale)
        Me.Controls.Add(Me.btnStampaMovimento)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblNumRegistro)
        Me.Controls.Add(Me.lblTipoMovimento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCausaleDescrizione)
        Me.Controls.Add(Me.lblDescrizioneMC)
        Me.Controls.Add(Me.txtCodiceCentro)
        Me.Controls.Add(Me.txtCausaleCodice)
        Me.Controls.Add(Me.txtNumRegistro)
        Me.Controls.Add(Me.txtCentroDescrizione)
        Me.Controls.Add(Me.txtTipoMovimento)
        Me.Controls.Add(Me.txtCausaleDescrizione)
        Me.Controls.Add(Me.lblCodiceCentro)
        Me.Controls.Add(Me.txtDescrizioneMC)
        Me.Controls.Add(Me.lblCausaleCodice)
        Me.Controls.Add(Me.lblDataRegistrazione)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContabilitaPrimaNota"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RalveRix - Prima Nota"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.gbScritturaContabile.ResumeLayout(False)
        Me.gbScritturaContabile.PerformLayout()
        CType(Me.dgMC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIva.ResumeLayout(False)
        Me.gbIva.PerformLayout()
        CType(Me.dgIVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDati.ResumeLayout(False)
        Me.gbDati.PerformLayout()
        Me.pnlDatiFattura.ResumeLayout(False)
        Me.pnlDatiFattura.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
