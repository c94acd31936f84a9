Partial Class frmStampanti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.gbStampInstallate = New System.Windows.Forms.GroupBox()
        Me.dgStampanti = New System.Windows.Forms.DataGridView()
        Me.txtID_SYS = New System.Windows.Forms.TextBox()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.btnSpoolStampa = New System.Windows.Forms.Button()
        Me.btnAzzeraCoda = New System.Windows.Forms.Button()
        Me.btnRiavviaSpooler = New System.Windows.Forms.Button()
        Me.gbMessaggi = New System.Windows.Forms.GroupBox()
        Me.dgMessaggi = New System.Windows.Forms.DataGridView()
        Me.lblRepartoStamp = New System.Windows.Forms.Label()
        Me.cmbReparto = New System.Windows.Forms.ComboBox()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.txtMessaggio = New System.Windows.Forms.TextBox()
        Me.txtId_mes = New System.Windows.Forms.TextBox()
        Me.btnSalvaMessaggi = New System.Windows.Forms.Button()
        Me.btnEliminaMessaggi = New System.Windows.Forms.Button()
        Me.gbRegistratoreCassa1 = New System.Windows.Forms.GroupBox()
        Me.lblRegistratoreCassaInstallato = New System.Windows.Forms.Label()
        Me.cmbRegistratoreCassa = New System.Windows.Forms.ComboBox()
        Me.lblPortaCOM = New System.Windows.Forms.Label()
        Me.cmbCOM = New System.Windows.Forms.ComboBox()
        Me.lblBaundRate = New System.Windows.Forms.Label()
        Me.txtComBaund = New System.Windows.Forms.TextBox()
        Me.lblAzzeramentoFiscale = New System.Windows.Forms.Label()
        Me.cmbChiusuraAutomatica = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeUtente = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnCambioOrario = New System.Windows.Forms.Button()
        Me.btnCassaSetting1 = New System.Windows.Forms.Button()
        Me.gbRegistratoreCassa2 = New System.Windows.Forms.GroupBox()
        Me.lblRegistratoreCassaInstallato2 = New System.Windows.Forms.Label()
        Me.cmbRegistratoreCassa2 = New System.Windows.Forms.ComboBox()
        Me.lblPortaCOM2 = New System.Windows.Forms.Label()
        Me.cmbCOM2 = New System.Windows.Forms.ComboBox()
        Me.lblBaundRate2 = New System.Windows.Forms.Label()
        Me.txtComBaund2 = New System.Windows.Forms.TextBox()
        Me.lblAzzeramentoFiscale2 = New System.Windows.Forms.Label()
        Me.cmbChiusuraAutomatica2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNomeUtente2 = New System.Windows.Forms.TextBox()
        Me.btnTest2 = New System.Windows.Forms.Button()
        Me.btnCambioOrario2 = New System.Windows.Forms.Button()
        Me.btnCassaSetting2 = New System.Windows.Forms.Button()
        Me.btnCustomSale = New System.Windows.Forms.Button()
        Me.gbRalveRixPrint = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbRalveRixPrint = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDigitalDisplay = New System.Windows.Forms.Label()
        Me.cmbDigitalDisplay = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbCassaSetDisplay = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.gbFiskaly = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFsApiKey = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFsApiSecret = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFsApiSystemId = New System.Windows.Forms.TextBox()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reparto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PortaCom = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Stampante = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.StampanteControllo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.FontSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StampaRiepilogativa = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Messaggio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_rep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeReparto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialPortPrint = New System.IO.Ports.SerialPort(Me.components)
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.gbStampInstallate.SuspendLayout()
        Me.gbMessaggi.SuspendLayout()
        Me.gbRegistratoreCassa1.SuspendLayout()
        Me.gbRegistratoreCassa2.SuspendLayout()
        Me.gbRalveRixPrint.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbFiskaly.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgStampanti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgMessaggi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblConnection.Location = New System.Drawing.Point(450, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(424, 40)
        Me.lblConnection.TabIndex = 0
        '
        'btnTastiera
        '
        Me.btnTastiera.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTastiera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTastiera.FlatAppearance.BorderSize = 0
        Me.btnTastiera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTastiera.ForeColor = System.Drawing.Color.White
        Me.btnTastiera.Location = New System.Drawing.Point(874, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 1
        Me.btnTastiera.Text = "ABC"
        '
        'btnChiudi
        '
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 2
        Me.btnChiudi.Text = "X"
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(400, 40)
        Me.lblTitolo.TabIndex = 3
        Me.lblTitolo.Text = " RalveRix - Stampanti"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.TabStop = False
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 4
        '
        'gbStampInstallate
        '
        Me.gbStampInstallate.Controls.Add(Me.dgStampanti)
        Me.gbStampInstallate.Controls.Add(Me.txtID_SYS)
        Me.gbStampInstallate.Controls.Add(Me.btnNuovo)
        Me.gbStampInstallate.Controls.Add(Me.btnElimina)
        Me.gbStampInstallate.Controls.Add(Me.btnSalva)
        Me.gbStampInstallate.Controls.Add(Me.btnStampa)
        Me.gbStampInstallate.Controls.Add(Me.btnSpoolStampa)
        Me.gbStampInstallate.Controls.Add(Me.btnAzzeraCoda)
        Me.gbStampInstallate.Controls.Add(Me.btnRiavviaSpooler)
        Me.gbStampInstallate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbStampInstallate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbStampInstallate.Location = New System.Drawing.Point(10, 46)
        Me.gbStampInstallate.Name = "gbStampInstallate"
        Me.gbStampInstallate.Size = New System.Drawing.Size(1004, 262)
        Me.gbStampInstallate.TabIndex = 1
        Me.gbStampInstallate.Text = "Stampanti di reparto"
        '
        'dgStampanti
        '
        Me.dgStampanti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sys, Me.Reparto, Me.PortaCom, Me.Stampante, Me.StampanteControllo, Me.FontSize, Me.StampaRiepilogativa, Me.Note, Me.Ip})
        Me.dgStampanti.AllowUserToAddRows = False
        Me.dgStampanti.AllowUserToDeleteRows = False
        Me.dgStampanti.AllowUserToResizeRows = False
        Me.dgStampanti.BackgroundColor = System.Drawing.Color.White
        Me.dgStampanti.ColumnHeadersHeight = 32
        Me.dgStampanti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgStampanti.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.dgStampanti.MultiSelect = False
        Me.dgStampanti.RowHeadersVisible = False
        Me.dgStampanti.RowTemplate.Height = 28
        Me.dgStampanti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgStampanti.Location = New System.Drawing.Point(8, 20)
        Me.dgStampanti.Name = "dgStampanti"
        Me.dgStampanti.Size = New System.Drawing.Size(988, 186)
        Me.dgStampanti.TabIndex = 0
        '
        'txtID_SYS
        '
        Me.txtID_SYS.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtID_SYS.Visible = False
        Me.txtID_SYS.Location = New System.Drawing.Point(8, 220)
        Me.txtID_SYS.Name = "txtID_SYS"
        Me.txtID_SYS.Size = New System.Drawing.Size(40, 23)
        Me.txtID_SYS.TabIndex = 1
        '
        'btnNuovo
        '
        Me.btnNuovo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovo.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovo.ForeColor = System.Drawing.Color.White
        Me.btnNuovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovo.UseVisualStyleBackColor = False
        Me.btnNuovo.Location = New System.Drawing.Point(8, 214)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(120, 38)
        Me.btnNuovo.TabIndex = 2
        Me.btnNuovo.Text = "&NUOVO"
        '
        'btnElimina
        '
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElimina.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnElimina.ForeColor = System.Drawing.Color.White
        Me.btnElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElimina.UseVisualStyleBackColor = False
        Me.btnElimina.Location = New System.Drawing.Point(134, 214)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(120, 38)
        Me.btnElimina.TabIndex = 3
        Me.btnElimina.Text = "&ELIMINA"
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.UseVisualStyleBackColor = False
        Me.btnSalva.Location = New System.Drawing.Point(260, 214)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(120, 38)
        Me.btnSalva.TabIndex = 4
        Me.btnSalva.Text = "&SALVA"
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.UseVisualStyleBackColor = False
        Me.btnStampa.Location = New System.Drawing.Point(386, 214)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(140, 38)
        Me.btnStampa.TabIndex = 5
        Me.btnStampa.Text = "STAMPA &PROVA"
        '
        'btnSpoolStampa
        '
        Me.btnSpoolStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSpoolStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSpoolStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSpoolStampa.ForeColor = System.Drawing.Color.White
        Me.btnSpoolStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpoolStampa.UseVisualStyleBackColor = False
        Me.btnSpoolStampa.Location = New System.Drawing.Point(532, 214)
        Me.btnSpoolStampa.Name = "btnSpoolStampa"
        Me.btnSpoolStampa.Size = New System.Drawing.Size(150, 38)
        Me.btnSpoolStampa.TabIndex = 6
        Me.btnSpoolStampa.Text = "CODA DI STAMPA"
        '
        'btnAzzeraCoda
        '
        Me.btnAzzeraCoda.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAzzeraCoda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAzzeraCoda.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnAzzeraCoda.ForeColor = System.Drawing.Color.White
        Me.btnAzzeraCoda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzzeraCoda.UseVisualStyleBackColor = False
        Me.btnAzzeraCoda.Location = New System.Drawing.Point(688, 214)
        Me.btnAzzeraCoda.Name = "btnAzzeraCoda"
        Me.btnAzzeraCoda.Size = New System.Drawing.Size(140, 38)
        Me.btnAzzeraCoda.TabIndex = 7
        Me.btnAzzeraCoda.Text = "AZZERA CODA"
        '
        'btnRiavviaSpooler
        '
        Me.btnRiavviaSpooler.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRiavviaSpooler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRiavviaSpooler.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnRiavviaSpooler.ForeColor = System.Drawing.Color.White
        Me.btnRiavviaSpooler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRiavviaSpooler.UseVisualStyleBackColor = False
        Me.btnRiavviaSpooler.Location = New System.Drawing.Point(834, 214)
        Me.btnRiavviaSpooler.Name = "btnRiavviaSpooler"
        Me.btnRiavviaSpooler.Size = New System.Drawing.Size(162, 38)
        Me.btnRiavviaSpooler.TabIndex = 8
        Me.btnRiavviaSpooler.Text = "RIAVVIA SPOOLER"
        '
        'gbMessaggi
        '
        Me.gbMessaggi.Controls.Add(Me.dgMessaggi)
        Me.gbMessaggi.Controls.Add(Me.lblRepartoStamp)
        Me.gbMessaggi.Controls.Add(Me.cmbReparto)
        Me.gbMessaggi.Controls.Add(Me.lblMessaggio)
        Me.gbMessaggi.Controls.Add(Me.txtMessaggio)
        Me.gbMessaggi.Controls.Add(Me.txtId_mes)
        Me.gbMessaggi.Controls.Add(Me.btnSalvaMessaggi)
        Me.gbMessaggi.Controls.Add(Me.btnEliminaMessaggi)
        Me.gbMessaggi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMessaggi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbMessaggi.Location = New System.Drawing.Point(10, 312)
        Me.gbMessaggi.Name = "gbMessaggi"
        Me.gbMessaggi.Size = New System.Drawing.Size(494, 262)
        Me.gbMessaggi.TabIndex = 2
        Me.gbMessaggi.Text = "Messaggi predefiniti"
        '
        'dgMessaggi
        '
        Me.dgMessaggi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_mes, Me.Messaggio, Me.id_rep, Me.NomeReparto})
        Me.dgMessaggi.AllowUserToAddRows = False
        Me.dgMessaggi.AllowUserToDeleteRows = False
        Me.dgMessaggi.AllowUserToResizeRows = False
        Me.dgMessaggi.BackgroundColor = System.Drawing.Color.White
        Me.dgMessaggi.ColumnHeadersHeight = 32
        Me.dgMessaggi.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.dgMessaggi.MultiSelect = False
        Me.dgMessaggi.ReadOnly = True
        Me.dgMessaggi.RowHeadersVisible = False
        Me.dgMessaggi.RowTemplate.Height = 26
        Me.dgMessaggi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMessaggi.Location = New System.Drawing.Point(8, 20)
        Me.dgMessaggi.Name = "dgMessaggi"
        Me.dgMessaggi.Size = New System.Drawing.Size(478, 132)
        Me.dgMessaggi.TabIndex = 0
        '
        'lblRepartoStamp
        '
        Me.lblRepartoStamp.AutoSize = True
        Me.lblRepartoStamp.BackColor = System.Drawing.Color.Transparent
        Me.lblRepartoStamp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRepartoStamp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblRepartoStamp.Location = New System.Drawing.Point(8, 162)
        Me.lblRepartoStamp.Name = "lblRepartoStamp"
        Me.lblRepartoStamp.TabIndex = 1
        Me.lblRepartoStamp.Text = "Reparto"
        '
        'cmbReparto
        '
        Me.cmbReparto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReparto.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbReparto.Location = New System.Drawing.Point(100, 158)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(220, 24)
        Me.cmbReparto.TabIndex = 2
        '
        'lblMessaggio
        '
        Me.lblMessaggio.AutoSize = True
        Me.lblMessaggio.BackColor = System.Drawing.Color.Transparent
        Me.lblMessaggio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblMessaggio.Location = New System.Drawing.Point(8, 192)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.TabIndex = 3
        Me.lblMessaggio.Text = "Messaggio"
        '
        'txtMessaggio
        '
        Me.txtMessaggio.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtMessaggio.Location = New System.Drawing.Point(100, 188)
        Me.txtMessaggio.Name = "txtMessaggio"
        Me.txtMessaggio.Size = New System.Drawing.Size(386, 23)
        Me.txtMessaggio.TabIndex = 4
        '
        'txtId_mes
        '
        Me.txtId_mes.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtId_mes.Visible = False
        Me.txtId_mes.Location = New System.Drawing.Point(8, 220)
        Me.txtId_mes.Name = "txtId_mes"
        Me.txtId_mes.Size = New System.Drawing.Size(40, 23)
        Me.txtId_mes.TabIndex = 5
        '
        'btnSalvaMessaggi
        '
        Me.btnSalvaMessaggi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSalvaMessaggi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvaMessaggi.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalvaMessaggi.ForeColor = System.Drawing.Color.White
        Me.btnSalvaMessaggi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvaMessaggi.UseVisualStyleBackColor = False
        Me.btnSalvaMessaggi.Location = New System.Drawing.Point(240, 216)
        Me.btnSalvaMessaggi.Name = "btnSalvaMessaggi"
        Me.btnSalvaMessaggi.Size = New System.Drawing.Size(120, 38)
        Me.btnSalvaMessaggi.TabIndex = 6
        Me.btnSalvaMessaggi.Text = "SALVA"
        '
        'btnEliminaMessaggi
        '
        Me.btnEliminaMessaggi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnEliminaMessaggi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaMessaggi.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnEliminaMessaggi.ForeColor = System.Drawing.Color.White
        Me.btnEliminaMessaggi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaMessaggi.UseVisualStyleBackColor = False
        Me.btnEliminaMessaggi.Location = New System.Drawing.Point(366, 216)
        Me.btnEliminaMessaggi.Name = "btnEliminaMessaggi"
        Me.btnEliminaMessaggi.Size = New System.Drawing.Size(120, 38)
        Me.btnEliminaMessaggi.TabIndex = 7
        Me.btnEliminaMessaggi.Text = "ELIMINA"
        '
        'gbRegistratoreCassa1
        '
        Me.gbRegistratoreCassa1.Controls.Add(Me.lblRegistratoreCassaInstallato)
        Me.gbRegistratoreCassa1.Controls.Add(Me.cmbRegistratoreCassa)
        Me.gbRegistratoreCassa1.Controls.Add(Me.lblPortaCOM)
        Me.gbRegistratoreCassa1.Controls.Add(Me.cmbCOM)
        Me.gbRegistratoreCassa1.Controls.Add(Me.lblBaundRate)
        Me.gbRegistratoreCassa1.Controls.Add(Me.txtComBaund)
        Me.gbRegistratoreCassa1.Controls.Add(Me.lblAzzeramentoFiscale)
        Me.gbRegistratoreCassa1.Controls.Add(Me.cmbChiusuraAutomatica)
        Me.gbRegistratoreCassa1.Controls.Add(Me.Label2)
        Me.gbRegistratoreCassa1.Controls.Add(Me.txtNomeUtente)
        Me.gbRegistratoreCassa1.Controls.Add(Me.btnTest)
        Me.gbRegistratoreCassa1.Controls.Add(Me.btnCambioOrario)
        Me.gbRegistratoreCassa1.Controls.Add(Me.btnCassaSetting1)
        Me.gbRegistratoreCassa1.Controls.Add(Me.btnCustomSale)
        Me.gbRegistratoreCassa1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRegistratoreCassa1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRegistratoreCassa1.Location = New System.Drawing.Point(512, 312)
        Me.gbRegistratoreCassa1.Name = "gbRegistratoreCassa1"
        Me.gbRegistratoreCassa1.Size = New System.Drawing.Size(248, 332)
        Me.gbRegistratoreCassa1.TabIndex = 3
        Me.gbRegistratoreCassa1.Text = "Registratore di cassa 1"
        '
        'lblRegistratoreCassaInstallato
        '
        Me.lblRegistratoreCassaInstallato.AutoSize = True
        Me.lblRegistratoreCassaInstallato.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistratoreCassaInstallato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistratoreCassaInstallato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblRegistratoreCassaInstallato.Location = New System.Drawing.Point(8, 20)
        Me.lblRegistratoreCassaInstallato.Name = "lblRegistratoreCassaInstallato"
        Me.lblRegistratoreCassaInstallato.TabIndex = 0
        Me.lblRegistratoreCassaInstallato.Text = "Modello"
        '
        'cmbRegistratoreCassa
        '
        Me.cmbRegistratoreCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegistratoreCassa.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbRegistratoreCassa.Location = New System.Drawing.Point(8, 38)
        Me.cmbRegistratoreCassa.Name = "cmbRegistratoreCassa"
        Me.cmbRegistratoreCassa.Size = New System.Drawing.Size(232, 24)
        Me.cmbRegistratoreCassa.TabIndex = 1
        '
        'lblPortaCOM
        '
        Me.lblPortaCOM.AutoSize = True
        Me.lblPortaCOM.BackColor = System.Drawing.Color.Transparent
        Me.lblPortaCOM.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortaCOM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblPortaCOM.Location = New System.Drawing.Point(8, 66)
        Me.lblPortaCOM.Name = "lblPortaCOM"
        Me.lblPortaCOM.TabIndex = 2
        Me.lblPortaCOM.Text = "Porta COM / IP"
        '
        'cmbCOM
        '
        Me.cmbCOM.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbCOM.Location = New System.Drawing.Point(8, 84)
        Me.cmbCOM.Name = "cmbCOM"
        Me.cmbCOM.Size = New System.Drawing.Size(130, 24)
        Me.cmbCOM.TabIndex = 3
        '
        'lblBaundRate
        '
        Me.lblBaundRate.AutoSize = True
        Me.lblBaundRate.BackColor = System.Drawing.Color.Transparent
        Me.lblBaundRate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaundRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblBaundRate.Location = New System.Drawing.Point(146, 66)
        Me.lblBaundRate.Name = "lblBaundRate"
        Me.lblBaundRate.TabIndex = 4
        Me.lblBaundRate.Text = "Baud rate"
        '
        'txtComBaund
        '
        Me.txtComBaund.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtComBaund.Location = New System.Drawing.Point(146, 84)
        Me.txtComBaund.Name = "txtComBaund"
        Me.txtComBaund.Size = New System.Drawing.Size(94, 23)
        Me.txtComBaund.TabIndex = 5
        '
        'lblAzzeramentoFiscale
        '
        Me.lblAzzeramentoFiscale.AutoSize = True
        Me.lblAzzeramentoFiscale.BackColor = System.Drawing.Color.Transparent
        Me.lblAzzeramentoFiscale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzzeramentoFiscale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblAzzeramentoFiscale.Location = New System.Drawing.Point(8, 112)
        Me.lblAzzeramentoFiscale.Name = "lblAzzeramentoFiscale"
        Me.lblAzzeramentoFiscale.TabIndex = 6
        Me.lblAzzeramentoFiscale.Text = "Chiusura automatica"
        '
        'cmbChiusuraAutomatica
        '
        Me.cmbChiusuraAutomatica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChiusuraAutomatica.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbChiusuraAutomatica.Location = New System.Drawing.Point(8, 130)
        Me.cmbChiusuraAutomatica.Name = "cmbChiusuraAutomatica"
        Me.cmbChiusuraAutomatica.Size = New System.Drawing.Size(232, 24)
        Me.cmbChiusuraAutomatica.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Utente / password"
        '
        'txtNomeUtente
        '
        Me.txtNomeUtente.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtNomeUtente.Location = New System.Drawing.Point(8, 176)
        Me.txtNomeUtente.Name = "txtNomeUtente"
        Me.txtNomeUtente.Size = New System.Drawing.Size(232, 23)
        Me.txtNomeUtente.TabIndex = 9
        '
        'btnTest
        '
        Me.btnTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTest.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnTest.ForeColor = System.Drawing.Color.White
        Me.btnTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTest.UseVisualStyleBackColor = False
        Me.btnTest.Location = New System.Drawing.Point(8, 208)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(112, 38)
        Me.btnTest.TabIndex = 10
        Me.btnTest.Text = "TEST"
        '
        'btnCambioOrario
        '
        Me.btnCambioOrario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCambioOrario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCambioOrario.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCambioOrario.ForeColor = System.Drawing.Color.White
        Me.btnCambioOrario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCambioOrario.UseVisualStyleBackColor = False
        Me.btnCambioOrario.Location = New System.Drawing.Point(128, 208)
        Me.btnCambioOrario.Name = "btnCambioOrario"
        Me.btnCambioOrario.Size = New System.Drawing.Size(112, 38)
        Me.btnCambioOrario.TabIndex = 11
        Me.btnCambioOrario.Text = "DATA / ORA"
        '
        'btnCassaSetting1
        '
        Me.btnCassaSetting1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCassaSetting1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCassaSetting1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCassaSetting1.ForeColor = System.Drawing.Color.White
        Me.btnCassaSetting1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCassaSetting1.UseVisualStyleBackColor = False
        Me.btnCassaSetting1.Location = New System.Drawing.Point(8, 250)
        Me.btnCassaSetting1.Name = "btnCassaSetting1"
        Me.btnCassaSetting1.Size = New System.Drawing.Size(232, 38)
        Me.btnCassaSetting1.TabIndex = 12
        Me.btnCassaSetting1.Text = "IMPOSTAZIONI"
        '
        'gbRegistratoreCassa2
        '
        Me.gbRegistratoreCassa2.Controls.Add(Me.lblRegistratoreCassaInstallato2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.cmbRegistratoreCassa2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.lblPortaCOM2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.cmbCOM2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.lblBaundRate2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.txtComBaund2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.lblAzzeramentoFiscale2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.cmbChiusuraAutomatica2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.Label3)
        Me.gbRegistratoreCassa2.Controls.Add(Me.txtNomeUtente2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.btnTest2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.btnCambioOrario2)
        Me.gbRegistratoreCassa2.Controls.Add(Me.btnCassaSetting2)
        Me.gbRegistratoreCassa2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRegistratoreCassa2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRegistratoreCassa2.Location = New System.Drawing.Point(766, 312)
        Me.gbRegistratoreCassa2.Name = "gbRegistratoreCassa2"
        Me.gbRegistratoreCassa2.Size = New System.Drawing.Size(248, 332)
        Me.gbRegistratoreCassa2.TabIndex = 4
        Me.gbRegistratoreCassa2.Text = "Registratore di cassa 2"
        '
        'lblRegistratoreCassaInstallato2
        '
        Me.lblRegistratoreCassaInstallato2.AutoSize = True
        Me.lblRegistratoreCassaInstallato2.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistratoreCassaInstallato2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistratoreCassaInstallato2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblRegistratoreCassaInstallato2.Location = New System.Drawing.Point(8, 20)
        Me.lblRegistratoreCassaInstallato2.Name = "lblRegistratoreCassaInstallato2"
        Me.lblRegistratoreCassaInstallato2.TabIndex = 0
        Me.lblRegistratoreCassaInstallato2.Text = "Modello"
        '
        'cmbRegistratoreCassa2
        '
        Me.cmbRegistratoreCassa2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegistratoreCassa2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbRegistratoreCassa2.Location = New System.Drawing.Point(8, 38)
        Me.cmbRegistratoreCassa2.Name = "cmbRegistratoreCassa2"
        Me.cmbRegistratoreCassa2.Size = New System.Drawing.Size(232, 24)
        Me.cmbRegistratoreCassa2.TabIndex = 1
        '
        'lblPortaCOM2
        '
        Me.lblPortaCOM2.AutoSize = True
        Me.lblPortaCOM2.BackColor = System.Drawing.Color.Transparent
        Me.lblPortaCOM2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortaCOM2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblPortaCOM2.Location = New System.Drawing.Point(8, 66)
        Me.lblPortaCOM2.Name = "lblPortaCOM2"
        Me.lblPortaCOM2.TabIndex = 2
        Me.lblPortaCOM2.Text = "Porta COM / IP"
        '
        'cmbCOM2
        '
        Me.cmbCOM2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbCOM2.Location = New System.Drawing.Point(8, 84)
        Me.cmbCOM2.Name = "cmbCOM2"
        Me.cmbCOM2.Size = New System.Drawing.Size(130, 24)
        Me.cmbCOM2.TabIndex = 3
        '
        'lblBaundRate2
        '
        Me.lblBaundRate2.AutoSize = True
        Me.lblBaundRate2.BackColor = System.Drawing.Color.Transparent
        Me.lblBaundRate2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaundRate2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblBaundRate2.Location = New System.Drawing.Point(146, 66)
        Me.lblBaundRate2.Name = "lblBaundRate2"
        Me.lblBaundRate2.TabIndex = 4
        Me.lblBaundRate2.Text = "Baud rate"
        '
        'txtComBaund2
        '
        Me.txtComBaund2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtComBaund2.Location = New System.Drawing.Point(146, 84)
        Me.txtComBaund2.Name = "txtComBaund2"
        Me.txtComBaund2.Size = New System.Drawing.Size(94, 23)
        Me.txtComBaund2.TabIndex = 5
        '
        'lblAzzeramentoFiscale2
        '
        Me.lblAzzeramentoFiscale2.AutoSize = True
        Me.lblAzzeramentoFiscale2.BackColor = System.Drawing.Color.Transparent
        Me.lblAzzeramentoFiscale2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzzeramentoFiscale2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblAzzeramentoFiscale2.Location = New System.Drawing.Point(8, 112)
        Me.lblAzzeramentoFiscale2.Name = "lblAzzeramentoFiscale2"
        Me.lblAzzeramentoFiscale2.TabIndex = 6
        Me.lblAzzeramentoFiscale2.Text = "Chiusura automatica"
        '
        'cmbChiusuraAutomatica2
        '
        Me.cmbChiusuraAutomatica2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChiusuraAutomatica2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbChiusuraAutomatica2.Location = New System.Drawing.Point(8, 130)
        Me.cmbChiusuraAutomatica2.Name = "cmbChiusuraAutomatica2"
        Me.cmbChiusuraAutomatica2.Size = New System.Drawing.Size(232, 24)
        Me.cmbChiusuraAutomatica2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Utente / password"
        '
        'txtNomeUtente2
        '
        Me.txtNomeUtente2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtNomeUtente2.Location = New System.Drawing.Point(8, 176)
        Me.txtNomeUtente2.Name = "txtNomeUtente2"
        Me.txtNomeUtente2.Size = New System.Drawing.Size(232, 23)
        Me.txtNomeUtente2.TabIndex = 9
        '
        'btnTest2
        '
        Me.btnTest2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnTest2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTest2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnTest2.ForeColor = System.Drawing.Color.White
        Me.btnTest2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTest2.UseVisualStyleBackColor = False
        Me.btnTest2.Location = New System.Drawing.Point(8, 208)
        Me.btnTest2.Name = "btnTest2"
        Me.btnTest2.Size = New System.Drawing.Size(112, 38)
        Me.btnTest2.TabIndex = 10
        Me.btnTest2.Text = "TEST"
        '
        'btnCambioOrario2
        '
        Me.btnCambioOrario2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCambioOrario2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCambioOrario2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCambioOrario2.ForeColor = System.Drawing.Color.White
        Me.btnCambioOrario2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCambioOrario2.UseVisualStyleBackColor = False
        Me.btnCambioOrario2.Location = New System.Drawing.Point(128, 208)
        Me.btnCambioOrario2.Name = "btnCambioOrario2"
        Me.btnCambioOrario2.Size = New System.Drawing.Size(112, 38)
        Me.btnCambioOrario2.TabIndex = 11
        Me.btnCambioOrario2.Text = "DATA / ORA"
        '
        'btnCassaSetting2
        '
        Me.btnCassaSetting2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCassaSetting2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCassaSetting2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCassaSetting2.ForeColor = System.Drawing.Color.White
        Me.btnCassaSetting2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCassaSetting2.UseVisualStyleBackColor = False
        Me.btnCassaSetting2.Location = New System.Drawing.Point(8, 250)
        Me.btnCassaSetting2.Name = "btnCassaSetting2"
        Me.btnCassaSetting2.Size = New System.Drawing.Size(232, 38)
        Me.btnCassaSetting2.TabIndex = 12
        Me.btnCassaSetting2.Text = "IMPOSTAZIONI"
        '
        'btnCustomSale
        '
        Me.btnCustomSale.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCustomSale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomSale.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCustomSale.ForeColor = System.Drawing.Color.White
        Me.btnCustomSale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCustomSale.UseVisualStyleBackColor = False
        Me.btnCustomSale.Location = New System.Drawing.Point(8, 292)
        Me.btnCustomSale.Name = "btnCustomSale"
        Me.btnCustomSale.Size = New System.Drawing.Size(232, 34)
        Me.btnCustomSale.TabIndex = 13
        Me.btnCustomSale.Text = "REPARTI PER SALA"
        '
        'gbRalveRixPrint
        '
        Me.gbRalveRixPrint.Controls.Add(Me.Label1)
        Me.gbRalveRixPrint.Controls.Add(Me.cmbRalveRixPrint)
        Me.gbRalveRixPrint.Controls.Add(Me.Button2)
        Me.gbRalveRixPrint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRalveRixPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRalveRixPrint.Location = New System.Drawing.Point(10, 578)
        Me.gbRalveRixPrint.Name = "gbRalveRixPrint"
        Me.gbRalveRixPrint.Size = New System.Drawing.Size(240, 110)
        Me.gbRalveRixPrint.TabIndex = 5
        Me.gbRalveRixPrint.Text = "Server di stampa"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stampa da server"
        '
        'cmbRalveRixPrint
        '
        Me.cmbRalveRixPrint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRalveRixPrint.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbRalveRixPrint.Location = New System.Drawing.Point(8, 40)
        Me.cmbRalveRixPrint.Name = "cmbRalveRixPrint"
        Me.cmbRalveRixPrint.Size = New System.Drawing.Size(224, 24)
        Me.cmbRalveRixPrint.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Location = New System.Drawing.Point(8, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(224, 34)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "SALVA"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblDigitalDisplay)
        Me.GroupBox1.Controls.Add(Me.cmbDigitalDisplay)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbCassaSetDisplay)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(256, 578)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 110)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.Text = "Display cliente"
        '
        'lblDigitalDisplay
        '
        Me.lblDigitalDisplay.AutoSize = True
        Me.lblDigitalDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblDigitalDisplay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDigitalDisplay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblDigitalDisplay.Location = New System.Drawing.Point(8, 22)
        Me.lblDigitalDisplay.Name = "lblDigitalDisplay"
        Me.lblDigitalDisplay.TabIndex = 0
        Me.lblDigitalDisplay.Text = "Display digitale"
        '
        'cmbDigitalDisplay
        '
        Me.cmbDigitalDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigitalDisplay.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbDigitalDisplay.Location = New System.Drawing.Point(8, 40)
        Me.cmbDigitalDisplay.Name = "cmbDigitalDisplay"
        Me.cmbDigitalDisplay.Size = New System.Drawing.Size(110, 24)
        Me.cmbDigitalDisplay.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(126, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Display cassa"
        '
        'cmbCassaSetDisplay
        '
        Me.cmbCassaSetDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCassaSetDisplay.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbCassaSetDisplay.Location = New System.Drawing.Point(126, 40)
        Me.cmbCassaSetDisplay.Name = "cmbCassaSetDisplay"
        Me.cmbCassaSetDisplay.Size = New System.Drawing.Size(114, 24)
        Me.cmbCassaSetDisplay.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Location = New System.Drawing.Point(8, 68)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(232, 34)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "PROVA DISPLAY"
        '
        'gbFiskaly
        '
        Me.gbFiskaly.Controls.Add(Me.Label5)
        Me.gbFiskaly.Controls.Add(Me.txtFsApiKey)
        Me.gbFiskaly.Controls.Add(Me.Label6)
        Me.gbFiskaly.Controls.Add(Me.txtFsApiSecret)
        Me.gbFiskaly.Controls.Add(Me.Label7)
        Me.gbFiskaly.Controls.Add(Me.txtFsApiSystemId)
        Me.gbFiskaly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFiskaly.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbFiskaly.Location = New System.Drawing.Point(512, 648)
        Me.gbFiskaly.Name = "gbFiskaly"
        Me.gbFiskaly.Size = New System.Drawing.Size(502, 110)
        Me.gbFiskaly.TabIndex = 7
        Me.gbFiskaly.Text = "Fiskaly"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "API key"
        '
        'txtFsApiKey
        '
        Me.txtFsApiKey.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtFsApiKey.Location = New System.Drawing.Point(110, 20)
        Me.txtFsApiKey.Name = "txtFsApiKey"
        Me.txtFsApiKey.Size = New System.Drawing.Size(384, 23)
        Me.txtFsApiKey.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "API secret"
        '
        'txtFsApiSecret
        '
        Me.txtFsApiSecret.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtFsApiSecret.UseSystemPasswordChar = True
        Me.txtFsApiSecret.Location = New System.Drawing.Point(110, 48)
        Me.txtFsApiSecret.Name = "txtFsApiSecret"
        Me.txtFsApiSecret.Size = New System.Drawing.Size(384, 23)
        Me.txtFsApiSecret.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "System ID"
        '
        'txtFsApiSystemId
        '
        Me.txtFsApiSystemId.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtFsApiSystemId.Location = New System.Drawing.Point(110, 76)
        Me.txtFsApiSystemId.Name = "txtFsApiSystemId"
        Me.txtFsApiSystemId.Size = New System.Drawing.Size(384, 23)
        Me.txtFsApiSystemId.TabIndex = 5
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.Width = 50
        Me.id_sys.Visible = False
        '
        'Reparto
        '
        Me.Reparto.HeaderText = "Reparto"
        Me.Reparto.Name = "Reparto"
        Me.Reparto.Width = 140
        '
        'PortaCom
        '
        Me.PortaCom.HeaderText = "Porta COM"
        Me.PortaCom.Name = "PortaCom"
        Me.PortaCom.Width = 90
        Me.PortaCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'Stampante
        '
        Me.Stampante.HeaderText = "Stampante"
        Me.Stampante.Name = "Stampante"
        Me.Stampante.Width = 210
        Me.Stampante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'StampanteControllo
        '
        Me.StampanteControllo.HeaderText = "Stampante di controllo"
        Me.StampanteControllo.Name = "StampanteControllo"
        Me.StampanteControllo.Width = 150
        Me.StampanteControllo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'FontSize
        '
        Me.FontSize.HeaderText = "Carattere"
        Me.FontSize.Name = "FontSize"
        Me.FontSize.Width = 70
        '
        'StampaRiepilogativa
        '
        Me.StampaRiepilogativa.HeaderText = "Riepilogo"
        Me.StampaRiepilogativa.Name = "StampaRiepilogativa"
        Me.StampaRiepilogativa.Width = 90
        Me.StampaRiepilogativa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        '
        'Note
        '
        Me.Note.HeaderText = "Note"
        Me.Note.Name = "Note"
        Me.Note.Width = 102
        '
        'Ip
        '
        Me.Ip.HeaderText = "Ip"
        Me.Ip.Name = "Ip"
        Me.Ip.Width = 130
        '
        'id_mes
        '
        Me.id_mes.HeaderText = "id_mes"
        Me.id_mes.Name = "id_mes"
        Me.id_mes.Width = 50
        Me.id_mes.Visible = False
        '
        'Messaggio
        '
        Me.Messaggio.HeaderText = "Messaggio"
        Me.Messaggio.Name = "Messaggio"
        Me.Messaggio.Width = 300
        '
        'id_rep
        '
        Me.id_rep.HeaderText = "id_rep"
        Me.id_rep.Name = "id_rep"
        Me.id_rep.Width = 50
        Me.id_rep.Visible = False
        '
        'NomeReparto
        '
        Me.NomeReparto.HeaderText = "Reparto"
        Me.NomeReparto.Name = "NomeReparto"
        Me.NomeReparto.Width = 175
        '
        'tTimer
        '
        Me.tTimer.Interval = 2000
        '
        'frmStampanti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.gbStampInstallate)
        Me.Controls.Add(Me.gbMessaggi)
        Me.Controls.Add(Me.gbRegistratoreCassa1)
        Me.Controls.Add(Me.gbRegistratoreCassa2)
        Me.Controls.Add(Me.gbRalveRixPrint)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbFiskaly)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmStampanti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Stampanti"
        Me.pnlTop.ResumeLayout(False)
        Me.gbStampInstallate.ResumeLayout(False)
        Me.gbStampInstallate.PerformLayout()
        Me.gbMessaggi.ResumeLayout(False)
        Me.gbMessaggi.PerformLayout()
        Me.gbRegistratoreCassa1.ResumeLayout(False)
        Me.gbRegistratoreCassa1.PerformLayout()
        Me.gbRegistratoreCassa2.ResumeLayout(False)
        Me.gbRegistratoreCassa2.PerformLayout()
        Me.gbRalveRixPrint.ResumeLayout(False)
        Me.gbRalveRixPrint.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbFiskaly.ResumeLayout(False)
        Me.gbFiskaly.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgStampanti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgMessaggi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents txtID_SYS As System.Windows.Forms.TextBox
    Friend WithEvents gbStampInstallate As System.Windows.Forms.GroupBox
    Friend WithEvents dgStampanti As System.Windows.Forms.DataGridView
    Friend WithEvents SerialPortPrint As System.IO.Ports.SerialPort
    Friend WithEvents gbMessaggi As System.Windows.Forms.GroupBox
    Friend WithEvents dgMessaggi As System.Windows.Forms.DataGridView
    Friend WithEvents btnEliminaMessaggi As System.Windows.Forms.Button
    Friend WithEvents btnSalvaMessaggi As System.Windows.Forms.Button
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents cmbReparto As System.Windows.Forms.ComboBox
    Friend WithEvents lblRepartoStamp As System.Windows.Forms.Label
    Friend WithEvents txtMessaggio As System.Windows.Forms.TextBox
    Friend WithEvents txtId_mes As System.Windows.Forms.TextBox
    Friend WithEvents id_mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Messaggio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_rep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeReparto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNuovo As System.Windows.Forms.Button
    Friend WithEvents btnElimina As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents btnSpoolStampa As System.Windows.Forms.Button
    Friend WithEvents btnRiavviaSpooler As System.Windows.Forms.Button
    Friend WithEvents gbRegistratoreCassa1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCambioOrario As System.Windows.Forms.Button
    Friend WithEvents cmbRegistratoreCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegistratoreCassaInstallato As System.Windows.Forms.Label
    Friend WithEvents txtComBaund As System.Windows.Forms.TextBox
    Friend WithEvents cmbChiusuraAutomatica As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaundRate As System.Windows.Forms.Label
    Friend WithEvents lblAzzeramentoFiscale As System.Windows.Forms.Label
    Friend WithEvents lblPortaCOM As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents gbRalveRixPrint As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbRalveRixPrint As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbRegistratoreCassa2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTest2 As System.Windows.Forms.Button
    Friend WithEvents btnCambioOrario2 As System.Windows.Forms.Button
    Friend WithEvents cmbRegistratoreCassa2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegistratoreCassaInstallato2 As System.Windows.Forms.Label
    Friend WithEvents txtComBaund2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbChiusuraAutomatica2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCOM2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaundRate2 As System.Windows.Forms.Label
    Friend WithEvents lblAzzeramentoFiscale2 As System.Windows.Forms.Label
    Friend WithEvents lblPortaCOM2 As System.Windows.Forms.Label
    Friend WithEvents btnCustomSale As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
End Class
