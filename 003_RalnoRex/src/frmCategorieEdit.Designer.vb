<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorieEdit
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
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCategorieEdit))
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.txtPosizioneCategoria = New System.Windows.Forms.TextBox()
        Me.lblPosizione = New System.Windows.Forms.Label()
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.btnSalvaCategoria = New System.Windows.Forms.Button()
        Me.cmbCategoriaVisibile = New System.Windows.Forms.ComboBox()
        Me.lblVisibile = New System.Windows.Forms.Label()
        Me.btnEliminaCategoria = New System.Windows.Forms.Button()
        Me.cDialog = New System.Windows.Forms.ColorDialog()
        Me.lblPosizioneSC = New System.Windows.Forms.Label()
        Me.lblDescSC = New System.Windows.Forms.Label()
        Me.txtPosizioneSottoCategoria = New System.Windows.Forms.TextBox()
        Me.btnSalvaSottocategoria = New System.Windows.Forms.Button()
        Me.btnEliminaSottocategoria = New System.Windows.Forms.Button()
        Me.lblRepStamp = New System.Windows.Forms.Label()
        Me.cmbReparto = New System.Windows.Forms.ComboBox()
        Me.cmbSottocategoriaVisibile = New System.Windows.Forms.ComboBox()
        Me.lblVisibileSC = New System.Windows.Forms.Label()
        Me.pnlSottocategoria = New System.Windows.Forms.Panel()
        Me.txtYouCanEatCountPranzo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCentroCosto = New System.Windows.Forms.Label()
        Me.btnSottocategoriaColore = New System.Windows.Forms.Button()
        Me.cmbSottocategoriaEcr = New System.Windows.Forms.ComboBox()
        Me.cmbFineTurno = New System.Windows.Forms.ComboBox()
        Me.cmbGestioneMagazzino = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFineTurno = New System.Windows.Forms.Label()
        Me.txtSottoCategoria = New System.Windows.Forms.TextBox()
        Me.lblGestioneMagazzino = New System.Windows.Forms.Label()
        Me.txtYouCanEatCount = New System.Windows.Forms.TextBox()
        Me.txtMonitorComandeSottocategorie = New System.Windows.Forms.TextBox()
        Me.lblMonitorComande = New System.Windows.Forms.Label()
        Me.cmbQrCode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCentroCosto = New System.Windows.Forms.TextBox()
        Me.lblSottoCategoria = New System.Windows.Forms.Label()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.pnlCategoria = New System.Windows.Forms.Panel()
        Me.btnCategoriaColore = New System.Windows.Forms.Button()
        Me.cmbCategoriaEcr = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.txtMonitorComandeCategorie = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVariante = New System.Windows.Forms.Label()
        Me.btnAddVariante = New System.Windows.Forms.Button()
        Me.lblCategoriaID = New System.Windows.Forms.Label()
        Me.lblSottoCategoriaID = New System.Windows.Forms.Label()
        Me.dgVarianti = New System.Windows.Forms.DataGridView()
        Me.id_var = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoVariante = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Variante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Posizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo_Meno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo_Con = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo_Senza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDeleteVariante = New System.Windows.Forms.Button()
        Me.btnTraduzioni = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSottocategoria.SuspendLayout()
        Me.pnlCategoria.SuspendLayout()
        CType(Me.dgVarianti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 25
        '
        'pnlTop
        '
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
        Me.pnlTop.TabIndex = 9
        '
        'lblConnection
        '
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(427, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(497, 40)
        Me.lblConnection.TabIndex = 37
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
        Me.btnTastiera.TabIndex = 36
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(370, 40)
        Me.lblTitolo.TabIndex = 21
        Me.lblTitolo.Text = "RalveRix - Gestione Categorie"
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
        Me.picLogo.TabIndex = 12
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
        Me.btnChiudi.TabIndex = 10
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'txtPosizioneCategoria
        '
        Me.txtPosizioneCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPosizioneCategoria.BackColor = System.Drawing.Color.White
        Me.txtPosizioneCategoria.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosizioneCategoria.Location = New System.Drawing.Point(661, 26)
        Me.txtPosizioneCategoria.MaxLength = 3
        Me.txtPosizioneCategoria.Name = "txtPosizioneCategoria"
        Me.txtPosizioneCategoria.Size = New System.Drawing.Size(66, 27)
        Me.txtPosizioneCategoria.TabIndex = 5
        Me.txtPosizioneCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPosizione
        '
        Me.lblPosizione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPosizione.AutoSize = True
        Me.lblPosizione.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPosizione.ForeColor = System.Drawing.Color.Black
        Me.lblPosizione.Location = New System.Drawing.Point(658, 6)
        Me.lblPosizione.Name = "lblPosizione"
        Me.lblPosizione.Size = New System.Drawing.Size(65, 17)
        Me.lblPosizione.TabIndex = 4
        Me.lblPosizione.Text = "Posizione"
        '
        'lblDescrizione
        '
        Me.lblDescrizione.AutoSize = True
        Me.lblDescrizione.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDescrizione.ForeColor = System.Drawing.Color.Black
        Me.lblDescrizione.Location = New System.Drawing.Point(6, 6)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(76, 17)
        Me.lblDescrizione.TabIndex = 0
        Me.lblDescrizione.Text = "Descrizione"
        '
        'btnSalvaCategoria
        '
        Me.btnSalvaCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvaCategoria.AutoSize = True
        Me.btnSalvaCategoria.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvaCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSalvaCategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvaCategoria.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnSalvaCategoria.FlatAppearance.BorderSize = 0
        Me.btnSalvaCategoria.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaCategoria.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaCategoria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvaCategoria.Image = CType(resources.GetObject("btnSalvaCategoria.Image"), System.Drawing.Image)
        Me.btnSalvaCategoria.Location = New System.Drawing.Point(926, 22)
        Me.btnSalvaCategoria.Name = "btnSalvaCategoria"
        Me.btnSalvaCategoria.Size = New System.Drawing.Size(30, 30)
        Me.btnSalvaCategoria.TabIndex = 11
        Me.btnSalvaCategoria.TabStop = False
        Me.btnSalvaCategoria.UseVisualStyleBackColor = False
        '
        'cmbCategoriaVisibile
        '
        Me.cmbCategoriaVisibile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCategoriaVisibile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoriaVisibile.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategoriaVisibile.ForeColor = System.Drawing.Color.Black
        Me.cmbCategoriaVisibile.FormattingEnabled = True
        Me.cmbCategoriaVisibile.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbCategoriaVisibile.Location = New System.Drawing.Point(591, 26)
        Me.cmbCategoriaVisibile.Name = "cmbCategoriaVisibile"
        Me.cmbCategoriaVisibile.Size = New System.Drawing.Size(65, 26)
        Me.cmbCategoriaVisibile.TabIndex = 3
        '
        'lblVisibile
        '
        Me.lblVisibile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVisibile.AutoSize = True
        Me.lblVisibile.BackColor = System.Drawing.Color.Transparent
        Me.lblVisibile.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblVisibile.ForeColor = System.Drawing.Color.Black
        Me.lblVisibile.Location = New System.Drawing.Point(588, 6)
        Me.lblVisibile.Name = "lblVisibile"
        Me.lblVisibile.Size = New System.Drawing.Size(49, 17)
        Me.lblVisibile.TabIndex = 2
        Me.lblVisibile.Text = "Visibile"
        '
        'btnEliminaCategoria
        '
        Me.btnEliminaCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminaCategoria.BackColor = System.Drawing.Color.Transparent
        Me.btnEliminaCategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEliminaCategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaCategoria.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnEliminaCategoria.FlatAppearance.BorderSize = 0
        Me.btnEliminaCategoria.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaCategoria.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaCategoria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaCategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaCategoria.Image = CType(resources.GetObject("btnEliminaCategoria.Image"), System.Drawing.Image)
        Me.btnEliminaCategoria.Location = New System.Drawing.Point(962, 23)
        Me.btnEliminaCategoria.Name = "btnEliminaCategoria"
        Me.btnEliminaCategoria.Size = New System.Drawing.Size(30, 30)
        Me.btnEliminaCategoria.TabIndex = 12
        Me.btnEliminaCategoria.TabStop = False
        Me.btnEliminaCategoria.UseVisualStyleBackColor = False
        '
        'lblPosizioneSC
        '
        Me.lblPosizioneSC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPosizioneSC.AutoSize = True
        Me.lblPosizioneSC.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPosizioneSC.ForeColor = System.Drawing.Color.Black
        Me.lblPosizioneSC.Location = New System.Drawing.Point(654, 9)
        Me.lblPosizioneSC.Name = "lblPosizioneSC"
        Me.lblPosizioneSC.Size = New System.Drawing.Size(65, 17)
        Me.lblPosizioneSC.TabIndex = 4
        Me.lblPosizioneSC.Text = "Posizione"
        '
        'lblDescSC
        '
        Me.lblDescSC.AutoSize = True
        Me.lblDescSC.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDescSC.ForeColor = System.Drawing.Color.Black
        Me.lblDescSC.Location = New System.Drawing.Point(6, 9)
        Me.lblDescSC.Name = "lblDescSC"
        Me.lblDescSC.Size = New System.Drawing.Size(76, 17)
        Me.lblDescSC.TabIndex = 0
        Me.lblDescSC.Text = "Descrizione"
        '
        'txtPosizioneSottoCategoria
        '
        Me.txtPosizioneSottoCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPosizioneSottoCategoria.BackColor = System.Drawing.Color.White
        Me.txtPosizioneSottoCategoria.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosizioneSottoCategoria.Location = New System.Drawing.Point(661, 27)
        Me.txtPosizioneSottoCategoria.MaxLength = 3
        Me.txtPosizioneSottoCategoria.Name = "txtPosizioneSottoCategoria"
        Me.txtPosizioneSottoCategoria.Size = New System.Drawing.Size(66, 27)
        Me.txtPosizioneSottoCategoria.TabIndex = 5
        Me.txtPosizioneSottoCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSalvaSottocategoria
        '
        Me.btnSalvaSottocategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvaSottocategoria.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvaSottocategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSalvaSottocategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvaSottocategoria.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnSalvaSottocategoria.FlatAppearance.BorderSize = 0
        Me.btnSalvaSottocategoria.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaSottocategoria.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaSottocategoria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalvaSottocategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvaSottocategoria.Image = CType(resources.GetObject("btnSalvaSottocategoria.Image"), System.Drawing.Image)
        Me.btnSalvaSottocategoria.Location = New System.Drawing.Point(926, 24)
        Me.btnSalvaSottocategoria.Name = "btnSalvaSottocategoria"
        Me.btnSalvaSottocategoria.Size = New System.Drawing.Size(30, 30)
        Me.btnSalvaSottocategoria.TabIndex = 11
        Me.btnSalvaSottocategoria.TabStop = False
        Me.btnSalvaSottocategoria.UseVisualStyleBackColor = False
        '
        'btnEliminaSottocategoria
        '
        Me.btnEliminaSottocategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminaSottocategoria.BackColor = System.Drawing.Color.Transparent
        Me.btnEliminaSottocategoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEliminaSottocategoria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaSottocategoria.FlatAppearance.BorderColor = System.Drawing.Color.SteelBlue
        Me.btnEliminaSottocategoria.FlatAppearance.BorderSize = 0
        Me.btnEliminaSottocategoria.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaSottocategoria.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaSottocategoria.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaSottocategoria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaSottocategoria.Image = CType(resources.GetObject("btnEliminaSottocategoria.Image"), System.Drawing.Image)
        Me.btnEliminaSottocategoria.Location = New System.Drawing.Point(962, 25)
        Me.btnEliminaSottocategoria.Name = "btnEliminaSottocategoria"
        Me.btnEliminaSottocategoria.Size = New System.Drawing.Size(30, 30)
        Me.btnEliminaSottocategoria.TabIndex = 12
        Me.btnEliminaSottocategoria.TabStop = False
        Me.btnEliminaSottocategoria.UseVisualStyleBackColor = False
        '
        'lblRepStamp
        '
        Me.lblRepStamp.AutoSize = True
        Me.lblRepStamp.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblRepStamp.ForeColor = System.Drawing.Color.Black
        Me.lblRepStamp.Location = New System.Drawing.Point(6, 61)
        Me.lblRepStamp.Name = "lblRepStamp"
        Me.lblRepStamp.Size = New System.Drawing.Size(126, 17)
        Me.lblRepStamp.TabIndex = 13
        Me.lblRepStamp.Text = "Reparto Stampante"
        '
        'cmbReparto
        '
        Me.cmbReparto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReparto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReparto.FormattingEnabled = True
        Me.cmbReparto.ItemHeight = 18
        Me.cmbReparto.Location = New System.Drawing.Point(8, 81)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(175, 26)
        Me.cmbReparto.TabIndex = 14
        '
        'cmbSottocategoriaVisibile
        '
        Me.cmbSottocategoriaVisibile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSottocategoriaVisibile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSottocategoriaVisibile.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSottocategoriaVisibile.ForeColor = System.Drawing.Color.Black
        Me.cmbSottocategoriaVisibile.FormattingEnabled = True
        Me.cmbSottocategoriaVisibile.ItemHeight = 18
        Me.cmbSottocategoriaVisibile.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbSottocategoriaVisibile.Location = New System.Drawing.Point(591, 28)
        Me.cmbSottocategoriaVisibile.Name = "cmbSottocategoriaVisibile"
        Me.cmbSottocategoriaVisibile.Size = New System.Drawing.Size(65, 26)
        Me.cmbSottocategoriaVisibile.TabIndex = 3
        '
        'lblVisibileSC
        '
        Me.lblVisibileSC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVisibileSC.AutoSize = True
        Me.lblVisibileSC.BackColor = System.Drawing.Color.Transparent
        Me.lblVisibileSC.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblVisibileSC.ForeColor = System.Drawing.Color.Black
        Me.lblVisibileSC.Location = New System.Drawing.Point(588, 9)
        Me.lblVisibileSC.Name = "lblVisibileSC"
        Me.lblVisibileSC.Size = New System.Drawing.Size(49, 17)
        Me.lblVisibileSC.TabIndex = 2
        Me.lblVisibileSC.Text = "Visibile"
        '
        'pnlSottocategoria
        '
        Me.pnlSottocategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.pnlSottocategoria.Controls.Add(Me.txtYouCanEatCountPranzo)
        Me.pnlSottocategoria.Controls.Add(Me.Label6)
        Me.pnlSottocategoria.Controls.Add(Me.Label5)
        Me.pnlSottocategoria.Controls.Add(Me.lblCentroCosto)
        Me.pnlSottocategoria.Controls.Add(Me.btnSottocategoriaColore)
        Me.pnlSottocategoria.Controls.Add(Me.cmbSottocategoriaEcr)
        Me.pnlSottocategoria.Controls.Add(Me.cmbFineTurno)
        Me.pnlSottocategoria.Controls.Add(Me.cmbGestioneMagazzino)
        Me.pnlSottocategoria.Controls.Add(Me.Label4)
        Me.pnlSottocategoria.Controls.Add(Me.lblFineTurno)
        Me.pnlSottocategoria.Controls.Add(Me.txtSottoCategoria)
        Me.pnlSottocategoria.Controls.Add(Me.lblGestioneMagazzino)
        Me.pnlSottocategoria.Controls.Add(Me.txtYouCanEatCount)
        Me.pnlSottocategoria.Controls.Add(Me.txtMonitorComandeSottocategorie)
        Me.pnlSottocategoria.Controls.Add(Me.lblMonitorComande)
        Me.pnlSottocategoria.Controls.Add(Me.cmbQrCode)
        Me.pnlSottocategoria.Controls.Add(Me.Label1)
        Me.pnlSottocategoria.Controls.Add(Me.cmbSottocategoriaVisibile)
        Me.pnlSottocategoria.Controls.Add(Me.lblVisibileSC)
        Me.pnlSottocategoria.Controls.Add(Me.txtCentroCosto)
        Me.pnlSottocategoria.Controls.Add(Me.txtPosizioneSottoCategoria)
        Me.pnlSottocategoria.Controls.Add(Me.btnSalvaSottocategoria)
        Me.pnlSottocategoria.Controls.Add(Me.cmbReparto)
        Me.pnlSottocategoria.Controls.Add(Me.btnEliminaSottocategoria)
        Me.pnlSottocategoria.Controls.Add(Me.lblRepStamp)
        Me.pnlSottocategoria.Controls.Add(Me.lblDescSC)
        Me.pnlSottocategoria.Controls.Add(Me.lblPosizioneSC)
        Me.pnlSottocategoria.Location = New System.Drawing.Point(12, 159)
        Me.pnlSottocategoria.Name = "pnlSottocategoria"
        Me.pnlSottocategoria.Size = New System.Drawing.Size(1000, 113)
        Me.pnlSottocategoria.TabIndex = 1
        '
        'txtYouCanEatCountPranzo
        '
        Me.txtYouCanEatCountPranzo.BackColor = System.Drawing.Color.White
        Me.txtYouCanEatCountPranzo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYouCanEatCountPranzo.Location = New System.Drawing.Point(409, 80)
        Me.txtYouCanEatCountPranzo.MaxLength = 3
        Me.txtYouCanEatCountPranzo.Name = "txtYouCanEatCountPranzo"
        Me.txtYouCanEatCountPranzo.Size = New System.Drawing.Size(85, 27)
        Me.txtYouCanEatCountPranzo.TabIndex = 33
        Me.txtYouCanEatCountPranzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(406, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "AYCE Pranzo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(497, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "AYCE Cena"
        '
        'lblCentroCosto
        '
        Me.lblCentroCosto.AutoSize = True
        Me.lblCentroCosto.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblCentroCosto.ForeColor = System.Drawing.Color.Black
        Me.lblCentroCosto.Location = New System.Drawing.Point(588, 62)
        Me.lblCentroCosto.Name = "lblCentroCosto"
        Me.lblCentroCosto.Size = New System.Drawing.Size(101, 17)
        Me.lblCentroCosto.TabIndex = 21
        Me.lblCentroCosto.Text = "Centro di costo"
        '
        'btnSottocategoriaColore
        '
        Me.btnSottocategoriaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSottocategoriaColore.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnSottocategoriaColore.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSottocategoriaColore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSottocategoriaColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSottocategoriaColore.Location = New System.Drawing.Point(860, 27)
        Me.btnSottocategoriaColore.Name = "btnSottocategoriaColore"
        Me.btnSottocategoriaColore.Size = New System.Drawing.Size(60, 27)
        Me.btnSottocategoriaColore.TabIndex = 10
        Me.btnSottocategoriaColore.Text = "Button"
        Me.btnSottocategoriaColore.UseVisualStyleBackColor = False
        '
        'cmbSottocategoriaEcr
        '
        Me.cmbSottocategoriaEcr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSottocategoriaEcr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSottocategoriaEcr.Enabled = False
        Me.cmbSottocategoriaEcr.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSottocategoriaEcr.ForeColor = System.Drawing.Color.Black
        Me.cmbSottocategoriaEcr.FormattingEnabled = True
        Me.cmbSottocategoriaEcr.Items.AddRange(New Object() {"1", "2"})
        Me.cmbSottocategoriaEcr.Location = New System.Drawing.Point(799, 27)
        Me.cmbSottocategoriaEcr.Name = "cmbSottocategoriaEcr"
        Me.cmbSottocategoriaEcr.Size = New System.Drawing.Size(55, 26)
        Me.cmbSottocategoriaEcr.TabIndex = 9
        '
        'cmbFineTurno
        '
        Me.cmbFineTurno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFineTurno.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFineTurno.ForeColor = System.Drawing.Color.Black
        Me.cmbFineTurno.FormattingEnabled = True
        Me.cmbFineTurno.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbFineTurno.Location = New System.Drawing.Point(333, 81)
        Me.cmbFineTurno.Name = "cmbFineTurno"
        Me.cmbFineTurno.Size = New System.Drawing.Size(70, 26)
        Me.cmbFineTurno.TabIndex = 18
        '
        'cmbGestioneMagazzino
        '
        Me.cmbGestioneMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneMagazzino.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGestioneMagazzino.ForeColor = System.Drawing.Color.Black
        Me.cmbGestioneMagazzino.FormattingEnabled = True
        Me.cmbGestioneMagazzino.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbGestioneMagazzino.Location = New System.Drawing.Point(253, 81)
        Me.cmbGestioneMagazzino.Name = "cmbGestioneMagazzino"
        Me.cmbGestioneMagazzino.Size = New System.Drawing.Size(74, 26)
        Me.cmbGestioneMagazzino.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(796, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "ECR"
        '
        'lblFineTurno
        '
        Me.lblFineTurno.AutoSize = True
        Me.lblFineTurno.BackColor = System.Drawing.Color.Transparent
        Me.lblFineTurno.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblFineTurno.ForeColor = System.Drawing.Color.Black
        Me.lblFineTurno.Location = New System.Drawing.Point(330, 62)
        Me.lblFineTurno.Name = "lblFineTurno"
        Me.lblFineTurno.Size = New System.Drawing.Size(72, 17)
        Me.lblFineTurno.TabIndex = 17
        Me.lblFineTurno.Text = "Fine Turno"
        '
        'txtSottoCategoria
        '
        Me.txtSottoCategoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSottoCategoria.BackColor = System.Drawing.Color.White
        Me.txtSottoCategoria.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSottoCategoria.Location = New System.Drawing.Point(9, 27)
        Me.txtSottoCategoria.MaxLength = 45
        Me.txtSottoCategoria.Name = "txtSottoCategoria"
        Me.txtSottoCategoria.Size = New System.Drawing.Size(576, 27)
        Me.txtSottoCategoria.TabIndex = 1
        Me.txtSottoCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGestioneMagazzino
        '
        Me.lblGestioneMagazzino.AutoSize = True
        Me.lblGestioneMagazzino.BackColor = System.Drawing.Color.Transparent
        Me.lblGestioneMagazzino.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblGestioneMagazzino.ForeColor = System.Drawing.Color.Black
        Me.lblGestioneMagazzino.Location = New System.Drawing.Point(250, 62)
        Me.lblGestioneMagazzino.Name = "lblGestioneMagazzino"
        Me.lblGestioneMagazzino.Size = New System.Drawing.Size(73, 17)
        Me.lblGestioneMagazzino.TabIndex = 17
        Me.lblGestioneMagazzino.Text = "Magazzino"
        '
        'txtYouCanEatCount
        '
        Me.txtYouCanEatCount.BackColor = System.Drawing.Color.White
        Me.txtYouCanEatCount.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYouCanEatCount.Location = New System.Drawing.Point(500, 80)
        Me.txtYouCanEatCount.MaxLength = 3
        Me.txtYouCanEatCount.Name = "txtYouCanEatCount"
        Me.txtYouCanEatCount.Size = New System.Drawing.Size(85, 27)
        Me.txtYouCanEatCount.TabIndex = 20
        Me.txtYouCanEatCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMonitorComandeSottocategorie
        '
        Me.txtMonitorComandeSottocategorie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonitorComandeSottocategorie.BackColor = System.Drawing.Color.White
        Me.txtMonitorComandeSottocategorie.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonitorComandeSottocategorie.Location = New System.Drawing.Point(733, 27)
        Me.txtMonitorComandeSottocategorie.MaxLength = 3
        Me.txtMonitorComandeSottocategorie.Name = "txtMonitorComandeSottocategorie"
        Me.txtMonitorComandeSottocategorie.Size = New System.Drawing.Size(60, 27)
        Me.txtMonitorComandeSottocategorie.TabIndex = 7
        Me.txtMonitorComandeSottocategorie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMonitorComande
        '
        Me.lblMonitorComande.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMonitorComande.AutoSize = True
        Me.lblMonitorComande.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMonitorComande.ForeColor = System.Drawing.Color.Black
        Me.lblMonitorComande.Location = New System.Drawing.Point(728, 9)
        Me.lblMonitorComande.Name = "lblMonitorComande"
        Me.lblMonitorComande.Size = New System.Drawing.Size(57, 17)
        Me.lblMonitorComande.TabIndex = 6
        Me.lblMonitorComande.Text = "Monitor"
        '
        'cmbQrCode
        '
        Me.cmbQrCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQrCode.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbQrCode.ForeColor = System.Drawing.Color.Black
        Me.cmbQrCode.FormattingEnabled = True
        Me.cmbQrCode.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbQrCode.Location = New System.Drawing.Point(189, 81)
        Me.cmbQrCode.Name = "cmbQrCode"
        Me.cmbQrCode.Size = New System.Drawing.Size(58, 26)
        Me.cmbQrCode.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(186, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "QRCode"
        '
        'txtCentroCosto
        '
        Me.txtCentroCosto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCentroCosto.BackColor = System.Drawing.Color.White
        Me.txtCentroCosto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCentroCosto.Location = New System.Drawing.Point(591, 80)
        Me.txtCentroCosto.MaxLength = 20
        Me.txtCentroCosto.Name = "txtCentroCosto"
        Me.txtCentroCosto.Size = New System.Drawing.Size(401, 27)
        Me.txtCentroCosto.TabIndex = 22
        Me.txtCentroCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSottoCategoria
        '
        Me.lblSottoCategoria.AutoSize = True
        Me.lblSottoCategoria.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSottoCategoria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblSottoCategoria.Location = New System.Drawing.Point(9, 140)
        Me.lblSottoCategoria.Name = "lblSottoCategoria"
        Me.lblSottoCategoria.Size = New System.Drawing.Size(137, 16)
        Me.lblSottoCategoria.TabIndex = 0
        Me.lblSottoCategoria.Text = "SOTTOCATEGORIA"
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblCategoria.Location = New System.Drawing.Point(9, 48)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(90, 16)
        Me.lblCategoria.TabIndex = 0
        Me.lblCategoria.Text = "CATEGORIA"
        '
        'pnlCategoria
        '
        Me.pnlCategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.pnlCategoria.Controls.Add(Me.btnCategoriaColore)
        Me.pnlCategoria.Controls.Add(Me.cmbCategoriaEcr)
        Me.pnlCategoria.Controls.Add(Me.cmbCategoriaVisibile)
        Me.pnlCategoria.Controls.Add(Me.Label3)
        Me.pnlCategoria.Controls.Add(Me.txtCategoria)
        Me.pnlCategoria.Controls.Add(Me.lblVisibile)
        Me.pnlCategoria.Controls.Add(Me.txtMonitorComandeCategorie)
        Me.pnlCategoria.Controls.Add(Me.Label2)
        Me.pnlCategoria.Controls.Add(Me.txtPosizioneCategoria)
        Me.pnlCategoria.Controls.Add(Me.btnSalvaCategoria)
        Me.pnlCategoria.Controls.Add(Me.lblPosizione)
        Me.pnlCategoria.Controls.Add(Me.btnEliminaCategoria)
        Me.pnlCategoria.Controls.Add(Me.lblDescrizione)
        Me.pnlCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCategoria.Location = New System.Drawing.Point(12, 67)
        Me.pnlCategoria.Name = "pnlCategoria"
        Me.pnlCategoria.Size = New System.Drawing.Size(1000, 64)
        Me.pnlCategoria.TabIndex = 0
        '
        'btnCategoriaColore
        '
        Me.btnCategoriaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCategoriaColore.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnCategoriaColore.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCategoriaColore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCategoriaColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategoriaColore.Location = New System.Drawing.Point(860, 25)
        Me.btnCategoriaColore.Name = "btnCategoriaColore"
        Me.btnCategoriaColore.Size = New System.Drawing.Size(60, 27)
        Me.btnCategoriaColore.TabIndex = 10
        Me.btnCategoriaColore.Text = "Button"
        Me.btnCategoriaColore.UseVisualStyleBackColor = False
        '
        'cmbCategoriaEcr
        '
        Me.cmbCategoriaEcr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCategoriaEcr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoriaEcr.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategoriaEcr.ForeColor = System.Drawing.Color.Black
        Me.cmbCategoriaEcr.FormattingEnabled = True
        Me.cmbCategoriaEcr.Items.AddRange(New Object() {"1", "2"})
        Me.cmbCategoriaEcr.Location = New System.Drawing.Point(799, 26)
        Me.cmbCategoriaEcr.Name = "cmbCategoriaEcr"
        Me.cmbCategoriaEcr.Size = New System.Drawing.Size(55, 26)
        Me.cmbCategoriaEcr.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(796, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ECR"
        '
        'txtCategoria
        '
        Me.txtCategoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCategoria.BackColor = System.Drawing.Color.White
        Me.txtCategoria.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoria.Location = New System.Drawing.Point(8, 26)
        Me.txtCategoria.MaxLength = 45
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(577, 27)
        Me.txtCategoria.TabIndex = 1
        Me.txtCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMonitorComandeCategorie
        '
        Me.txtMonitorComandeCategorie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonitorComandeCategorie.BackColor = System.Drawing.Color.White
        Me.txtMonitorComandeCategorie.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonitorComandeCategorie.Location = New System.Drawing.Point(733, 26)
        Me.txtMonitorComandeCategorie.MaxLength = 3
        Me.txtMonitorComandeCategorie.Name = "txtMonitorComandeCategorie"
        Me.txtMonitorComandeCategorie.Size = New System.Drawing.Size(60, 27)
        Me.txtMonitorComandeCategorie.TabIndex = 7
        Me.txtMonitorComandeCategorie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(725, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Monitor"
        '
        'lblVariante
        '
        Me.lblVariante.AutoSize = True
        Me.lblVariante.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblVariante.Location = New System.Drawing.Point(9, 286)
        Me.lblVariante.Name = "lblVariante"
        Me.lblVariante.Size = New System.Drawing.Size(150, 16)
        Me.lblVariante.TabIndex = 2
        Me.lblVariante.Text = "VARIANTI/FORMATI"
        '
        'btnAddVariante
        '
        Me.btnAddVariante.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddVariante.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAddVariante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAddVariante.FlatAppearance.BorderSize = 0
        Me.btnAddVariante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddVariante.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnAddVariante.ForeColor = System.Drawing.Color.White
        Me.btnAddVariante.Location = New System.Drawing.Point(852, 716)
        Me.btnAddVariante.Name = "btnAddVariante"
        Me.btnAddVariante.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnAddVariante.Size = New System.Drawing.Size(160, 40)
        Me.btnAddVariante.TabIndex = 4
        Me.btnAddVariante.Text = "&NUOVA VARIANTE"
        Me.btnAddVariante.UseVisualStyleBackColor = False
        '
        'lblCategoriaID
        '
        Me.lblCategoriaID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoriaID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblCategoriaID.Location = New System.Drawing.Point(882, 48)
        Me.lblCategoriaID.Name = "lblCategoriaID"
        Me.lblCategoriaID.Size = New System.Drawing.Size(130, 16)
        Me.lblCategoriaID.TabIndex = 0
        Me.lblCategoriaID.Text = "ID:"
        Me.lblCategoriaID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSottoCategoriaID
        '
        Me.lblSottoCategoriaID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSottoCategoriaID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblSottoCategoriaID.Location = New System.Drawing.Point(885, 140)
        Me.lblSottoCategoriaID.Name = "lblSottoCategoriaID"
        Me.lblSottoCategoriaID.Size = New System.Drawing.Size(127, 16)
        Me.lblSottoCategoriaID.TabIndex = 31
        Me.lblSottoCategoriaID.Text = "ID:"
        Me.lblSottoCategoriaID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgVarianti
        '
        Me.dgVarianti.AllowUserToAddRows = False
        Me.dgVarianti.AllowUserToDeleteRows = False
        Me.dgVarianti.AllowUserToResizeColumns = False
        Me.dgVarianti.AllowUserToResizeRows = False
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgVarianti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle57
        Me.dgVarianti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVarianti.BackgroundColor = System.Drawing.Color.White
        Me.dgVarianti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVarianti.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgVarianti.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVarianti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.dgVarianti.ColumnHeadersHeight = 36
        Me.dgVarianti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgVarianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_var, Me.Codice, Me.TipoVariante, Me.Variante, Me.Articolo, Me.Posizione, Me.Prezzo, Me.Prezzo_Meno, Me.Prezzo_Con, Me.Prezzo_Senza})
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVarianti.DefaultCellStyle = DataGridViewCellStyle59
        Me.dgVarianti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgVarianti.EnableHeadersVisualStyles = False
        Me.dgVarianti.GridColor = System.Drawing.Color.LightGray
        Me.dgVarianti.Location = New System.Drawing.Point(12, 305)
        Me.dgVarianti.MultiSelect = False
        Me.dgVarianti.Name = "dgVarianti"
        Me.dgVarianti.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVarianti.RowHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgVarianti.RowHeadersWidth = 36
        Me.dgVarianti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgVarianti.RowTemplate.Height = 36
        Me.dgVarianti.ShowCellErrors = False
        Me.dgVarianti.ShowCellToolTips = False
        Me.dgVarianti.ShowEditingIcon = False
        Me.dgVarianti.ShowRowErrors = False
        Me.dgVarianti.Size = New System.Drawing.Size(1000, 400)
        Me.dgVarianti.TabIndex = 3
        '
        'id_var
        '
        Me.id_var.HeaderText = "id_var"
        Me.id_var.Name = "id_var"
        Me.id_var.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_var.Visible = False
        '
        'Codice
        '
        Me.Codice.HeaderText = "Codice"
        Me.Codice.MaxInputLength = 5
        Me.Codice.Name = "Codice"
        Me.Codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Codice.Visible = False
        '
        'TipoVariante
        '
        Me.TipoVariante.HeaderText = "Tipo"
        Me.TipoVariante.Items.AddRange(New Object() {"", "+/-", "+", "-", "Nota", "Formato"})
        Me.TipoVariante.Name = "TipoVariante"
        Me.TipoVariante.Width = 90
        '
        'Variante
        '
        Me.Variante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Variante.HeaderText = "Descrizione Variante"
        Me.Variante.MaxInputLength = 25
        Me.Variante.Name = "Variante"
        Me.Variante.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Articolo
        '
        Me.Articolo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Articolo.HeaderText = "Distinta Base"
        Me.Articolo.Name = "Articolo"
        Me.Articolo.ReadOnly = True
        Me.Articolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Posizione
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Posizione.DefaultCellStyle = DataGridViewCellStyle61
        Me.Posizione.HeaderText = "Pos"
        Me.Posizione.Name = "Posizione"
        Me.Posizione.Width = 40
        '
        'Prezzo
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle62.Format = "C2"
        DataGridViewCellStyle62.NullValue = Nothing
        Me.Prezzo.DefaultCellStyle = DataGridViewCellStyle62
        Me.Prezzo.HeaderText = "Prezzo V+"
        Me.Prezzo.MaxInputLength = 8
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Prezzo.Width = 60
        '
        'Prezzo_Meno
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle63.Format = "C2"
        Me.Prezzo_Meno.DefaultCellStyle = DataGridViewCellStyle63
        Me.Prezzo_Meno.HeaderText = "Prezzo V-"
        Me.Prezzo_Meno.Name = "Prezzo_Meno"
        Me.Prezzo_Meno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Prezzo_Meno.Width = 60
        '
        'Prezzo_Con
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle64.Format = "C2"
        Me.Prezzo_Con.DefaultCellStyle = DataGridViewCellStyle64
        Me.Prezzo_Con.HeaderText = "Prezzo Con"
        Me.Prezzo_Con.Name = "Prezzo_Con"
        Me.Prezzo_Con.Width = 60
        '
        'Prezzo_Senza
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle65.Format = "C2"
        Me.Prezzo_Senza.DefaultCellStyle = DataGridViewCellStyle65
        Me.Prezzo_Senza.HeaderText = "Prezzo Senza"
        Me.Prezzo_Senza.Name = "Prezzo_Senza"
        Me.Prezzo_Senza.Width = 60
        '
        'btnDeleteVariante
        '
        Me.btnDeleteVariante.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteVariante.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnDeleteVariante.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDeleteVariante.FlatAppearance.BorderSize = 0
        Me.btnDeleteVariante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteVariante.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnDeleteVariante.ForeColor = System.Drawing.Color.White
        Me.btnDeleteVariante.Location = New System.Drawing.Point(681, 716)
        Me.btnDeleteVariante.Name = "btnDeleteVariante"
        Me.btnDeleteVariante.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnDeleteVariante.Size = New System.Drawing.Size(160, 40)
        Me.btnDeleteVariante.TabIndex = 5
        Me.btnDeleteVariante.Text = "&ELIMINA VARIANTE"
        Me.btnDeleteVariante.UseVisualStyleBackColor = False
        '
        'btnTraduzioni
        '
        Me.btnTraduzioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTraduzioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.btnTraduzioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTraduzioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTraduzioni.FlatAppearance.BorderSize = 0
        Me.btnTraduzioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTraduzioni.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTraduzioni.ForeColor = System.Drawing.Color.White
        Me.btnTraduzioni.Location = New System.Drawing.Point(510, 716)
        Me.btnTraduzioni.Name = "btnTraduzioni"
        Me.btnTraduzioni.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTraduzioni.Size = New System.Drawing.Size(160, 40)
        Me.btnTraduzioni.TabIndex = 32
        Me.btnTraduzioni.TabStop = False
        Me.btnTraduzioni.Tag = "W"
        Me.btnTraduzioni.Text = "&TRADUZIONI"
        Me.btnTraduzioni.UseVisualStyleBackColor = False
        '
        'frmCategorieEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.btnTraduzioni)
        Me.Controls.Add(Me.dgVarianti)
        Me.Controls.Add(Me.pnlCategoria)
        Me.Controls.Add(Me.pnlSottocategoria)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblVariante)
        Me.Controls.Add(Me.lblCategoriaID)
        Me.Controls.Add(Me.lblCategoria)
        Me.Controls.Add(Me.lblSottoCategoriaID)
        Me.Controls.Add(Me.lblSottoCategoria)
        Me.Controls.Add(Me.btnDeleteVariante)
        Me.Controls.Add(Me.btnAddVariante)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "frmCategorieEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Categorie"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSottocategoria.ResumeLayout(False)
        Me.pnlSottocategoria.PerformLayout()
        Me.pnlCategoria.ResumeLayout(False)
        Me.pnlCategoria.PerformLayout()
        CType(Me.dgVarianti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents txtPosizioneCategoria As System.Windows.Forms.TextBox
    Friend WithEvents lblPosizione As System.Windows.Forms.Label
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents btnSalvaCategoria As System.Windows.Forms.Button
    Friend WithEvents btnEliminaCategoria As System.Windows.Forms.Button
    Friend WithEvents cDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents lblPosizioneSC As System.Windows.Forms.Label
    Friend WithEvents lblDescSC As System.Windows.Forms.Label
    Friend WithEvents txtPosizioneSottoCategoria As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvaSottocategoria As System.Windows.Forms.Button
    Friend WithEvents btnEliminaSottocategoria As System.Windows.Forms.Button
    Friend WithEvents lblRepStamp As System.Windows.Forms.Label
    Friend WithEvents cmbReparto As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCategoriaVisibile As System.Windows.Forms.ComboBox
    Friend WithEvents lblVisibile As System.Windows.Forms.Label
    Friend WithEvents cmbSottocategoriaVisibile As System.Windows.Forms.ComboBox
    Friend WithEvents lblVisibileSC As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents pnlSottocategoria As System.Windows.Forms.Panel
    Friend WithEvents lblSottoCategoria As System.Windows.Forms.Label
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents pnlCategoria As System.Windows.Forms.Panel
    Friend WithEvents lblVariante As System.Windows.Forms.Label
    Friend WithEvents btnAddVariante As System.Windows.Forms.Button
    Friend WithEvents txtCentroCosto As System.Windows.Forms.TextBox
    Friend WithEvents lblCentroCosto As System.Windows.Forms.Label
    Friend WithEvents lblCategoriaID As System.Windows.Forms.Label
    Friend WithEvents lblSottoCategoriaID As System.Windows.Forms.Label
    Friend WithEvents txtMonitorComandeSottocategorie As System.Windows.Forms.TextBox
    Friend WithEvents lblMonitorComande As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents cmbQrCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgVarianti As System.Windows.Forms.DataGridView
    Friend WithEvents btnDeleteVariante As System.Windows.Forms.Button
    Friend WithEvents cmbGestioneMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents lblGestioneMagazzino As System.Windows.Forms.Label
    Friend WithEvents txtSottoCategoria As System.Windows.Forms.TextBox
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents id_var As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoVariante As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Variante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Posizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prezzo_Meno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prezzo_Con As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prezzo_Senza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSottocategoriaColore As System.Windows.Forms.Button
    Friend WithEvents btnCategoriaColore As System.Windows.Forms.Button
    Friend WithEvents txtMonitorComandeCategorie As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSottocategoriaEcr As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCategoriaEcr As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFineTurno As System.Windows.Forms.ComboBox
    Friend WithEvents lblFineTurno As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtYouCanEatCount As System.Windows.Forms.TextBox
    Friend WithEvents btnTraduzioni As System.Windows.Forms.Button
    Friend WithEvents txtYouCanEatCountPranzo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
End Class
