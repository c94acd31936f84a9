Partial Class frmRicercaForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRicercaForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.dgView = New System.Windows.Forms.DataGridView()
        Me.edit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txtFilterLabel1 = New System.Windows.Forms.Label()
        Me.txtFilterLabel2 = New System.Windows.Forms.Label()
        Me.txtFilterLabel3 = New System.Windows.Forms.Label()
        Me.txtFilterLabel4 = New System.Windows.Forms.Label()
        Me.txtFilterLabel5 = New System.Windows.Forms.Label()
        Me.pLine = New System.Windows.Forms.Panel()
        Me.pnFilter1 = New System.Windows.Forms.Panel()
        Me.picFilter1 = New System.Windows.Forms.PictureBox()
        Me.pnFilter2 = New System.Windows.Forms.Panel()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.picFilter2 = New System.Windows.Forms.PictureBox()
        Me.pnFilter3 = New System.Windows.Forms.Panel()
        Me.txtFilter3 = New System.Windows.Forms.TextBox()
        Me.picFilter3 = New System.Windows.Forms.PictureBox()
        Me.pnFilter4 = New System.Windows.Forms.Panel()
        Me.txtFilter4 = New System.Windows.Forms.TextBox()
        Me.picFilter4 = New System.Windows.Forms.PictureBox()
        Me.pnFilter5 = New System.Windows.Forms.Panel()
        Me.txtFilter5 = New System.Windows.Forms.TextBox()
        Me.picFilter5 = New System.Windows.Forms.PictureBox()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnImportFit = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.lblTitleBody = New System.Windows.Forms.Label()
        Me.btnImpostazioni = New System.Windows.Forms.Button()
        Me.txtFilterLabel6 = New System.Windows.Forms.Label()
        Me.pnFilter6 = New System.Windows.Forms.Panel()
        Me.txtFilter6 = New System.Windows.Forms.TextBox()
        Me.picFilter6 = New System.Windows.Forms.PictureBox()
        Me.btnWhatsApp = New System.Windows.Forms.Button()
        Me.btnDisponibilitàGiornaliere = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnAllineaMagazzino = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter1.SuspendLayout()
        CType(Me.picFilter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter2.SuspendLayout()
        CType(Me.picFilter2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter3.SuspendLayout()
        CType(Me.picFilter3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter4.SuspendLayout()
        CType(Me.picFilter4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter5.SuspendLayout()
        CType(Me.picFilter5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter6.SuspendLayout()
        CType(Me.picFilter6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblLogin)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 14
        '
        'lblLogin
        '
        Me.lblLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLogin.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogin.ForeColor = System.Drawing.Color.White
        Me.lblLogin.Location = New System.Drawing.Point(620, 13)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(298, 15)
        Me.lblLogin.TabIndex = 21
        Me.lblLogin.Text = "[login]"
        Me.lblLogin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLogin.Visible = False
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
        Me.btnTastiera.TabIndex = 23
        Me.btnTastiera.TabStop = False
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblTitle.Size = New System.Drawing.Size(535, 40)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "RalveRix"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnChiudi.TabIndex = 2
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'dgView
        '
        Me.dgView.AllowUserToAddRows = False
        Me.dgView.AllowUserToDeleteRows = False
        Me.dgView.AllowUserToResizeColumns = False
        Me.dgView.AllowUserToResizeRows = False
        Me.dgView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgView.BackgroundColor = System.Drawing.Color.White
        Me.dgView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgView.ColumnHeadersHeight = 34
        Me.dgView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.edit, Me.delete})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgView.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgView.EnableHeadersVisualStyles = False
        Me.dgView.GridColor = System.Drawing.Color.Silver
        Me.dgView.Location = New System.Drawing.Point(22, 177)
        Me.dgView.MultiSelect = False
        Me.dgView.Name = "dgView"
        Me.dgView.ReadOnly = True
        Me.dgView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgView.RowHeadersVisible = False
        Me.dgView.RowHeadersWidth = 45
        Me.dgView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgView.ShowCellErrors = False
        Me.dgView.ShowCellToolTips = False
        Me.dgView.ShowEditingIcon = False
        Me.dgView.ShowRowErrors = False
        Me.dgView.Size = New System.Drawing.Size(980, 524)
        Me.dgView.TabIndex = 11
        Me.dgView.Visible = False
        '
        'edit
        '
        Me.edit.HeaderText = ""
        Me.edit.Image = CType(resources.GetObject("edit.Image"), System.Drawing.Image)
        Me.edit.MinimumWidth = 36
        Me.edit.Name = "edit"
        Me.edit.ReadOnly = True
        Me.edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.edit.Width = 36
        '
        'delete
        '
        Me.delete.HeaderText = ""
        Me.delete.Image = CType(resources.GetObject("delete.Image"), System.Drawing.Image)
        Me.delete.MinimumWidth = 36
        Me.delete.Name = "delete"
        Me.delete.ReadOnly = True
        Me.delete.Width = 36
        '
        'txtFilter1
        '
        Me.txtFilter1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter1.Location = New System.Drawing.Point(4, 9)
        Me.txtFilter1.Name = "txtFilter1"
        Me.txtFilter1.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter1.TabIndex = 0
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew.FlatAppearance.BorderSize = 0
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.Location = New System.Drawing.Point(857, 716)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(145, 40)
        Me.btnNew.TabIndex = 10
        Me.btnNew.Text = "&NUOVO"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'txtFilterLabel1
        '
        Me.txtFilterLabel1.AutoSize = True
        Me.txtFilterLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel1.Location = New System.Drawing.Point(19, 107)
        Me.txtFilterLabel1.Name = "txtFilterLabel1"
        Me.txtFilterLabel1.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel1.TabIndex = 0
        Me.txtFilterLabel1.Text = "Ricerca per"
        Me.txtFilterLabel1.Visible = False
        '
        'txtFilterLabel2
        '
        Me.txtFilterLabel2.AutoSize = True
        Me.txtFilterLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel2.Location = New System.Drawing.Point(184, 107)
        Me.txtFilterLabel2.Name = "txtFilterLabel2"
        Me.txtFilterLabel2.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel2.TabIndex = 2
        Me.txtFilterLabel2.Text = "Ricerca per"
        Me.txtFilterLabel2.Visible = False
        '
        'txtFilterLabel3
        '
        Me.txtFilterLabel3.AutoSize = True
        Me.txtFilterLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel3.Location = New System.Drawing.Point(349, 107)
        Me.txtFilterLabel3.Name = "txtFilterLabel3"
        Me.txtFilterLabel3.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel3.TabIndex = 4
        Me.txtFilterLabel3.Text = "Ricerca per"
        Me.txtFilterLabel3.Visible = False
        '
        'txtFilterLabel4
        '
        Me.txtFilterLabel4.AutoSize = True
        Me.txtFilterLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel4.Location = New System.Drawing.Point(514, 107)
        Me.txtFilterLabel4.Name = "txtFilterLabel4"
        Me.txtFilterLabel4.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel4.TabIndex = 6
        Me.txtFilterLabel4.Text = "Ricerca per"
        Me.txtFilterLabel4.Visible = False
        '
        'txtFilterLabel5
        '
        Me.txtFilterLabel5.AutoSize = True
        Me.txtFilterLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel5.Location = New System.Drawing.Point(679, 107)
        Me.txtFilterLabel5.Name = "txtFilterLabel5"
        Me.txtFilterLabel5.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel5.TabIndex = 8
        Me.txtFilterLabel5.Text = "Ricerca per"
        Me.txtFilterLabel5.Visible = False
        '
        'pLine
        '
        Me.pLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pLine.BackColor = System.Drawing.Color.Gainsboro
        Me.pLine.Location = New System.Drawing.Point(13, 90)
        Me.pLine.Name = "pLine"
        Me.pLine.Size = New System.Drawing.Size(999, 1)
        Me.pLine.TabIndex = 12
        '
        'pnFilter1
        '
        Me.pnFilter1.BackColor = System.Drawing.Color.White
        Me.pnFilter1.Controls.Add(Me.txtFilter1)
        Me.pnFilter1.Controls.Add(Me.picFilter1)
        Me.pnFilter1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter1.Location = New System.Drawing.Point(22, 125)
        Me.pnFilter1.Name = "pnFilter1"
        Me.pnFilter1.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter1.TabIndex = 1
        Me.pnFilter1.Visible = False
        '
        'picFilter1
        '
        Me.picFilter1.BackColor = System.Drawing.Color.White
        Me.picFilter1.BackgroundImage = CType(resources.GetObject("picFilter1.BackgroundImage"), System.Drawing.Image)
        Me.picFilter1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter1.Location = New System.Drawing.Point(134, 0)
        Me.picFilter1.Name = "picFilter1"
        Me.picFilter1.Size = New System.Drawing.Size(20, 32)
        Me.picFilter1.TabIndex = 28
        Me.picFilter1.TabStop = False
        '
        'pnFilter2
        '
        Me.pnFilter2.BackColor = System.Drawing.Color.White
        Me.pnFilter2.Controls.Add(Me.txtFilter2)
        Me.pnFilter2.Controls.Add(Me.picFilter2)
        Me.pnFilter2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter2.Location = New System.Drawing.Point(187, 125)
        Me.pnFilter2.Name = "pnFilter2"
        Me.pnFilter2.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter2.TabIndex = 1
        Me.pnFilter2.Visible = False
        '
        'txtFilter2
        '
        Me.txtFilter2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter2.Location = New System.Drawing.Point(3, 9)
        Me.txtFilter2.Name = "txtFilter2"
        Me.txtFilter2.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter2.TabIndex = 0
        '
        'picFilter2
        '
        Me.picFilter2.BackColor = System.Drawing.Color.White
        Me.picFilter2.BackgroundImage = CType(resources.GetObject("picFilter2.BackgroundImage"), System.Drawing.Image)
        Me.picFilter2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter2.Location = New System.Drawing.Point(134, 0)
        Me.picFilter2.Name = "picFilter2"
        Me.picFilter2.Size = New System.Drawing.Size(20, 32)
        Me.picFilter2.TabIndex = 28
        Me.picFilter2.TabStop = False
        '
        'pnFilter3
        '
        Me.pnFilter3.BackColor = System.Drawing.Color.White
        Me.pnFilter3.Controls.Add(Me.txtFilter3)
        Me.pnFilter3.Controls.Add(Me.picFilter3)
        Me.pnFilter3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter3.Location = New System.Drawing.Point(352, 125)
        Me.pnFilter3.Name = "pnFilter3"
        Me.pnFilter3.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter3.TabIndex = 1
        Me.pnFilter3.Visible = False
        '
        'txtFilter3
        '
        Me.txtFilter3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter3.Location = New System.Drawing.Point(4, 9)
        Me.txtFilter3.Name = "txtFilter3"
        Me.txtFilter3.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter3.TabIndex = 0
        '
        'picFilter3
        '
        Me.picFilter3.BackColor = System.Drawing.Color.White
        Me.picFilter3.BackgroundImage = CType(resources.GetObject("picFilter3.BackgroundImage"), System.Drawing.Image)
        Me.picFilter3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter3.Location = New System.Drawing.Point(134, 0)
        Me.picFilter3.Name = "picFilter3"
        Me.picFilter3.Size = New System.Drawing.Size(20, 32)
        Me.picFilter3.TabIndex = 28
        Me.picFilter3.TabStop = False
        '
        'pnFilter4
        '
        Me.pnFilter4.BackColor = System.Drawing.Color.White
        Me.pnFilter4.Controls.Add(Me.txtFilter4)
        Me.pnFilter4.Controls.Add(Me.picFilter4)
        Me.pnFilter4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter4.Location = New System.Drawing.Point(517, 125)
        Me.pnFilter4.Name = "pnFilter4"
        Me.pnFilter4.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter4.TabIndex = 1
        Me.pnFilter4.Visible = False
        '
        'txtFilter4
        '
        Me.txtFilter4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter4.Location = New System.Drawing.Point(4, 9)
        Me.txtFilter4.Name = "txtFilter4"
        Me.txtFilter4.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter4.TabIndex = 0
        '
        'picFilter4
        '
        Me.picFilter4.BackColor = System.Drawing.Color.White
        Me.picFilter4.BackgroundImage = CType(resources.GetObject("picFilter4.BackgroundImage"), System.Drawing.Image)
        Me.picFilter4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter4.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter4.Location = New System.Drawing.Point(134, 0)
        Me.picFilter4.Name = "picFilter4"
        Me.picFilter4.Size = New System.Drawing.Size(20, 32)
        Me.picFilter4.TabIndex = 28
        Me.picFilter4.TabStop = False
        '
        'pnFilter5
        '
        Me.pnFilter5.BackColor = System.Drawing.Color.White
        Me.pnFilter5.Controls.Add(Me.txtFilter5)
        Me.pnFilter5.Controls.Add(Me.picFilter5)
        Me.pnFilter5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter5.Location = New System.Drawing.Point(682, 125)
        Me.pnFilter5.Name = "pnFilter5"
        Me.pnFilter5.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter5.TabIndex = 1
        Me.pnFilter5.Visible = False
        '
        'txtFilter5
        '
        Me.txtFilter5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter5.Location = New System.Drawing.Point(4, 9)
        Me.txtFilter5.Name = "txtFilter5"
        Me.txtFilter5.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter5.TabIndex = 0
        '
        'picFilter5
        '
        Me.picFilter5.BackColor = System.Drawing.Color.White
        Me.picFilter5.BackgroundImage = CType(resources.GetObject("picFilter5.BackgroundImage"), System.Drawing.Image)
        Me.picFilter5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter5.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter5.Location = New System.Drawing.Point(134, 0)
        Me.picFilter5.Name = "picFilter5"
        Me.picFilter5.Size = New System.Drawing.Size(20, 32)
        Me.picFilter5.TabIndex = 28
        Me.picFilter5.TabStop = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'lblConnection
        '
        Me.lblConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(617, 46)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(395, 40)
        Me.lblConnection.TabIndex = 15
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'btnImportFit
        '
        Me.btnImportFit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnImportFit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImportFit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportFit.FlatAppearance.BorderSize = 0
        Me.btnImportFit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportFit.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnImportFit.ForeColor = System.Drawing.Color.White
        Me.btnImportFit.Location = New System.Drawing.Point(22, 716)
        Me.btnImportFit.Name = "btnImportFit"
        Me.btnImportFit.Size = New System.Drawing.Size(145, 40)
        Me.btnImportFit.TabIndex = 10
        Me.btnImportFit.Tag = "F"
        Me.btnImportFit.Text = "&AGGIORNA FIT"
        Me.btnImportFit.UseVisualStyleBackColor = False
        Me.btnImportFit.Visible = False
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(701, 716)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(145, 40)
        Me.btnStampa.TabIndex = 10
        Me.btnStampa.Text = "&STAMPA"
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'lblTitleBody
        '
        Me.lblTitleBody.AutoSize = True
        Me.lblTitleBody.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleBody.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTitleBody.Location = New System.Drawing.Point(10, 64)
        Me.lblTitleBody.Name = "lblTitleBody"
        Me.lblTitleBody.Size = New System.Drawing.Size(110, 25)
        Me.lblTitleBody.TabIndex = 13
        Me.lblTitleBody.Text = "RalveRix ..."
        '
        'btnImpostazioni
        '
        Me.btnImpostazioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostazioni.BackColor = System.Drawing.Color.Teal
        Me.btnImpostazioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImpostazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImpostazioni.FlatAppearance.BorderSize = 0
        Me.btnImpostazioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImpostazioni.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnImpostazioni.ForeColor = System.Drawing.Color.White
        Me.btnImpostazioni.Location = New System.Drawing.Point(545, 716)
        Me.btnImpostazioni.Name = "btnImpostazioni"
        Me.btnImpostazioni.Size = New System.Drawing.Size(145, 40)
        Me.btnImpostazioni.TabIndex = 17
        Me.btnImpostazioni.Tag = "I"
        Me.btnImpostazioni.Text = "&IMPOSTAZIONI"
        Me.btnImpostazioni.UseVisualStyleBackColor = False
        Me.btnImpostazioni.Visible = False
        '
        'txtFilterLabel6
        '
        Me.txtFilterLabel6.AutoSize = True
        Me.txtFilterLabel6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtFilterLabel6.Location = New System.Drawing.Point(844, 107)
        Me.txtFilterLabel6.Name = "txtFilterLabel6"
        Me.txtFilterLabel6.Size = New System.Drawing.Size(70, 15)
        Me.txtFilterLabel6.TabIndex = 8
        Me.txtFilterLabel6.Text = "Ricerca per"
        Me.txtFilterLabel6.Visible = False
        '
        'pnFilter6
        '
        Me.pnFilter6.BackColor = System.Drawing.Color.White
        Me.pnFilter6.Controls.Add(Me.txtFilter6)
        Me.pnFilter6.Controls.Add(Me.picFilter6)
        Me.pnFilter6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter6.Location = New System.Drawing.Point(847, 125)
        Me.pnFilter6.Name = "pnFilter6"
        Me.pnFilter6.Size = New System.Drawing.Size(154, 32)
        Me.pnFilter6.TabIndex = 1
        Me.pnFilter6.Visible = False
        '
        'txtFilter6
        '
        Me.txtFilter6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFilter6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter6.Location = New System.Drawing.Point(4, 9)
        Me.txtFilter6.Name = "txtFilter6"
        Me.txtFilter6.Size = New System.Drawing.Size(128, 18)
        Me.txtFilter6.TabIndex = 0
        '
        'picFilter6
        '
        Me.picFilter6.BackColor = System.Drawing.Color.White
        Me.picFilter6.BackgroundImage = CType(resources.GetObject("picFilter6.BackgroundImage"), System.Drawing.Image)
        Me.picFilter6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter6.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter6.Location = New System.Drawing.Point(134, 0)
        Me.picFilter6.Name = "picFilter6"
        Me.picFilter6.Size = New System.Drawing.Size(20, 32)
        Me.picFilter6.TabIndex = 28
        Me.picFilter6.TabStop = False
        '
        'btnWhatsApp
        '
        Me.btnWhatsApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWhatsApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.btnWhatsApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWhatsApp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWhatsApp.FlatAppearance.BorderSize = 0
        Me.btnWhatsApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhatsApp.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnWhatsApp.ForeColor = System.Drawing.Color.White
        Me.btnWhatsApp.Location = New System.Drawing.Point(389, 717)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnWhatsApp.Size = New System.Drawing.Size(145, 40)
        Me.btnWhatsApp.TabIndex = 18
        Me.btnWhatsApp.TabStop = False
        Me.btnWhatsApp.Tag = "W"
        Me.btnWhatsApp.Text = "&MARKETING"
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        Me.btnWhatsApp.Visible = False
        '
        'btnDisponibilitàGiornaliere
        '
        Me.btnDisponibilitàGiornaliere.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDisponibilitàGiornaliere.BackColor = System.Drawing.Color.PaleVioletRed
        Me.btnDisponibilitàGiornaliere.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDisponibilitàGiornaliere.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDisponibilitàGiornaliere.FlatAppearance.BorderSize = 0
        Me.btnDisponibilitàGiornaliere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDisponibilitàGiornaliere.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnDisponibilitàGiornaliere.ForeColor = System.Drawing.Color.White
        Me.btnDisponibilitàGiornaliere.Location = New System.Drawing.Point(233, 717)
        Me.btnDisponibilitàGiornaliere.Name = "btnDisponibilitàGiornaliere"
        Me.btnDisponibilitàGiornaliere.Size = New System.Drawing.Size(145, 40)
        Me.btnDisponibilitàGiornaliere.TabIndex = 19
        Me.btnDisponibilitàGiornaliere.Text = "&DISP. GIORNALIERE"
        Me.btnDisponibilitàGiornaliere.UseVisualStyleBackColor = False
        Me.btnDisponibilitàGiornaliere.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.MinimumWidth = 8
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.Width = 32
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.MinimumWidth = 8
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 32
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 319)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 16
        Me.picProgress.TabStop = False
        '
        'btnAllineaMagazzino
        '
        Me.btnAllineaMagazzino.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAllineaMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAllineaMagazzino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAllineaMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAllineaMagazzino.FlatAppearance.BorderSize = 0
        Me.btnAllineaMagazzino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllineaMagazzino.Font = New System.Drawing.Font("Segoe UI Semibold", 8.75!, System.Drawing.FontStyle.Bold)
        Me.btnAllineaMagazzino.ForeColor = System.Drawing.Color.White
        Me.btnAllineaMagazzino.Location = New System.Drawing.Point(816, 44)
        Me.btnAllineaMagazzino.Name = "btnAllineaMagazzino"
        Me.btnAllineaMagazzino.Size = New System.Drawing.Size(186, 40)
        Me.btnAllineaMagazzino.TabIndex = 20
        Me.btnAllineaMagazzino.Tag = "A"
        Me.btnAllineaMagazzino.Text = "&ALLINEA MAGAZZINO"
        Me.btnAllineaMagazzino.UseVisualStyleBackColor = False
        Me.btnAllineaMagazzino.Visible = False
        '
        'frmRicercaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnAllineaMagazzino)
        Me.Controls.Add(Me.btnDisponibilitàGiornaliere)
        Me.Controls.Add(Me.btnWhatsApp)
        Me.Controls.Add(Me.btnImpostazioni)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.lblConnection)
        Me.Controls.Add(Me.pnFilter6)
        Me.Controls.Add(Me.pnFilter5)
        Me.Controls.Add(Me.pnFilter4)
        Me.Controls.Add(Me.pnFilter3)
        Me.Controls.Add(Me.pnFilter2)
        Me.Controls.Add(Me.pnFilter1)
        Me.Controls.Add(Me.txtFilterLabel6)
        Me.Controls.Add(Me.pLine)
        Me.Controls.Add(Me.txtFilterLabel5)
        Me.Controls.Add(Me.txtFilterLabel4)
        Me.Controls.Add(Me.txtFilterLabel3)
        Me.Controls.Add(Me.txtFilterLabel2)
        Me.Controls.Add(Me.lblTitleBody)
        Me.Controls.Add(Me.txtFilterLabel1)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.btnImportFit)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.dgView)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmRicercaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter1.ResumeLayout(False)
        Me.pnFilter1.PerformLayout()
        CType(Me.picFilter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter2.ResumeLayout(False)
        Me.pnFilter2.PerformLayout()
        CType(Me.picFilter2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter3.ResumeLayout(False)
        Me.pnFilter3.PerformLayout()
        CType(Me.picFilter3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter4.ResumeLayout(False)
        Me.pnFilter4.PerformLayout()
        CType(Me.picFilter4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter5.ResumeLayout(False)
        Me.pnFilter5.PerformLayout()
        CType(Me.picFilter5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter6.ResumeLayout(False)
        Me.pnFilter6.PerformLayout()
        CType(Me.picFilter6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
