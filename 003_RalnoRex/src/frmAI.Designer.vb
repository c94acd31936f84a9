<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAI
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAI))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picAiLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.pnFilter3 = New System.Windows.Forms.Panel()
        Me.txtAiPrompt = New System.Windows.Forms.TextBox()
        Me.picFilter3 = New System.Windows.Forms.PictureBox()
        Me.txtFilterLabel3 = New System.Windows.Forms.Label()
        Me.dgView = New System.Windows.Forms.DataGridView()
        Me.edit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ai_text = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnAi_5 = New System.Windows.Forms.Button()
        Me.lblFunzioni = New System.Windows.Forms.Label()
        Me.btnAi_6 = New System.Windows.Forms.Button()
        Me.btnAi_2 = New System.Windows.Forms.Button()
        Me.btnAi_3 = New System.Windows.Forms.Button()
        Me.btnAi_4 = New System.Windows.Forms.Button()
        Me.btnAi_08 = New System.Windows.Forms.Button()
        Me.btnAi_07 = New System.Windows.Forms.Button()
        Me.btnAi_09 = New System.Windows.Forms.Button()
        Me.btnAi_10 = New System.Windows.Forms.Button()
        Me.btnAi_12 = New System.Windows.Forms.Button()
        Me.btnAi_11 = New System.Windows.Forms.Button()
        Me.btnAi_13 = New System.Windows.Forms.Button()
        Me.lblLicenza = New System.Windows.Forms.Label()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnAi_1 = New System.Windows.Forms.Button()
        Me.lblSetting = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picAiLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFilter3.SuspendLayout()
        CType(Me.picFilter3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picAiLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 19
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
        Me.btnTastiera.Image = My.Resources.Resources.app_icon_keyboard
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
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(930, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix AI - Intelligenza Artificiale"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAiLogo
        '
        Me.picAiLogo.BackColor = System.Drawing.Color.Transparent
        Me.picAiLogo.BackgroundImage = CType(resources.GetObject("picAiLogo.BackgroundImage"), System.Drawing.Image)
        Me.picAiLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAiLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAiLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picAiLogo.Location = New System.Drawing.Point(0, 0)
        Me.picAiLogo.Name = "picAiLogo"
        Me.picAiLogo.Size = New System.Drawing.Size(44, 40)
        Me.picAiLogo.TabIndex = 12
        Me.picAiLogo.TabStop = False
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
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 3
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'pnFilter3
        '
        Me.pnFilter3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnFilter3.BackColor = System.Drawing.Color.White
        Me.pnFilter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFilter3.Controls.Add(Me.txtAiPrompt)
        Me.pnFilter3.Controls.Add(Me.picFilter3)
        Me.pnFilter3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnFilter3.Location = New System.Drawing.Point(277, 715)
        Me.pnFilter3.Name = "pnFilter3"
        Me.pnFilter3.Size = New System.Drawing.Size(445, 32)
        Me.pnFilter3.TabIndex = 1
        '
        'txtAiPrompt
        '
        Me.txtAiPrompt.BackColor = System.Drawing.Color.White
        Me.txtAiPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAiPrompt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAiPrompt.ForeColor = System.Drawing.Color.Black
        Me.txtAiPrompt.Location = New System.Drawing.Point(4, 5)
        Me.txtAiPrompt.Name = "txtAiPrompt"
        Me.txtAiPrompt.Size = New System.Drawing.Size(397, 18)
        Me.txtAiPrompt.TabIndex = 0
        '
        'picFilter3
        '
        Me.picFilter3.BackColor = System.Drawing.Color.White
        Me.picFilter3.BackgroundImage = CType(resources.GetObject("picFilter3.BackgroundImage"), System.Drawing.Image)
        Me.picFilter3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picFilter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.picFilter3.Location = New System.Drawing.Point(407, 0)
        Me.picFilter3.Name = "picFilter3"
        Me.picFilter3.Size = New System.Drawing.Size(36, 30)
        Me.picFilter3.TabIndex = 28
        Me.picFilter3.TabStop = False
        '
        'txtFilterLabel3
        '
        Me.txtFilterLabel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFilterLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilterLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFilterLabel3.Location = New System.Drawing.Point(277, 694)
        Me.txtFilterLabel3.Name = "txtFilterLabel3"
        Me.txtFilterLabel3.Size = New System.Drawing.Size(444, 15)
        Me.txtFilterLabel3.TabIndex = 0
        Me.txtFilterLabel3.Text = "Chiedi a RalveRix AI"
        Me.txtFilterLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.dgView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgView.ColumnHeadersHeight = 32
        Me.dgView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgView.ColumnHeadersVisible = False
        Me.dgView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.edit, Me.ai_text})
        Me.dgView.EnableHeadersVisualStyles = False
        Me.dgView.GridColor = System.Drawing.Color.Gainsboro
        Me.dgView.Location = New System.Drawing.Point(152, 56)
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
        Me.dgView.Size = New System.Drawing.Size(664, 630)
        Me.dgView.TabIndex = 18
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
        'ai_text
        '
        Me.ai_text.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ai_text.DefaultCellStyle = DataGridViewCellStyle15
        Me.ai_text.HeaderText = "ai_text"
        Me.ai_text.Name = "ai_text"
        Me.ai_text.ReadOnly = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.MinimumWidth = 36
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.Width = 36
        '
        'btnAi_5
        '
        Me.btnAi_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_5.FlatAppearance.BorderSize = 0
        Me.btnAi_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_5.ForeColor = System.Drawing.Color.White
        Me.btnAi_5.Location = New System.Drawing.Point(843, 261)
        Me.btnAi_5.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_5.Name = "btnAi_5"
        Me.btnAi_5.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_5.TabIndex = 3
        Me.btnAi_5.TabStop = False
        Me.btnAi_5.Text = "&RICETTA PRODOTTO"
        Me.btnAi_5.UseVisualStyleBackColor = False
        '
        'lblFunzioni
        '
        Me.lblFunzioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFunzioni.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFunzioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblFunzioni.Location = New System.Drawing.Point(843, 64)
        Me.lblFunzioni.Name = "lblFunzioni"
        Me.lblFunzioni.Size = New System.Drawing.Size(159, 29)
        Me.lblFunzioni.TabIndex = 2
        Me.lblFunzioni.Text = "Funzione Programmate AI"
        Me.lblFunzioni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAi_6
        '
        Me.btnAi_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_6.FlatAppearance.BorderSize = 0
        Me.btnAi_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_6.ForeColor = System.Drawing.Color.White
        Me.btnAi_6.Location = New System.Drawing.Point(843, 303)
        Me.btnAi_6.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_6.Name = "btnAi_6"
        Me.btnAi_6.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_6.TabIndex = 4
        Me.btnAi_6.TabStop = False
        Me.btnAi_6.Text = "&TRADUCI PRODOTTO"
        Me.btnAi_6.UseVisualStyleBackColor = False
        '
        'btnAi_2
        '
        Me.btnAi_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_2.FlatAppearance.BorderSize = 0
        Me.btnAi_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_2.ForeColor = System.Drawing.Color.White
        Me.btnAi_2.Location = New System.Drawing.Point(843, 135)
        Me.btnAi_2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_2.Name = "btnAi_2"
        Me.btnAi_2.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_2.TabIndex = 6
        Me.btnAi_2.TabStop = False
        Me.btnAi_2.Text = "&ANALISI TOP CATEGORIE"
        Me.btnAi_2.UseVisualStyleBackColor = False
        '
        'btnAi_3
        '
        Me.btnAi_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_3.FlatAppearance.BorderSize = 0
        Me.btnAi_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_3.ForeColor = System.Drawing.Color.White
        Me.btnAi_3.Location = New System.Drawing.Point(843, 177)
        Me.btnAi_3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_3.Name = "btnAi_3"
        Me.btnAi_3.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_3.TabIndex = 7
        Me.btnAi_3.TabStop = False
        Me.btnAi_3.Text = "&ANALISI PAGAMENTI"
        Me.btnAi_3.UseVisualStyleBackColor = False
        '
        'btnAi_4
        '
        Me.btnAi_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_4.FlatAppearance.BorderSize = 0
        Me.btnAi_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_4.ForeColor = System.Drawing.Color.White
        Me.btnAi_4.Location = New System.Drawing.Point(843, 219)
        Me.btnAi_4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_4.Name = "btnAi_4"
        Me.btnAi_4.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_4.TabIndex = 8
        Me.btnAi_4.TabStop = False
        Me.btnAi_4.Text = "&ANALISI CLIENTI"
        Me.btnAi_4.UseVisualStyleBackColor = False
        '
        'btnAi_08
        '
        Me.btnAi_08.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_08.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_08.FlatAppearance.BorderSize = 0
        Me.btnAi_08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_08.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_08.ForeColor = System.Drawing.Color.White
        Me.btnAi_08.Location = New System.Drawing.Point(843, 390)
        Me.btnAi_08.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_08.Name = "btnAi_08"
        Me.btnAi_08.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_08.TabIndex = 10
        Me.btnAi_08.TabStop = False
        Me.btnAi_08.Text = "..."
        Me.btnAi_08.UseVisualStyleBackColor = False
        '
        'btnAi_07
        '
        Me.btnAi_07.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_07.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_07.FlatAppearance.BorderSize = 0
        Me.btnAi_07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_07.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_07.ForeColor = System.Drawing.Color.White
        Me.btnAi_07.Location = New System.Drawing.Point(843, 348)
        Me.btnAi_07.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_07.Name = "btnAi_07"
        Me.btnAi_07.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_07.TabIndex = 9
        Me.btnAi_07.TabStop = False
        Me.btnAi_07.Text = "..."
        Me.btnAi_07.UseVisualStyleBackColor = False
        '
        'btnAi_09
        '
        Me.btnAi_09.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_09.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_09.FlatAppearance.BorderSize = 0
        Me.btnAi_09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_09.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_09.ForeColor = System.Drawing.Color.White
        Me.btnAi_09.Location = New System.Drawing.Point(843, 432)
        Me.btnAi_09.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_09.Name = "btnAi_09"
        Me.btnAi_09.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_09.TabIndex = 11
        Me.btnAi_09.TabStop = False
        Me.btnAi_09.Text = "..."
        Me.btnAi_09.UseVisualStyleBackColor = False
        '
        'btnAi_10
        '
        Me.btnAi_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_10.FlatAppearance.BorderSize = 0
        Me.btnAi_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_10.ForeColor = System.Drawing.Color.White
        Me.btnAi_10.Location = New System.Drawing.Point(843, 473)
        Me.btnAi_10.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_10.Name = "btnAi_10"
        Me.btnAi_10.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_10.TabIndex = 12
        Me.btnAi_10.TabStop = False
        Me.btnAi_10.Text = "..."
        Me.btnAi_10.UseVisualStyleBackColor = False
        '
        'btnAi_12
        '
        Me.btnAi_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_12.FlatAppearance.BorderSize = 0
        Me.btnAi_12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_12.ForeColor = System.Drawing.Color.White
        Me.btnAi_12.Location = New System.Drawing.Point(843, 557)
        Me.btnAi_12.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_12.Name = "btnAi_12"
        Me.btnAi_12.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_12.TabIndex = 14
        Me.btnAi_12.TabStop = False
        Me.btnAi_12.Text = "..."
        Me.btnAi_12.UseVisualStyleBackColor = False
        '
        'btnAi_11
        '
        Me.btnAi_11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_11.FlatAppearance.BorderSize = 0
        Me.btnAi_11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_11.ForeColor = System.Drawing.Color.White
        Me.btnAi_11.Location = New System.Drawing.Point(843, 515)
        Me.btnAi_11.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_11.Name = "btnAi_11"
        Me.btnAi_11.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_11.TabIndex = 13
        Me.btnAi_11.TabStop = False
        Me.btnAi_11.Text = "..."
        Me.btnAi_11.UseVisualStyleBackColor = False
        '
        'btnAi_13
        '
        Me.btnAi_13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAi_13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_13.FlatAppearance.BorderSize = 0
        Me.btnAi_13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_13.ForeColor = System.Drawing.Color.White
        Me.btnAi_13.Location = New System.Drawing.Point(843, 599)
        Me.btnAi_13.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_13.Name = "btnAi_13"
        Me.btnAi_13.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_13.TabIndex = 15
        Me.btnAi_13.TabStop = False
        Me.btnAi_13.Text = "..."
        Me.btnAi_13.UseVisualStyleBackColor = False
        '
        'lblLicenza
        '
        Me.lblLicenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLicenza.AutoSize = True
        Me.lblLicenza.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLicenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenza.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLicenza.Location = New System.Drawing.Point(824, 723)
        Me.lblLicenza.Name = "lblLicenza"
        Me.lblLicenza.Size = New System.Drawing.Size(178, 16)
        Me.lblLicenza.TabIndex = 17
        Me.lblLicenza.Text = "LICENZA NON ATTIVA!!!"
        Me.lblLicenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(440, 306)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(120, 120)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProgress.TabIndex = 19
        Me.picProgress.TabStop = False
        Me.picProgress.Visible = False
        '
        'btnAi_1
        '
        Me.btnAi_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAi_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAi_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAi_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAi_1.FlatAppearance.BorderSize = 0
        Me.btnAi_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAi_1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAi_1.ForeColor = System.Drawing.Color.White
        Me.btnAi_1.Location = New System.Drawing.Point(843, 93)
        Me.btnAi_1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAi_1.Name = "btnAi_1"
        Me.btnAi_1.Size = New System.Drawing.Size(159, 32)
        Me.btnAi_1.TabIndex = 5
        Me.btnAi_1.TabStop = False
        Me.btnAi_1.Text = "&ANALISI TOP ARTICOLI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnAi_1.UseVisualStyleBackColor = False
        '
        'lblSetting
        '
        Me.lblSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSetting.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSetting.Location = New System.Drawing.Point(843, 657)
        Me.lblSetting.Name = "lblSetting"
        Me.lblSetting.Size = New System.Drawing.Size(159, 29)
        Me.lblSetting.TabIndex = 16
        Me.lblSetting.Text = "Configura Funzioni AI"
        Me.lblSetting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAi_1)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.lblLicenza)
        Me.Controls.Add(Me.btnAi_09)
        Me.Controls.Add(Me.btnAi_13)
        Me.Controls.Add(Me.btnAi_3)
        Me.Controls.Add(Me.btnAi_07)
        Me.Controls.Add(Me.btnAi_11)
        Me.Controls.Add(Me.btnAi_08)
        Me.Controls.Add(Me.btnAi_12)
        Me.Controls.Add(Me.btnAi_2)
        Me.Controls.Add(Me.btnAi_4)
        Me.Controls.Add(Me.btnAi_10)
        Me.Controls.Add(Me.btnAi_6)
        Me.Controls.Add(Me.btnAi_5)
        Me.Controls.Add(Me.dgView)
        Me.Controls.Add(Me.pnFilter3)
        Me.Controls.Add(Me.lblSetting)
        Me.Controls.Add(Me.lblFunzioni)
        Me.Controls.Add(Me.txtFilterLabel3)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 550)
        Me.Name = "frmAI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - AI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picAiLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFilter3.ResumeLayout(False)
        Me.pnFilter3.PerformLayout()
        CType(Me.picFilter3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picAiLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents pnFilter3 As System.Windows.Forms.Panel
    Friend WithEvents txtAiPrompt As System.Windows.Forms.TextBox
    Friend WithEvents picFilter3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtFilterLabel3 As System.Windows.Forms.Label
    Friend WithEvents dgView As System.Windows.Forms.DataGridView
    Friend WithEvents edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ai_text As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnAi_5 As System.Windows.Forms.Button
    Friend WithEvents lblFunzioni As System.Windows.Forms.Label
    Friend WithEvents btnAi_6 As System.Windows.Forms.Button
    Friend WithEvents btnAi_2 As System.Windows.Forms.Button
    Friend WithEvents btnAi_3 As System.Windows.Forms.Button
    Friend WithEvents btnAi_4 As System.Windows.Forms.Button
    Friend WithEvents btnAi_08 As System.Windows.Forms.Button
    Friend WithEvents btnAi_07 As System.Windows.Forms.Button
    Friend WithEvents btnAi_09 As System.Windows.Forms.Button
    Friend WithEvents btnAi_10 As System.Windows.Forms.Button
    Friend WithEvents btnAi_12 As System.Windows.Forms.Button
    Friend WithEvents btnAi_11 As System.Windows.Forms.Button
    Friend WithEvents btnAi_13 As System.Windows.Forms.Button
    Friend WithEvents lblLicenza As System.Windows.Forms.Label
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnAi_1 As System.Windows.Forms.Button
    Friend WithEvents lblSetting As System.Windows.Forms.Label
End Class
