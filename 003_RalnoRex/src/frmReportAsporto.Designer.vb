<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportAsporto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportAsporto))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtDataAl = New System.Windows.Forms.DateTimePicker()
        Me.dtDataDal = New System.Windows.Forms.DateTimePicker()
        Me.lblAl = New System.Windows.Forms.Label()
        Me.lblDal = New System.Windows.Forms.Label()
        Me.cmbTipoDocumento = New System.Windows.Forms.ComboBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.cmbPagato = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPagato = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnStampaPDF = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.icon_ordine = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ID_ORD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ORAORDINE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUMERO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CLIENTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TELEFONO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PAGATO = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lblTotaleOrdini = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtDataAl
        '
        Me.dtDataAl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtDataAl.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataAl.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataAl.CalendarTitleBackColor = System.Drawing.SystemColors.ControlText
        Me.dtDataAl.CalendarTitleForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.dtDataAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataAl.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataAl.Location = New System.Drawing.Point(138, 65)
        Me.dtDataAl.Name = "dtDataAl"
        Me.dtDataAl.Size = New System.Drawing.Size(120, 22)
        Me.dtDataAl.TabIndex = 3
        '
        'dtDataDal
        '
        Me.dtDataDal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtDataDal.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataDal.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataDal.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtDataDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataDal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataDal.Location = New System.Drawing.Point(12, 65)
        Me.dtDataDal.Name = "dtDataDal"
        Me.dtDataDal.Size = New System.Drawing.Size(120, 22)
        Me.dtDataDal.TabIndex = 2
        '
        'lblAl
        '
        Me.lblAl.AutoSize = True
        Me.lblAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblAl.Location = New System.Drawing.Point(135, 48)
        Me.lblAl.Name = "lblAl"
        Me.lblAl.Size = New System.Drawing.Size(54, 14)
        Me.lblAl.TabIndex = 2
        Me.lblAl.Text = "Data al"
        Me.lblAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDal
        '
        Me.lblDal.AutoSize = True
        Me.lblDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblDal.Location = New System.Drawing.Point(9, 48)
        Me.lblDal.Name = "lblDal"
        Me.lblDal.Size = New System.Drawing.Size(62, 14)
        Me.lblDal.TabIndex = 0
        Me.lblDal.Text = "Data dal"
        Me.lblDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTipoDocumento
        '
        Me.cmbTipoDocumento.BackColor = System.Drawing.Color.White
        Me.cmbTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoDocumento.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoDocumento.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoDocumento.Items.AddRange(New Object() {"Tutti", "Ritiro", "Consegna"})
        Me.cmbTipoDocumento.Location = New System.Drawing.Point(264, 65)
        Me.cmbTipoDocumento.Name = "cmbTipoDocumento"
        Me.cmbTipoDocumento.Size = New System.Drawing.Size(140, 22)
        Me.cmbTipoDocumento.TabIndex = 4
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 2
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(537, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(437, 40)
        Me.lblConnection.TabIndex = 2
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.lblTitolo.Size = New System.Drawing.Size(478, 40)
        Me.lblTitolo.TabIndex = 1
        Me.lblTitolo.Text = "RALVERIX - REPORT ASPORTO && TAKEAWAY"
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
        Me.picLogo.TabIndex = 11
        Me.picLogo.TabStop = False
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
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.ForeColor = System.Drawing.Color.Black
        Me.txtCliente.Location = New System.Drawing.Point(612, 65)
        Me.txtCliente.MaxLength = 0
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(295, 22)
        Me.txtCliente.TabIndex = 10
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.Color.White
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.ForeColor = System.Drawing.Color.Black
        Me.txtNumero.Location = New System.Drawing.Point(486, 65)
        Me.txtNumero.MaxLength = 0
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(120, 22)
        Me.txtNumero.TabIndex = 9
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbPagato
        '
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagato.ForeColor = System.Drawing.Color.Black
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"Tutti", "No", "Si"})
        Me.cmbPagato.Location = New System.Drawing.Point(410, 65)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(70, 22)
        Me.cmbPagato.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(610, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 14)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(483, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 14)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "N° Ordine"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPagato
        '
        Me.lblPagato.AutoSize = True
        Me.lblPagato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblPagato.Location = New System.Drawing.Point(407, 48)
        Me.lblPagato.Name = "lblPagato"
        Me.lblPagato.Size = New System.Drawing.Size(53, 14)
        Me.lblPagato.TabIndex = 9
        Me.lblPagato.Text = "Pagato"
        Me.lblPagato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(261, 48)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(113, 14)
        Me.lblTipo.TabIndex = 4
        Me.lblTipo.Text = "Tipo Documento"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'btnStampaPDF
        '
        Me.btnStampaPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampaPDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaPDF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaPDF.FlatAppearance.BorderSize = 0
        Me.btnStampaPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaPDF.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaPDF.ForeColor = System.Drawing.Color.White
        Me.btnStampaPDF.Location = New System.Drawing.Point(847, 722)
        Me.btnStampaPDF.Name = "btnStampaPDF"
        Me.btnStampaPDF.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampaPDF.Size = New System.Drawing.Size(165, 40)
        Me.btnStampaPDF.TabIndex = 12
        Me.btnStampaPDF.Text = "&STAMPA PDF"
        Me.btnStampaPDF.UseVisualStyleBackColor = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExportExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportExcel.FlatAppearance.BorderSize = 0
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportExcel.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportExcel.Location = New System.Drawing.Point(671, 722)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnExportExcel.Size = New System.Drawing.Size(165, 40)
        Me.btnExportExcel.TabIndex = 14
        Me.btnExportExcel.Text = "&ESPORTA EXCEL"
        Me.btnExportExcel.UseVisualStyleBackColor = False
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(430, 307)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 7
        Me.picProgress.TabStop = False
        '
        'dgDati
        '
        Me.dgDati.AllowUserToAddRows = False
        Me.dgDati.AllowUserToDeleteRows = False
        Me.dgDati.AllowUserToOrderColumns = True
        Me.dgDati.AllowUserToResizeColumns = False
        Me.dgDati.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDati.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDati.BackgroundColor = System.Drawing.Color.White
        Me.dgDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.icon_ordine, Me.ID_ORD, Me.TIPO, Me.ORAORDINE, Me.NUMERO, Me.CLIENTE, Me.TELEFONO, Me.IMPORTO, Me.PAGATO})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.Gainsboro
        Me.dgDati.Location = New System.Drawing.Point(12, 116)
        Me.dgDati.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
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
        Me.dgDati.Size = New System.Drawing.Size(1000, 596)
        Me.dgDati.TabIndex = 54
        '
        'icon_ordine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Transparent
        Me.icon_ordine.DefaultCellStyle = DataGridViewCellStyle4
        Me.icon_ordine.HeaderText = ""
        Me.icon_ordine.MinimumWidth = 8
        Me.icon_ordine.Name = "icon_ordine"
        Me.icon_ordine.ReadOnly = True
        Me.icon_ordine.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.icon_ordine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.icon_ordine.Width = 32
        '
        'ID_ORD
        '
        Me.ID_ORD.HeaderText = "ID_ORD"
        Me.ID_ORD.MinimumWidth = 8
        Me.ID_ORD.Name = "ID_ORD"
        Me.ID_ORD.ReadOnly = True
        Me.ID_ORD.Visible = False
        Me.ID_ORD.Width = 60
        '
        'TIPO
        '
        Me.TIPO.HeaderText = "TIPO"
        Me.TIPO.MinimumWidth = 8
        Me.TIPO.Name = "TIPO"
        Me.TIPO.ReadOnly = True
        '
        'ORAORDINE
        '
        DataGridViewCellStyle5.Format = "t"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ORAORDINE.DefaultCellStyle = DataGridViewCellStyle5
        Me.ORAORDINE.HeaderText = "DATA/ORA"
        Me.ORAORDINE.MinimumWidth = 8
        Me.ORAORDINE.Name = "ORAORDINE"
        Me.ORAORDINE.ReadOnly = True
        Me.ORAORDINE.Width = 180
        '
        'NUMERO
        '
        Me.NUMERO.HeaderText = "NUMERO"
        Me.NUMERO.MinimumWidth = 8
        Me.NUMERO.Name = "NUMERO"
        Me.NUMERO.ReadOnly = True
        Me.NUMERO.Width = 120
        '
        'CLIENTE
        '
        Me.CLIENTE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CLIENTE.HeaderText = "CLIENTE"
        Me.CLIENTE.MinimumWidth = 8
        Me.CLIENTE.Name = "CLIENTE"
        Me.CLIENTE.ReadOnly = True
        '
        'TELEFONO
        '
        Me.TELEFONO.HeaderText = "TELEFONO"
        Me.TELEFONO.MinimumWidth = 8
        Me.TELEFONO.Name = "TELEFONO"
        Me.TELEFONO.ReadOnly = True
        Me.TELEFONO.Width = 120
        '
        'IMPORTO
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IMPORTO.DefaultCellStyle = DataGridViewCellStyle6
        Me.IMPORTO.HeaderText = "IMPORTO"
        Me.IMPORTO.MinimumWidth = 8
        Me.IMPORTO.Name = "IMPORTO"
        Me.IMPORTO.ReadOnly = True
        Me.IMPORTO.Width = 150
        '
        'PAGATO
        '
        Me.PAGATO.HeaderText = "PAGATO"
        Me.PAGATO.Name = "PAGATO"
        Me.PAGATO.ReadOnly = True
        Me.PAGATO.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PAGATO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PAGATO.Width = 60
        '
        'lblTotaleOrdini
        '
        Me.lblTotaleOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotaleOrdini.BackColor = System.Drawing.Color.Transparent
        Me.lblTotaleOrdini.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotaleOrdini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotaleOrdini.Location = New System.Drawing.Point(316, 92)
        Me.lblTotaleOrdini.Name = "lblTotaleOrdini"
        Me.lblTotaleOrdini.Size = New System.Drawing.Size(696, 20)
        Me.lblTotaleOrdini.TabIndex = 56
        Me.lblTotaleOrdini.Text = "[TOTALE]"
        Me.lblTotaleOrdini.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmReportAsporto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTotaleOrdini)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.btnStampaPDF)
        Me.Controls.Add(Me.cmbPagato)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblDal)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAl)
        Me.Controls.Add(Me.lblPagato)
        Me.Controls.Add(Me.dtDataDal)
        Me.Controls.Add(Me.dtDataAl)
        Me.Controls.Add(Me.cmbTipoDocumento)
        Me.Controls.Add(Me.dgDati)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportAsporto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report Fatture / Ricevute Fiscali"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDal As System.Windows.Forms.Label
    Friend WithEvents dtDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAl As System.Windows.Forms.Label
    Friend WithEvents cmbTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents cmbPagato As System.Windows.Forms.ComboBox
    Friend WithEvents lblPagato As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnStampa80 As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStampaPDF As System.Windows.Forms.Button
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents dgDati As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotaleOrdini As System.Windows.Forms.Label
    Friend WithEvents icon_ordine As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ID_ORD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ORAORDINE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NUMERO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CLIENTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TELEFONO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PAGATO As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
