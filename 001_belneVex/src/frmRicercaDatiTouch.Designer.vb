<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRicercaDatiTouch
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
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRicercaDatiTouch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grbOpzioni = New System.Windows.Forms.GroupBox()
        Me.btnSeleziona = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.cmbOperazione = New System.Windows.Forms.ComboBox()
        Me.txtTesto = New System.Windows.Forms.TextBox()
        Me.cmbField = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnKeyTouch = New System.Windows.Forms.Button()
        Me.dGrid = New System.Windows.Forms.DataGridView()
        Me.select_icon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlTouch = New System.Windows.Forms.Panel()
        Me.bSpace = New System.Windows.Forms.Button()
        Me.bCanc = New System.Windows.Forms.Button()
        Me.bL = New System.Windows.Forms.Button()
        Me.bK = New System.Windows.Forms.Button()
        Me.bV = New System.Windows.Forms.Button()
        Me.bF = New System.Windows.Forms.Button()
        Me.bM = New System.Windows.Forms.Button()
        Me.bJ = New System.Windows.Forms.Button()
        Me.bC = New System.Windows.Forms.Button()
        Me.bD = New System.Windows.Forms.Button()
        Me.b0 = New System.Windows.Forms.Button()
        Me.bP = New System.Windows.Forms.Button()
        Me.b9 = New System.Windows.Forms.Button()
        Me.bO = New System.Windows.Forms.Button()
        Me.b8 = New System.Windows.Forms.Button()
        Me.bI = New System.Windows.Forms.Button()
        Me.b4 = New System.Windows.Forms.Button()
        Me.bR = New System.Windows.Forms.Button()
        Me.b6 = New System.Windows.Forms.Button()
        Me.bY = New System.Windows.Forms.Button()
        Me.b2 = New System.Windows.Forms.Button()
        Me.bW = New System.Windows.Forms.Button()
        Me.b7 = New System.Windows.Forms.Button()
        Me.bU = New System.Windows.Forms.Button()
        Me.b3 = New System.Windows.Forms.Button()
        Me.bE = New System.Windows.Forms.Button()
        Me.b5 = New System.Windows.Forms.Button()
        Me.bT = New System.Windows.Forms.Button()
        Me.bN = New System.Windows.Forms.Button()
        Me.bH = New System.Windows.Forms.Button()
        Me.bX = New System.Windows.Forms.Button()
        Me.bS = New System.Windows.Forms.Button()
        Me.bB = New System.Windows.Forms.Button()
        Me.bG = New System.Windows.Forms.Button()
        Me.bZ = New System.Windows.Forms.Button()
        Me.bA = New System.Windows.Forms.Button()
        Me.b1 = New System.Windows.Forms.Button()
        Me.bQ = New System.Windows.Forms.Button()
        Me.grbOpzioni.SuspendLayout()
        CType(Me.dGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTouch.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbOpzioni
        '
        Me.grbOpzioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.grbOpzioni.Controls.Add(Me.btnSeleziona)
        Me.grbOpzioni.Controls.Add(Me.btnAnnulla)
        Me.grbOpzioni.Controls.Add(Me.cmbOperazione)
        Me.grbOpzioni.Controls.Add(Me.txtTesto)
        Me.grbOpzioni.Controls.Add(Me.cmbField)
        Me.grbOpzioni.Controls.Add(Me.Label3)
        Me.grbOpzioni.Controls.Add(Me.Label2)
        Me.grbOpzioni.Controls.Add(Me.Label1)
        Me.grbOpzioni.Controls.Add(Me.btnKeyTouch)
        Me.grbOpzioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grbOpzioni.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.grbOpzioni.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grbOpzioni.Location = New System.Drawing.Point(3, 303)
        Me.grbOpzioni.Name = "grbOpzioni"
        Me.grbOpzioni.Size = New System.Drawing.Size(777, 56)
        Me.grbOpzioni.TabIndex = 0
        Me.grbOpzioni.TabStop = False
        '
        'btnSeleziona
        '
        Me.btnSeleziona.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSeleziona.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSeleziona.ForeColor = System.Drawing.Color.Black
        Me.btnSeleziona.Image = CType(resources.GetObject("btnSeleziona.Image"), System.Drawing.Image)
        Me.btnSeleziona.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSeleziona.Location = New System.Drawing.Point(499, 19)
        Me.btnSeleziona.Name = "btnSeleziona"
        Me.btnSeleziona.Size = New System.Drawing.Size(110, 33)
        Me.btnSeleziona.TabIndex = 2
        Me.btnSeleziona.Text = "Seleziona"
        Me.btnSeleziona.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSeleziona.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnSeleziona.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.ForeColor = System.Drawing.Color.Black
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnnulla.Location = New System.Drawing.Point(616, 19)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(110, 33)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnnulla.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'cmbOperazione
        '
        Me.cmbOperazione.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbOperazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbOperazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOperazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperazione.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbOperazione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOperazione.FormattingEnabled = True
        Me.cmbOperazione.Items.AddRange(New Object() {"=", ">", "<", "<>"})
        Me.cmbOperazione.Location = New System.Drawing.Point(156, 28)
        Me.cmbOperazione.Name = "cmbOperazione"
        Me.cmbOperazione.Size = New System.Drawing.Size(88, 24)
        Me.cmbOperazione.TabIndex = 6
        '
        'txtTesto
        '
        Me.txtTesto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTesto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTesto.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtTesto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTesto.Location = New System.Drawing.Point(250, 28)
        Me.txtTesto.Name = "txtTesto"
        Me.txtTesto.Size = New System.Drawing.Size(243, 23)
        Me.txtTesto.TabIndex = 1
        '
        'cmbField
        '
        Me.cmbField.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbField.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmbField.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbField.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbField.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbField.FormattingEnabled = True
        Me.cmbField.Location = New System.Drawing.Point(9, 28)
        Me.cmbField.Name = "cmbField"
        Me.cmbField.Size = New System.Drawing.Size(141, 24)
        Me.cmbField.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(153, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Operatore"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(247, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Parola da ricercare"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Campo di ricerca"
        '
        'btnKeyTouch
        '
        Me.btnKeyTouch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKeyTouch.BackColor = System.Drawing.Color.Transparent
        Me.btnKeyTouch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnKeyTouch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKeyTouch.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnKeyTouch.FlatAppearance.BorderSize = 0
        Me.btnKeyTouch.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKeyTouch.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKeyTouch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKeyTouch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKeyTouch.Image = CType(resources.GetObject("btnKeyTouch.Image"), System.Drawing.Image)
        Me.btnKeyTouch.Location = New System.Drawing.Point(735, 19)
        Me.btnKeyTouch.Name = "btnKeyTouch"
        Me.btnKeyTouch.Size = New System.Drawing.Size(32, 32)
        Me.btnKeyTouch.TabIndex = 8
        Me.btnKeyTouch.UseVisualStyleBackColor = False
        '
        'dGrid
        '
        Me.dGrid.AllowUserToAddRows = False
        Me.dGrid.AllowUserToDeleteRows = False
        Me.dGrid.AllowUserToResizeColumns = False
        Me.dGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Beige
        Me.dGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Empty
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dGrid.ColumnHeadersHeight = 30
        Me.dGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.select_icon})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dGrid.GridColor = System.Drawing.Color.LightGray
        Me.dGrid.Location = New System.Drawing.Point(3, 4)
        Me.dGrid.MultiSelect = False
        Me.dGrid.Name = "dGrid"
        Me.dGrid.ReadOnly = True
        Me.dGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dGrid.RowHeadersWidth = 30
        Me.dGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dGrid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dGrid.RowTemplate.Height = 30
        Me.dGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGrid.ShowCellErrors = False
        Me.dGrid.ShowCellToolTips = False
        Me.dGrid.ShowEditingIcon = False
        Me.dGrid.ShowRowErrors = False
        Me.dGrid.Size = New System.Drawing.Size(777, 302)
        Me.dGrid.StandardTab = True
        Me.dGrid.TabIndex = 1
        Me.dGrid.TabStop = False
        '
        'select_icon
        '
        Me.select_icon.HeaderText = ""
        Me.select_icon.Name = "select_icon"
        Me.select_icon.ReadOnly = True
        Me.select_icon.Width = 25
        '
        'pnlTouch
        '
        Me.pnlTouch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTouch.BackColor = System.Drawing.Color.White
        Me.pnlTouch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTouch.Controls.Add(Me.bSpace)
        Me.pnlTouch.Controls.Add(Me.bCanc)
        Me.pnlTouch.Controls.Add(Me.bL)
        Me.pnlTouch.Controls.Add(Me.bK)
        Me.pnlTouch.Controls.Add(Me.bV)
        Me.pnlTouch.Controls.Add(Me.bF)
        Me.pnlTouch.Controls.Add(Me.bM)
        Me.pnlTouch.Controls.Add(Me.bJ)
        Me.pnlTouch.Controls.Add(Me.bC)
        Me.pnlTouch.Controls.Add(Me.bD)
        Me.pnlTouch.Controls.Add(Me.b0)
        Me.pnlTouch.Controls.Add(Me.bP)
        Me.pnlTouch.Controls.Add(Me.b9)
        Me.pnlTouch.Controls.Add(Me.bO)
        Me.pnlTouch.Controls.Add(Me.b8)
        Me.pnlTouch.Controls.Add(Me.bI)
        Me.pnlTouch.Controls.Add(Me.b4)
        Me.pnlTouch.Controls.Add(Me.bR)
        Me.pnlTouch.Controls.Add(Me.b6)
        Me.pnlTouch.Controls.Add(Me.bY)
        Me.pnlTouch.Controls.Add(Me.b2)
        Me.pnlTouch.Controls.Add(Me.bW)
        Me.pnlTouch.Controls.Add(Me.b7)
        Me.pnlTouch.Controls.Add(Me.bU)
        Me.pnlTouch.Controls.Add(Me.b3)
        Me.pnlTouch.Controls.Add(Me.bE)
        Me.pnlTouch.Controls.Add(Me.b5)
        Me.pnlTouch.Controls.Add(Me.bT)
        Me.pnlTouch.Controls.Add(Me.bN)
        Me.pnlTouch.Controls.Add(Me.bH)
        Me.pnlTouch.Controls.Add(Me.bX)
        Me.pnlTouch.Controls.Add(Me.bS)
        Me.pnlTouch.Controls.Add(Me.bB)
        Me.pnlTouch.Controls.Add(Me.bG)
        Me.pnlTouch.Controls.Add(Me.bZ)
        Me.pnlTouch.Controls.Add(Me.bA)
        Me.pnlTouch.Controls.Add(Me.b1)
        Me.pnlTouch.Controls.Add(Me.bQ)
        Me.pnlTouch.Location = New System.Drawing.Point(325, 138)
        Me.pnlTouch.Name = "pnlTouch"
        Me.pnlTouch.Size = New System.Drawing.Size(437, 170)
        Me.pnlTouch.TabIndex = 3
        Me.pnlTouch.Visible = False
        '
        'bSpace
        '
        Me.bSpace.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bSpace.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSpace.Location = New System.Drawing.Point(11, 128)
        Me.bSpace.Name = "bSpace"
        Me.bSpace.Size = New System.Drawing.Size(57, 34)
        Me.bSpace.TabIndex = 38
        Me.bSpace.Text = "SPA"
        Me.bSpace.UseVisualStyleBackColor = True
        '
        'bCanc
        '
        Me.bCanc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bCanc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCanc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bCanc.Location = New System.Drawing.Point(368, 128)
        Me.bCanc.Name = "bCanc"
        Me.bCanc.Size = New System.Drawing.Size(57, 34)
        Me.bCanc.TabIndex = 37
        Me.bCanc.Text = "CANC"
        Me.bCanc.UseVisualStyleBackColor = True
        '
        'bL
        '
        Me.bL.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bL.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bL.Location = New System.Drawing.Point(368, 88)
        Me.bL.Name = "bL"
        Me.bL.Size = New System.Drawing.Size(36, 34)
        Me.bL.TabIndex = 36
        Me.bL.Text = "L"
        Me.bL.UseVisualStyleBackColor = True
        '
        'bK
        '
        Me.bK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bK.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bK.Location = New System.Drawing.Point(326, 88)
        Me.bK.Name = "bK"
        Me.bK.Size = New System.Drawing.Size(36, 34)
        Me.bK.TabIndex = 41
        Me.bK.Text = "K"
        Me.bK.UseVisualStyleBackColor = True
        '
        'bV
        '
        Me.bV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bV.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bV.Location = New System.Drawing.Point(200, 128)
        Me.bV.Name = "bV"
        Me.bV.Size = New System.Drawing.Size(36, 34)
        Me.bV.TabIndex = 40
        Me.bV.Text = "V"
        Me.bV.UseVisualStyleBackColor = True
        '
        'bF
        '
        Me.bF.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bF.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bF.Location = New System.Drawing.Point(158, 88)
        Me.bF.Name = "bF"
        Me.bF.Size = New System.Drawing.Size(36, 34)
        Me.bF.TabIndex = 39
        Me.bF.Text = "F"
        Me.bF.UseVisualStyleBackColor = True
        '
        'bM
        '
        Me.bM.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bM.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bM.Location = New System.Drawing.Point(326, 128)
        Me.bM.Name = "bM"
        Me.bM.Size = New System.Drawing.Size(36, 34)
        Me.bM.TabIndex = 33
        Me.bM.Text = "M"
        Me.bM.UseVisualStyleBackColor = True
        '
        'bJ
        '
        Me.bJ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bJ.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bJ.Location = New System.Drawing.Point(284, 88)
        Me.bJ.Name = "bJ"
        Me.bJ.Size = New System.Drawing.Size(36, 34)
        Me.bJ.TabIndex = 32
        Me.bJ.Text = "J"
        Me.bJ.UseVisualStyleBackColor = True
        '
        'bC
        '
        Me.bC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bC.Location = New System.Drawing.Point(158, 128)
        Me.bC.Name = "bC"
        Me.bC.Size = New System.Drawing.Size(36, 34)
        Me.bC.TabIndex = 35
        Me.bC.Text = "C"
        Me.bC.UseVisualStyleBackColor = True
        '
        'bD
        '
        Me.bD.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bD.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bD.Location = New System.Drawing.Point(116, 88)
        Me.bD.Name = "bD"
        Me.bD.Size = New System.Drawing.Size(36, 34)
        Me.bD.TabIndex = 34
        Me.bD.Text = "D"
        Me.bD.UseVisualStyleBackColor = True
        '
        'b0
        '
        Me.b0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b0.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b0.Location = New System.Drawing.Point(389, 8)
        Me.b0.Name = "b0"
        Me.b0.Size = New System.Drawing.Size(36, 34)
        Me.b0.TabIndex = 25
        Me.b0.Text = "0"
        Me.b0.UseVisualStyleBackColor = True
        '
        'bP
        '
        Me.bP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bP.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bP.Location = New System.Drawing.Point(389, 48)
        Me.bP.Name = "bP"
        Me.bP.Size = New System.Drawing.Size(36, 34)
        Me.bP.TabIndex = 26
        Me.bP.Text = "P"
        Me.bP.UseVisualStyleBackColor = True
        '
        'b9
        '
        Me.b9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b9.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b9.Location = New System.Drawing.Point(347, 8)
        Me.b9.Name = "b9"
        Me.b9.Size = New System.Drawing.Size(36, 34)
        Me.b9.TabIndex = 23
        Me.b9.Text = "9"
        Me.b9.UseVisualStyleBackColor = True
        '
        'bO
        '
        Me.bO.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bO.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bO.Location = New System.Drawing.Point(347, 48)
        Me.bO.Name = "bO"
        Me.bO.Size = New System.Drawing.Size(36, 34)
        Me.bO.TabIndex = 24
        Me.bO.Text = "O"
        Me.bO.UseVisualStyleBackColor = True
        '
        'b8
        '
        Me.b8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b8.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b8.Location = New System.Drawing.Point(305, 8)
        Me.b8.Name = "b8"
        Me.b8.Size = New System.Drawing.Size(36, 34)
        Me.b8.TabIndex = 27
        Me.b8.Text = "8"
        Me.b8.UseVisualStyleBackColor = True
        '
        'bI
        '
        Me.bI.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bI.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bI.Location = New System.Drawing.Point(305, 48)
        Me.bI.Name = "bI"
        Me.bI.Size = New System.Drawing.Size(36, 34)
        Me.bI.TabIndex = 30
        Me.bI.Text = "I"
        Me.bI.UseVisualStyleBackColor = True
        '
        'b4
        '
        Me.b4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b4.Location = New System.Drawing.Point(137, 8)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(36, 34)
        Me.b4.TabIndex = 31
        Me.b4.Text = "4"
        Me.b4.UseVisualStyleBackColor = True
        '
        'bR
        '
        Me.bR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bR.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bR.Location = New System.Drawing.Point(137, 48)
        Me.bR.Name = "bR"
        Me.bR.Size = New System.Drawing.Size(36, 34)
        Me.bR.TabIndex = 28
        Me.bR.Text = "R"
        Me.bR.UseVisualStyleBackColor = True
        '
        'b6
        '
        Me.b6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b6.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b6.Location = New System.Drawing.Point(221, 8)
        Me.b6.Name = "b6"
        Me.b6.Size = New System.Drawing.Size(36, 34)
        Me.b6.TabIndex = 29
        Me.b6.Text = "6"
        Me.b6.UseVisualStyleBackColor = True
        '
        'bY
        '
        Me.bY.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bY.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bY.Location = New System.Drawing.Point(221, 48)
        Me.bY.Name = "bY"
        Me.bY.Size = New System.Drawing.Size(36, 34)
        Me.bY.TabIndex = 20
        Me.bY.Text = "Y"
        Me.bY.UseVisualStyleBackColor = True
        '
        'b2
        '
        Me.b2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b2.Location = New System.Drawing.Point(53, 8)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(36, 34)
        Me.b2.TabIndex = 21
        Me.b2.Text = "2"
        Me.b2.UseVisualStyleBackColor = True
        '
        'bW
        '
        Me.bW.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bW.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bW.Location = New System.Drawing.Point(53, 48)
        Me.bW.Name = "bW"
        Me.bW.Size = New System.Drawing.Size(36, 34)
        Me.bW.TabIndex = 22
        Me.bW.Text = "W"
        Me.bW.UseVisualStyleBackColor = True
        '
        'b7
        '
        Me.b7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b7.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b7.Location = New System.Drawing.Point(263, 8)
        Me.b7.Name = "b7"
        Me.b7.Size = New System.Drawing.Size(36, 34)
        Me.b7.TabIndex = 9
        Me.b7.Text = "7"
        Me.b7.UseVisualStyleBackColor = True
        '
        'bU
        '
        Me.bU.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bU.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bU.Location = New System.Drawing.Point(263, 48)
        Me.bU.Name = "bU"
        Me.bU.Size = New System.Drawing.Size(36, 34)
        Me.bU.TabIndex = 8
        Me.bU.Text = "U"
        Me.bU.UseVisualStyleBackColor = True
        '
        'b3
        '
        Me.b3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b3.Location = New System.Drawing.Point(95, 8)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(36, 34)
        Me.b3.TabIndex = 11
        Me.b3.Text = "3"
        Me.b3.UseVisualStyleBackColor = True
        '
        'bE
        '
        Me.bE.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bE.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bE.Location = New System.Drawing.Point(95, 48)
        Me.bE.Name = "bE"
        Me.bE.Size = New System.Drawing.Size(36, 34)
        Me.bE.TabIndex = 10
        Me.bE.Text = "E"
        Me.bE.UseVisualStyleBackColor = True
        '
        'b5
        '
        Me.b5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b5.Location = New System.Drawing.Point(179, 8)
        Me.b5.Name = "b5"
        Me.b5.Size = New System.Drawing.Size(36, 34)
        Me.b5.TabIndex = 5
        Me.b5.Text = "5"
        Me.b5.UseVisualStyleBackColor = True
        '
        'bT
        '
        Me.bT.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bT.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bT.Location = New System.Drawing.Point(179, 48)
        Me.bT.Name = "bT"
        Me.bT.Size = New System.Drawing.Size(36, 34)
        Me.bT.TabIndex = 4
        Me.bT.Text = "T"
        Me.bT.UseVisualStyleBackColor = True
        '
        'bN
        '
        Me.bN.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bN.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bN.Location = New System.Drawing.Point(284, 128)
        Me.bN.Name = "bN"
        Me.bN.Size = New System.Drawing.Size(36, 34)
        Me.bN.TabIndex = 7
        Me.bN.Text = "N"
        Me.bN.UseVisualStyleBackColor = True
        '
        'bH
        '
        Me.bH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bH.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bH.Location = New System.Drawing.Point(242, 88)
        Me.bH.Name = "bH"
        Me.bH.Size = New System.Drawing.Size(36, 34)
        Me.bH.TabIndex = 6
        Me.bH.Text = "H"
        Me.bH.UseVisualStyleBackColor = True
        '
        'bX
        '
        Me.bX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bX.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bX.Location = New System.Drawing.Point(116, 128)
        Me.bX.Name = "bX"
        Me.bX.Size = New System.Drawing.Size(36, 34)
        Me.bX.TabIndex = 17
        Me.bX.Text = "X"
        Me.bX.UseVisualStyleBackColor = True
        '
        'bS
        '
        Me.bS.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bS.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bS.Location = New System.Drawing.Point(74, 88)
        Me.bS.Name = "bS"
        Me.bS.Size = New System.Drawing.Size(36, 34)
        Me.bS.TabIndex = 16
        Me.bS.Text = "S"
        Me.bS.UseVisualStyleBackColor = True
        '
        'bB
        '
        Me.bB.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bB.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bB.Location = New System.Drawing.Point(242, 128)
        Me.bB.Name = "bB"
        Me.bB.Size = New System.Drawing.Size(36, 34)
        Me.bB.TabIndex = 19
        Me.bB.Text = "B"
        Me.bB.UseVisualStyleBackColor = True
        '
        'bG
        '
        Me.bG.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bG.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bG.Location = New System.Drawing.Point(200, 88)
        Me.bG.Name = "bG"
        Me.bG.Size = New System.Drawing.Size(36, 34)
        Me.bG.TabIndex = 18
        Me.bG.Text = "G"
        Me.bG.UseVisualStyleBackColor = True
        '
        'bZ
        '
        Me.bZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bZ.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bZ.Location = New System.Drawing.Point(74, 128)
        Me.bZ.Name = "bZ"
        Me.bZ.Size = New System.Drawing.Size(36, 34)
        Me.bZ.TabIndex = 13
        Me.bZ.Text = "Z"
        Me.bZ.UseVisualStyleBackColor = True
        '
        'bA
        '
        Me.bA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bA.Location = New System.Drawing.Point(32, 88)
        Me.bA.Name = "bA"
        Me.bA.Size = New System.Drawing.Size(36, 34)
        Me.bA.TabIndex = 12
        Me.bA.Text = "A"
        Me.bA.UseVisualStyleBackColor = True
        '
        'b1
        '
        Me.b1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.b1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b1.Location = New System.Drawing.Point(11, 8)
        Me.b1.Name = "b1"
        Me.b1.Size = New System.Drawing.Size(36, 34)
        Me.b1.TabIndex = 15
        Me.b1.Text = "1"
        Me.b1.UseVisualStyleBackColor = True
        '
        'bQ
        '
        Me.bQ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bQ.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bQ.Location = New System.Drawing.Point(11, 48)
        Me.bQ.Name = "bQ"
        Me.bQ.Size = New System.Drawing.Size(36, 34)
        Me.bQ.TabIndex = 14
        Me.bQ.Text = "Q"
        Me.bQ.UseVisualStyleBackColor = True
        '
        'frmRicercaDatiTouch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 364)
        Me.Controls.Add(Me.pnlTouch)
        Me.Controls.Add(Me.dGrid)
        Me.Controls.Add(Me.grbOpzioni)
        Me.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 300)
        Me.Name = "frmRicercaDatiTouch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ricerca Dati"
        Me.grbOpzioni.ResumeLayout(False)
        Me.grbOpzioni.PerformLayout()
        CType(Me.dGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTouch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbOpzioni As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTesto As System.Windows.Forms.TextBox
    Public WithEvents cmbField As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmbOperazione As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSeleziona As System.Windows.Forms.Button
    Friend WithEvents btnKeyTouch As System.Windows.Forms.Button
    Friend WithEvents pnlTouch As System.Windows.Forms.Panel
    Friend WithEvents bSpace As System.Windows.Forms.Button
    Friend WithEvents bCanc As System.Windows.Forms.Button
    Friend WithEvents bL As System.Windows.Forms.Button
    Friend WithEvents bK As System.Windows.Forms.Button
    Friend WithEvents bV As System.Windows.Forms.Button
    Friend WithEvents bF As System.Windows.Forms.Button
    Friend WithEvents bM As System.Windows.Forms.Button
    Friend WithEvents bJ As System.Windows.Forms.Button
    Friend WithEvents bC As System.Windows.Forms.Button
    Friend WithEvents bD As System.Windows.Forms.Button
    Friend WithEvents b0 As System.Windows.Forms.Button
    Friend WithEvents bP As System.Windows.Forms.Button
    Friend WithEvents b9 As System.Windows.Forms.Button
    Friend WithEvents bO As System.Windows.Forms.Button
    Friend WithEvents b8 As System.Windows.Forms.Button
    Friend WithEvents bI As System.Windows.Forms.Button
    Friend WithEvents b4 As System.Windows.Forms.Button
    Friend WithEvents bR As System.Windows.Forms.Button
    Friend WithEvents b6 As System.Windows.Forms.Button
    Friend WithEvents bY As System.Windows.Forms.Button
    Friend WithEvents b2 As System.Windows.Forms.Button
    Friend WithEvents bW As System.Windows.Forms.Button
    Friend WithEvents b7 As System.Windows.Forms.Button
    Friend WithEvents bU As System.Windows.Forms.Button
    Friend WithEvents b3 As System.Windows.Forms.Button
    Friend WithEvents bE As System.Windows.Forms.Button
    Friend WithEvents b5 As System.Windows.Forms.Button
    Friend WithEvents bT As System.Windows.Forms.Button
    Friend WithEvents bN As System.Windows.Forms.Button
    Friend WithEvents bH As System.Windows.Forms.Button
    Friend WithEvents bX As System.Windows.Forms.Button
    Friend WithEvents bS As System.Windows.Forms.Button
    Friend WithEvents bB As System.Windows.Forms.Button
    Friend WithEvents bG As System.Windows.Forms.Button
    Friend WithEvents bZ As System.Windows.Forms.Button
    Friend WithEvents bA As System.Windows.Forms.Button
    Friend WithEvents b1 As System.Windows.Forms.Button
    Friend WithEvents bQ As System.Windows.Forms.Button
    Friend WithEvents select_icon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents dGrid As System.Windows.Forms.DataGridView
End Class
