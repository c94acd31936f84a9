Partial Class frmReportFatturePA
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportFatturePA))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.imgSelect = New System.Windows.Forms.DataGridViewImageColumn()
        Me.imgEmail = New System.Windows.Forms.DataGridViewImageColumn()
        Me.imgPdf = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uuid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_des = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Destinatario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SplitPayment = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Pagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatoIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnFileXML = New System.Windows.Forms.Button()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnFattureAcquisto = New System.Windows.Forms.Button()
        Me.btnFattureVendita = New System.Windows.Forms.Button()
        Me.btnSincronizza = New System.Windows.Forms.Button()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.cmbStato = New System.Windows.Forms.ComboBox()
        Me.cmbAnno = New System.Windows.Forms.ComboBox()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnImportaXML = New System.Windows.Forms.Button()
        Me.lblLicenza = New System.Windows.Forms.Label()
        Me.btnStmpaGrid = New System.Windows.Forms.Button()
        Me.lblFattureScartate = New System.Windows.Forms.Label()
        Me.btnXmlToPdf = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnExportInit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitoloFilter = New System.Windows.Forms.Label()
        Me.btnChiudiPopup = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDataDal = New System.Windows.Forms.DateTimePicker()
        Me.txtDataAl = New System.Windows.Forms.DateTimePicker()
        Me.lblRiferimentoAmministrazione = New System.Windows.Forms.Label()
        Me.txtRiferimentoAmministrazione = New System.Windows.Forms.TextBox()
        Me.lblGestioneMagazzino = New System.Windows.Forms.Label()
        Me.cmbPagato = New System.Windows.Forms.ComboBox()
        Me.pnlFilter = New System.Windows.Forms.Panel()
        Me.txtRagioneSociale = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.cmbPagate = New System.Windows.Forms.ComboBox()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFilter.SuspendLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblLog)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 10
        '
        'lblLog
        '
        Me.lblLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLog.BackColor = System.Drawing.Color.Transparent
        Me.lblLog.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLog.ForeColor = System.Drawing.Color.White
        Me.lblLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLog.Location = New System.Drawing.Point(513, 0)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(467, 40)
        Me.lblLog.TabIndex = 1
        Me.lblLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(519, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "Fatturazione Elettronica"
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
        Me.btnChiudi.TabIndex = 2
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 25
        Me.picLogo.TabStop = False
        '
        'dgDati
        '
        Me.dgDati.AllowUserToAddRows = False
        Me.dgDati.AllowUserToDeleteRows = False
        Me.dgDati.AllowUserToResizeColumns = False
        Me.dgDati.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDati.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDati.BackgroundColor = System.Drawing.Color.White
        Me.dgDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgSelect, Me.imgEmail, Me.imgPdf, Me.id_doc, Me.uuid, Me.TipoDocumento, Me.Data, Me.Numero, Me.id_des, Me.Destinatario, Me.Codice, Me.Totale, Me.SplitPayment, Me.Pagato, Me.Stato, Me.StatoIcon})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.LightGray
        Me.dgDati.Location = New System.Drawing.Point(12, 91)
        Me.dgDati.MultiSelect = False
        Me.dgDati.Name = "dgDati"
        Me.dgDati.ReadOnly = True
        Me.dgDati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDati.RowHeadersVisible = False
        Me.dgDati.RowHeadersWidth = 32
        Me.dgDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDati.RowTemplate.Height = 40
        Me.dgDati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDati.ShowCellErrors = False
        Me.dgDati.ShowCellToolTips = False
        Me.dgDati.ShowEditingIcon = False
        Me.dgDati.ShowRowErrors = False
        Me.dgDati.Size = New System.Drawing.Size(1000, 623)
        Me.dgDati.TabIndex = 4
        '
        'imgSelect
        '
        Me.imgSelect.HeaderText = ""
        Me.imgSelect.Image = CType(resources.GetObject("imgSelect.Image"), System.Drawing.Image)
        Me.imgSelect.Name = "imgSelect"
        Me.imgSelect.ReadOnly = True
        Me.imgSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.imgSelect.Width = 32
        '
        'imgEmail
        '
        Me.imgEmail.HeaderText = ""
        Me.imgEmail.Image = CType(resources.GetObject("imgEmail.Image"), System.Drawing.Image)
        Me.imgEmail.Name = "imgEmail"
        Me.imgEmail.ReadOnly = True
        Me.imgEmail.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.imgEmail.Width = 32
        '
        'imgPdf
        '
        Me.imgPdf.HeaderText = ""
        Me.imgPdf.Image = CType(resources.GetObject("imgPdf.Image"), System.Drawing.Image)
        Me.imgPdf.Name = "imgPdf"
        Me.imgPdf.ReadOnly = True
        Me.imgPdf.Width = 32
        '
        'id_doc
        '
        Me.id_doc.HeaderText = "id_doc"
        Me.id_doc.Name = "id_doc"
        Me.id_doc.ReadOnly = True
        Me.id_doc.Visible = False
        '
        'uuid
        '
        Me.uuid.HeaderText = "uuid"
        Me.uuid.Name = "uuid"
        Me.uuid.ReadOnly = True
        Me.uuid.Visible = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.HeaderText = "Tipo"
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TipoDocumento.Visible = False
        Me.TipoDocumento.Width = 50
        '
        'Data
        '
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Data.DefaultCellStyle = DataGridViewCellStyle9
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Data.Width = 130
        '
        'Numero
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Numero.DefaultCellStyle = DataGridViewCellStyle10
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Numero.Width = 140
        '
        'id_des
        '
        Me.id_des.HeaderText = "id_des"
        Me.id_des.Name = "id_des"
        Me.id_des.ReadOnly = True
        Me.id_des.Visible = False
        '
        'Destinatario
        '
        Me.Destinatario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Destinatario.HeaderText = "Destinatario"
        Me.Destinatario.MinimumWidth = 150
        Me.Destinatario.Name = "Destinatario"
        Me.Destinatario.ReadOnly = True
        Me.Destinatario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Codice
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.DefaultCellStyle = DataGridViewCellStyle4
        Me.Codice.HeaderText = "Codice Destinatario"
        Me.Codice.Name = "Codice"
        Me.Codice.ReadOnly = True
        Me.Codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Codice.Width = 165
        '
        'Totale
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Totale.DefaultCellStyle = DataGridViewCellStyle1
        Me.Totale.HeaderText = "Importo"
        Me.Totale.Name = "Totale"
        Me.Totale.ReadOnly = True
        Me.Totale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Totale.Width = 110
        '
        'SplitPayment
        '
        Me.SplitPayment.HeaderText = "Split"
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.ReadOnly = True
        Me.SplitPayment.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SplitPayment.Visible = False
        Me.SplitPayment.Width = 65
        '
        'Pagato
        '
        Me.Pagato.HeaderText = "Pagato"
        Me.Pagato.Name = "Pagato"
        Me.Pagato.ReadOnly = True
        Me.Pagato.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Pagato.Visible = False
        Me.Pagato.Width = 65
        '
        'Stato
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.DefaultCellStyle = DataGridViewCellStyle2
        Me.Stato.HeaderText = "Stato SDI"
        Me.Stato.Name = "Stato"
        Me.Stato.ReadOnly = True
        Me.Stato.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Stato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Stato.Width = 125
        '
        'StatoIcon
        '
        Me.StatoIcon.HeaderText = ""
        Me.StatoIcon.Name = "StatoIcon"
        Me.StatoIcon.ReadOnly = True
        Me.StatoIcon.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StatoIcon.Width = 32
        '
        'btnFileXML
        '
        Me.btnFileXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFileXML.BackColor = System.Drawing.Color.Transparent
        Me.btnFileXML.BackgroundImage = CType(resources.GetObject("btnFileXML.BackgroundImage"), System.Drawing.Image)
        Me.btnFileXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFileXML.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFileXML.FlatAppearance.BorderSize = 0
        Me.btnFileXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileXML.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFileXML.ForeColor = System.Drawing.Color.White
        Me.btnFileXML.Location = New System.Drawing.Point(62, 724)
        Me.btnFileXML.Name = "btnFileXML"
        Me.btnFileXML.Size = New System.Drawing.Size(48, 40)
        Me.btnFileXML.TabIndex = 8
        Me.btnFileXML.UseVisualStyleBackColor = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'btnFattureAcquisto
        '
        Me.btnFattureAcquisto.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFattureAcquisto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFattureAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFattureAcquisto.FlatAppearance.BorderSize = 0
        Me.btnFattureAcquisto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFattureAcquisto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFattureAcquisto.ForeColor = System.Drawing.Color.DimGray
        Me.btnFattureAcquisto.Location = New System.Drawing.Point(212, 51)
        Me.btnFattureAcquisto.Name = "btnFattureAcquisto"
        Me.btnFattureAcquisto.Size = New System.Drawing.Size(180, 40)
        Me.btnFattureAcquisto.TabIndex = 1
        Me.btnFattureAcquisto.Text = "&FATTURE ACQUISTI"
        Me.btnFattureAcquisto.UseVisualStyleBackColor = False
        '
        'btnFattureVendita
        '
        Me.btnFattureVendita.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFattureVendita.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFattureVendita.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFattureVendita.FlatAppearance.BorderSize = 0
        Me.btnFattureVendita.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFattureVendita.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFattureVendita.ForeColor = System.Drawing.Color.White
        Me.btnFattureVendita.Location = New System.Drawing.Point(12, 51)
        Me.btnFattureVendita.Name = "btnFattureVendita"
        Me.btnFattureVendita.Size = New System.Drawing.Size(180, 40)
        Me.btnFattureVendita.TabIndex = 0
        Me.btnFattureVendita.Text = "&FATTURE VENDITA"
        Me.btnFattureVendita.UseVisualStyleBackColor = False
        '
        'btnSincronizza
        '
        Me.btnSincronizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSincronizza.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSincronizza.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSincronizza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSincronizza.FlatAppearance.BorderSize = 0
        Me.btnSincronizza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSincronizza.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSincronizza.ForeColor = System.Drawing.Color.White
        Me.btnSincronizza.Location = New System.Drawing.Point(827, 724)
        Me.btnSincronizza.Name = "btnSincronizza"
        Me.btnSincronizza.Size = New System.Drawing.Size(190, 40)
        Me.btnSincronizza.TabIndex = 6
        Me.btnSincronizza.Text = "&SINCRONIZZA FATTURE"
        Me.btnSincronizza.UseVisualStyleBackColor = False
        '
        'pBar
        '
        Me.pBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pBar.Location = New System.Drawing.Point(12, 674)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(1000, 40)
        Me.pBar.TabIndex = 5
        Me.pBar.Visible = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.BackgroundImage = CType(resources.GetObject("btnExport.BackgroundImage"), System.Drawing.Image)
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(8, 724)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(48, 40)
        Me.btnExport.TabIndex = 7
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'cmbStato
        '
        Me.cmbStato.AllowDrop = True
        Me.cmbStato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStato.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStato.FormattingEnabled = True
        Me.cmbStato.Items.AddRange(New Object() {"FX - Fatture aperte", "FI - Fatture da inviare", "FC - Fatture consegnate", "FA - Fatture accettate", "FS - Fatture scartate", "FT - Visualizza tutto"})
        Me.cmbStato.Location = New System.Drawing.Point(717, 54)
        Me.cmbStato.Name = "cmbStato"
        Me.cmbStato.Size = New System.Drawing.Size(199, 31)
        Me.cmbStato.TabIndex = 3
        '
        'cmbAnno
        '
        Me.cmbAnno.AllowDrop = True
        Me.cmbAnno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAnno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnno.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnno.FormattingEnabled = True
        Me.cmbAnno.Items.AddRange(New Object() {"2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026"})
        Me.cmbAnno.Location = New System.Drawing.Point(621, 54)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(90, 31)
        Me.cmbAnno.TabIndex = 2
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 32
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn2.Width = 32
        '
        'btnImportaXML
        '
        Me.btnImportaXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportaXML.BackColor = System.Drawing.Color.Transparent
        Me.btnImportaXML.BackgroundImage = CType(resources.GetObject("btnImportaXML.BackgroundImage"), System.Drawing.Image)
        Me.btnImportaXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImportaXML.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportaXML.FlatAppearance.BorderSize = 0
        Me.btnImportaXML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportaXML.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportaXML.ForeColor = System.Drawing.Color.White
        Me.btnImportaXML.Location = New System.Drawing.Point(116, 724)
        Me.btnImportaXML.Name = "btnImportaXML"
        Me.btnImportaXML.Size = New System.Drawing.Size(48, 40)
        Me.btnImportaXML.TabIndex = 8
        Me.btnImportaXML.UseVisualStyleBackColor = False
        '
        'lblLicenza
        '
        Me.lblLicenza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLicenza.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenza.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenza.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblLicenza.Location = New System.Drawing.Point(170, 724)
        Me.lblLicenza.Name = "lblLicenza"
        Me.lblLicenza.Size = New System.Drawing.Size(489, 40)
        Me.lblLicenza.TabIndex = 11
        Me.lblLicenza.Text = "[]"
        Me.lblLicenza.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStmpaGrid
        '
        Me.btnStmpaGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStmpaGrid.BackColor = System.Drawing.Color.Transparent
        Me.btnStmpaGrid.BackgroundImage = CType(resources.GetObject("btnStmpaGrid.BackgroundImage"), System.Drawing.Image)
        Me.btnStmpaGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStmpaGrid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStmpaGrid.FlatAppearance.BorderSize = 0
        Me.btnStmpaGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStmpaGrid.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStmpaGrid.ForeColor = System.Drawing.Color.White
        Me.btnStmpaGrid.Location = New System.Drawing.Point(773, 724)
        Me.btnStmpaGrid.Name = "btnStmpaGrid"
        Me.btnStmpaGrid.Size = New System.Drawing.Size(48, 40)
        Me.btnStmpaGrid.TabIndex = 8
        Me.btnStmpaGrid.UseVisualStyleBackColor = False
        '
        'lblFattureScartate
        '
        Me.lblFattureScartate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFattureScartate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFattureScartate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFattureScartate.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFattureScartate.ForeColor = System.Drawing.Color.White
        Me.lblFattureScartate.Location = New System.Drawing.Point(479, 54)
        Me.lblFattureScartate.Name = "lblFattureScartate"
        Me.lblFattureScartate.Size = New System.Drawing.Size(136, 31)
        Me.lblFattureScartate.TabIndex = 11
        Me.lblFattureScartate.Text = "SCARTATE 0"
        Me.lblFattureScartate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFattureScartate.Visible = False
        '
        'btnXmlToPdf
        '
        Me.btnXmlToPdf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXmlToPdf.BackColor = System.Drawing.Color.Transparent
        Me.btnXmlToPdf.BackgroundImage = CType(resources.GetObject("btnXmlToPdf.BackgroundImage"), System.Drawing.Image)
        Me.btnXmlToPdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnXmlToPdf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnXmlToPdf.FlatAppearance.BorderSize = 0
        Me.btnXmlToPdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXmlToPdf.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXmlToPdf.ForeColor = System.Drawing.Color.White
        Me.btnXmlToPdf.Location = New System.Drawing.Point(665, 724)
        Me.btnXmlToPdf.Name = "btnXmlToPdf"
        Me.btnXmlToPdf.Size = New System.Drawing.Size(48, 40)
        Me.btnXmlToPdf.TabIndex = 8
        Me.btnXmlToPdf.UseVisualStyleBackColor = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportExcel.BackgroundImage = CType(resources.GetObject("btnExportExcel.BackgroundImage"), System.Drawing.Image)
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExportExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportExcel.FlatAppearance.BorderSize = 0
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportExcel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportExcel.Location = New System.Drawing.Point(719, 724)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(48, 40)
        Me.btnExportExcel.TabIndex = 8
        Me.btnExportExcel.UseVisualStyleBackColor = False
        '
        'btnFilter
        '
        Me.btnFilter.BackColor = System.Drawing.Color.Silver
        Me.btnFilter.BackgroundImage = CType(resources.GetObject("btnFilter.BackgroundImage"), System.Drawing.Image)
        Me.btnFilter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFilter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFilter.FlatAppearance.BorderSize = 0
        Me.btnFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFilter.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter.ForeColor = System.Drawing.Color.DimGray
        Me.btnFilter.Location = New System.Drawing.Point(413, 51)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(48, 40)
        Me.btnFilter.TabIndex = 1
        Me.btnFilter.UseVisualStyleBackColor = False
        '
        'btnExportInit
        '
        Me.btnExportInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnExportInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExportInit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportInit.FlatAppearance.BorderSize = 0
        Me.btnExportInit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportInit.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnExportInit.ForeColor = System.Drawing.Color.White
        Me.btnExportInit.Location = New System.Drawing.Point(79, 234)
        Me.btnExportInit.Name = "btnExportInit"
        Me.btnExportInit.Size = New System.Drawing.Size(206, 40)
        Me.btnExportInit.TabIndex = 6
        Me.btnExportInit.Tag = "E"
        Me.btnExportInit.Text = "&ESPORTA FATTURE"
        Me.btnExportInit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.lblTitoloFilter)
        Me.Panel1.Controls.Add(Me.btnChiudiPopup)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(377, 40)
        Me.Panel1.TabIndex = 11
        '
        'lblTitoloFilter
        '
        Me.lblTitoloFilter.BackColor = System.Drawing.Color.Transparent
        Me.lblTitoloFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitoloFilter.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitoloFilter.ForeColor = System.Drawing.Color.Black
        Me.lblTitoloFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitoloFilter.Location = New System.Drawing.Point(44, 0)
        Me.lblTitoloFilter.Name = "lblTitoloFilter"
        Me.lblTitoloFilter.Size = New System.Drawing.Size(289, 40)
        Me.lblTitoloFilter.TabIndex = 0
        Me.lblTitoloFilter.Text = "ESPORTA FATTURE"
        Me.lblTitoloFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChiudiPopup
        '
        Me.btnChiudiPopup.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudiPopup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudiPopup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudiPopup.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudiPopup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudiPopup.FlatAppearance.BorderSize = 0
        Me.btnChiudiPopup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnChiudiPopup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudiPopup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudiPopup.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudiPopup.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudiPopup.Location = New System.Drawing.Point(333, 0)
        Me.btnChiudiPopup.Name = "btnChiudiPopup"
        Me.btnChiudiPopup.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudiPopup.TabIndex = 2
        Me.btnChiudiPopup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudiPopup.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(44, 40)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Data dal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(189, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Data al"
        '
        'txtDataDal
        '
        Me.txtDataDal.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataDal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataDal.Location = New System.Drawing.Point(16, 74)
        Me.txtDataDal.Name = "txtDataDal"
        Me.txtDataDal.Size = New System.Drawing.Size(170, 27)
        Me.txtDataDal.TabIndex = 13
        '
        'txtDataAl
        '
        Me.txtDataAl.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataAl.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataAl.Location = New System.Drawing.Point(192, 74)
        Me.txtDataAl.Name = "txtDataAl"
        Me.txtDataAl.Size = New System.Drawing.Size(170, 27)
        Me.txtDataAl.TabIndex = 15
        '
        'lblRiferimentoAmministrazione
        '
        Me.lblRiferimentoAmministrazione.AutoSize = True
        Me.lblRiferimentoAmministrazione.BackColor = System.Drawing.Color.Transparent
        Me.lblRiferimentoAmministrazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblRiferimentoAmministrazione.ForeColor = System.Drawing.Color.Black
        Me.lblRiferimentoAmministrazione.Location = New System.Drawing.Point(13, 114)
        Me.lblRiferimentoAmministrazione.Name = "lblRiferimentoAmministrazione"
        Me.lblRiferimentoAmministrazione.Size = New System.Drawing.Size(261, 18)
        Me.lblRiferimentoAmministrazione.TabIndex = 16
        Me.lblRiferimentoAmministrazione.Text = "Riferimento Amministrazione"
        '
        'txtRiferimentoAmministrazione
        '
        Me.txtRiferimentoAmministrazione.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.txtRiferimentoAmministrazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRiferimentoAmministrazione.BackColor = System.Drawing.Color.White
        Me.txtRiferimentoAmministrazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRiferimentoAmministrazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimentoAmministrazione.ForeColor = System.Drawing.Color.Black
        Me.txtRiferimentoAmministrazione.Location = New System.Drawing.Point(16, 134)
        Me.txtRiferimentoAmministrazione.MaxLength = 25
        Me.txtRiferimentoAmministrazione.Name = "txtRiferimentoAmministrazione"
        Me.txtRiferimentoAmministrazione.Size = New System.Drawing.Size(272, 27)
        Me.txtRiferimentoAmministrazione.TabIndex = 17
        Me.txtRiferimentoAmministrazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGestioneMagazzino
        '
        Me.lblGestioneMagazzino.AutoSize = True
        Me.lblGestioneMagazzino.BackColor = System.Drawing.Color.Transparent
        Me.lblGestioneMagazzino.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblGestioneMagazzino.ForeColor = System.Drawing.Color.Black
        Me.lblGestioneMagazzino.Location = New System.Drawing.Point(291, 113)
        Me.lblGestioneMagazzino.Name = "lblGestioneMagazzino"
        Me.lblGestioneMagazzino.Size = New System.Drawing.Size(71, 18)
        Me.lblGestioneMagazzino.TabIndex = 22
        Me.lblGestioneMagazzino.Text = "Pagato"
        '
        'cmbPagato
        '
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbPagato.ForeColor = System.Drawing.Color.Black
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbPagato.Location = New System.Drawing.Point(294, 134)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(68, 26)
        Me.cmbPagato.TabIndex = 23
        '
        'pnlFilter
        '
        Me.pnlFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFilter.Controls.Add(Me.cmbPagato)
        Me.pnlFilter.Controls.Add(Me.lblGestioneMagazzino)
        Me.pnlFilter.Controls.Add(Me.txtRagioneSociale)
        Me.pnlFilter.Controls.Add(Me.txtRiferimentoAmministrazione)
        Me.pnlFilter.Controls.Add(Me.Label2)
        Me.pnlFilter.Controls.Add(Me.lblRiferimentoAmministrazione)
        Me.pnlFilter.Controls.Add(Me.txtDataAl)
        Me.pnlFilter.Controls.Add(Me.txtDataDal)
        Me.pnlFilter.Controls.Add(Me.Label3)
        Me.pnlFilter.Controls.Add(Me.Label1)
        Me.pnlFilter.Controls.Add(Me.Panel1)
        Me.pnlFilter.Controls.Add(Me.btnExportInit)
        Me.pnlFilter.Location = New System.Drawing.Point(320, 284)
        Me.pnlFilter.Name = "pnlFilter"
        Me.pnlFilter.Size = New System.Drawing.Size(379, 286)
        Me.pnlFilter.TabIndex = 12
        Me.pnlFilter.Visible = False
        '
        'txtRagioneSociale
        '
        Me.txtRagioneSociale.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.txtRagioneSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRagioneSociale.BackColor = System.Drawing.Color.White
        Me.txtRagioneSociale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRagioneSociale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRagioneSociale.ForeColor = System.Drawing.Color.Black
        Me.txtRagioneSociale.Location = New System.Drawing.Point(16, 194)
        Me.txtRagioneSociale.MaxLength = 25
        Me.txtRagioneSociale.Name = "txtRagioneSociale"
        Me.txtRagioneSociale.Size = New System.Drawing.Size(346, 27)
        Me.txtRagioneSociale.TabIndex = 17
        Me.txtRagioneSociale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(13, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 18)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Ragione Sociale"
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 324)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 13
        Me.picProgress.TabStop = False
        '
        'cmbPagate
        '
        Me.cmbPagate.AllowDrop = True
        Me.cmbPagate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPagate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagate.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagate.FormattingEnabled = True
        Me.cmbPagate.Items.AddRange(New Object() {"Tutte", "Pagate No", "Pagate Si"})
        Me.cmbPagate.Location = New System.Drawing.Point(922, 54)
        Me.cmbPagate.Name = "cmbPagate"
        Me.cmbPagate.Size = New System.Drawing.Size(90, 31)
        Me.cmbPagate.TabIndex = 2
        '
        'frmReportFatturePA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnXmlToPdf)
        Me.Controls.Add(Me.pnlFilter)
        Me.Controls.Add(Me.cmbPagate)
        Me.Controls.Add(Me.cmbAnno)
        Me.Controls.Add(Me.cmbStato)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.btnSincronizza)
        Me.Controls.Add(Me.btnFattureVendita)
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.btnFattureAcquisto)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.btnStmpaGrid)
        Me.Controls.Add(Me.btnImportaXML)
        Me.Controls.Add(Me.btnFileXML)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblFattureScartate)
        Me.Controls.Add(Me.lblLicenza)
        Me.Controls.Add(Me.picProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportFatturePA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gestione Fatture Elettroniche"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilter.PerformLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
