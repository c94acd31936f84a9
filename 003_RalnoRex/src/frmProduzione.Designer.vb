Partial Class frmProduzione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProduzione))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtData2 = New System.Windows.Forms.DateTimePicker()
        Me.dtData1 = New System.Windows.Forms.DateTimePicker()
        Me.lblDataAl = New System.Windows.Forms.Label()
        Me.lbalDataDal = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnAggiorna = New System.Windows.Forms.Button()
        Me.btnMinimize = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Riferimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Destinazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Piattaforma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataConsegna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.icon_view = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblElenco = New System.Windows.Forms.Label()
        Me.mnuForm = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnaClienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreventivi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCliOrdini = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCliDDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFattureVendita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNotaDiCredito = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNotaDiDebito = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScadenziarioClienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnaFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreventiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOrdineAcquisti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFattureAcquisti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScadenziarioFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProCategorie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProProdotti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuListinoClienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLottiProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProGestioneOrdini = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProGestioneProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProInizioProduzione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProduzioneInterna = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProSpedizione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProFatturazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportEcommerce = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProMagazzino = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportClienti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepProduzioneDaOrdini = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepDDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRepProdotti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportFornitori = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContabilità = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPianoDeiConti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCausaliContabili = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCentriDiCosto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalisiConti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocumentiContabili = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocPrimaNota = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocFatturaVendita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDocFatturaAcquisti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFatturazioneElettronica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegistroCorrispettivi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegistroIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabellaRegistriIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabellaAliquotaIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStampaRegistroIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaLiquidazioneIva = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBilancioAziendale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChiusuraContabile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRalveRix = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.lblAzienda = New System.Windows.Forms.Label()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFiltroCliente = New System.Windows.Forms.TextBox()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.cmbPiattaforma = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumeroOrdine = New System.Windows.Forms.TextBox()
        Me.lblOrdiniCorso = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblLicenza = New System.Windows.Forms.Label()
        Me.tTimerImport = New System.Windows.Forms.Timer(Me.components)
        Me.btnStampaOrdine = New System.Windows.Forms.Button()
        Me.btnProduzione = New System.Windows.Forms.Button()
        Me.btnPrecedente = New System.Windows.Forms.Button()
        Me.btnSuccessivo = New System.Windows.Forms.Button()
        Me.btnIniziaProduzione = New System.Windows.Forms.Button()
        Me.btnNuovoOrdine = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuForm.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.dtData2.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData2.Location = New System.Drawing.Point(177, 98)
        Me.dtData2.Name = "dtData2"
        Me.dtData2.Size = New System.Drawing.Size(120, 27)
        Me.dtData2.TabIndex = 3
        '
        'dtData1
        '
        Me.dtData1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData1.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData1.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData1.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtData1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData1.Location = New System.Drawing.Point(51, 98)
        Me.dtData1.Name = "dtData1"
        Me.dtData1.Size = New System.Drawing.Size(120, 27)
        Me.dtData1.TabIndex = 1
        '
        'lblDataAl
        '
        Me.lblDataAl.AutoSize = True
        Me.lblDataAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAl.ForeColor = System.Drawing.Color.Black
        Me.lblDataAl.Location = New System.Drawing.Point(174, 80)
        Me.lblDataAl.Name = "lblDataAl"
        Me.lblDataAl.Size = New System.Drawing.Size(120, 14)
        Me.lblDataAl.TabIndex = 2
        Me.lblDataAl.Text = "Data consegna al"
        Me.lblDataAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbalDataDal
        '
        Me.lbalDataDal.AutoSize = True
        Me.lbalDataDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbalDataDal.ForeColor = System.Drawing.Color.Black
        Me.lbalDataDal.Location = New System.Drawing.Point(48, 80)
        Me.lbalDataDal.Name = "lbalDataDal"
        Me.lbalDataDal.Size = New System.Drawing.Size(120, 14)
        Me.lbalDataDal.TabIndex = 0
        Me.lbalDataDal.Text = "Data cosegna dal"
        Me.lbalDataDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnExport)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnAggiorna)
        Me.pnlTop.Controls.Add(Me.btnMinimize)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 3
        '
        'lblConnection
        '
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(365, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(477, 40)
        Me.lblConnection.TabIndex = 31
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExport.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(842, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(44, 40)
        Me.btnExport.TabIndex = 30
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(391, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix - Produzione"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAggiorna
        '
        Me.btnAggiorna.BackColor = System.Drawing.Color.Transparent
        Me.btnAggiorna.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAggiorna.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnAggiorna.FlatAppearance.BorderSize = 0
        Me.btnAggiorna.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAggiorna.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiorna.Image = CType(resources.GetObject("btnAggiorna.Image"), System.Drawing.Image)
        Me.btnAggiorna.Location = New System.Drawing.Point(886, 0)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(44, 40)
        Me.btnAggiorna.TabIndex = 2
        Me.btnAggiorna.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAggiorna.UseVisualStyleBackColor = False
        '
        'btnMinimize
        '
        Me.btnMinimize.BackColor = System.Drawing.Color.Transparent
        Me.btnMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimize.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMinimize.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnMinimize.FlatAppearance.BorderSize = 0
        Me.btnMinimize.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.btnMinimize.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMinimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimize.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimize.Image = CType(resources.GetObject("btnMinimize.Image"), System.Drawing.Image)
        Me.btnMinimize.Location = New System.Drawing.Point(930, 0)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(50, 40)
        Me.btnMinimize.TabIndex = 32
        Me.btnMinimize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMinimize.UseVisualStyleBackColor = False
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 4
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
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
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Numero, Me.Riferimento, Me.Data, Me.Cliente, Me.Destinazione, Me.Stato, Me.Piattaforma, Me.DataConsegna, Me.Importo, Me.Totale, Me.Pagato, Me.icon_view})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.LightGray
        Me.dgDati.Location = New System.Drawing.Point(15, 159)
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
        Me.dgDati.Size = New System.Drawing.Size(995, 523)
        Me.dgDati.TabIndex = 17
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        Me.ID.Width = 80
        '
        'Numero
        '
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Numero.Width = 105
        '
        'Riferimento
        '
        Me.Riferimento.HeaderText = "Riferimento"
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.ReadOnly = True
        Me.Riferimento.Width = 150
        '
        'Data
        '
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Data.Width = 125
        '
        'Cliente
        '
        Me.Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Cliente.HeaderText = "Società"
        Me.Cliente.MinimumWidth = 120
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        Me.Cliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Destinazione
        '
        Me.Destinazione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Destinazione.HeaderText = "Destinazione"
        Me.Destinazione.MinimumWidth = 120
        Me.Destinazione.Name = "Destinazione"
        Me.Destinazione.ReadOnly = True
        Me.Destinazione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stato
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stato.DefaultCellStyle = DataGridViewCellStyle3
        Me.Stato.HeaderText = "Stato"
        Me.Stato.Name = "Stato"
        Me.Stato.ReadOnly = True
        Me.Stato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Stato.Visible = False
        Me.Stato.Width = 80
        '
        'Piattaforma
        '
        Me.Piattaforma.HeaderText = "Piattaforma"
        Me.Piattaforma.Name = "Piattaforma"
        Me.Piattaforma.ReadOnly = True
        Me.Piattaforma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Piattaforma.Width = 105
        '
        'DataConsegna
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataConsegna.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataConsegna.HeaderText = "Data Consegna"
        Me.DataConsegna.Name = "DataConsegna"
        Me.DataConsegna.ReadOnly = True
        Me.DataConsegna.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataConsegna.Width = 110
        '
        'Importo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Importo.HeaderText = "Imponibile"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Visible = False
        '
        'Totale
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Totale.DefaultCellStyle = DataGridViewCellStyle6
        Me.Totale.HeaderText = "Totale"
        Me.Totale.Name = "Totale"
        Me.Totale.ReadOnly = True
        Me.Totale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Totale.Width = 90
        '
        'Pagato
        '
        Me.Pagato.HeaderText = "Pagato"
        Me.Pagato.Name = "Pagato"
        Me.Pagato.ReadOnly = True
        Me.Pagato.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Pagato.Visible = False
        Me.Pagato.Width = 60
        '
        'icon_view
        '
        Me.icon_view.HeaderText = ""
        Me.icon_view.Image = CType(resources.GetObject("icon_view.Image"), System.Drawing.Image)
        Me.icon_view.Name = "icon_view"
        Me.icon_view.ReadOnly = True
        Me.icon_view.Width = 32
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'lblElenco
        '
        Me.lblElenco.AutoSize = True
        Me.lblElenco.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElenco.ForeColor = System.Drawing.Color.Black
        Me.lblElenco.Location = New System.Drawing.Point(12, 142)
        Me.lblElenco.Name = "lblElenco"
        Me.lblElenco.Size = New System.Drawing.Size(141, 14)
        Me.lblElenco.TabIndex = 16
        Me.lblElenco.Text = "Elenco ordini clienti:"
        Me.lblElenco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuForm
        '
        Me.mnuForm.AutoSize = False
        Me.mnuForm.BackColor = System.Drawing.Color.White
        Me.mnuForm.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.mnuClienti, Me.ToolStripMenuItem3, Me.mnuFornitori, Me.ToolStripMenuItem2, Me.mnuProduzione, Me.ToolStripMenuItem10, Me.mnuReport, Me.ToolStripMenuItem4, Me.mnuContabilità, Me.ToolStripMenuItem12, Me.mnuRalveRix, Me.ToolStripMenuItem14})
        Me.mnuForm.Location = New System.Drawing.Point(0, 40)
        Me.mnuForm.Name = "mnuForm"
        Me.mnuForm.Size = New System.Drawing.Size(1024, 30)
        Me.mnuForm.TabIndex = 37
        Me.mnuForm.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem1.Text = "|"
        '
        'mnuClienti
        '
        Me.mnuClienti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnaClienti, Me.mnuPreventivi, Me.mnuCliOrdini, Me.mnuCliDDT, Me.ToolStripMenuItem8, Me.mnuFattureVendita, Me.mnuNotaDiCredito, Me.mnuNotaDiDebito, Me.mnuScadenziarioClienti})
        Me.mnuClienti.Name = "mnuClienti"
        Me.mnuClienti.Size = New System.Drawing.Size(57, 26)
        Me.mnuClienti.Text = "&Clienti"
        '
        'mnuAnaClienti
        '
        Me.mnuAnaClienti.Name = "mnuAnaClienti"
        Me.mnuAnaClienti.Size = New System.Drawing.Size(204, 22)
        Me.mnuAnaClienti.Text = "&Anagrafica"
        '
        'mnuPreventivi
        '
        Me.mnuPreventivi.Name = "mnuPreventivi"
        Me.mnuPreventivi.Size = New System.Drawing.Size(204, 22)
        Me.mnuPreventivi.Text = "&Preventivi"
        '
        'mnuCliOrdini
        '
        Me.mnuCliOrdini.Name = "mnuCliOrdini"
        Me.mnuCliOrdini.Size = New System.Drawing.Size(204, 22)
        Me.mnuCliOrdini.Text = "&Ordini Vendita"
        '
        'mnuCliDDT
        '
        Me.mnuCliDDT.Name = "mnuCliDDT"
        Me.mnuCliDDT.Size = New System.Drawing.Size(204, 22)
        Me.mnuCliDDT.Text = "&Documenti Trasporto"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFattureVendita
        '
        Me.mnuFattureVendita.Name = "mnuFattureVendita"
        Me.mnuFattureVendita.Size = New System.Drawing.Size(204, 22)
        Me.mnuFattureVendita.Text = "&Fatture Vendita"
        '
        'mnuNotaDiCredito
        '
        Me.mnuNotaDiCredito.Name = "mnuNotaDiCredito"
        Me.mnuNotaDiCredito.Size = New System.Drawing.Size(204, 22)
        Me.mnuNotaDiCredito.Text = "&Nota di Credito"
        '
        'mnuNotaDiDebito
        '
        Me.mnuNotaDiDebito.Name = "mnuNotaDiDebito"
        Me.mnuNotaDiDebito.Size = New System.Drawing.Size(204, 22)
        Me.mnuNotaDiDebito.Text = "&Nota di Debito"
        '
        'mnuScadenziarioClienti
        '
        Me.mnuScadenziarioClienti.Name = "mnuScadenziarioClienti"
        Me.mnuScadenziarioClienti.Size = New System.Drawing.Size(204, 22)
        Me.mnuScadenziarioClienti.Text = "&Scadenziario Clienti"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Enabled = False
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem3.Text = "|"
        '
        'mnuFornitori
        '
        Me.mnuFornitori.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnaFornitori, Me.PreventiviToolStripMenuItem, Me.mnuOrdineAcquisti, Me.ToolStripMenuItem9, Me.mnuFattureAcquisti, Me.mnuScadenziarioFornitori})
        Me.mnuFornitori.Name = "mnuFornitori"
        Me.mnuFornitori.Size = New System.Drawing.Size(72, 26)
        Me.mnuFornitori.Text = "&Fornitori"
        '
        'mnuAnaFornitori
        '
        Me.mnuAnaFornitori.Name = "mnuAnaFornitori"
        Me.mnuAnaFornitori.Size = New System.Drawing.Size(207, 22)
        Me.mnuAnaFornitori.Text = "&Anagrafica"
        '
        'PreventiviToolStripMenuItem
        '
        Me.PreventiviToolStripMenuItem.Name = "PreventiviToolStripMenuItem"
        Me.PreventiviToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PreventiviToolStripMenuItem.Text = "&Preventivi"
        '
        'mnuOrdineAcquisti
        '
        Me.mnuOrdineAcquisti.Name = "mnuOrdineAcquisti"
        Me.mnuOrdineAcquisti.Size = New System.Drawing.Size(207, 22)
        Me.mnuOrdineAcquisti.Text = "&Ordine Acquisti"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(204, 6)
        '
        'mnuFattureAcquisti
        '
        Me.mnuFattureAcquisti.Name = "mnuFattureAcquisti"
        Me.mnuFattureAcquisti.Size = New System.Drawing.Size(207, 22)
        Me.mnuFattureAcquisti.Text = "&Fatture Acquisti"
        '
        'mnuScadenziarioFornitori
        '
        Me.mnuScadenziarioFornitori.Name = "mnuScadenziarioFornitori"
        Me.mnuScadenziarioFornitori.Size = New System.Drawing.Size(207, 22)
        Me.mnuScadenziarioFornitori.Text = "&Scadenziario Fornitori"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Enabled = False
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem2.Text = "|"
        '
        'mnuProduzione
        '
        Me.mnuProduzione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProCategorie, Me.mnuProProdotti, Me.mnuListinoClienti, Me.mnuLottiProduzione, Me.ToolStripMenuItem11, Me.mnuProGestioneOrdini, Me.mnuProGestioneProduzione, Me.mnuProInizioProduzione, Me.mnuProduzioneInterna, Me.mnuProSpedizione, Me.mnuProFatturazione, Me.mnuImportEcommerce, Me.ToolStripMenuItem13, Me.mnuProMagazzino, Me.mnuProInventario})
        Me.mnuProduzione.Name = "mnuProduzione"
        Me.mnuProduzione.Size = New System.Drawing.Size(89, 26)
        Me.mnuProduzione.Text = "&Produzione"
        '
        'mnuProCategorie
        '
        Me.mnuProCategorie.Name = "mnuProCategorie"
        Me.mnuProCategorie.Size = New System.Drawing.Size(230, 22)
        Me.mnuProCategorie.Text = "&Categorie"
        '
        'mnuProProdotti
        '
        Me.mnuProProdotti.Name = "mnuProProdotti"
        Me.mnuProProdotti.Size = New System.Drawing.Size(230, 22)
        Me.mnuProProdotti.Text = "&Prodotti"
        '
        'mnuListinoClienti
        '
        Me.mnuListinoClienti.Name = "mnuListinoClienti"
        Me.mnuListinoClienti.Size = New System.Drawing.Size(230, 22)
        Me.mnuListinoClienti.Text = "&Listino Clienti"
        '
        'mnuLottiProduzione
        '
        Me.mnuLottiProduzione.Name = "mnuLottiProduzione"
        Me.mnuLottiProduzione.Size = New System.Drawing.Size(230, 22)
        Me.mnuLottiProduzione.Text = "Lotti &Produzione"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(227, 6)
        '
        'mnuProGestioneOrdini
        '
        Me.mnuProGestioneOrdini.Name = "mnuProGestioneOrdini"
        Me.mnuProGestioneOrdini.Size = New System.Drawing.Size(230, 22)
        Me.mnuProGestioneOrdini.Text = "Gestione &Ordini"
        '
        'mnuProGestioneProduzione
        '
        Me.mnuProGestioneProduzione.Name = "mnuProGestioneProduzione"
        Me.mnuProGestioneProduzione.Size = New System.Drawing.Size(230, 22)
        Me.mnuProGestioneProduzione.Text = "Pianificazione &Produzione"
        '
        'mnuProInizioProduzione
        '
        Me.mnuProInizioProduzione.Name = "mnuProInizioProduzione"
        Me.mnuProInizioProduzione.Size = New System.Drawing.Size(230, 22)
        Me.mnuProInizioProduzione.Text = "&Inizio Produzione"
        '
        'mnuProduzioneInterna
        '
        Me.mnuProduzioneInterna.Name = "mnuProduzioneInterna"
        Me.mnuProduzioneInterna.Size = New System.Drawing.Size(230, 22)
        Me.mnuProduzioneInterna.Text = "Produzione Interna"
        '
        'mnuProSpedizione
        '
        Me.mnuProSpedizione.Name = "mnuProSpedizione"
        Me.mnuProSpedizione.Size = New System.Drawing.Size(230, 22)
        Me.mnuProSpedizione.Text = "Gestione &Spedizione"
        '
        'mnuProFatturazione
        '
        Me.mnuProFatturazione.Name = "mnuProFatturazione"
        Me.mnuProFatturazione.Size = New System.Drawing.Size(230, 22)
        Me.mnuProFatturazione.Text = "Gestione &Fatturazione"
        '
        'mnuImportEcommerce
        '
        Me.mnuImportEcommerce.Name = "mnuImportEcommerce"
        Me.mnuImportEcommerce.Size = New System.Drawing.Size(230, 22)
        Me.mnuImportEcommerce.Text = "Import &Ecommerce"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(227, 6)
        '
        'mnuProMagazzino
        '
        Me.mnuProMagazzino.Name = "mnuProMagazzino"
        Me.mnuProMagazzino.Size = New System.Drawing.Size(230, 22)
        Me.mnuProMagazzino.Text = "Gestione &Magazzino"
        '
        'mnuProInventario
        '
        Me.mnuProInventario.Name = "mnuProInventario"
        Me.mnuProInventario.Size = New System.Drawing.Size(230, 22)
        Me.mnuProInventario.Text = "&Invantario Magazzino"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Enabled = False
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem10.Text = "|"
        '
        'mnuReport
        '
        Me.mnuReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportClienti, Me.mnuRepProduzioneDaOrdini, Me.mnuRepDDT, Me.mnuRepProdotti, Me.mnuReportFornitori})
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Size = New System.Drawing.Size(61, 26)
        Me.mnuReport.Text = "&Report"
        '
        'mnuReportClienti
        '
        Me.mnuReportClienti.Name = "mnuReportClienti"
        Me.mnuReportClienti.Size = New System.Drawing.Size(190, 22)
        Me.mnuReportClienti.Text = "Report Ordini"
        '
        'mnuRepProduzioneDaOrdini
        '
        Me.mnuRepProduzioneDaOrdini.Name = "mnuRepProduzioneDaOrdini"
        Me.mnuRepProduzioneDaOrdini.Size = New System.Drawing.Size(190, 22)
        Me.mnuRepProduzioneDaOrdini.Text = "Report &Produzione"
        '
        'mnuRepDDT
        '
        Me.mnuRepDDT.Name = "mnuRepDDT"
        Me.mnuRepDDT.Size = New System.Drawing.Size(190, 22)
        Me.mnuRepDDT.Text = "Report &DDT"
        '
        'mnuRepProdotti
        '
        Me.mnuRepProdotti.Name = "mnuRepProdotti"
        Me.mnuRepProdotti.Size = New System.Drawing.Size(190, 22)
        Me.mnuRepProdotti.Text = "Report &Prodotti"
        Me.mnuRepProdotti.Visible = False
        '
        'mnuReportFornitori
        '
        Me.mnuReportFornitori.Name = "mnuReportFornitori"
        Me.mnuReportFornitori.Size = New System.Drawing.Size(190, 22)
        Me.mnuReportFornitori.Text = "Report &Fornitori"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Enabled = False
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem4.Text = "|"
        '
        'mnuContabilità
        '
        Me.mnuContabilità.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPianoDeiConti, Me.mnuCausaliContabili, Me.mnuCentriDiCosto, Me.mnuAnalisiConti, Me.mnuDocumentiContabili, Me.ToolStripMenuItem5, Me.mnuFatturazioneElettronica, Me.mnuRegistroCorrispettivi, Me.mnuRegistroIva, Me.mnuBilancioAziendale, Me.ToolStripMenuItem6, Me.mnuChiusuraContabile})
        Me.mnuContabilità.Name = "mnuContabilità"
        Me.mnuContabilità.Size = New System.Drawing.Size(85, 26)
        Me.mnuContabilità.Text = "&Contabilità"
        '
        'mnuPianoDeiConti
        '
        Me.mnuPianoDeiConti.Name = "mnuPianoDeiConti"
        Me.mnuPianoDeiConti.Size = New System.Drawing.Size(203, 22)
        Me.mnuPianoDeiConti.Text = "&Piano dei conti"
        '
        'mnuCausaliContabili
        '
        Me.mnuCausaliContabili.Name = "mnuCausaliContabili"
        Me.mnuCausaliContabili.Size = New System.Drawing.Size(203, 22)
        Me.mnuCausaliContabili.Text = "&Causali Contabili"
        '
        'mnuCentriDiCosto
        '
        Me.mnuCentriDiCosto.Name = "mnuCentriDiCosto"
        Me.mnuCentriDiCosto.Size = New System.Drawing.Size(203, 22)
        Me.mnuCentriDiCosto.Text = "&Centri di Costo"
        '
        'mnuAnalisiConti
        '
        Me.mnuAnalisiConti.Name = "mnuAnalisiConti"
        Me.mnuAnalisiConti.Size = New System.Drawing.Size(203, 22)
        Me.mnuAnalisiConti.Text = "&Analisi Conti"
        '
        'mnuDocumentiContabili
        '
        Me.mnuDocumentiContabili.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDocPrimaNota, Me.mnuDocFatturaVendita, Me.mnuDocFatturaAcquisti})
        Me.mnuDocumentiContabili.Name = "mnuDocumentiContabili"
        Me.mnuDocumentiContabili.Size = New System.Drawing.Size(203, 22)
        Me.mnuDocumentiContabili.Text = "&Documenti Contabili"
        '
        'mnuDocPrimaNota
        '
        Me.mnuDocPrimaNota.Name = "mnuDocPrimaNota"
        Me.mnuDocPrimaNota.Size = New System.Drawing.Size(172, 22)
        Me.mnuDocPrimaNota.Text = "&Prima Nota"
        '
        'mnuDocFatturaVendita
        '
        Me.mnuDocFatturaVendita.Name = "mnuDocFatturaVendita"
        Me.mnuDocFatturaVendita.Size = New System.Drawing.Size(172, 22)
        Me.mnuDocFatturaVendita.Text = "&Fattura Vendita"
        '
        'mnuDocFatturaAcquisti
        '
        Me.mnuDocFatturaAcquisti.Name = "mnuDocFatturaAcquisti"
        Me.mnuDocFatturaAcquisti.Size = New System.Drawing.Size(172, 22)
        Me.mnuDocFatturaAcquisti.Text = "&Fattura Acquisti"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(200, 6)
        '
        'mnuFatturazioneElettronica
        '
        Me.mnuFatturazioneElettronica.Name = "mnuFatturazioneElettronica"
        Me.mnuFatturazioneElettronica.Size = New System.Drawing.Size(203, 22)
        Me.mnuFatturazioneElettronica.Text = "&Registro Fatture SDI"
        '
        'mnuRegistroCorrispettivi
        '
        Me.mnuRegistroCorrispettivi.Name = "mnuRegistroCorrispettivi"
        Me.mnuRegistroCorrispettivi.Size = New System.Drawing.Size(203, 22)
        Me.mnuRegistroCorrispettivi.Text = "&Registro Corrispettivi"
        '
        'mnuRegistroIva
        '
        Me.mnuRegistroIva.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTabellaRegistriIva, Me.mnuTabellaAliquotaIva, Me.ToolStripMenuItem7, Me.mnuStampaRegistroIva, Me.mnuStampaLiquidazioneIva})
        Me.mnuRegistroIva.Name = "mnuRegistroIva"
        Me.mnuRegistroIva.Size = New System.Drawing.Size(203, 22)
        Me.mnuRegistroIva.Text = "&Registro Iva"
        '
        'mnuTabellaRegistriIva
        '
        Me.mnuTabellaRegistriIva.Name = "mnuTabellaRegistriIva"
        Me.mnuTabellaRegistriIva.Size = New System.Drawing.Size(223, 22)
        Me.mnuTabellaRegistriIva.Text = "&Tabella Registri Iva"
        '
        'mnuTabellaAliquotaIva
        '
        Me.mnuTabellaAliquotaIva.Name = "mnuTabellaAliquotaIva"
        Me.mnuTabellaAliquotaIva.Size = New System.Drawing.Size(223, 22)
        Me.mnuTabellaAliquotaIva.Text = "Tabella &Aliquota Iva"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(220, 6)
        '
        'mnuStampaRegistroIva
        '
        Me.mnuStampaRegistroIva.Name = "mnuStampaRegistroIva"
        Me.mnuStampaRegistroIva.Size = New System.Drawing.Size(223, 22)
        Me.mnuStampaRegistroIva.Text = "Stampa &Registro Iva"
        '
        'mnuStampaLiquidazioneIva
        '
        Me.mnuStampaLiquidazioneIva.Name = "mnuStampaLiquidazioneIva"
        Me.mnuStampaLiquidazioneIva.Size = New System.Drawing.Size(223, 22)
        Me.mnuStampaLiquidazioneIva.Text = "Stampa &Liquidazione Iva"
        '
        'mnuBilancioAziendale
        '
        Me.mnuBilancioAziendale.Name = "mnuBilancioAziendale"
        Me.mnuBilancioAziendale.Size = New System.Drawing.Size(203, 22)
        Me.mnuBilancioAziendale.Text = "&Bilancio Aziendale"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(200, 6)
        '
        'mnuChiusuraContabile
        '
        Me.mnuChiusuraContabile.Name = "mnuChiusuraContabile"
        Me.mnuChiusuraContabile.Size = New System.Drawing.Size(203, 22)
        Me.mnuChiusuraContabile.Text = "&Chiusura Contabile"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Enabled = False
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem12.Text = "|"
        '
        'mnuRalveRix
        '
        Me.mnuRalveRix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mnuRalveRix.Name = "mnuRalveRix"
        Me.mnuRalveRix.Size = New System.Drawing.Size(73, 26)
        Me.mnuRalveRix.Text = "&RalveRix"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Enabled = False
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem14.Text = "|"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblAnno)
        Me.Panel1.Controls.Add(Me.lblAzienda)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 744)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 24)
        Me.Panel1.TabIndex = 38
        '
        'lblAnno
        '
        Me.lblAnno.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAnno.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.ForeColor = System.Drawing.Color.Black
        Me.lblAnno.Location = New System.Drawing.Point(783, 0)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.lblAnno.Size = New System.Drawing.Size(241, 24)
        Me.lblAnno.TabIndex = 0
        Me.lblAnno.Text = "Anno"
        Me.lblAnno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAzienda
        '
        Me.lblAzienda.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAzienda.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzienda.ForeColor = System.Drawing.Color.Black
        Me.lblAzienda.Location = New System.Drawing.Point(0, 0)
        Me.lblAzienda.Name = "lblAzienda"
        Me.lblAzienda.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblAzienda.Size = New System.Drawing.Size(579, 24)
        Me.lblAzienda.TabIndex = 1
        Me.lblAzienda.Text = "Azienda"
        Me.lblAzienda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 357)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 35
        Me.picProgress.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(648, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Filtro Cliente"
        '
        'txtFiltroCliente
        '
        Me.txtFiltroCliente.BackColor = System.Drawing.Color.White
        Me.txtFiltroCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFiltroCliente.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtFiltroCliente.Location = New System.Drawing.Point(651, 98)
        Me.txtFiltroCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltroCliente.MaxLength = 11
        Me.txtFiltroCliente.Name = "txtFiltroCliente"
        Me.txtFiltroCliente.Size = New System.Drawing.Size(287, 27)
        Me.txtFiltroCliente.TabIndex = 11
        Me.txtFiltroCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCliente
        '
        Me.btnCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCliente.BackgroundImage = CType(resources.GetObject("btnCliente.BackgroundImage"), System.Drawing.Image)
        Me.btnCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCliente.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCliente.Location = New System.Drawing.Point(944, 98)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(30, 27)
        Me.btnCliente.TabIndex = 12
        Me.btnCliente.TabStop = False
        Me.btnCliente.UseVisualStyleBackColor = False
        '
        'cmbPiattaforma
        '
        Me.cmbPiattaforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPiattaforma.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPiattaforma.ForeColor = System.Drawing.Color.Black
        Me.cmbPiattaforma.FormattingEnabled = True
        Me.cmbPiattaforma.Items.AddRange(New Object() {"- Tutti -", "Ordini Clienti", "Ordini Locali", "Ordini Ecommerce"})
        Me.cmbPiattaforma.Location = New System.Drawing.Point(339, 99)
        Me.cmbPiattaforma.Name = "cmbPiattaforma"
        Me.cmbPiattaforma.Size = New System.Drawing.Size(150, 26)
        Me.cmbPiattaforma.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(336, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 14)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Piattaforma"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(495, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Filtro Numero Ordine"
        '
        'txtNumeroOrdine
        '
        Me.txtNumeroOrdine.BackColor = System.Drawing.Color.White
        Me.txtNumeroOrdine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroOrdine.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtNumeroOrdine.Location = New System.Drawing.Point(495, 98)
        Me.txtNumeroOrdine.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNumeroOrdine.MaxLength = 11
        Me.txtNumeroOrdine.Name = "txtNumeroOrdine"
        Me.txtNumeroOrdine.Size = New System.Drawing.Size(150, 27)
        Me.txtNumeroOrdine.TabIndex = 11
        Me.txtNumeroOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOrdiniCorso
        '
        Me.lblOrdiniCorso.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOrdiniCorso.AutoSize = True
        Me.lblOrdiniCorso.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrdiniCorso.ForeColor = System.Drawing.Color.Black
        Me.lblOrdiniCorso.Location = New System.Drawing.Point(382, 449)
        Me.lblOrdiniCorso.Name = "lblOrdiniCorso"
        Me.lblOrdiniCorso.Size = New System.Drawing.Size(259, 14)
        Me.lblOrdiniCorso.TabIndex = 10
        Me.lblOrdiniCorso.Text = "Attenzione, Non ci sono ordini in corso"
        Me.lblOrdiniCorso.Visible = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(506, 136)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(504, 20)
        Me.lblCount.TabIndex = 16
        Me.lblCount.Text = "count"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLicenza
        '
        Me.lblLicenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLicenza.AutoSize = True
        Me.lblLicenza.BackColor = System.Drawing.Color.White
        Me.lblLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLicenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenza.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLicenza.Location = New System.Drawing.Point(833, 48)
        Me.lblLicenza.Name = "lblLicenza"
        Me.lblLicenza.Size = New System.Drawing.Size(178, 16)
        Me.lblLicenza.TabIndex = 40
        Me.lblLicenza.Text = "LICENZA NON ATTIVA!!!"
        Me.lblLicenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimerImport
        '
        Me.tTimerImport.Enabled = True
        Me.tTimerImport.Interval = 500
        '
        'btnStampaOrdine
        '
        Me.btnStampaOrdine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampaOrdine.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaOrdine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaOrdine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaOrdine.FlatAppearance.BorderSize = 0
        Me.btnStampaOrdine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaOrdine.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampaOrdine.ForeColor = System.Drawing.Color.White
        Me.btnStampaOrdine.Location = New System.Drawing.Point(860, 693)
        Me.btnStampaOrdine.Name = "btnStampaOrdine"
        Me.btnStampaOrdine.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampaOrdine.Size = New System.Drawing.Size(150, 40)
        Me.btnStampaOrdine.TabIndex = 41
        Me.btnStampaOrdine.TabStop = False
        Me.btnStampaOrdine.Text = "&STAMPA ELENCO"
        Me.btnStampaOrdine.UseVisualStyleBackColor = False
        '
        'btnProduzione
        '
        Me.btnProduzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProduzione.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnProduzione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnProduzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProduzione.FlatAppearance.BorderSize = 0
        Me.btnProduzione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProduzione.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnProduzione.ForeColor = System.Drawing.Color.White
        Me.btnProduzione.Location = New System.Drawing.Point(699, 693)
        Me.btnProduzione.Name = "btnProduzione"
        Me.btnProduzione.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnProduzione.Size = New System.Drawing.Size(150, 40)
        Me.btnProduzione.TabIndex = 42
        Me.btnProduzione.TabStop = False
        Me.btnProduzione.Text = "&STAMPA DETTAGLIO"
        Me.btnProduzione.UseVisualStyleBackColor = False
        '
        'btnPrecedente
        '
        Me.btnPrecedente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPrecedente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrecedente.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnPrecedente.FlatAppearance.BorderSize = 0
        Me.btnPrecedente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrecedente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrecedente.ForeColor = System.Drawing.Color.White
        Me.btnPrecedente.Location = New System.Drawing.Point(15, 98)
        Me.btnPrecedente.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrecedente.Name = "btnPrecedente"
        Me.btnPrecedente.Size = New System.Drawing.Size(30, 27)
        Me.btnPrecedente.TabIndex = 43
        Me.btnPrecedente.TabStop = False
        Me.btnPrecedente.Text = "<"
        Me.btnPrecedente.UseVisualStyleBackColor = False
        '
        'btnSuccessivo
        '
        Me.btnSuccessivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSuccessivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSuccessivo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnSuccessivo.FlatAppearance.BorderSize = 0
        Me.btnSuccessivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSuccessivo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuccessivo.ForeColor = System.Drawing.Color.White
        Me.btnSuccessivo.Location = New System.Drawing.Point(303, 98)
        Me.btnSuccessivo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSuccessivo.Name = "btnSuccessivo"
        Me.btnSuccessivo.Size = New System.Drawing.Size(30, 27)
        Me.btnSuccessivo.TabIndex = 44
        Me.btnSuccessivo.TabStop = False
        Me.btnSuccessivo.Text = ">"
        Me.btnSuccessivo.UseVisualStyleBackColor = False
        '
        'btnIniziaProduzione
        '
        Me.btnIniziaProduzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIniziaProduzione.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnIniziaProduzione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIniziaProduzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIniziaProduzione.FlatAppearance.BorderSize = 0
        Me.btnIniziaProduzione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIniziaProduzione.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnIniziaProduzione.ForeColor = System.Drawing.Color.White
        Me.btnIniziaProduzione.Location = New System.Drawing.Point(538, 693)
        Me.btnIniziaProduzione.Name = "btnIniziaProduzione"
        Me.btnIniziaProduzione.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnIniziaProduzione.Size = New System.Drawing.Size(150, 40)
        Me.btnIniziaProduzione.TabIndex = 45
        Me.btnIniziaProduzione.TabStop = False
        Me.btnIniziaProduzione.Text = "&INIZIA PRODUZIONE"
        Me.btnIniziaProduzione.UseVisualStyleBackColor = False
        '
        'btnNuovoOrdine
        '
        Me.btnNuovoOrdine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuovoOrdine.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnNuovoOrdine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovoOrdine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovoOrdine.FlatAppearance.BorderSize = 0
        Me.btnNuovoOrdine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovoOrdine.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovoOrdine.ForeColor = System.Drawing.Color.White
        Me.btnNuovoOrdine.Location = New System.Drawing.Point(378, 693)
        Me.btnNuovoOrdine.Name = "btnNuovoOrdine"
        Me.btnNuovoOrdine.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNuovoOrdine.Size = New System.Drawing.Size(150, 40)
        Me.btnNuovoOrdine.TabIndex = 45
        Me.btnNuovoOrdine.TabStop = False
        Me.btnNuovoOrdine.Text = "NUOVO &ORDINE"
        Me.btnNuovoOrdine.UseVisualStyleBackColor = False
        '
        'frmProduzione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNuovoOrdine)
        Me.Controls.Add(Me.btnIniziaProduzione)
        Me.Controls.Add(Me.btnPrecedente)
        Me.Controls.Add(Me.btnSuccessivo)
        Me.Controls.Add(Me.btnStampaOrdine)
        Me.Controls.Add(Me.btnProduzione)
        Me.Controls.Add(Me.lblLicenza)
        Me.Controls.Add(Me.cmbPiattaforma)
        Me.Controls.Add(Me.btnCliente)
        Me.Controls.Add(Me.txtNumeroOrdine)
        Me.Controls.Add(Me.txtFiltroCliente)
        Me.Controls.Add(Me.lblOrdiniCorso)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mnuForm)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblElenco)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lbalDataDal)
        Me.Controls.Add(Me.lblDataAl)
        Me.Controls.Add(Me.dtData1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtData2)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuForm
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProduzione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Produzione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuForm.ResumeLayout(False)
        Me.mnuForm.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
