Partial Class frmCassaPagamenti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCassaPagamenti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTotale = New System.Windows.Forms.TextBox()
        Me.btnAzzera = New System.Windows.Forms.Button()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.txtIncassato = New System.Windows.Forms.TextBox()
        Me.lblResto = New System.Windows.Forms.Label()
        Me.txtResto = New System.Windows.Forms.TextBox()
        Me.btnPagamento1 = New System.Windows.Forms.Button()
        Me.btnPagamento3 = New System.Windows.Forms.Button()
        Me.btnPagamento2 = New System.Windows.Forms.Button()
        Me.btnPagamentoTicket = New System.Windows.Forms.Button()
        Me.pnlTitolo = New System.Windows.Forms.Panel()
        Me.lblCassaTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnConferma = New System.Windows.Forms.Button()
        Me.pnlTotali = New System.Windows.Forms.Panel()
        Me.btnSatisPay = New System.Windows.Forms.Button()
        Me.txtFidelityCard = New System.Windows.Forms.TextBox()
        Me.dgPagamenti = New System.Windows.Forms.DataGridView()
        Me.Gruppo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodiceRientro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GuidPagamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRowRemove = New System.Windows.Forms.Button()
        Me.btnRoweAdd = New System.Windows.Forms.Button()
        Me.txtSconto = New System.Windows.Forms.TextBox()
        Me.lblSconto = New System.Windows.Forms.Label()
        Me.lblIncassato = New System.Windows.Forms.Label()
        Me.btnSconto = New System.Windows.Forms.Button()
        Me.lblFidelityCardInfo = New System.Windows.Forms.Label()
        Me.btnFidelityCard = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnApriCassetto = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnPagamento4 = New System.Windows.Forms.Button()
        Me.btnEuro1C = New System.Windows.Forms.Button()
        Me.btnEuro2C = New System.Windows.Forms.Button()
        Me.btnEuro5C = New System.Windows.Forms.Button()
        Me.btnEuro10C = New System.Windows.Forms.Button()
        Me.btnEuro20C = New System.Windows.Forms.Button()
        Me.btnEuro50C = New System.Windows.Forms.Button()
        Me.btnEuro1E = New System.Windows.Forms.Button()
        Me.btnEuro2E = New System.Windows.Forms.Button()
        Me.btnEuro5E = New System.Windows.Forms.Button()
        Me.btnEuro10E = New System.Windows.Forms.Button()
        Me.btnEuro20E = New System.Windows.Forms.Button()
        Me.btnEuro50E = New System.Windows.Forms.Button()
        Me.btnEuro100E = New System.Windows.Forms.Button()
        Me.btnEuro200E = New System.Windows.Forms.Button()
        Me.btnEuro500E = New System.Windows.Forms.Button()
        Me.btnTicket01 = New System.Windows.Forms.Button()
        Me.btnTicket07 = New System.Windows.Forms.Button()
        Me.btnTicket13 = New System.Windows.Forms.Button()
        Me.btnTicket02 = New System.Windows.Forms.Button()
        Me.btnTicket08 = New System.Windows.Forms.Button()
        Me.btnTicket14 = New System.Windows.Forms.Button()
        Me.btnTicket03 = New System.Windows.Forms.Button()
        Me.btnTicket09 = New System.Windows.Forms.Button()
        Me.btnTicket15 = New System.Windows.Forms.Button()
        Me.btnTicket04 = New System.Windows.Forms.Button()
        Me.btnTicket10 = New System.Windows.Forms.Button()
        Me.btnTicket16 = New System.Windows.Forms.Button()
        Me.btnTicket05 = New System.Windows.Forms.Button()
        Me.btnTicket11 = New System.Windows.Forms.Button()
        Me.btnTicket06 = New System.Windows.Forms.Button()
        Me.btnTicket12 = New System.Windows.Forms.Button()
        Me.btnRientroGenerico = New System.Windows.Forms.Button()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.btnRientroBarcode = New System.Windows.Forms.Button()
        Me.btnPagamento5 = New System.Windows.Forms.Button()
        Me.btnPagamento6 = New System.Windows.Forms.Button()
        Me.pnlTitolo.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotali.SuspendLayout()
        CType(Me.dgPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTotale
        '
        Me.txtTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotale.BackColor = System.Drawing.Color.LightYellow
        Me.txtTotale.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotale.ForeColor = System.Drawing.Color.Black
        Me.txtTotale.Location = New System.Drawing.Point(689, 16)
        Me.txtTotale.MaxLength = 8
        Me.txtTotale.Name = "txtTotale"
        Me.txtTotale.ReadOnly = True
        Me.txtTotale.Size = New System.Drawing.Size(149, 33)
        Me.txtTotale.TabIndex = 2
        Me.txtTotale.Text = "0,00"
        Me.txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAzzera
        '
        Me.btnAzzera.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAzzera.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnAzzera.FlatAppearance.BorderSize = 0
        Me.btnAzzera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAzzera.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAzzera.ForeColor = System.Drawing.Color.White
        Me.btnAzzera.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAzzera.Location = New System.Drawing.Point(172, 223)
        Me.btnAzzera.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAzzera.Name = "btnAzzera"
        Me.btnAzzera.Size = New System.Drawing.Size(75, 40)
        Me.btnAzzera.TabIndex = 3
        Me.btnAzzera.Text = "CANC"
        Me.btnAzzera.UseVisualStyleBackColor = False
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotale.BackColor = System.Drawing.Color.Transparent
        Me.lblTotale.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.Black
        Me.lblTotale.Location = New System.Drawing.Point(505, 22)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(181, 20)
        Me.lblTotale.TabIndex = 1
        Me.lblTotale.Text = "TOTALE DA PAGARE:"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIncassato
        '
        Me.txtIncassato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncassato.BackColor = System.Drawing.Color.White
        Me.txtIncassato.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncassato.ForeColor = System.Drawing.Color.Black
        Me.txtIncassato.Location = New System.Drawing.Point(689, 96)
        Me.txtIncassato.MaxLength = 8
        Me.txtIncassato.Name = "txtIncassato"
        Me.txtIncassato.ReadOnly = True
        Me.txtIncassato.Size = New System.Drawing.Size(149, 33)
        Me.txtIncassato.TabIndex = 4
        Me.txtIncassato.Text = "0,00"
        Me.txtIncassato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResto
        '
        Me.lblResto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResto.BackColor = System.Drawing.Color.Transparent
        Me.lblResto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResto.ForeColor = System.Drawing.Color.Black
        Me.lblResto.Location = New System.Drawing.Point(619, 142)
        Me.lblResto.Name = "lblResto"
        Me.lblResto.Size = New System.Drawing.Size(67, 20)
        Me.lblResto.TabIndex = 5
        Me.lblResto.Text = "RESTO:"
        Me.lblResto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtResto
        '
        Me.txtResto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResto.BackColor = System.Drawing.Color.White
        Me.txtResto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResto.ForeColor = System.Drawing.Color.Black
        Me.txtResto.Location = New System.Drawing.Point(689, 136)
        Me.txtResto.MaxLength = 8
        Me.txtResto.Name = "txtResto"
        Me.txtResto.Size = New System.Drawing.Size(149, 33)
        Me.txtResto.TabIndex = 6
        Me.txtResto.Text = "0,00"
        Me.txtResto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPagamento1
        '
        Me.btnPagamento1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPagamento1.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento1.FlatAppearance.BorderSize = 0
        Me.btnPagamento1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento1.ForeColor = System.Drawing.Color.White
        Me.btnPagamento1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento1.Location = New System.Drawing.Point(681, 225)
        Me.btnPagamento1.Name = "btnPagamento1"
        Me.btnPagamento1.Size = New System.Drawing.Size(160, 41)
        Me.btnPagamento1.TabIndex = 38
        Me.btnPagamento1.Tag = "1"
        Me.btnPagamento1.Text = "CONTANTI"
        Me.btnPagamento1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento1.UseVisualStyleBackColor = False
        '
        'btnPagamento3
        '
        Me.btnPagamento3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPagamento3.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento3.FlatAppearance.BorderSize = 0
        Me.btnPagamento3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento3.ForeColor = System.Drawing.Color.White
        Me.btnPagamento3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento3.Location = New System.Drawing.Point(681, 318)
        Me.btnPagamento3.Name = "btnPagamento3"
        Me.btnPagamento3.Size = New System.Drawing.Size(160, 40)
        Me.btnPagamento3.TabIndex = 39
        Me.btnPagamento3.Tag = "3"
        Me.btnPagamento3.Text = "BANCOMAT"
        Me.btnPagamento3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento3.UseVisualStyleBackColor = False
        '
        'btnPagamento2
        '
        Me.btnPagamento2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamento2.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento2.FlatAppearance.BorderSize = 0
        Me.btnPagamento2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento2.ForeColor = System.Drawing.Color.White
        Me.btnPagamento2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento2.Location = New System.Drawing.Point(681, 272)
        Me.btnPagamento2.Name = "btnPagamento2"
        Me.btnPagamento2.Size = New System.Drawing.Size(160, 40)
        Me.btnPagamento2.TabIndex = 40
        Me.btnPagamento2.Tag = "3"
        Me.btnPagamento2.Text = "CARTA DI CREDITO"
        Me.btnPagamento2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento2.UseVisualStyleBackColor = False
        '
        'btnPagamentoTicket
        '
        Me.btnPagamentoTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnPagamentoTicket.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamentoTicket.FlatAppearance.BorderSize = 0
        Me.btnPagamentoTicket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamentoTicket.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoTicket.ForeColor = System.Drawing.Color.White
        Me.btnPagamentoTicket.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamentoTicket.Location = New System.Drawing.Point(540, 364)
        Me.btnPagamentoTicket.Name = "btnPagamentoTicket"
        Me.btnPagamentoTicket.Size = New System.Drawing.Size(130, 40)
        Me.btnPagamentoTicket.TabIndex = 42
        Me.btnPagamentoTicket.Tag = "5"
        Me.btnPagamentoTicket.Text = "TICKET GENERICO"
        Me.btnPagamentoTicket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamentoTicket.UseVisualStyleBackColor = False
        '
        'pnlTitolo
        '
        Me.pnlTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTitolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTitolo.Controls.Add(Me.lblCassaTitolo)
        Me.pnlTitolo.Controls.Add(Me.btnChiudi)
        Me.pnlTitolo.Controls.Add(Me.picLogo)
        Me.pnlTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitolo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitolo.Name = "pnlTitolo"
        Me.pnlTitolo.Size = New System.Drawing.Size(850, 40)
        Me.pnlTitolo.TabIndex = 0
        '
        'lblCassaTitolo
        '
        Me.lblCassaTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.lblCassaTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCassaTitolo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCassaTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblCassaTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCassaTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblCassaTitolo.Name = "lblCassaTitolo"
        Me.lblCassaTitolo.Size = New System.Drawing.Size(756, 40)
        Me.lblCassaTitolo.TabIndex = 14
        Me.lblCassaTitolo.Text = "CASSA PAGAMENTI"
        Me.lblCassaTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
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
        Me.btnChiudi.Location = New System.Drawing.Point(800, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 13
        Me.picLogo.TabStop = False
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnConferma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnConferma.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnConferma.FlatAppearance.BorderSize = 0
        Me.btnConferma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConferma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConferma.ForeColor = System.Drawing.Color.White
        Me.btnConferma.Location = New System.Drawing.Point(333, 4)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnConferma.Size = New System.Drawing.Size(246, 39)
        Me.btnConferma.TabIndex = 0
        Me.btnConferma.Tag = "S"
        Me.btnConferma.Text = "CONFERMA PAGAMENTO"
        Me.btnConferma.UseVisualStyleBackColor = False
        '
        'pnlTotali
        '
        Me.pnlTotali.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTotali.Controls.Add(Me.btnSatisPay)
        Me.pnlTotali.Controls.Add(Me.txtFidelityCard)
        Me.pnlTotali.Controls.Add(Me.dgPagamenti)
        Me.pnlTotali.Controls.Add(Me.btnRowRemove)
        Me.pnlTotali.Controls.Add(Me.btnRoweAdd)
        Me.pnlTotali.Controls.Add(Me.txtResto)
        Me.pnlTotali.Controls.Add(Me.txtTotale)
        Me.pnlTotali.Controls.Add(Me.txtSconto)
        Me.pnlTotali.Controls.Add(Me.txtIncassato)
        Me.pnlTotali.Controls.Add(Me.lblSconto)
        Me.pnlTotali.Controls.Add(Me.lblTotale)
        Me.pnlTotali.Controls.Add(Me.lblIncassato)
        Me.pnlTotali.Controls.Add(Me.lblResto)
        Me.pnlTotali.Controls.Add(Me.btnSconto)
        Me.pnlTotali.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTotali.Location = New System.Drawing.Point(0, 40)
        Me.pnlTotali.Name = "pnlTotali"
        Me.pnlTotali.Size = New System.Drawing.Size(850, 175)
        Me.pnlTotali.TabIndex = 1
        '
        'btnSatisPay
        '
        Me.btnSatisPay.BackColor = System.Drawing.Color.Transparent
        Me.btnSatisPay.BackgroundImage = CType(resources.GetObject("btnSatisPay.BackgroundImage"), System.Drawing.Image)
        Me.btnSatisPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSatisPay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSatisPay.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSatisPay.FlatAppearance.BorderSize = 0
        Me.btnSatisPay.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSatisPay.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSatisPay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSatisPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSatisPay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSatisPay.Location = New System.Drawing.Point(12, 11)
        Me.btnSatisPay.Name = "btnSatisPay"
        Me.btnSatisPay.Size = New System.Drawing.Size(73, 64)
        Me.btnSatisPay.TabIndex = 27
        Me.btnSatisPay.TabStop = False
        Me.btnSatisPay.UseVisualStyleBackColor = False
        Me.btnSatisPay.Visible = False
        '
        'txtFidelityCard
        '
        Me.txtFidelityCard.BackColor = System.Drawing.Color.LightYellow
        Me.txtFidelityCard.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCard.ForeColor = System.Drawing.Color.Black
        Me.txtFidelityCard.Location = New System.Drawing.Point(540, 142)
        Me.txtFidelityCard.MaxLength = 8
        Me.txtFidelityCard.Name = "txtFidelityCard"
        Me.txtFidelityCard.ReadOnly = True
        Me.txtFidelityCard.Size = New System.Drawing.Size(75, 23)
        Me.txtFidelityCard.TabIndex = 1
        Me.txtFidelityCard.Text = "FID"
        Me.txtFidelityCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFidelityCard.Visible = False
        '
        'dgPagamenti
        '
        Me.dgPagamenti.AllowUserToAddRows = False
        Me.dgPagamenti.AllowUserToDeleteRows = False
        Me.dgPagamenti.AllowUserToOrderColumns = True
        Me.dgPagamenti.AllowUserToResizeColumns = False
        Me.dgPagamenti.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgPagamenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgPagamenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPagamenti.BackgroundColor = System.Drawing.Color.White
        Me.dgPagamenti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPagamenti.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgPagamenti.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPagamenti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgPagamenti.ColumnHeadersHeight = 30
        Me.dgPagamenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPagamenti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Gruppo, Me.Codice, Me.Quantita, Me.Tipo, Me.Importo, Me.CodiceRientro, Me.GuidPagamento})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPagamenti.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgPagamenti.EnableHeadersVisualStyles = False
        Me.dgPagamenti.GridColor = System.Drawing.Color.LightGray
        Me.dgPagamenti.Location = New System.Drawing.Point(91, 11)
        Me.dgPagamenti.MultiSelect = False
        Me.dgPagamenti.Name = "dgPagamenti"
        Me.dgPagamenti.ReadOnly = True
        Me.dgPagamenti.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPagamenti.RowHeadersVisible = False
        Me.dgPagamenti.RowHeadersWidth = 30
        Me.dgPagamenti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPagamenti.RowTemplate.Height = 30
        Me.dgPagamenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPagamenti.ShowCellErrors = False
        Me.dgPagamenti.ShowCellToolTips = False
        Me.dgPagamenti.ShowEditingIcon = False
        Me.dgPagamenti.ShowRowErrors = False
        Me.dgPagamenti.Size = New System.Drawing.Size(408, 156)
        Me.dgPagamenti.TabIndex = 0
        '
        'Gruppo
        '
        Me.Gruppo.HeaderText = "Gruppo"
        Me.Gruppo.Name = "Gruppo"
        Me.Gruppo.ReadOnly = True
        Me.Gruppo.Visible = False
        Me.Gruppo.Width = 30
        '
        'Codice
        '
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.ReadOnly = True
        Me.Codice.Visible = False
        Me.Codice.Width = 30
        '
        'Quantita
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle4
        Me.Quantita.HeaderText = "QUANTITA"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Quantita.Width = 80
        '
        'Tipo
        '
        Me.Tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Tipo.HeaderText = "PAGAMENTO"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Tipo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Importo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Importo.HeaderText = "IMPORTO"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Width = 80
        '
        'CodiceRientro
        '
        Me.CodiceRientro.HeaderText = "CodiceRientro"
        Me.CodiceRientro.Name = "CodiceRientro"
        Me.CodiceRientro.ReadOnly = True
        Me.CodiceRientro.Visible = False
        '
        'GuidPagamento
        '
        Me.GuidPagamento.HeaderText = "GuidPagamento"
        Me.GuidPagamento.Name = "GuidPagamento"
        Me.GuidPagamento.ReadOnly = True
        Me.GuidPagamento.Visible = False
        '
        'btnRowRemove
        '
        Me.btnRowRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRowRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRowRemove.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRowRemove.FlatAppearance.BorderSize = 0
        Me.btnRowRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRowRemove.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowRemove.ForeColor = System.Drawing.Color.White
        Me.btnRowRemove.Location = New System.Drawing.Point(12, 129)
        Me.btnRowRemove.Name = "btnRowRemove"
        Me.btnRowRemove.Size = New System.Drawing.Size(73, 40)
        Me.btnRowRemove.TabIndex = 8
        Me.btnRowRemove.Text = "-"
        Me.btnRowRemove.UseVisualStyleBackColor = False
        '
        'btnRoweAdd
        '
        Me.btnRoweAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRoweAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRoweAdd.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRoweAdd.FlatAppearance.BorderSize = 0
        Me.btnRoweAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRoweAdd.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRoweAdd.ForeColor = System.Drawing.Color.White
        Me.btnRoweAdd.Location = New System.Drawing.Point(12, 81)
        Me.btnRoweAdd.Name = "btnRoweAdd"
        Me.btnRoweAdd.Size = New System.Drawing.Size(73, 40)
        Me.btnRoweAdd.TabIndex = 7
        Me.btnRoweAdd.Text = "+"
        Me.btnRoweAdd.UseVisualStyleBackColor = False
        '
        'txtSconto
        '
        Me.txtSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSconto.BackColor = System.Drawing.Color.White
        Me.txtSconto.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSconto.ForeColor = System.Drawing.Color.Black
        Me.txtSconto.Location = New System.Drawing.Point(728, 56)
        Me.txtSconto.MaxLength = 8
        Me.txtSconto.Name = "txtSconto"
        Me.txtSconto.ReadOnly = True
        Me.txtSconto.Size = New System.Drawing.Size(110, 33)
        Me.txtSconto.TabIndex = 4
        Me.txtSconto.Text = "0,00"
        Me.txtSconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSconto
        '
        Me.lblSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSconto.BackColor = System.Drawing.Color.Transparent
        Me.lblSconto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSconto.ForeColor = System.Drawing.Color.Black
        Me.lblSconto.Location = New System.Drawing.Point(508, 62)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(178, 20)
        Me.lblSconto.TabIndex = 3
        Me.lblSconto.Text = "SCONTO:"
        Me.lblSconto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncassato
        '
        Me.lblIncassato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIncassato.BackColor = System.Drawing.Color.Transparent
        Me.lblIncassato.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncassato.ForeColor = System.Drawing.Color.Black
        Me.lblIncassato.Location = New System.Drawing.Point(508, 102)
        Me.lblIncassato.Name = "lblIncassato"
        Me.lblIncassato.Size = New System.Drawing.Size(178, 20)
        Me.lblIncassato.TabIndex = 3
        Me.lblIncassato.Text = "TOTALE PAGATO:"
        Me.lblIncassato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSconto
        '
        Me.btnSconto.BackColor = System.Drawing.Color.Transparent
        Me.btnSconto.BackgroundImage = CType(resources.GetObject("btnSconto.BackgroundImage"), System.Drawing.Image)
        Me.btnSconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSconto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSconto.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSconto.FlatAppearance.BorderSize = 0
        Me.btnSconto.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSconto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnSconto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnSconto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSconto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSconto.Location = New System.Drawing.Point(691, 56)
        Me.btnSconto.Name = "btnSconto"
        Me.btnSconto.Size = New System.Drawing.Size(34, 31)
        Me.btnSconto.TabIndex = 27
        Me.btnSconto.TabStop = False
        Me.btnSconto.UseVisualStyleBackColor = False
        '
        'lblFidelityCardInfo
        '
        Me.lblFidelityCardInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblFidelityCardInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFidelityCardInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblFidelityCardInfo.Location = New System.Drawing.Point(610, 4)
        Me.lblFidelityCardInfo.Name = "lblFidelityCardInfo"
        Me.lblFidelityCardInfo.Size = New System.Drawing.Size(240, 40)
        Me.lblFidelityCardInfo.TabIndex = 2
        Me.lblFidelityCardInfo.Text = "Fidelity Card"
        Me.lblFidelityCardInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFidelityCard
        '
        Me.btnFidelityCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnFidelityCard.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnFidelityCard.FlatAppearance.BorderSize = 0
        Me.btnFidelityCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFidelityCard.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFidelityCard.ForeColor = System.Drawing.Color.White
        Me.btnFidelityCard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFidelityCard.Location = New System.Drawing.Point(10, 4)
        Me.btnFidelityCard.Name = "btnFidelityCard"
        Me.btnFidelityCard.Size = New System.Drawing.Size(156, 40)
        Me.btnFidelityCard.TabIndex = 43
        Me.btnFidelityCard.Tag = "1"
        Me.btnFidelityCard.Text = "FIDELITY CARD"
        Me.btnFidelityCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFidelityCard.UseVisualStyleBackColor = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlBottom.Controls.Add(Me.btnApriCassetto)
        Me.pnlBottom.Controls.Add(Me.btnConferma)
        Me.pnlBottom.Controls.Add(Me.btnSalva)
        Me.pnlBottom.Controls.Add(Me.btnFidelityCard)
        Me.pnlBottom.Controls.Add(Me.lblFidelityCardInfo)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 506)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(850, 47)
        Me.pnlBottom.TabIndex = 44
        '
        'btnApriCassetto
        '
        Me.btnApriCassetto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApriCassetto.BackColor = System.Drawing.Color.White
        Me.btnApriCassetto.BackgroundImage = CType(resources.GetObject("btnApriCassetto.BackgroundImage"), System.Drawing.Image)
        Me.btnApriCassetto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnApriCassetto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApriCassetto.FlatAppearance.BorderSize = 0
        Me.btnApriCassetto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApriCassetto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApriCassetto.Location = New System.Drawing.Point(258, 4)
        Me.btnApriCassetto.Name = "btnApriCassetto"
        Me.btnApriCassetto.Size = New System.Drawing.Size(45, 40)
        Me.btnApriCassetto.TabIndex = 44
        Me.btnApriCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnApriCassetto.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSalva.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(172, 4)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(75, 40)
        Me.btnSalva.TabIndex = 43
        Me.btnSalva.Tag = "1"
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'btnPagamento4
        '
        Me.btnPagamento4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamento4.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento4.FlatAppearance.BorderSize = 0
        Me.btnPagamento4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento4.ForeColor = System.Drawing.Color.White
        Me.btnPagamento4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento4.Location = New System.Drawing.Point(681, 364)
        Me.btnPagamento4.Name = "btnPagamento4"
        Me.btnPagamento4.Size = New System.Drawing.Size(160, 40)
        Me.btnPagamento4.TabIndex = 41
        Me.btnPagamento4.Tag = "8"
        Me.btnPagamento4.Text = "BONIFICO"
        Me.btnPagamento4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento4.UseVisualStyleBackColor = False
        '
        'btnEuro1C
        '
        Me.btnEuro1C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro1C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro1C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro1C.FlatAppearance.BorderSize = 0
        Me.btnEuro1C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro1C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro1C.ForeColor = System.Drawing.Color.White
        Me.btnEuro1C.Location = New System.Drawing.Point(10, 271)
        Me.btnEuro1C.Name = "btnEuro1C"
        Me.btnEuro1C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro1C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro1C.TabIndex = 4
        Me.btnEuro1C.Tag = "0,01"
        Me.btnEuro1C.Text = "0,01€"
        Me.btnEuro1C.UseVisualStyleBackColor = False
        '
        'btnEuro2C
        '
        Me.btnEuro2C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro2C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro2C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro2C.FlatAppearance.BorderSize = 0
        Me.btnEuro2C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro2C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro2C.ForeColor = System.Drawing.Color.White
        Me.btnEuro2C.Location = New System.Drawing.Point(91, 271)
        Me.btnEuro2C.Name = "btnEuro2C"
        Me.btnEuro2C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro2C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro2C.TabIndex = 5
        Me.btnEuro2C.Tag = "0,02"
        Me.btnEuro2C.Text = "0,02€"
        Me.btnEuro2C.UseVisualStyleBackColor = False
        '
        'btnEuro5C
        '
        Me.btnEuro5C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro5C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro5C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro5C.FlatAppearance.BorderSize = 0
        Me.btnEuro5C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro5C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro5C.ForeColor = System.Drawing.Color.White
        Me.btnEuro5C.Location = New System.Drawing.Point(172, 271)
        Me.btnEuro5C.Name = "btnEuro5C"
        Me.btnEuro5C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro5C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro5C.TabIndex = 6
        Me.btnEuro5C.Tag = "0,05"
        Me.btnEuro5C.Text = "0,05€"
        Me.btnEuro5C.UseVisualStyleBackColor = False
        '
        'btnEuro10C
        '
        Me.btnEuro10C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro10C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro10C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro10C.FlatAppearance.BorderSize = 0
        Me.btnEuro10C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro10C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro10C.ForeColor = System.Drawing.Color.White
        Me.btnEuro10C.Location = New System.Drawing.Point(10, 317)
        Me.btnEuro10C.Name = "btnEuro10C"
        Me.btnEuro10C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro10C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro10C.TabIndex = 7
        Me.btnEuro10C.Tag = "0,1"
        Me.btnEuro10C.Text = "0,10€"
        Me.btnEuro10C.UseVisualStyleBackColor = False
        '
        'btnEuro20C
        '
        Me.btnEuro20C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro20C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro20C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro20C.FlatAppearance.BorderSize = 0
        Me.btnEuro20C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro20C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro20C.ForeColor = System.Drawing.Color.White
        Me.btnEuro20C.Location = New System.Drawing.Point(91, 317)
        Me.btnEuro20C.Name = "btnEuro20C"
        Me.btnEuro20C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro20C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro20C.TabIndex = 8
        Me.btnEuro20C.Tag = "0,2"
        Me.btnEuro20C.Text = "0,20€"
        Me.btnEuro20C.UseVisualStyleBackColor = False
        '
        'btnEuro50C
        '
        Me.btnEuro50C.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnEuro50C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro50C.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro50C.FlatAppearance.BorderSize = 0
        Me.btnEuro50C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro50C.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro50C.ForeColor = System.Drawing.Color.White
        Me.btnEuro50C.Location = New System.Drawing.Point(172, 317)
        Me.btnEuro50C.Name = "btnEuro50C"
        Me.btnEuro50C.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro50C.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro50C.TabIndex = 9
        Me.btnEuro50C.Tag = "0,5"
        Me.btnEuro50C.Text = "0,50€"
        Me.btnEuro50C.UseVisualStyleBackColor = False
        '
        'btnEuro1E
        '
        Me.btnEuro1E.BackColor = System.Drawing.Color.White
        Me.btnEuro1E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro1E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro1E.FlatAppearance.BorderSize = 0
        Me.btnEuro1E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro1E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro1E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro1E.Location = New System.Drawing.Point(10, 363)
        Me.btnEuro1E.Name = "btnEuro1E"
        Me.btnEuro1E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro1E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro1E.TabIndex = 10
        Me.btnEuro1E.Tag = "1"
        Me.btnEuro1E.Text = "1€"
        Me.btnEuro1E.UseVisualStyleBackColor = False
        '
        'btnEuro2E
        '
        Me.btnEuro2E.BackColor = System.Drawing.Color.White
        Me.btnEuro2E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro2E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro2E.FlatAppearance.BorderSize = 0
        Me.btnEuro2E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro2E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro2E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro2E.Location = New System.Drawing.Point(91, 363)
        Me.btnEuro2E.Name = "btnEuro2E"
        Me.btnEuro2E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro2E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro2E.TabIndex = 11
        Me.btnEuro2E.Tag = "2"
        Me.btnEuro2E.Text = "2€"
        Me.btnEuro2E.UseVisualStyleBackColor = False
        '
        'btnEuro5E
        '
        Me.btnEuro5E.BackColor = System.Drawing.Color.White
        Me.btnEuro5E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro5E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro5E.FlatAppearance.BorderSize = 0
        Me.btnEuro5E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro5E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro5E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro5E.Location = New System.Drawing.Point(172, 363)
        Me.btnEuro5E.Name = "btnEuro5E"
        Me.btnEuro5E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro5E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro5E.TabIndex = 12
        Me.btnEuro5E.Tag = "5"
        Me.btnEuro5E.Text = "5€"
        Me.btnEuro5E.UseVisualStyleBackColor = False
        '
        'btnEuro10E
        '
        Me.btnEuro10E.BackColor = System.Drawing.Color.White
        Me.btnEuro10E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro10E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro10E.FlatAppearance.BorderSize = 0
        Me.btnEuro10E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro10E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro10E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro10E.Location = New System.Drawing.Point(10, 409)
        Me.btnEuro10E.Name = "btnEuro10E"
        Me.btnEuro10E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro10E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro10E.TabIndex = 13
        Me.btnEuro10E.Tag = "10"
        Me.btnEuro10E.Text = "10€"
        Me.btnEuro10E.UseVisualStyleBackColor = False
        '
        'btnEuro20E
        '
        Me.btnEuro20E.BackColor = System.Drawing.Color.White
        Me.btnEuro20E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro20E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro20E.FlatAppearance.BorderSize = 0
        Me.btnEuro20E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro20E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro20E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro20E.Location = New System.Drawing.Point(91, 409)
        Me.btnEuro20E.Name = "btnEuro20E"
        Me.btnEuro20E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro20E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro20E.TabIndex = 14
        Me.btnEuro20E.Tag = "20"
        Me.btnEuro20E.Text = "20€"
        Me.btnEuro20E.UseVisualStyleBackColor = False
        '
        'btnEuro50E
        '
        Me.btnEuro50E.BackColor = System.Drawing.Color.White
        Me.btnEuro50E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro50E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro50E.FlatAppearance.BorderSize = 0
        Me.btnEuro50E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro50E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro50E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro50E.Location = New System.Drawing.Point(172, 409)
        Me.btnEuro50E.Name = "btnEuro50E"
        Me.btnEuro50E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro50E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro50E.TabIndex = 15
        Me.btnEuro50E.Tag = "50"
        Me.btnEuro50E.Text = "50€"
        Me.btnEuro50E.UseVisualStyleBackColor = False
        '
        'btnEuro100E
        '
        Me.btnEuro100E.BackColor = System.Drawing.Color.White
        Me.btnEuro100E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro100E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro100E.FlatAppearance.BorderSize = 0
        Me.btnEuro100E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro100E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro100E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro100E.Location = New System.Drawing.Point(10, 455)
        Me.btnEuro100E.Name = "btnEuro100E"
        Me.btnEuro100E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro100E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro100E.TabIndex = 16
        Me.btnEuro100E.Tag = "100"
        Me.btnEuro100E.Text = "100€"
        Me.btnEuro100E.UseVisualStyleBackColor = False
        '
        'btnEuro200E
        '
        Me.btnEuro200E.BackColor = System.Drawing.Color.White
        Me.btnEuro200E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro200E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro200E.FlatAppearance.BorderSize = 0
        Me.btnEuro200E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro200E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro200E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro200E.Location = New System.Drawing.Point(91, 455)
        Me.btnEuro200E.Name = "btnEuro200E"
        Me.btnEuro200E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro200E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro200E.TabIndex = 17
        Me.btnEuro200E.Tag = "200"
        Me.btnEuro200E.Text = "200€"
        Me.btnEuro200E.UseVisualStyleBackColor = False
        '
        'btnEuro500E
        '
        Me.btnEuro500E.BackColor = System.Drawing.Color.White
        Me.btnEuro500E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEuro500E.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnEuro500E.FlatAppearance.BorderSize = 0
        Me.btnEuro500E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEuro500E.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEuro500E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEuro500E.Location = New System.Drawing.Point(172, 455)
        Me.btnEuro500E.Name = "btnEuro500E"
        Me.btnEuro500E.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEuro500E.Size = New System.Drawing.Size(75, 40)
        Me.btnEuro500E.TabIndex = 18
        Me.btnEuro500E.Tag = "500"
        Me.btnEuro500E.Text = "500€"
        Me.btnEuro500E.UseVisualStyleBackColor = False
        '
        'btnTicket01
        '
        Me.btnTicket01.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket01.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket01.FlatAppearance.BorderSize = 0
        Me.btnTicket01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket01.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket01.Location = New System.Drawing.Point(258, 224)
        Me.btnTicket01.Name = "btnTicket01"
        Me.btnTicket01.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket01.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket01.TabIndex = 19
        Me.btnTicket01.Tag = "3"
        Me.btnTicket01.Text = "TICKET 3,00"
        Me.btnTicket01.UseVisualStyleBackColor = False
        '
        'btnTicket07
        '
        Me.btnTicket07.BackColor = System.Drawing.Color.White
        Me.btnTicket07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket07.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket07.FlatAppearance.BorderSize = 0
        Me.btnTicket07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket07.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket07.Location = New System.Drawing.Point(399, 224)
        Me.btnTicket07.Name = "btnTicket07"
        Me.btnTicket07.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket07.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket07.TabIndex = 25
        Me.btnTicket07.Tag = "5,68"
        Me.btnTicket07.Text = "TICKET 5,68"
        Me.btnTicket07.UseVisualStyleBackColor = False
        '
        'btnTicket13
        '
        Me.btnTicket13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket13.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket13.FlatAppearance.BorderSize = 0
        Me.btnTicket13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket13.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket13.Location = New System.Drawing.Point(540, 225)
        Me.btnTicket13.Name = "btnTicket13"
        Me.btnTicket13.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket13.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket13.TabIndex = 31
        Me.btnTicket13.Tag = "7,50"
        Me.btnTicket13.Text = "TICKET 7,50"
        Me.btnTicket13.UseVisualStyleBackColor = False
        '
        'btnTicket02
        '
        Me.btnTicket02.BackColor = System.Drawing.Color.White
        Me.btnTicket02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket02.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket02.FlatAppearance.BorderSize = 0
        Me.btnTicket02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket02.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket02.Location = New System.Drawing.Point(258, 271)
        Me.btnTicket02.Name = "btnTicket02"
        Me.btnTicket02.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket02.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket02.TabIndex = 20
        Me.btnTicket02.Tag = "4"
        Me.btnTicket02.Text = "TICKET 4,00"
        Me.btnTicket02.UseVisualStyleBackColor = False
        '
        'btnTicket08
        '
        Me.btnTicket08.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket08.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket08.FlatAppearance.BorderSize = 0
        Me.btnTicket08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket08.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket08.Location = New System.Drawing.Point(399, 272)
        Me.btnTicket08.Name = "btnTicket08"
        Me.btnTicket08.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket08.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket08.TabIndex = 26
        Me.btnTicket08.Tag = "6,00"
        Me.btnTicket08.Text = "TICKET 6,00"
        Me.btnTicket08.UseVisualStyleBackColor = False
        '
        'btnTicket14
        '
        Me.btnTicket14.BackColor = System.Drawing.Color.White
        Me.btnTicket14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket14.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket14.FlatAppearance.BorderSize = 0
        Me.btnTicket14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket14.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket14.Location = New System.Drawing.Point(540, 272)
        Me.btnTicket14.Name = "btnTicket14"
        Me.btnTicket14.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket14.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket14.TabIndex = 32
        Me.btnTicket14.Tag = "8"
        Me.btnTicket14.Text = "TICKET 8,00"
        Me.btnTicket14.UseVisualStyleBackColor = False
        '
        'btnTicket03
        '
        Me.btnTicket03.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket03.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket03.FlatAppearance.BorderSize = 0
        Me.btnTicket03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket03.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket03.Location = New System.Drawing.Point(258, 317)
        Me.btnTicket03.Name = "btnTicket03"
        Me.btnTicket03.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket03.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket03.TabIndex = 21
        Me.btnTicket03.Tag = "5"
        Me.btnTicket03.Text = "TICKET 5,00"
        Me.btnTicket03.UseVisualStyleBackColor = False
        '
        'btnTicket09
        '
        Me.btnTicket09.BackColor = System.Drawing.Color.White
        Me.btnTicket09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket09.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket09.FlatAppearance.BorderSize = 0
        Me.btnTicket09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket09.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket09.Location = New System.Drawing.Point(399, 318)
        Me.btnTicket09.Name = "btnTicket09"
        Me.btnTicket09.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket09.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket09.TabIndex = 27
        Me.btnTicket09.Tag = "6,50"
        Me.btnTicket09.Text = "TICKET 6,50"
        Me.btnTicket09.UseVisualStyleBackColor = False
        '
        'btnTicket15
        '
        Me.btnTicket15.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket15.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket15.FlatAppearance.BorderSize = 0
        Me.btnTicket15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket15.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket15.Location = New System.Drawing.Point(540, 318)
        Me.btnTicket15.Name = "btnTicket15"
        Me.btnTicket15.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket15.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket15.TabIndex = 33
        Me.btnTicket15.Tag = "9"
        Me.btnTicket15.Text = "TICKET 9,00"
        Me.btnTicket15.UseVisualStyleBackColor = False
        '
        'btnTicket04
        '
        Me.btnTicket04.BackColor = System.Drawing.Color.White
        Me.btnTicket04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket04.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket04.FlatAppearance.BorderSize = 0
        Me.btnTicket04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket04.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket04.Location = New System.Drawing.Point(258, 363)
        Me.btnTicket04.Name = "btnTicket04"
        Me.btnTicket04.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket04.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket04.TabIndex = 22
        Me.btnTicket04.Tag = "5,16"
        Me.btnTicket04.Text = "TICKET 5,16"
        Me.btnTicket04.UseVisualStyleBackColor = False
        '
        'btnTicket10
        '
        Me.btnTicket10.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket10.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket10.FlatAppearance.BorderSize = 0
        Me.btnTicket10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket10.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket10.Location = New System.Drawing.Point(399, 364)
        Me.btnTicket10.Name = "btnTicket10"
        Me.btnTicket10.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket10.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket10.TabIndex = 28
        Me.btnTicket10.Tag = "6,70"
        Me.btnTicket10.Text = "TICKET 6,70"
        Me.btnTicket10.UseVisualStyleBackColor = False
        '
        'btnTicket16
        '
        Me.btnTicket16.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnTicket16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket16.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket16.FlatAppearance.BorderSize = 0
        Me.btnTicket16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket16.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket16.ForeColor = System.Drawing.Color.White
        Me.btnTicket16.Location = New System.Drawing.Point(540, 364)
        Me.btnTicket16.Name = "btnTicket16"
        Me.btnTicket16.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket16.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket16.TabIndex = 34
        Me.btnTicket16.Tag = "10"
        Me.btnTicket16.Text = "TICKET 10,00"
        Me.btnTicket16.UseVisualStyleBackColor = False
        '
        'btnTicket05
        '
        Me.btnTicket05.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket05.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket05.FlatAppearance.BorderSize = 0
        Me.btnTicket05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket05.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket05.Location = New System.Drawing.Point(258, 409)
        Me.btnTicket05.Name = "btnTicket05"
        Me.btnTicket05.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket05.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket05.TabIndex = 23
        Me.btnTicket05.Tag = "5,20"
        Me.btnTicket05.Text = "TICKET 5,20"
        Me.btnTicket05.UseVisualStyleBackColor = False
        '
        'btnTicket11
        '
        Me.btnTicket11.BackColor = System.Drawing.Color.White
        Me.btnTicket11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket11.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket11.FlatAppearance.BorderSize = 0
        Me.btnTicket11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket11.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket11.Location = New System.Drawing.Point(399, 410)
        Me.btnTicket11.Name = "btnTicket11"
        Me.btnTicket11.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket11.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket11.TabIndex = 29
        Me.btnTicket11.Tag = "7"
        Me.btnTicket11.Text = "TICKET 7,00"
        Me.btnTicket11.UseVisualStyleBackColor = False
        '
        'btnTicket06
        '
        Me.btnTicket06.BackColor = System.Drawing.Color.White
        Me.btnTicket06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket06.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket06.FlatAppearance.BorderSize = 0
        Me.btnTicket06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket06.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket06.Location = New System.Drawing.Point(258, 455)
        Me.btnTicket06.Name = "btnTicket06"
        Me.btnTicket06.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket06.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket06.TabIndex = 24
        Me.btnTicket06.Tag = "5,29"
        Me.btnTicket06.Text = "TICKET 5,29"
        Me.btnTicket06.UseVisualStyleBackColor = False
        '
        'btnTicket12
        '
        Me.btnTicket12.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btnTicket12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTicket12.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnTicket12.FlatAppearance.BorderSize = 0
        Me.btnTicket12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTicket12.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTicket12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTicket12.Location = New System.Drawing.Point(399, 456)
        Me.btnTicket12.Name = "btnTicket12"
        Me.btnTicket12.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTicket12.Size = New System.Drawing.Size(130, 40)
        Me.btnTicket12.TabIndex = 30
        Me.btnTicket12.Tag = "7,23"
        Me.btnTicket12.Text = "TICKET 7,23"
        Me.btnTicket12.UseVisualStyleBackColor = False
        '
        'btnRientroGenerico
        '
        Me.btnRientroGenerico.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.btnRientroGenerico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRientroGenerico.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRientroGenerico.FlatAppearance.BorderSize = 0
        Me.btnRientroGenerico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRientroGenerico.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRientroGenerico.ForeColor = System.Drawing.Color.White
        Me.btnRientroGenerico.Location = New System.Drawing.Point(540, 410)
        Me.btnRientroGenerico.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRientroGenerico.Name = "btnRientroGenerico"
        Me.btnRientroGenerico.Size = New System.Drawing.Size(130, 40)
        Me.btnRientroGenerico.TabIndex = 35
        Me.btnRientroGenerico.Tag = "5"
        Me.btnRientroGenerico.Text = "RIENTRO GENERICO"
        Me.btnRientroGenerico.UseVisualStyleBackColor = False
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.White
        Me.txtDisplay.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.ForeColor = System.Drawing.Color.Black
        Me.txtDisplay.Location = New System.Drawing.Point(10, 223)
        Me.txtDisplay.MaxLength = 8
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.Size = New System.Drawing.Size(156, 39)
        Me.txtDisplay.TabIndex = 2
        Me.txtDisplay.Text = "0,00"
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRientroBarcode
        '
        Me.btnRientroBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnRientroBarcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRientroBarcode.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRientroBarcode.FlatAppearance.BorderSize = 0
        Me.btnRientroBarcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRientroBarcode.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRientroBarcode.ForeColor = System.Drawing.Color.White
        Me.btnRientroBarcode.Location = New System.Drawing.Point(540, 456)
        Me.btnRientroBarcode.Name = "btnRientroBarcode"
        Me.btnRientroBarcode.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRientroBarcode.Size = New System.Drawing.Size(130, 40)
        Me.btnRientroBarcode.TabIndex = 35
        Me.btnRientroBarcode.Tag = "5"
        Me.btnRientroBarcode.Text = "RIENTRO BARCODE"
        Me.btnRientroBarcode.UseVisualStyleBackColor = False
        '
        'btnPagamento5
        '
        Me.btnPagamento5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPagamento5.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento5.FlatAppearance.BorderSize = 0
        Me.btnPagamento5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento5.ForeColor = System.Drawing.Color.White
        Me.btnPagamento5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento5.Location = New System.Drawing.Point(681, 410)
        Me.btnPagamento5.Name = "btnPagamento5"
        Me.btnPagamento5.Size = New System.Drawing.Size(160, 40)
        Me.btnPagamento5.TabIndex = 41
        Me.btnPagamento5.Tag = "8"
        Me.btnPagamento5.Text = "ASSEGNO"
        Me.btnPagamento5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento5.UseVisualStyleBackColor = False
        '
        'btnPagamento6
        '
        Me.btnPagamento6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamento6.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamento6.FlatAppearance.BorderSize = 0
        Me.btnPagamento6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamento6.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamento6.ForeColor = System.Drawing.Color.White
        Me.btnPagamento6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagamento6.Location = New System.Drawing.Point(681, 456)
        Me.btnPagamento6.Name = "btnPagamento6"
        Me.btnPagamento6.Size = New System.Drawing.Size(160, 40)
        Me.btnPagamento6.TabIndex = 41
        Me.btnPagamento6.Tag = "8"
        Me.btnPagamento6.Text = "PAYPAL"
        Me.btnPagamento6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPagamento6.UseVisualStyleBackColor = False
        '
        'frmCassaPagamenti
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(850, 553)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.btnPagamentoTicket)
        Me.Controls.Add(Me.btnPagamento6)
        Me.Controls.Add(Me.btnEuro500E)
        Me.Controls.Add(Me.btnRientroGenerico)
        Me.Controls.Add(Me.btnRientroBarcode)
        Me.Controls.Add(Me.btnPagamento5)
        Me.Controls.Add(Me.btnPagamento4)
        Me.Controls.Add(Me.btnEuro10E)
        Me.Controls.Add(Me.btnPagamento2)
        Me.Controls.Add(Me.btnPagamento1)
        Me.Controls.Add(Me.btnPagamento3)
        Me.Controls.Add(Me.btnEuro20C)
        Me.Controls.Add(Me.btnEuro200E)
        Me.Controls.Add(Me.btnEuro5E)
        Me.Controls.Add(Me.btnEuro10C)
        Me.Controls.Add(Me.btnEuro100E)
        Me.Controls.Add(Me.btnEuro2E)
        Me.Controls.Add(Me.btnEuro5C)
        Me.Controls.Add(Me.btnEuro50E)
        Me.Controls.Add(Me.btnEuro1E)
        Me.Controls.Add(Me.btnEuro2C)
        Me.Controls.Add(Me.btnTicket16)
        Me.Controls.Add(Me.btnTicket15)
        Me.Controls.Add(Me.btnTicket14)
        Me.Controls.Add(Me.btnTicket13)
        Me.Controls.Add(Me.btnTicket12)
        Me.Controls.Add(Me.btnTicket11)
        Me.Controls.Add(Me.btnTicket10)
        Me.Controls.Add(Me.btnTicket09)
        Me.Controls.Add(Me.btnTicket08)
        Me.Controls.Add(Me.btnTicket07)
        Me.Controls.Add(Me.btnTicket06)
        Me.Controls.Add(Me.btnTicket05)
        Me.Controls.Add(Me.btnTicket04)
        Me.Controls.Add(Me.btnTicket03)
        Me.Controls.Add(Me.btnTicket02)
        Me.Controls.Add(Me.btnTicket01)
        Me.Controls.Add(Me.btnEuro20E)
        Me.Controls.Add(Me.btnEuro50C)
        Me.Controls.Add(Me.btnEuro1C)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTotali)
        Me.Controls.Add(Me.pnlTitolo)
        Me.Controls.Add(Me.btnAzzera)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCassaPagamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTitolo.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotali.ResumeLayout(False)
        Me.pnlTotali.PerformLayout()
        CType(Me.dgPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
