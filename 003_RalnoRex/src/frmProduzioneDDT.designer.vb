Partial Class frmProduzioneDDT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProduzioneDDT))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtDestinatario = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNumeroRegistrazione = New System.Windows.Forms.Label()
        Me.txtRiferimento = New System.Windows.Forms.TextBox()
        Me.lblRiferimentoFattura = New System.Windows.Forms.Label()
        Me.lblDataRiferimento = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.cmbStampaImporti = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnNuovoDestinatario = New System.Windows.Forms.Button()
        Me.btnRicercaDestinatario = New System.Windows.Forms.Button()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.txtCittà = New System.Windows.Forms.TextBox()
        Me.txtCap = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIndirizzo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnArticoloFornitore = New System.Windows.Forms.Button()
        Me.gbRiferimenti = New System.Windows.Forms.GroupBox()
        Me.txtRiferimentoData = New System.Windows.Forms.DateTimePicker()
        Me.cmbFattura = New System.Windows.Forms.ComboBox()
        Me.lblFattura = New System.Windows.Forms.Label()
        Me.tInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRicercaScadenza2 = New System.Windows.Forms.Button()
        Me.btnRicercaScadenza = New System.Windows.Forms.Button()
        Me.txtID_SYS = New System.Windows.Forms.TextBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.gbDatiContabili = New System.Windows.Forms.GroupBox()
        Me.txtImponibile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotale = New System.Windows.Forms.TextBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.txtPezzi = New System.Windows.Forms.TextBox()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnRicerca = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnUltimoDocumento = New System.Windows.Forms.Button()
        Me.btnTotaliReso = New System.Windows.Forms.Button()
        Me.btnTotali = New System.Windows.Forms.Button()
        Me.btnScadenze = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgArticoli = New System.Windows.Forms.DataGridView()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Scadenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Progressivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantitaRiga = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_riga_ordine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabDati = New System.Windows.Forms.TabControl()
        Me.cSerialPortBarcode = New System.IO.Ports.SerialPort(Me.components)
        Me.btnArticoli = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnDuplica = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tsbNuovo = New System.Windows.Forms.ToolStripButton()
        Me.tsbApri = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalva = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbStampa = New System.Windows.Forms.ToolStripButton()
        Me.gbDati.SuspendLayout()
        Me.gbRiferimenti.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDatiContabili.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDati.SuspendLayout()
        Me.SuspendLayout()
        'txtDestinatario
        Me.txtDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestinatario.BackColor = System.Drawing.Color.White
        Me.txtDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinatario.Location = New System.Drawing.Point(252, 36)
        Me.txtDestinatario.MaxLength = 100
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.ReadOnly = True
        Me.txtDestinatario.Size = New System.Drawing.Size(511, 23)
        Me.txtDestinatario.TabIndex = 5
        'lblDestinatario
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinatario.ForeColor = System.Drawing.Color.Black
        Me.lblDestinatario.Location = New System.Drawing.Point(249, 16)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(153, 16)
        Me.lblDestinatario.TabIndex = 4
        Me.lblDestinatario.Text = "Seleziona Destinatario"
        'txtNumero
        Me.txtNumero.BackColor = System.Drawing.Color.White
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(131, 36)
        Me.txtNumero.MaxLength = 0
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(115, 23)
        Me.txtNumero.TabIndex = 3
        Me.txtNumero.TabStop = False
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'dtData
        Me.dtData.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtData.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData.Location = New System.Drawing.Point(12, 36)
        Me.dtData.Name = "dtData"
        Me.dtData.Size = New System.Drawing.Size(113, 23)
        Me.dtData.TabIndex = 1
        'lblData
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Black
        Me.lblData.Location = New System.Drawing.Point(9, 18)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(38, 16)
        Me.lblData.TabIndex = 0
        Me.lblData.Text = "Data"
        'lblNumeroRegistrazione
        Me.lblNumeroRegistrazione.AutoSize = True
        Me.lblNumeroRegistrazione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroRegistrazione.ForeColor = System.Drawing.Color.Black
        Me.lblNumeroRegistrazione.Location = New System.Drawing.Point(128, 17)
        Me.lblNumeroRegistrazione.Name = "lblNumeroRegistrazione"
        Me.lblNumeroRegistrazione.Size = New System.Drawing.Size(115, 16)
        Me.lblNumeroRegistrazione.TabIndex = 2
        Me.lblNumeroRegistrazione.Text = "N° Registrazione"
        'txtRiferimento
        Me.txtRiferimento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRiferimento.BackColor = System.Drawing.Color.White
        Me.txtRiferimento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimento.Location = New System.Drawing.Point(209, 40)
        Me.txtRiferimento.MaxLength = 100
        Me.txtRiferimento.Name = "txtRiferimento"
        Me.txtRiferimento.Size = New System.Drawing.Size(395, 23)
        Me.txtRiferimento.TabIndex = 3
        'lblRiferimentoFattura
        Me.lblRiferimentoFattura.AutoSize = True
        Me.lblRiferimentoFattura.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiferimentoFattura.ForeColor = System.Drawing.Color.Black
        Me.lblRiferimentoFattura.Location = New System.Drawing.Point(206, 23)
        Me.lblRiferimentoFattura.Name = "lblRiferimentoFattura"
        Me.lblRiferimentoFattura.Size = New System.Drawing.Size(159, 16)
        Me.lblRiferimentoFattura.TabIndex = 2
        Me.lblRiferimentoFattura.Text = "Riferimento Documento"
        'lblDataRiferimento
        Me.lblDataRiferimento.AutoSize = True
        Me.lblDataRiferimento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataRiferimento.ForeColor = System.Drawing.Color.Black
        Me.lblDataRiferimento.Location = New System.Drawing.Point(7, 22)
        Me.lblDataRiferimento.Name = "lblDataRiferimento"
        Me.lblDataRiferimento.Size = New System.Drawing.Size(116, 16)
        Me.lblDataRiferimento.TabIndex = 0
        Me.lblDataRiferimento.Text = "Data Riferimento"
        'gbDati
        Me.gbDati.Controls.Add(Me.cmbStampaImporti)
        Me.gbDati.Controls.Add(Me.Label6)
        Me.gbDati.Controls.Add(Me.dtData)
        Me.gbDati.Controls.Add(Me.btnNuovoDestinatario)
        Me.gbDati.Controls.Add(Me.btnRicercaDestinatario)
        Me.gbDati.Controls.Add(Me.txtNumero)
        Me.gbDati.Controls.Add(Me.txtProvincia)
        Me.gbDati.Controls.Add(Me.txtCittà)
        Me.gbDati.Controls.Add(Me.txtCap)
        Me.gbDati.Controls.Add(Me.Label5)
        Me.gbDati.Controls.Add(Me.txtIndirizzo)
        Me.gbDati.Controls.Add(Me.Label4)
        Me.gbDati.Controls.Add(Me.txtDestinatario)
        Me.gbDati.Controls.Add(Me.Label3)
        Me.gbDati.Controls.Add(Me.lblData)
        Me.gbDati.Controls.Add(Me.Label2)
        Me.gbDati.Controls.Add(Me.lblDestinatario)
        Me.gbDati.Controls.Add(Me.lblNumeroRegistrazione)
        Me.gbDati.Controls.Add(Me.lblNote)
        Me.gbDati.Controls.Add(Me.txtNote)
        Me.gbDati.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDati.Location = New System.Drawing.Point(12, 103)
        Me.gbDati.Name = "gbDati"
        Me.gbDati.Size = New System.Drawing.Size(836, 170)
        Me.gbDati.TabIndex = 1
        Me.gbDati.TabStop = False
        Me.gbDati.Text = "Dati Movimento"
        'cmbStampaImporti
        Me.cmbStampaImporti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStampaImporti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaImporti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStampaImporti.ForeColor = System.Drawing.Color.Black
        Me.cmbStampaImporti.FormattingEnabled = True
        Me.cmbStampaImporti.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbStampaImporti.Location = New System.Drawing.Point(718, 133)
        Me.cmbStampaImporti.Name = "cmbStampaImporti"
        Me.cmbStampaImporti.Size = New System.Drawing.Size(105, 24)
        Me.cmbStampaImporti.TabIndex = 17
        'Label6
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(715, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Stampa Importi"
        'btnNuovoDestinatario
        Me.btnNuovoDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuovoDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovoDestinatario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovoDestinatario.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnNuovoDestinatario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovoDestinatario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuovoDestinatario.Image = CType(resources.GetObject("btnNuovoDestinatario.Image"), System.Drawing.Image)
        Me.btnNuovoDestinatario.Location = New System.Drawing.Point(799, 36)
        Me.btnNuovoDestinatario.Name = "btnNuovoDestinatario"
        Me.btnNuovoDestinatario.Size = New System.Drawing.Size(24, 23)
        Me.btnNuovoDestinatario.TabIndex = 6
        Me.btnNuovoDestinatario.UseVisualStyleBackColor = False
        'btnRicercaDestinatario
        Me.btnRicercaDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaDestinatario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaDestinatario.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnRicercaDestinatario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaDestinatario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaDestinatario.Image = CType(resources.GetObject("btnRicercaDestinatario.Image"), System.Drawing.Image)
        Me.btnRicercaDestinatario.Location = New System.Drawing.Point(769, 36)
        Me.btnRicercaDestinatario.Name = "btnRicercaDestinatario"
        Me.btnRicercaDestinatario.Size = New System.Drawing.Size(24, 23)
        Me.btnRicercaDestinatario.TabIndex = 6
        Me.tInfo.SetToolTip(Me.btnRicercaDestinatario, "Click - Ricerca Cliente/Fornitore")
        Me.btnRicercaDestinatario.UseVisualStyleBackColor = False
        'txtProvincia
        Me.txtProvincia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProvincia.BackColor = System.Drawing.Color.White
        Me.txtProvincia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProvincia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvincia.Location = New System.Drawing.Point(718, 86)
        Me.txtProvincia.MaxLength = 2
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(105, 23)
        Me.txtProvincia.TabIndex = 14
        Me.txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtCittà
        Me.txtCittà.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCittà.BackColor = System.Drawing.Color.White
        Me.txtCittà.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCittà.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCittà.Location = New System.Drawing.Point(468, 86)
        Me.txtCittà.MaxLength = 50
        Me.txtCittà.Name = "txtCittà"
        Me.txtCittà.Size = New System.Drawing.Size(244, 23)
        Me.txtCittà.TabIndex = 12
        'txtCap
        Me.txtCap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCap.BackColor = System.Drawing.Color.White
        Me.txtCap.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCap.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCap.Location = New System.Drawing.Point(376, 86)
        Me.txtCap.MaxLength = 5
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(91, 23)
        Me.txtCap.TabIndex = 10
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(715, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Provincia"
        'txtIndirizzo
        Me.txtIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndirizzo.BackColor = System.Drawing.Color.White
        Me.txtIndirizzo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIndirizzo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndirizzo.Location = New System.Drawing.Point(11, 86)
        Me.txtIndirizzo.MaxLength = 100
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(364, 23)
        Me.txtIndirizzo.TabIndex = 8
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(467, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Città"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(373, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Cap"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(10, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(263, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Indirizzo (solo se destinazione diversa)"
        'lblNote
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Black
        Me.lblNote.Location = New System.Drawing.Point(8, 115)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(132, 16)
        Me.lblNote.TabIndex = 15
        Me.lblNote.Text = "Motivazione / Note"
        'txtNote
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(10, 133)
        Me.txtNote.MaxLength = 300
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(702, 23)
        Me.txtNote.TabIndex = 16
        Me.txtNote.WordWrap = False
        'btnArticoloFornitore
        Me.btnArticoloFornitore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnArticoloFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.btnArticoloFornitore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnArticoloFornitore.FlatAppearance.BorderSize = 0
        Me.btnArticoloFornitore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArticoloFornitore.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArticoloFornitore.ForeColor = System.Drawing.Color.White
        Me.btnArticoloFornitore.Location = New System.Drawing.Point(859, 188)
        Me.btnArticoloFornitore.Name = "btnArticoloFornitore"
        Me.btnArticoloFornitore.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnArticoloFornitore.Size = New System.Drawing.Size(152, 50)
        Me.btnArticoloFornitore.TabIndex = 12
        Me.btnArticoloFornitore.Text = "ARTICOLI FORNITORE"
        Me.btnArticoloFornitore.UseVisualStyleBackColor = False
        'gbRiferimenti
        Me.gbRiferimenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRiferimenti.Controls.Add(Me.txtRiferimento)
        Me.gbRiferimenti.Controls.Add(Me.txtRiferimentoData)
        Me.gbRiferimenti.Controls.Add(Me.cmbFattura)
        Me.gbRiferimenti.Controls.Add(Me.lblFattura)
        Me.gbRiferimenti.Controls.Add(Me.lblDataRiferimento)
        Me.gbRiferimenti.Controls.Add(Me.lblRiferimentoFattura)
        Me.gbRiferimenti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRiferimenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRiferimenti.Location = New System.Drawing.Point(12, 672)
        Me.gbRiferimenti.Name = "gbRiferimenti"
        Me.gbRiferimenti.Size = New System.Drawing.Size(610, 81)
        Me.gbRiferimenti.TabIndex = 3
        Me.gbRiferimenti.TabStop = False
        Me.gbRiferimenti.Text = "Riferimenti"
        'txtRiferimentoData
        Me.txtRiferimentoData.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimentoData.CalendarMonthBackground = System.Drawing.Color.White
        Me.txtRiferimentoData.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.txtRiferimentoData.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtRiferimentoData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtRiferimentoData.Location = New System.Drawing.Point(11, 40)
        Me.txtRiferimentoData.Name = "txtRiferimentoData"
        Me.txtRiferimentoData.Size = New System.Drawing.Size(113, 23)
        Me.txtRiferimentoData.TabIndex = 1
        'cmbFattura
        Me.cmbFattura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFattura.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFattura.ForeColor = System.Drawing.Color.Black
        Me.cmbFattura.FormattingEnabled = True
        Me.cmbFattura.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbFattura.Location = New System.Drawing.Point(134, 40)
        Me.cmbFattura.Name = "cmbFattura"
        Me.cmbFattura.Size = New System.Drawing.Size(69, 24)
        Me.cmbFattura.TabIndex = 3
        'lblFattura
        Me.lblFattura.AutoSize = True
        Me.lblFattura.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFattura.ForeColor = System.Drawing.Color.Black
        Me.lblFattura.Location = New System.Drawing.Point(131, 22)
        Me.lblFattura.Name = "lblFattura"
        Me.lblFattura.Size = New System.Drawing.Size(55, 16)
        Me.lblFattura.TabIndex = 2
        Me.lblFattura.Text = "Fattura"
        'tInfo
        Me.tInfo.AutoPopDelay = 2000
        Me.tInfo.InitialDelay = 100
        Me.tInfo.IsBalloon = True
        Me.tInfo.ReshowDelay = 50
        Me.tInfo.ShowAlways = True
        Me.tInfo.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tInfo.ToolTipTitle = "Info - NetFatt"
        'btnRicercaScadenza2
        Me.btnRicercaScadenza2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRicercaScadenza2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaScadenza2.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnRicercaScadenza2.FlatAppearance.BorderSize = 0
        Me.btnRicercaScadenza2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaScadenza2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaScadenza2.Image = CType(resources.GetObject("btnRicercaScadenza2.Image"), System.Drawing.Image)
        Me.btnRicercaScadenza2.Location = New System.Drawing.Point(42, 6)
        Me.btnRicercaScadenza2.Name = "btnRicercaScadenza2"
        Me.btnRicercaScadenza2.Size = New System.Drawing.Size(21, 23)
        Me.btnRicercaScadenza2.TabIndex = 11
        Me.tInfo.SetToolTip(Me.btnRicercaScadenza2, "Click - Ricerca Scadenze senza Data impostata")
        Me.btnRicercaScadenza2.UseVisualStyleBackColor = False
        'btnRicercaScadenza
        Me.btnRicercaScadenza.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRicercaScadenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaScadenza.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnRicercaScadenza.FlatAppearance.BorderSize = 0
        Me.btnRicercaScadenza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaScadenza.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaScadenza.Image = CType(resources.GetObject("btnRicercaScadenza.Image"), System.Drawing.Image)
        Me.btnRicercaScadenza.Location = New System.Drawing.Point(9, 7)
        Me.btnRicercaScadenza.Name = "btnRicercaScadenza"
        Me.btnRicercaScadenza.Size = New System.Drawing.Size(21, 23)
        Me.btnRicercaScadenza.TabIndex = 10
        Me.tInfo.SetToolTip(Me.btnRicercaScadenza, "Click - Ricerca Scadenze in base alla data selezionata")
        Me.btnRicercaScadenza.UseVisualStyleBackColor = False
        'txtID_SYS
        Me.txtID_SYS.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.txtID_SYS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_SYS.Location = New System.Drawing.Point(986, 70)
        Me.txtID_SYS.MaxLength = 20
        Me.txtID_SYS.Name = "txtID_SYS"
        Me.txtID_SYS.ReadOnly = True
        Me.txtID_SYS.Size = New System.Drawing.Size(29, 21)
        Me.txtID_SYS.TabIndex = 1
        Me.txtID_SYS.TabStop = False
        Me.txtID_SYS.Visible = False
        'pnlTop
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 0
        'lblConnection
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(385, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(539, 40)
        Me.lblConnection.TabIndex = 37
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnTastiera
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
        Me.btnTastiera.TabIndex = 36
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        'lblTitolo
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(380, 40)
        Me.lblTitolo.TabIndex = 24
        Me.lblTitolo.Text = " RalveRix - DDT Spedizione"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'picLogo
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 23
        Me.picLogo.TabStop = False
        'btnChiudi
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
        Me.btnChiudi.TabIndex = 10
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        'gbDatiContabili
        Me.gbDatiContabili.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDatiContabili.Controls.Add(Me.txtImponibile)
        Me.gbDatiContabili.Controls.Add(Me.Label1)
        Me.gbDatiContabili.Controls.Add(Me.txtTotale)
        Me.gbDatiContabili.Controls.Add(Me.lblTotale)
        Me.gbDatiContabili.Controls.Add(Me.txtPezzi)
        Me.gbDatiContabili.Controls.Add(Me.lblIva)
        Me.gbDatiContabili.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDatiContabili.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDatiContabili.Location = New System.Drawing.Point(628, 672)
        Me.gbDatiContabili.Name = "gbDatiContabili"
        Me.gbDatiContabili.Size = New System.Drawing.Size(387, 81)
        Me.gbDatiContabili.TabIndex = 4
        Me.gbDatiContabili.TabStop = False
        Me.gbDatiContabili.Text = "Dati Contabili"
        'txtImponibile
        Me.txtImponibile.BackColor = System.Drawing.Color.White
        Me.txtImponibile.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImponibile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtImponibile.Location = New System.Drawing.Point(102, 40)
        Me.txtImponibile.MaxLength = 10
        Me.txtImponibile.Name = "txtImponibile"
        Me.txtImponibile.Size = New System.Drawing.Size(137, 23)
        Me.txtImponibile.TabIndex = 5
        Me.txtImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(99, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Imponibile"
        'txtTotale
        Me.txtTotale.BackColor = System.Drawing.Color.White
        Me.txtTotale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtTotale.Location = New System.Drawing.Point(245, 40)
        Me.txtTotale.MaxLength = 10
        Me.txtTotale.Name = "txtTotale"
        Me.txtTotale.Size = New System.Drawing.Size(136, 23)
        Me.txtTotale.TabIndex = 5
        Me.txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblTotale
        Me.lblTotale.AutoSize = True
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.Black
        Me.lblTotale.Location = New System.Drawing.Point(242, 22)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(139, 16)
        Me.lblTotale.TabIndex = 4
        Me.lblTotale.Text = "Totale Documento"
        'txtPezzi
        Me.txtPezzi.BackColor = System.Drawing.Color.White
        Me.txtPezzi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPezzi.Location = New System.Drawing.Point(8, 40)
        Me.txtPezzi.MaxLength = 10
        Me.txtPezzi.Name = "txtPezzi"
        Me.txtPezzi.ReadOnly = True
        Me.txtPezzi.Size = New System.Drawing.Size(88, 23)
        Me.txtPezzi.TabIndex = 3
        Me.txtPezzi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblIva
        Me.lblIva.AutoSize = True
        Me.lblIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.ForeColor = System.Drawing.Color.Black
        Me.lblIva.Location = New System.Drawing.Point(5, 22)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(88, 16)
        Me.lblIva.TabIndex = 2
        Me.lblIva.Text = "Somma Q.tà"
        'btnElimina
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnElimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElimina.FlatAppearance.BorderSize = 0
        Me.btnElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElimina.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnElimina.ForeColor = System.Drawing.Color.White
        Me.btnElimina.Location = New System.Drawing.Point(576, 51)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnElimina.Size = New System.Drawing.Size(130, 40)
        Me.btnElimina.TabIndex = 13
        Me.btnElimina.Text = "&ELIMINA"
        Me.btnElimina.UseVisualStyleBackColor = False
        'btnSalva
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnSalva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Location = New System.Drawing.Point(294, 51)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSalva.Size = New System.Drawing.Size(130, 40)
        Me.btnSalva.TabIndex = 12
        Me.btnSalva.Text = "&SALVA"
        Me.btnSalva.UseVisualStyleBackColor = False
        'btnRicerca
        Me.btnRicerca.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRicerca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRicerca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicerca.FlatAppearance.BorderSize = 0
        Me.btnRicerca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicerca.ForeColor = System.Drawing.Color.White
        Me.btnRicerca.Location = New System.Drawing.Point(153, 51)
        Me.btnRicerca.Name = "btnRicerca"
        Me.btnRicerca.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRicerca.Size = New System.Drawing.Size(130, 40)
        Me.btnRicerca.TabIndex = 11
        Me.btnRicerca.Text = "&RICERCA"
        Me.btnRicerca.UseVisualStyleBackColor = False
        'btnStampa
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(435, 51)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa.Size = New System.Drawing.Size(130, 40)
        Me.btnStampa.TabIndex = 10
        Me.btnStampa.Text = "&STAMPA"
        Me.btnStampa.UseVisualStyleBackColor = False
        'btnNuovo
        Me.btnNuovo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovo.FlatAppearance.BorderSize = 0
        Me.btnNuovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovo.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovo.ForeColor = System.Drawing.Color.White
        Me.btnNuovo.Location = New System.Drawing.Point(12, 51)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNuovo.Size = New System.Drawing.Size(130, 40)
        Me.btnNuovo.TabIndex = 10
        Me.btnNuovo.Text = "&NUOVO"
        Me.btnNuovo.UseVisualStyleBackColor = False
        'btnUltimoDocumento
        Me.btnUltimoDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btnUltimoDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUltimoDocumento.FlatAppearance.BorderSize = 0
        Me.btnUltimoDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUltimoDocumento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimoDocumento.ForeColor = System.Drawing.Color.White
        Me.btnUltimoDocumento.Location = New System.Drawing.Point(867, 113)
        Me.btnUltimoDocumento.Name = "btnUltimoDocumento"
        Me.btnUltimoDocumento.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnUltimoDocumento.Size = New System.Drawing.Size(122, 40)
        Me.btnUltimoDocumento.TabIndex = 13
        Me.btnUltimoDocumento.Text = "&ULTIMO DOC."
        Me.btnUltimoDocumento.UseVisualStyleBackColor = False
        Me.btnUltimoDocumento.Visible = False
        'btnTotaliReso
        Me.btnTotaliReso.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.btnTotaliReso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTotaliReso.FlatAppearance.BorderSize = 0
        Me.btnTotaliReso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTotaliReso.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTotaliReso.ForeColor = System.Drawing.Color.White
        Me.btnTotaliReso.Location = New System.Drawing.Point(865, 206)
        Me.btnTotaliReso.Name = "btnTotaliReso"
        Me.btnTotaliReso.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTotaliReso.Size = New System.Drawing.Size(124, 40)
        Me.btnTotaliReso.TabIndex = 12
        Me.btnTotaliReso.Text = "&CALCOLA TOT. RESO"
        Me.btnTotaliReso.UseVisualStyleBackColor = False
        Me.btnTotaliReso.Visible = False
        'btnTotali
        Me.btnTotali.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(73, Byte), Integer))
        Me.btnTotali.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTotali.FlatAppearance.BorderSize = 0
        Me.btnTotali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTotali.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTotali.ForeColor = System.Drawing.Color.White
        Me.btnTotali.Location = New System.Drawing.Point(891, 67)
        Me.btnTotali.Name = "btnTotali"
        Me.btnTotali.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTotali.Size = New System.Drawing.Size(98, 40)
        Me.btnTotali.TabIndex = 11
        Me.btnTotali.Text = "&CALCOLA TOTALI"
        Me.btnTotali.UseVisualStyleBackColor = False
        Me.btnTotali.Visible = False
        'btnScadenze
        Me.btnScadenze.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnScadenze.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnScadenze.FlatAppearance.BorderSize = 0
        Me.btnScadenze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScadenze.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScadenze.ForeColor = System.Drawing.Color.White
        Me.btnScadenze.Location = New System.Drawing.Point(891, 159)
        Me.btnScadenze.Name = "btnScadenze"
        Me.btnScadenze.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnScadenze.Size = New System.Drawing.Size(98, 41)
        Me.btnScadenze.TabIndex = 10
        Me.btnScadenze.Text = "&SCADENZE"
        Me.btnScadenze.UseVisualStyleBackColor = False
        Me.btnScadenze.Visible = False
        'TabPage1
        Me.TabPage1.Controls.Add(Me.btnTotaliReso)
        Me.TabPage1.Controls.Add(Me.btnScadenze)
        Me.TabPage1.Controls.Add(Me.btnUltimoDocumento)
        Me.TabPage1.Controls.Add(Me.btnTotali)
        Me.TabPage1.Controls.Add(Me.btnRicercaScadenza2)
        Me.TabPage1.Controls.Add(Me.btnRicercaScadenza)
        Me.TabPage1.Controls.Add(Me.dgArticoli)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(995, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Articoli DDT"
        Me.TabPage1.UseVisualStyleBackColor = True
        'dgArticoli
        Me.dgArticoli.AllowUserToResizeColumns = False
        Me.dgArticoli.AllowUserToResizeRows = False
        Me.dgArticoli.BackgroundColor = System.Drawing.Color.White
        Me.dgArticoli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgArticoli.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgArticoli.ColumnHeadersHeight = 32
        Me.dgArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgArticoli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.Codice, Me.Descrizione, Me.Iva, Me.PrezzoA, Me.PrezzoV, Me.Quantita, Me.Scadenza, Me.Progressivo, Me.id_doc, Me.QuantitaRiga, Me.id_riga_ordine})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgArticoli.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgArticoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgArticoli.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgArticoli.EnableHeadersVisualStyles = False
        Me.dgArticoli.GridColor = System.Drawing.Color.Silver
        Me.dgArticoli.Location = New System.Drawing.Point(3, 3)
        Me.dgArticoli.MultiSelect = False
        Me.dgArticoli.Name = "dgArticoli"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgArticoli.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgArticoli.RowHeadersWidth = 32
        Me.dgArticoli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgArticoli.RowTemplate.Height = 32
        Me.dgArticoli.ShowCellErrors = False
        Me.dgArticoli.ShowCellToolTips = False
        Me.dgArticoli.ShowEditingIcon = False
        Me.dgArticoli.ShowRowErrors = False
        Me.dgArticoli.Size = New System.Drawing.Size(989, 345)
        Me.dgArticoli.TabIndex = 9
        'imgScelta
        Me.imgScelta.HeaderText = ""
        Me.imgScelta.Image = CType(resources.GetObject("imgScelta.Image"), System.Drawing.Image)
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imgScelta.Width = 36
        'id_sys
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        'id_art
        Me.id_art.HeaderText = "id_art"
        Me.id_art.Name = "id_art"
        Me.id_art.ReadOnly = True
        Me.id_art.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_art.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_art.Visible = False
        'Codice
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Codice.Width = 140
        'Descrizione
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightYellow
        Me.Descrizione.DefaultCellStyle = DataGridViewCellStyle5
        Me.Descrizione.HeaderText = "Descrizione Articolo"
        Me.Descrizione.MaxInputLength = 250
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Iva
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.LightYellow
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle6
        Me.Iva.HeaderText = "Iva"
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iva.Width = 40
        'PrezzoA
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrezzoA.DefaultCellStyle = DataGridViewCellStyle7
        Me.PrezzoA.HeaderText = "PrezzoA"
        Me.PrezzoA.MaxInputLength = 10
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PrezzoA.Visible = False
        'PrezzoV
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Green
        Me.PrezzoV.DefaultCellStyle = DataGridViewCellStyle8
        Me.PrezzoV.HeaderText = "PrezzoV"
        Me.PrezzoV.MaxInputLength = 10
        Me.PrezzoV.Name = "PrezzoV"
        Me.PrezzoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Quantita
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle9
        Me.Quantita.HeaderText = "Quantità"
        Me.Quantita.MaxInputLength = 8
        Me.Quantita.Name = "Quantita"
        Me.Quantita.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Scadenza
        DataGridViewCellStyle2.Format = "d"
        Me.Scadenza.DefaultCellStyle = DataGridViewCellStyle2
        Me.Scadenza.HeaderText = "Data/Scadenza"
        Me.Scadenza.MaxInputLength = 10
        Me.Scadenza.Name = "Scadenza"
        Me.Scadenza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Scadenza.Visible = False
        Me.Scadenza.Width = 120
        'Progressivo
        Me.Progressivo.HeaderText = "Lotto/Progressivo"
        Me.Progressivo.MaxInputLength = 20
        Me.Progressivo.Name = "Progressivo"
        Me.Progressivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Progressivo.Width = 130
        'id_doc
        Me.id_doc.HeaderText = "id_doc"
        Me.id_doc.Name = "id_doc"
        Me.id_doc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_doc.Visible = False
        'QuantitaRiga
        Me.QuantitaRiga.HeaderText = "QuantitaRiga"
        Me.QuantitaRiga.Name = "QuantitaRiga"
        Me.QuantitaRiga.ReadOnly = True
        Me.QuantitaRiga.Visible = False
        'id_riga_ordine
        Me.id_riga_ordine.HeaderText = "id_riga_ordine"
        Me.id_riga_ordine.Name = "id_riga_ordine"
        Me.id_riga_ordine.ReadOnly = True
        Me.id_riga_ordine.Visible = False
        'tabDati
        Me.tabDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabDati.Controls.Add(Me.TabPage1)
        Me.tabDati.Location = New System.Drawing.Point(12, 284)
        Me.tabDati.Name = "tabDati"
        Me.tabDati.SelectedIndex = 0
        Me.tabDati.Size = New System.Drawing.Size(1003, 380)
        Me.tabDati.TabIndex = 9
        'cSerialPortBarcode
        Me.cSerialPortBarcode.PortName = "COM2"
        Me.cSerialPortBarcode.ReadBufferSize = 8192
        'btnArticoli
        Me.btnArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnArticoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnArticoli.FlatAppearance.BorderSize = 0
        Me.btnArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArticoli.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnArticoli.ForeColor = System.Drawing.Color.White
        Me.btnArticoli.Location = New System.Drawing.Point(859, 51)
        Me.btnArticoli.Name = "btnArticoli"
        Me.btnArticoli.Size = New System.Drawing.Size(130, 40)
        Me.btnArticoli.TabIndex = 14
        Me.btnArticoli.Text = "&NUOVO ARTICOLO"
        Me.btnArticoli.UseVisualStyleBackColor = False
        'btnExport
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(939, 244)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnExport.Size = New System.Drawing.Size(72, 28)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = "&EXPORT"
        Me.btnExport.UseVisualStyleBackColor = False
        Me.btnExport.Visible = False
        'btnImport
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.FlatAppearance.BorderSize = 0
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnImport.ForeColor = System.Drawing.Color.White
        Me.btnImport.Location = New System.Drawing.Point(859, 244)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnImport.Size = New System.Drawing.Size(72, 28)
        Me.btnImport.TabIndex = 10
        Me.btnImport.Text = "&IMPORT"
        Me.btnImport.UseVisualStyleBackColor = False
        Me.btnImport.Visible = False
        'btnDuplica
        Me.btnDuplica.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnDuplica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDuplica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDuplica.FlatAppearance.BorderSize = 0
        Me.btnDuplica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDuplica.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnDuplica.ForeColor = System.Drawing.Color.White
        Me.btnDuplica.Location = New System.Drawing.Point(718, 51)
        Me.btnDuplica.Name = "btnDuplica"
        Me.btnDuplica.Size = New System.Drawing.Size(130, 40)
        Me.btnDuplica.TabIndex = 15
        Me.btnDuplica.Text = "&DUPLICA"
        Me.btnDuplica.UseVisualStyleBackColor = False
        'DataGridViewImageColumn1
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewImageColumn1.Width = 25
        'DataGridViewImageColumn2
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 36
        'tsbNuovo
        Me.tsbNuovo.Image = CType(resources.GetObject("tsbNuovo.Image"), System.Drawing.Image)
        Me.tsbNuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuovo.Name = "tsbNuovo"
        Me.tsbNuovo.Size = New System.Drawing.Size(58, 22)
        Me.tsbNuovo.Text = "Nuovo"
        Me.tsbNuovo.ToolTipText = "Nuova registrazione"
        'tsbApri
        Me.tsbApri.Image = CType(resources.GetObject("tsbApri.Image"), System.Drawing.Image)
        Me.tsbApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApri.Name = "tsbApri"
        Me.tsbApri.Size = New System.Drawing.Size(62, 22)
        Me.tsbApri.Text = "Ricerca"
        Me.tsbApri.ToolTipText = "Ricerca dati"
        'tsbSalva
        Me.tsbSalva.Image = CType(resources.GetObject("tsbSalva.Image"), System.Drawing.Image)
        Me.tsbSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalva.Name = "tsbSalva"
        Me.tsbSalva.Size = New System.Drawing.Size(53, 22)
        Me.tsbSalva.Text = "Salva"
        Me.tsbSalva.ToolTipText = "Salva"
        'tsbDelete
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(59, 22)
        Me.tsbDelete.Text = "Elimina"
        Me.tsbDelete.ToolTipText = "Elimina registrazione selezionata"
        'tsbStampa
        Me.tsbStampa.Image = CType(resources.GetObject("tsbStampa.Image"), System.Drawing.Image)
        Me.tsbStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStampa.Name = "tsbStampa"
        Me.tsbStampa.Size = New System.Drawing.Size(63, 22)
        Me.tsbStampa.Text = "Stampa"
        Me.tsbStampa.ToolTipText = "Stampa"
        'frmProduzioneDDT
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnDuplica)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnArticoli)
        Me.Controls.Add(Me.btnArticoloFornitore)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.tabDati)
        Me.Controls.Add(Me.gbDatiContabili)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.txtID_SYS)
        Me.Controls.Add(Me.btnRicerca)
        Me.Controls.Add(Me.gbRiferimenti)
        Me.Controls.Add(Me.gbDati)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.btnNuovo)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(635, 365)
        Me.Name = "frmProduzioneDDT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carico / Scarico Articoli"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbDati.ResumeLayout(False)
        Me.gbDati.PerformLayout()
        Me.gbRiferimenti.ResumeLayout(False)
        Me.gbRiferimenti.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDatiContabili.ResumeLayout(False)
        Me.gbDatiContabili.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDati.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
