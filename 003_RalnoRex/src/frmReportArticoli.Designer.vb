Partial Class frmReportArticoli
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportArticoli))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtData2 = New System.Windows.Forms.DateTimePicker()
        Me.dtData1 = New System.Windows.Forms.DateTimePicker()
        Me.lblAl = New System.Windows.Forms.Label()
        Me.lblStatisticheDalGIorno = New System.Windows.Forms.Label()
        Me.cmbCategorie = New System.Windows.Forms.ComboBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.cmbImportiMaggiorizero = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbVarianti = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbChiusuraFiscale = New System.Windows.Forms.ComboBox()
        Me.lblChiusuraTurno = New System.Windows.Forms.Label()
        Me.btnRicercaArticoli = New System.Windows.Forms.Button()
        Me.txtArticoli = New System.Windows.Forms.TextBox()
        Me.lblArticoli = New System.Windows.Forms.Label()
        Me.cmbDataVendita = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pranzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aperitivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnEsporta = New System.Windows.Forms.Button()
        Me.btnStampa80mm = New System.Windows.Forms.Button()
        Me.btnStampaPDF = New System.Windows.Forms.Button()
        Me.lblSala = New System.Windows.Forms.Label()
        Me.txtSala = New System.Windows.Forms.TextBox()
        Me.btnRicercaSala = New System.Windows.Forms.Button()
        Me.btnRicercaUtente = New System.Windows.Forms.Button()
        Me.txtUtenti = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOraAl = New System.Windows.Forms.MaskedTextBox()
        Me.txtOraDal = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbOrdinamento = New System.Windows.Forms.ComboBox()
        Me.cmbCassa = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTurni = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbScarichiZero = New System.Windows.Forms.ComboBox()
        Me.btnFoodCost = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtData2
        '
        Me.dtData2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData2.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData2.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData2.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData2.Location = New System.Drawing.Point(128, 71)
        Me.dtData2.Name = "dtData2"
        Me.dtData2.Size = New System.Drawing.Size(110, 22)
        Me.dtData2.TabIndex = 3
        '
        'dtData1
        '
        Me.dtData1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData1.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData1.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData1.Location = New System.Drawing.Point(12, 71)
        Me.dtData1.Name = "dtData1"
        Me.dtData1.Size = New System.Drawing.Size(110, 22)
        Me.dtData1.TabIndex = 1
        '
        'lblAl
        '
        Me.lblAl.AutoSize = True
        Me.lblAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAl.ForeColor = System.Drawing.Color.Black
        Me.lblAl.Location = New System.Drawing.Point(125, 54)
        Me.lblAl.Name = "lblAl"
        Me.lblAl.Size = New System.Drawing.Size(54, 14)
        Me.lblAl.TabIndex = 2
        Me.lblAl.Text = "Data al"
        Me.lblAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatisticheDalGIorno
        '
        Me.lblStatisticheDalGIorno.AutoSize = True
        Me.lblStatisticheDalGIorno.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatisticheDalGIorno.ForeColor = System.Drawing.Color.Black
        Me.lblStatisticheDalGIorno.Location = New System.Drawing.Point(9, 53)
        Me.lblStatisticheDalGIorno.Name = "lblStatisticheDalGIorno"
        Me.lblStatisticheDalGIorno.Size = New System.Drawing.Size(62, 14)
        Me.lblStatisticheDalGIorno.TabIndex = 0
        Me.lblStatisticheDalGIorno.Text = "Data dal"
        Me.lblStatisticheDalGIorno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCategorie
        '
        Me.cmbCategorie.AllowDrop = True
        Me.cmbCategorie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategorie.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategorie.FormattingEnabled = True
        Me.cmbCategorie.Location = New System.Drawing.Point(364, 71)
        Me.cmbCategorie.Name = "cmbCategorie"
        Me.cmbCategorie.Size = New System.Drawing.Size(109, 22)
        Me.cmbCategorie.TabIndex = 7
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 31
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(412, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(518, 40)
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
        Me.btnTastiera.Location = New System.Drawing.Point(930, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 2
        Me.btnTastiera.TabStop = False
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(378, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RalveRix - Report Vendite Articoli"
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
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 3
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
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
        Me.picLogo.TabIndex = 14
        Me.picLogo.TabStop = False
        '
        'cmbImportiMaggiorizero
        '
        Me.cmbImportiMaggiorizero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbImportiMaggiorizero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImportiMaggiorizero.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImportiMaggiorizero.FormattingEnabled = True
        Me.cmbImportiMaggiorizero.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbImportiMaggiorizero.Location = New System.Drawing.Point(547, 71)
        Me.cmbImportiMaggiorizero.Name = "cmbImportiMaggiorizero"
        Me.cmbImportiMaggiorizero.Size = New System.Drawing.Size(72, 22)
        Me.cmbImportiMaggiorizero.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(544, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Importi<>0"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVarianti
        '
        Me.cmbVarianti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbVarianti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVarianti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVarianti.FormattingEnabled = True
        Me.cmbVarianti.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbVarianti.Location = New System.Drawing.Point(625, 71)
        Me.cmbVarianti.Name = "cmbVarianti"
        Me.cmbVarianti.Size = New System.Drawing.Size(56, 22)
        Me.cmbVarianti.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(622, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Varianti"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbChiusuraFiscale
        '
        Me.cmbChiusuraFiscale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbChiusuraFiscale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChiusuraFiscale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbChiusuraFiscale.FormattingEnabled = True
        Me.cmbChiusuraFiscale.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbChiusuraFiscale.Location = New System.Drawing.Point(479, 71)
        Me.cmbChiusuraFiscale.Name = "cmbChiusuraFiscale"
        Me.cmbChiusuraFiscale.Size = New System.Drawing.Size(62, 22)
        Me.cmbChiusuraFiscale.TabIndex = 9
        '
        'lblChiusuraTurno
        '
        Me.lblChiusuraTurno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChiusuraTurno.AutoSize = True
        Me.lblChiusuraTurno.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChiusuraTurno.ForeColor = System.Drawing.Color.Black
        Me.lblChiusuraTurno.Location = New System.Drawing.Point(476, 54)
        Me.lblChiusuraTurno.Name = "lblChiusuraTurno"
        Me.lblChiusuraTurno.Size = New System.Drawing.Size(65, 14)
        Me.lblChiusuraTurno.TabIndex = 8
        Me.lblChiusuraTurno.Text = "Chiusura"
        Me.lblChiusuraTurno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRicercaArticoli
        '
        Me.btnRicercaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaArticoli.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRicercaArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaArticoli.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaArticoli.FlatAppearance.BorderSize = 0
        Me.btnRicercaArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaArticoli.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaArticoli.Image = CType(resources.GetObject("btnRicercaArticoli.Image"), System.Drawing.Image)
        Me.btnRicercaArticoli.Location = New System.Drawing.Point(883, 73)
        Me.btnRicercaArticoli.Name = "btnRicercaArticoli"
        Me.btnRicercaArticoli.Size = New System.Drawing.Size(18, 18)
        Me.btnRicercaArticoli.TabIndex = 18
        Me.btnRicercaArticoli.TabStop = False
        Me.btnRicercaArticoli.UseVisualStyleBackColor = False
        '
        'txtArticoli
        '
        Me.txtArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArticoli.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtArticoli.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticoli.ForeColor = System.Drawing.Color.Black
        Me.txtArticoli.Location = New System.Drawing.Point(798, 71)
        Me.txtArticoli.MaxLength = 0
        Me.txtArticoli.Name = "txtArticoli"
        Me.txtArticoli.ReadOnly = True
        Me.txtArticoli.Size = New System.Drawing.Size(105, 22)
        Me.txtArticoli.TabIndex = 17
        '
        'lblArticoli
        '
        Me.lblArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArticoli.AutoSize = True
        Me.lblArticoli.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticoli.ForeColor = System.Drawing.Color.Black
        Me.lblArticoli.Location = New System.Drawing.Point(795, 54)
        Me.lblArticoli.Name = "lblArticoli"
        Me.lblArticoli.Size = New System.Drawing.Size(54, 14)
        Me.lblArticoli.TabIndex = 16
        Me.lblArticoli.Text = "Articoli"
        Me.lblArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDataVendita
        '
        Me.cmbDataVendita.AllowDrop = True
        Me.cmbDataVendita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataVendita.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDataVendita.FormattingEnabled = True
        Me.cmbDataVendita.Items.AddRange(New Object() {"Categoria", "Data Vendita", "Documento", "Tabellare", "Ean"})
        Me.cmbDataVendita.Location = New System.Drawing.Point(244, 71)
        Me.cmbDataVendita.Name = "cmbDataVendita"
        Me.cmbDataVendita.Size = New System.Drawing.Size(114, 22)
        Me.cmbDataVendita.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(241, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dati Raggrupati"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.ForeColor = System.Drawing.Color.Black
        Me.lblCategoria.Location = New System.Drawing.Point(361, 54)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(71, 14)
        Me.lblCategoria.TabIndex = 6
        Me.lblCategoria.Text = "Categoria"
        Me.lblCategoria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgDati
        '
        Me.dgDati.AllowUserToAddRows = False
        Me.dgDati.AllowUserToDeleteRows = False
        Me.dgDati.AllowUserToOrderColumns = True
        Me.dgDati.AllowUserToResizeColumns = False
        Me.dgDati.AllowUserToResizeRows = False
        Me.dgDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDati.BackgroundColor = System.Drawing.Color.White
        Me.dgDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_art, Me.Ean, Me.Data, Me.Categoria, Me.Descrizione, Me.UM, Me.PrezzoA, Me.Prezzo, Me.Pranzo, Me.Aperitivo, Me.Cena, Me.Quantita, Me.ImportoA, Me.ImportoV, Me.Stock})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.LightGray
        Me.dgDati.Location = New System.Drawing.Point(12, 156)
        Me.dgDati.MultiSelect = False
        Me.dgDati.Name = "dgDati"
        Me.dgDati.ReadOnly = True
        Me.dgDati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDati.RowHeadersVisible = False
        Me.dgDati.RowHeadersWidth = 32
        Me.dgDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDati.RowTemplate.Height = 32
        Me.dgDati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDati.ShowCellErrors = False
        Me.dgDati.ShowCellToolTips = False
        Me.dgDati.ShowEditingIcon = False
        Me.dgDati.ShowRowErrors = False
        Me.dgDati.Size = New System.Drawing.Size(1000, 544)
        Me.dgDati.TabIndex = 28
        Me.dgDati.TabStop = False
        '
        'id_art
        '
        Me.id_art.HeaderText = "id_art"
        Me.id_art.Name = "id_art"
        Me.id_art.ReadOnly = True
        Me.id_art.Visible = False
        '
        'Ean
        '
        Me.Ean.HeaderText = "Ean"
        Me.Ean.Name = "Ean"
        Me.Ean.ReadOnly = True
        Me.Ean.Visible = False
        '
        'Data
        '
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Visible = False
        '
        'Categoria
        '
        Me.Categoria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Categoria.FillWeight = 40.0!
        Me.Categoria.HeaderText = "Categoria"
        Me.Categoria.Name = "Categoria"
        Me.Categoria.ReadOnly = True
        Me.Categoria.Visible = False
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UM
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UM.DefaultCellStyle = DataGridViewCellStyle5
        Me.UM.HeaderText = "UM"
        Me.UM.Name = "UM"
        Me.UM.ReadOnly = True
        Me.UM.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UM.Width = 40
        '
        'PrezzoA
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoA.DefaultCellStyle = DataGridViewCellStyle2
        Me.PrezzoA.HeaderText = "PrezzoA"
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.ReadOnly = True
        Me.PrezzoA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PrezzoA.Width = 90
        '
        'Prezzo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Prezzo.DefaultCellStyle = DataGridViewCellStyle3
        Me.Prezzo.HeaderText = "PrezzoV"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.ReadOnly = True
        Me.Prezzo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prezzo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Prezzo.Width = 90
        '
        'Pranzo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Pranzo.DefaultCellStyle = DataGridViewCellStyle8
        Me.Pranzo.HeaderText = "Pranzo"
        Me.Pranzo.Name = "Pranzo"
        Me.Pranzo.ReadOnly = True
        Me.Pranzo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Pranzo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Pranzo.Width = 80
        '
        'Aperitivo
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Aperitivo.DefaultCellStyle = DataGridViewCellStyle11
        Me.Aperitivo.HeaderText = "Aperitivo"
        Me.Aperitivo.Name = "Aperitivo"
        Me.Aperitivo.ReadOnly = True
        Me.Aperitivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Aperitivo.Visible = False
        Me.Aperitivo.Width = 80
        '
        'Cena
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cena.DefaultCellStyle = DataGridViewCellStyle13
        Me.Cena.HeaderText = "Cena"
        Me.Cena.Name = "Cena"
        Me.Cena.ReadOnly = True
        Me.Cena.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cena.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cena.Width = 80
        '
        'Quantita
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle14
        Me.Quantita.FillWeight = 247.4227!
        Me.Quantita.HeaderText = "Totale"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ImportoA
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ImportoA.DefaultCellStyle = DataGridViewCellStyle15
        Me.ImportoA.HeaderText = "ImportoA"
        Me.ImportoA.Name = "ImportoA"
        Me.ImportoA.ReadOnly = True
        Me.ImportoA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ImportoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ImportoA.Width = 120
        '
        'ImportoV
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "C2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.ImportoV.DefaultCellStyle = DataGridViewCellStyle16
        Me.ImportoV.HeaderText = "ImportoV"
        Me.ImportoV.Name = "ImportoV"
        Me.ImportoV.ReadOnly = True
        Me.ImportoV.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ImportoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ImportoV.Width = 120
        '
        'Stock
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Stock.DefaultCellStyle = DataGridViewCellStyle17
        Me.Stock.HeaderText = "Stock"
        Me.Stock.Name = "Stock"
        Me.Stock.ReadOnly = True
        Me.Stock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Stock.Visible = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 334)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 8
        Me.picProgress.TabStop = False
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnEsporta.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnEsporta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEsporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEsporta.FlatAppearance.BorderSize = 0
        Me.btnEsporta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEsporta.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsporta.ForeColor = System.Drawing.Color.White
        Me.btnEsporta.Location = New System.Drawing.Point(339, 716)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEsporta.Size = New System.Drawing.Size(165, 40)
        Me.btnEsporta.TabIndex = 31
        Me.btnEsporta.TabStop = False
        Me.btnEsporta.Text = "&ESPORTA EXCEL"
        Me.btnEsporta.UseVisualStyleBackColor = False
        '
        'btnStampa80mm
        '
        Me.btnStampa80mm.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStampa80mm.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnStampa80mm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa80mm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa80mm.FlatAppearance.BorderSize = 0
        Me.btnStampa80mm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa80mm.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa80mm.ForeColor = System.Drawing.Color.White
        Me.btnStampa80mm.Location = New System.Drawing.Point(515, 716)
        Me.btnStampa80mm.Name = "btnStampa80mm"
        Me.btnStampa80mm.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa80mm.Size = New System.Drawing.Size(165, 40)
        Me.btnStampa80mm.TabIndex = 30
        Me.btnStampa80mm.TabStop = False
        Me.btnStampa80mm.Text = "&STAMPA 80MM"
        Me.btnStampa80mm.UseVisualStyleBackColor = False
        '
        'btnStampaPDF
        '
        Me.btnStampaPDF.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStampaPDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaPDF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaPDF.FlatAppearance.BorderSize = 0
        Me.btnStampaPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaPDF.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaPDF.ForeColor = System.Drawing.Color.White
        Me.btnStampaPDF.Location = New System.Drawing.Point(691, 716)
        Me.btnStampaPDF.Name = "btnStampaPDF"
        Me.btnStampaPDF.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampaPDF.Size = New System.Drawing.Size(165, 40)
        Me.btnStampaPDF.TabIndex = 29
        Me.btnStampaPDF.TabStop = False
        Me.btnStampaPDF.Text = "&STAMPA PDF"
        Me.btnStampaPDF.UseVisualStyleBackColor = False
        '
        'lblSala
        '
        Me.lblSala.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSala.AutoSize = True
        Me.lblSala.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSala.ForeColor = System.Drawing.Color.Black
        Me.lblSala.Location = New System.Drawing.Point(684, 54)
        Me.lblSala.Name = "lblSala"
        Me.lblSala.Size = New System.Drawing.Size(36, 14)
        Me.lblSala.TabIndex = 13
        Me.lblSala.Text = "Sala"
        Me.lblSala.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSala
        '
        Me.txtSala.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSala.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSala.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSala.ForeColor = System.Drawing.Color.Black
        Me.txtSala.Location = New System.Drawing.Point(687, 71)
        Me.txtSala.MaxLength = 0
        Me.txtSala.Name = "txtSala"
        Me.txtSala.ReadOnly = True
        Me.txtSala.Size = New System.Drawing.Size(105, 22)
        Me.txtSala.TabIndex = 14
        '
        'btnRicercaSala
        '
        Me.btnRicercaSala.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaSala.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRicercaSala.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaSala.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaSala.FlatAppearance.BorderSize = 0
        Me.btnRicercaSala.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaSala.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaSala.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaSala.Image = CType(resources.GetObject("btnRicercaSala.Image"), System.Drawing.Image)
        Me.btnRicercaSala.Location = New System.Drawing.Point(771, 73)
        Me.btnRicercaSala.Name = "btnRicercaSala"
        Me.btnRicercaSala.Size = New System.Drawing.Size(18, 18)
        Me.btnRicercaSala.TabIndex = 15
        Me.btnRicercaSala.TabStop = False
        Me.btnRicercaSala.UseVisualStyleBackColor = False
        '
        'btnRicercaUtente
        '
        Me.btnRicercaUtente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaUtente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRicercaUtente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaUtente.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnRicercaUtente.FlatAppearance.BorderSize = 0
        Me.btnRicercaUtente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaUtente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaUtente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaUtente.Image = CType(resources.GetObject("btnRicercaUtente.Image"), System.Drawing.Image)
        Me.btnRicercaUtente.Location = New System.Drawing.Point(994, 73)
        Me.btnRicercaUtente.Name = "btnRicercaUtente"
        Me.btnRicercaUtente.Size = New System.Drawing.Size(18, 18)
        Me.btnRicercaUtente.TabIndex = 21
        Me.btnRicercaUtente.TabStop = False
        Me.btnRicercaUtente.UseVisualStyleBackColor = False
        '
        'txtUtenti
        '
        Me.txtUtenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUtenti.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtUtenti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtenti.ForeColor = System.Drawing.Color.Black
        Me.txtUtenti.Location = New System.Drawing.Point(909, 71)
        Me.txtUtenti.MaxLength = 0
        Me.txtUtenti.Name = "txtUtenti"
        Me.txtUtenti.ReadOnly = True
        Me.txtUtenti.Size = New System.Drawing.Size(105, 22)
        Me.txtUtenti.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(906, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 14)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Utente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOraAl
        '
        Me.txtOraAl.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtOraAl.Location = New System.Drawing.Point(128, 118)
        Me.txtOraAl.Mask = "00:00"
        Me.txtOraAl.Name = "txtOraAl"
        Me.txtOraAl.Size = New System.Drawing.Size(110, 22)
        Me.txtOraAl.TabIndex = 25
        Me.txtOraAl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtOraAl.ValidatingType = GetType(Date)
        '
        'txtOraDal
        '
        Me.txtOraDal.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtOraDal.Location = New System.Drawing.Point(12, 118)
        Me.txtOraDal.Mask = "00:00"
        Me.txtOraDal.Name = "txtOraDal"
        Me.txtOraDal.Size = New System.Drawing.Size(110, 22)
        Me.txtOraDal.TabIndex = 23
        Me.txtOraDal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtOraDal.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(9, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 14)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Ora dal"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(125, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 14)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Ora al"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(241, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 14)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Ordinamento"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrdinamento.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOrdinamento.FormattingEnabled = True
        Me.cmbOrdinamento.Items.AddRange(New Object() {"Quantità", "Articolo"})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(244, 118)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(114, 22)
        Me.cmbOrdinamento.TabIndex = 27
        '
        'cmbCassa
        '
        Me.cmbCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCassa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmbCassa.ForeColor = System.Drawing.Color.Black
        Me.cmbCassa.FormattingEnabled = True
        Me.cmbCassa.Items.AddRange(New Object() {"Tutte", "Cassa1", "Cassa2", "Cassa3", "Cassa4", "Cassa5", "Cassa6"})
        Me.cmbCassa.Location = New System.Drawing.Point(364, 118)
        Me.cmbCassa.Name = "cmbCassa"
        Me.cmbCassa.Size = New System.Drawing.Size(177, 22)
        Me.cmbCassa.TabIndex = 33
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(364, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 14)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Cassa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(544, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 14)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Turni"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTurni
        '
        Me.cmbTurni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTurni.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmbTurni.ForeColor = System.Drawing.Color.Black
        Me.cmbTurni.FormattingEnabled = True
        Me.cmbTurni.Items.AddRange(New Object() {"Stampa Solo Totali", "Stampa Tutto"})
        Me.cmbTurni.Location = New System.Drawing.Point(547, 118)
        Me.cmbTurni.Name = "cmbTurni"
        Me.cmbTurni.Size = New System.Drawing.Size(134, 22)
        Me.cmbTurni.TabIndex = 33
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(684, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 14)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Scarico a zero"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbScarichiZero
        '
        Me.cmbScarichiZero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScarichiZero.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmbScarichiZero.ForeColor = System.Drawing.Color.Black
        Me.cmbScarichiZero.FormattingEnabled = True
        Me.cmbScarichiZero.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbScarichiZero.Location = New System.Drawing.Point(687, 118)
        Me.cmbScarichiZero.Name = "cmbScarichiZero"
        Me.cmbScarichiZero.Size = New System.Drawing.Size(105, 22)
        Me.cmbScarichiZero.TabIndex = 33
        '
        'btnFoodCost
        '
        Me.btnFoodCost.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFoodCost.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnFoodCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFoodCost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFoodCost.FlatAppearance.BorderSize = 0
        Me.btnFoodCost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFoodCost.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFoodCost.ForeColor = System.Drawing.Color.White
        Me.btnFoodCost.Location = New System.Drawing.Point(163, 716)
        Me.btnFoodCost.Name = "btnFoodCost"
        Me.btnFoodCost.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnFoodCost.Size = New System.Drawing.Size(165, 40)
        Me.btnFoodCost.TabIndex = 34
        Me.btnFoodCost.TabStop = False
        Me.btnFoodCost.Text = "&FOOD COST"
        Me.btnFoodCost.UseVisualStyleBackColor = False
        '
        'frmReportArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFoodCost)
        Me.Controls.Add(Me.cmbScarichiZero)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbTurni)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbCassa)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtOraAl)
        Me.Controls.Add(Me.txtOraDal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnRicercaUtente)
        Me.Controls.Add(Me.txtUtenti)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnEsporta)
        Me.Controls.Add(Me.btnStampa80mm)
        Me.Controls.Add(Me.btnStampaPDF)
        Me.Controls.Add(Me.cmbImportiMaggiorizero)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.cmbOrdinamento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbVarianti)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.cmbChiusuraFiscale)
        Me.Controls.Add(Me.lblStatisticheDalGIorno)
        Me.Controls.Add(Me.lblChiusuraTurno)
        Me.Controls.Add(Me.lblCategoria)
        Me.Controls.Add(Me.btnRicercaSala)
        Me.Controls.Add(Me.btnRicercaArticoli)
        Me.Controls.Add(Me.lblAl)
        Me.Controls.Add(Me.txtSala)
        Me.Controls.Add(Me.txtArticoli)
        Me.Controls.Add(Me.lblSala)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblArticoli)
        Me.Controls.Add(Me.dtData1)
        Me.Controls.Add(Me.dtData2)
        Me.Controls.Add(Me.cmbCategorie)
        Me.Controls.Add(Me.cmbDataVendita)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RalveRix - Statistiche Articoli"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
