<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashPrenotazioniTavoli
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashPrenotazioniTavoli))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnMinimize = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.dgStock = New System.Windows.Forms.DataGridView()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prodotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblElenco = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.lblAzienda = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFiltroDipendente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIdentificativo = New System.Windows.Forms.TextBox()
        Me.btnNuovoDipendente = New System.Windows.Forms.Button()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGestione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNuovoDipendente = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuElencoPrenotazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegistraIngresso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DisponibilitàGiornalieraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogoutUtentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm = New System.Windows.Forms.MenuStrip()
        Me.mnuRalveRix = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnPrenotazioni = New System.Windows.Forms.Button()
        Me.btnIngresso = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.btnReportIngressi = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.id_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nominativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Persone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cameriere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Contanti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sospeso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.mnuForm.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnMinimize)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 3
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(930, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix - Gestione Serate"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnMinimize.TabIndex = 4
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
        Me.btnChiudi.TabIndex = 5
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'dgStock
        '
        Me.dgStock.AllowUserToAddRows = False
        Me.dgStock.AllowUserToDeleteRows = False
        Me.dgStock.AllowUserToOrderColumns = True
        Me.dgStock.AllowUserToResizeColumns = False
        Me.dgStock.AllowUserToResizeRows = False
        Me.dgStock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgStock.BackgroundColor = System.Drawing.Color.White
        Me.dgStock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgStock.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgStock.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgStock.ColumnHeadersHeight = 32
        Me.dgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgStock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_art, Me.Prodotto, Me.Stock})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgStock.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgStock.EnableHeadersVisualStyles = False
        Me.dgStock.GridColor = System.Drawing.Color.LightGray
        Me.dgStock.Location = New System.Drawing.Point(704, 245)
        Me.dgStock.MultiSelect = False
        Me.dgStock.Name = "dgStock"
        Me.dgStock.ReadOnly = True
        Me.dgStock.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgStock.RowHeadersVisible = False
        Me.dgStock.RowHeadersWidth = 32
        Me.dgStock.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgStock.RowTemplate.Height = 32
        Me.dgStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgStock.ShowCellErrors = False
        Me.dgStock.ShowCellToolTips = False
        Me.dgStock.ShowEditingIcon = False
        Me.dgStock.ShowRowErrors = False
        Me.dgStock.Size = New System.Drawing.Size(308, 493)
        Me.dgStock.TabIndex = 8
        '
        'id_art
        '
        Me.id_art.HeaderText = "ID"
        Me.id_art.Name = "id_art"
        Me.id_art.ReadOnly = True
        Me.id_art.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_art.Visible = False
        Me.id_art.Width = 70
        '
        'Prodotto
        '
        Me.Prodotto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Prodotto.HeaderText = "Prodotto"
        Me.Prodotto.Name = "Prodotto"
        Me.Prodotto.ReadOnly = True
        Me.Prodotto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stock
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stock.DefaultCellStyle = DataGridViewCellStyle13
        Me.Stock.HeaderText = "Stock"
        Me.Stock.Name = "Stock"
        Me.Stock.ReadOnly = True
        Me.Stock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Stock.Width = 60
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'lblElenco
        '
        Me.lblElenco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblElenco.AutoSize = True
        Me.lblElenco.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElenco.ForeColor = System.Drawing.Color.Black
        Me.lblElenco.Location = New System.Drawing.Point(701, 224)
        Me.lblElenco.Name = "lblElenco"
        Me.lblElenco.Size = New System.Drawing.Size(106, 14)
        Me.lblElenco.TabIndex = 7
        Me.lblElenco.Text = "Stock Prodotti:"
        Me.lblElenco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblAnno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAnno.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAnno.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnno.ForeColor = System.Drawing.Color.Black
        Me.lblAnno.Location = New System.Drawing.Point(625, 0)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.lblAnno.Size = New System.Drawing.Size(399, 24)
        Me.lblAnno.TabIndex = 1
        Me.lblAnno.Text = "Anno"
        Me.lblAnno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAzienda
        '
        Me.lblAzienda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAzienda.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzienda.ForeColor = System.Drawing.Color.Black
        Me.lblAzienda.Location = New System.Drawing.Point(0, 0)
        Me.lblAzienda.Name = "lblAzienda"
        Me.lblAzienda.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblAzienda.Size = New System.Drawing.Size(619, 24)
        Me.lblAzienda.TabIndex = 0
        Me.lblAzienda.Text = "Azienda"
        Me.lblAzienda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Filtro x Nome"
        '
        'txtFiltroDipendente
        '
        Me.txtFiltroDipendente.BackColor = System.Drawing.Color.White
        Me.txtFiltroDipendente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFiltroDipendente.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtFiltroDipendente.Location = New System.Drawing.Point(15, 169)
        Me.txtFiltroDipendente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltroDipendente.MaxLength = 11
        Me.txtFiltroDipendente.Name = "txtFiltroDipendente"
        Me.txtFiltroDipendente.Size = New System.Drawing.Size(220, 27)
        Me.txtFiltroDipendente.TabIndex = 1
        Me.txtFiltroDipendente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(467, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Filtro x Cameriere"
        '
        'txtIdentificativo
        '
        Me.txtIdentificativo.BackColor = System.Drawing.Color.White
        Me.txtIdentificativo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdentificativo.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtIdentificativo.Location = New System.Drawing.Point(467, 169)
        Me.txtIdentificativo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIdentificativo.MaxLength = 11
        Me.txtIdentificativo.Name = "txtIdentificativo"
        Me.txtIdentificativo.Size = New System.Drawing.Size(220, 27)
        Me.txtIdentificativo.TabIndex = 6
        Me.txtIdentificativo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnNuovoDipendente
        '
        Me.btnNuovoDipendente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNuovoDipendente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovoDipendente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovoDipendente.FlatAppearance.BorderSize = 0
        Me.btnNuovoDipendente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovoDipendente.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovoDipendente.ForeColor = System.Drawing.Color.White
        Me.btnNuovoDipendente.Location = New System.Drawing.Point(12, 88)
        Me.btnNuovoDipendente.Name = "btnNuovoDipendente"
        Me.btnNuovoDipendente.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNuovoDipendente.Size = New System.Drawing.Size(175, 40)
        Me.btnNuovoDipendente.TabIndex = 10
        Me.btnNuovoDipendente.TabStop = False
        Me.btnNuovoDipendente.Text = "&NUOVA PRENOTAZIONE"
        Me.btnNuovoDipendente.UseVisualStyleBackColor = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem1.Text = "|"
        '
        'mnuGestione
        '
        Me.mnuGestione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNuovoDipendente, Me.mnuElencoPrenotazioni, Me.mnuRegistraIngresso, Me.ToolStripMenuItem2, Me.DisponibilitàGiornalieraToolStripMenuItem, Me.ToolStripMenuItem4, Me.LogoutUtentiToolStripMenuItem})
        Me.mnuGestione.Name = "mnuGestione"
        Me.mnuGestione.Size = New System.Drawing.Size(73, 26)
        Me.mnuGestione.Text = "&Gestione"
        '
        'mnuNuovoDipendente
        '
        Me.mnuNuovoDipendente.Name = "mnuNuovoDipendente"
        Me.mnuNuovoDipendente.Size = New System.Drawing.Size(219, 22)
        Me.mnuNuovoDipendente.Text = "Nuovo &Dipendente"
        '
        'mnuElencoPrenotazioni
        '
        Me.mnuElencoPrenotazioni.Name = "mnuElencoPrenotazioni"
        Me.mnuElencoPrenotazioni.Size = New System.Drawing.Size(219, 22)
        Me.mnuElencoPrenotazioni.Text = "Elenco &Prenotazioni"
        '
        'mnuRegistraIngresso
        '
        Me.mnuRegistraIngresso.Name = "mnuRegistraIngresso"
        Me.mnuRegistraIngresso.Size = New System.Drawing.Size(219, 22)
        Me.mnuRegistraIngresso.Text = "Registra &Ingresso"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(216, 6)
        '
        'DisponibilitàGiornalieraToolStripMenuItem
        '
        Me.DisponibilitàGiornalieraToolStripMenuItem.Name = "DisponibilitàGiornalieraToolStripMenuItem"
        Me.DisponibilitàGiornalieraToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DisponibilitàGiornalieraToolStripMenuItem.Text = "&Disponibilità Giornaliera"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(216, 6)
        '
        'LogoutUtentiToolStripMenuItem
        '
        Me.LogoutUtentiToolStripMenuItem.Name = "LogoutUtentiToolStripMenuItem"
        Me.LogoutUtentiToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.LogoutUtentiToolStripMenuItem.Text = "&Logout Utenti"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Enabled = False
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem12.Text = "|"
        '
        'mnuForm
        '
        Me.mnuForm.AutoSize = False
        Me.mnuForm.BackColor = System.Drawing.Color.White
        Me.mnuForm.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.mnuGestione, Me.ToolStripMenuItem12, Me.mnuRalveRix, Me.ToolStripMenuItem3})
        Me.mnuForm.Location = New System.Drawing.Point(0, 40)
        Me.mnuForm.Name = "mnuForm"
        Me.mnuForm.Size = New System.Drawing.Size(1024, 30)
        Me.mnuForm.TabIndex = 13
        Me.mnuForm.Text = "MenuStrip1"
        '
        'mnuRalveRix
        '
        Me.mnuRalveRix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.mnuRalveRix.Name = "mnuRalveRix"
        Me.mnuRalveRix.Size = New System.Drawing.Size(73, 26)
        Me.mnuRalveRix.Text = "&RalveRix"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Enabled = False
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(24, 26)
        Me.ToolStripMenuItem3.Text = "|"
        '
        'btnPrenotazioni
        '
        Me.btnPrenotazioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPrenotazioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPrenotazioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrenotazioni.FlatAppearance.BorderSize = 0
        Me.btnPrenotazioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrenotazioni.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnPrenotazioni.ForeColor = System.Drawing.Color.White
        Me.btnPrenotazioni.Location = New System.Drawing.Point(193, 88)
        Me.btnPrenotazioni.Name = "btnPrenotazioni"
        Me.btnPrenotazioni.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPrenotazioni.Size = New System.Drawing.Size(175, 40)
        Me.btnPrenotazioni.TabIndex = 11
        Me.btnPrenotazioni.TabStop = False
        Me.btnPrenotazioni.Text = "&STORICO PRENOTAZIONI"
        Me.btnPrenotazioni.UseVisualStyleBackColor = False
        '
        'btnIngresso
        '
        Me.btnIngresso.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.btnIngresso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIngresso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIngresso.FlatAppearance.BorderSize = 0
        Me.btnIngresso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIngresso.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnIngresso.ForeColor = System.Drawing.Color.White
        Me.btnIngresso.Location = New System.Drawing.Point(374, 88)
        Me.btnIngresso.Name = "btnIngresso"
        Me.btnIngresso.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnIngresso.Size = New System.Drawing.Size(175, 40)
        Me.btnIngresso.TabIndex = 12
        Me.btnIngresso.TabStop = False
        Me.btnIngresso.Text = "&REGISTRA INGRESSO"
        Me.btnIngresso.UseVisualStyleBackColor = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(241, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Filtro x PR"
        '
        'txtCodice
        '
        Me.txtCodice.BackColor = System.Drawing.Color.White
        Me.txtCodice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodice.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCodice.Location = New System.Drawing.Point(241, 169)
        Me.txtCodice.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCodice.MaxLength = 11
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(220, 27)
        Me.txtCodice.TabIndex = 4
        Me.txtCodice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReportIngressi
        '
        Me.btnReportIngressi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnReportIngressi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnReportIngressi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReportIngressi.FlatAppearance.BorderSize = 0
        Me.btnReportIngressi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportIngressi.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnReportIngressi.ForeColor = System.Drawing.Color.White
        Me.btnReportIngressi.Location = New System.Drawing.Point(555, 88)
        Me.btnReportIngressi.Name = "btnReportIngressi"
        Me.btnReportIngressi.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnReportIngressi.Size = New System.Drawing.Size(175, 40)
        Me.btnReportIngressi.TabIndex = 12
        Me.btnReportIngressi.TabStop = False
        Me.btnReportIngressi.Text = "&REPORT INGRESSI"
        Me.btnReportIngressi.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 14)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Elenco Prenotazioni:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.ColumnHeadersHeight = 32
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_pre, Me.Nominativo, Me.Persone, Me.PR, Me.Cameriere, Me.Contanti, Me.Pos, Me.Sconto, Me.Sospeso, Me.Totale, Me.Stato})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.LightGray
        Me.DataGridView1.Location = New System.Drawing.Point(15, 245)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 32
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 32
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(672, 493)
        Me.DataGridView1.TabIndex = 8
        '
        'id_pre
        '
        Me.id_pre.HeaderText = "ID"
        Me.id_pre.Name = "id_pre"
        Me.id_pre.ReadOnly = True
        Me.id_pre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_pre.Visible = False
        Me.id_pre.Width = 60
        '
        'Nominativo
        '
        Me.Nominativo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nominativo.HeaderText = "Nominativo"
        Me.Nominativo.Name = "Nominativo"
        Me.Nominativo.ReadOnly = True
        Me.Nominativo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Persone
        '
        Me.Persone.HeaderText = "Persone"
        Me.Persone.Name = "Persone"
        Me.Persone.ReadOnly = True
        Me.Persone.Width = 60
        '
        'PR
        '
        Me.PR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PR.HeaderText = "PR"
        Me.PR.Name = "PR"
        Me.PR.ReadOnly = True
        '
        'Cameriere
        '
        Me.Cameriere.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Cameriere.HeaderText = "Cameriere"
        Me.Cameriere.Name = "Cameriere"
        Me.Cameriere.ReadOnly = True
        '
        'Contanti
        '
        Me.Contanti.HeaderText = "Contanti"
        Me.Contanti.Name = "Contanti"
        Me.Contanti.ReadOnly = True
        '
        'Pos
        '
        Me.Pos.HeaderText = "Pos"
        Me.Pos.Name = "Pos"
        Me.Pos.ReadOnly = True
        '
        'Sconto
        '
        Me.Sconto.HeaderText = "Sconto"
        Me.Sconto.Name = "Sconto"
        Me.Sconto.ReadOnly = True
        '
        'Sospeso
        '
        Me.Sospeso.HeaderText = "Sospeso"
        Me.Sospeso.Name = "Sospeso"
        Me.Sospeso.ReadOnly = True
        '
        'Totale
        '
        Me.Totale.HeaderText = "Totale"
        Me.Totale.Name = "Totale"
        Me.Totale.ReadOnly = True
        '
        'Stato
        '
        Me.Stato.HeaderText = "Stato"
        Me.Stato.Name = "Stato"
        Me.Stato.ReadOnly = True
        Me.Stato.Width = 40
        '
        'frmDashPrenotazioniTavoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnReportIngressi)
        Me.Controls.Add(Me.btnIngresso)
        Me.Controls.Add(Me.btnPrenotazioni)
        Me.Controls.Add(Me.btnNuovoDipendente)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.txtIdentificativo)
        Me.Controls.Add(Me.txtFiltroDipendente)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mnuForm)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.dgStock)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblElenco)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuForm
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDashPrenotazioniTavoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - DashBoard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.mnuForm.ResumeLayout(False)
        Me.mnuForm.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents dgStock As System.Windows.Forms.DataGridView
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblElenco As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents lblAzienda As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFiltroDipendente As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIdentificativo As System.Windows.Forms.TextBox
    Friend WithEvents btnMinimize As System.Windows.Forms.Button
    Friend WithEvents btnNuovoDipendente As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGestione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuForm As System.Windows.Forms.MenuStrip
    Friend WithEvents btnPrenotazioni As System.Windows.Forms.Button
    Friend WithEvents btnIngresso As System.Windows.Forms.Button
    Friend WithEvents mnuNuovoDipendente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegistraIngresso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuElencoPrenotazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogoutUtentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents mnuRalveRix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisponibilitàGiornalieraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnReportIngressi As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prodotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nominativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Persone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cameriere As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Contanti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sospeso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stato As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
