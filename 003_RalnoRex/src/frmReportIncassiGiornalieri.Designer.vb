Partial Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportIncassiGiornalieri))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtData2 = New System.Windows.Forms.DateTimePicker()
        Me.dtData1 = New System.Windows.Forms.DateTimePicker()
        Me.lblAl = New System.Windows.Forms.Label()
        Me.lblIncassi = New System.Windows.Forms.Label()
        Me.cmbOperatore = New System.Windows.Forms.ComboBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnAggiorna = New System.Windows.Forms.Button()
        Me.btnCassaAutomatica = New System.Windows.Forms.Button()
        Me.btnUltimaChiusura = New System.Windows.Forms.Button()
        Me.btnLeggiAzzeramento = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.cmbCassa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTurno = New System.Windows.Forms.ComboBox()
        Me.lblTurno = New System.Windows.Forms.Label()
        Me.cmbTipoReport = New System.Windows.Forms.ComboBox()
        Me.lblArticoli = New System.Windows.Forms.Label()
        Me.cmbVisualizzaAsporto = New System.Windows.Forms.ComboBox()
        Me.cmbChiusuraFiscale = New System.Windows.Forms.ComboBox()
        Me.lblVisualizza = New System.Windows.Forms.Label()
        Me.lblChiusuraTurno = New System.Windows.Forms.Label()
        Me.lblUtente = New System.Windows.Forms.Label()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tavolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnChiusuraCassa = New System.Windows.Forms.Button()
        Me.btnChiusuraTurno = New System.Windows.Forms.Button()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnRegistroCorrispettivi = New System.Windows.Forms.Button()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnStampaPdf = New System.Windows.Forms.Button()
        Me.btnStampa80m = New System.Windows.Forms.Button()
        Me.btnLetturaFiscale = New System.Windows.Forms.Button()
        Me.btnFunzioniRT = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtData2
        '
        Me.dtData2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData2.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData2.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData2.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.dtData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData2.Location = New System.Drawing.Point(141, 70)
        Me.dtData2.Name = "dtData2"
        Me.dtData2.Size = New System.Drawing.Size(120, 25)
        Me.dtData2.TabIndex = 3
        '
        'dtData1
        '
        Me.dtData1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData1.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData1.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData1.Location = New System.Drawing.Point(15, 70)
        Me.dtData1.Name = "dtData1"
        Me.dtData1.Size = New System.Drawing.Size(120, 25)
        Me.dtData1.TabIndex = 1
        '
        'lblAl
        '
        Me.lblAl.AutoSize = True
        Me.lblAl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAl.ForeColor = System.Drawing.Color.Black
        Me.lblAl.Location = New System.Drawing.Point(138, 51)
        Me.lblAl.Name = "lblAl"
        Me.lblAl.Size = New System.Drawing.Size(54, 17)
        Me.lblAl.TabIndex = 2
        Me.lblAl.Text = "Data Al"
        Me.lblAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncassi
        '
        Me.lblIncassi.AutoSize = True
        Me.lblIncassi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncassi.ForeColor = System.Drawing.Color.Black
        Me.lblIncassi.Location = New System.Drawing.Point(12, 51)
        Me.lblIncassi.Name = "lblIncassi"
        Me.lblIncassi.Size = New System.Drawing.Size(60, 17)
        Me.lblIncassi.TabIndex = 0
        Me.lblIncassi.Text = "Data dal"
        Me.lblIncassi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOperatore
        '
        Me.cmbOperatore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOperatore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOperatore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOperatore.ForeColor = System.Drawing.Color.Black
        Me.cmbOperatore.FormattingEnabled = True
        Me.cmbOperatore.Location = New System.Drawing.Point(929, 70)
        Me.cmbOperatore.Name = "cmbOperatore"
        Me.cmbOperatore.Size = New System.Drawing.Size(83, 25)
        Me.cmbOperatore.TabIndex = 15
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnExport)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnAggiorna)
        Me.pnlTop.Controls.Add(Me.btnCassaAutomatica)
        Me.pnlTop.Controls.Add(Me.btnUltimaChiusura)
        Me.pnlTop.Controls.Add(Me.btnLeggiAzzeramento)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 3
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(340, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(420, 40)
        Me.lblConnection.TabIndex = 1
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
        Me.btnExport.Location = New System.Drawing.Point(760, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(44, 40)
        Me.btnExport.TabIndex = 2
        Me.btnExport.TabStop = False
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblTitolo.Size = New System.Drawing.Size(334, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RalveRix - Incassi Giornalieri"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAggiorna
        '
        Me.btnAggiorna.BackColor = System.Drawing.Color.Transparent
        Me.btnAggiorna.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAggiorna.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAggiorna.FlatAppearance.BorderSize = 0
        Me.btnAggiorna.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAggiorna.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiorna.Image = CType(resources.GetObject("btnAggiorna.Image"), System.Drawing.Image)
        Me.btnAggiorna.Location = New System.Drawing.Point(804, 0)
        Me.btnAggiorna.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(44, 40)
        Me.btnAggiorna.TabIndex = 3
        Me.btnAggiorna.TabStop = False
        Me.btnAggiorna.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAggiorna.UseVisualStyleBackColor = False
        '
        'btnCassaAutomatica
        '
        Me.btnCassaAutomatica.BackColor = System.Drawing.Color.Transparent
        Me.btnCassaAutomatica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCassaAutomatica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCassaAutomatica.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCassaAutomatica.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCassaAutomatica.FlatAppearance.BorderSize = 0
        Me.btnCassaAutomatica.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCassaAutomatica.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnCassaAutomatica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCassaAutomatica.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCassaAutomatica.Image = CType(resources.GetObject("btnCassaAutomatica.Image"), System.Drawing.Image)
        Me.btnCassaAutomatica.Location = New System.Drawing.Point(848, 0)
        Me.btnCassaAutomatica.Name = "btnCassaAutomatica"
        Me.btnCassaAutomatica.Size = New System.Drawing.Size(44, 40)
        Me.btnCassaAutomatica.TabIndex = 4
        Me.btnCassaAutomatica.TabStop = False
        Me.btnCassaAutomatica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCassaAutomatica.UseVisualStyleBackColor = False
        '
        'btnUltimaChiusura
        '
        Me.btnUltimaChiusura.BackColor = System.Drawing.Color.Transparent
        Me.btnUltimaChiusura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUltimaChiusura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUltimaChiusura.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUltimaChiusura.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnUltimaChiusura.FlatAppearance.BorderSize = 0
        Me.btnUltimaChiusura.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnUltimaChiusura.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnUltimaChiusura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUltimaChiusura.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimaChiusura.Image = CType(resources.GetObject("btnUltimaChiusura.Image"), System.Drawing.Image)
        Me.btnUltimaChiusura.Location = New System.Drawing.Point(892, 0)
        Me.btnUltimaChiusura.Name = "btnUltimaChiusura"
        Me.btnUltimaChiusura.Size = New System.Drawing.Size(44, 40)
        Me.btnUltimaChiusura.TabIndex = 5
        Me.btnUltimaChiusura.TabStop = False
        Me.btnUltimaChiusura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUltimaChiusura.UseVisualStyleBackColor = False
        '
        'btnLeggiAzzeramento
        '
        Me.btnLeggiAzzeramento.BackColor = System.Drawing.Color.Transparent
        Me.btnLeggiAzzeramento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLeggiAzzeramento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLeggiAzzeramento.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLeggiAzzeramento.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnLeggiAzzeramento.FlatAppearance.BorderSize = 0
        Me.btnLeggiAzzeramento.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnLeggiAzzeramento.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnLeggiAzzeramento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLeggiAzzeramento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeggiAzzeramento.Image = CType(resources.GetObject("btnLeggiAzzeramento.Image"), System.Drawing.Image)
        Me.btnLeggiAzzeramento.Location = New System.Drawing.Point(936, 0)
        Me.btnLeggiAzzeramento.Name = "btnLeggiAzzeramento"
        Me.btnLeggiAzzeramento.Size = New System.Drawing.Size(44, 40)
        Me.btnLeggiAzzeramento.TabIndex = 6
        Me.btnLeggiAzzeramento.TabStop = False
        Me.btnLeggiAzzeramento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLeggiAzzeramento.UseVisualStyleBackColor = False
        Me.btnLeggiAzzeramento.Visible = False
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = Global.RalnoRex.My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 7
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'cmbCassa
        '
        Me.cmbCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCassa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCassa.ForeColor = System.Drawing.Color.Black
        Me.cmbCassa.FormattingEnabled = True
        Me.cmbCassa.Items.AddRange(New Object() {"Tutte", "Cassa1", "Cassa2", "Cassa3", "Cassa4", "Cassa5", "Cassa6"})
        Me.cmbCassa.Location = New System.Drawing.Point(791, 70)
        Me.cmbCassa.Name = "cmbCassa"
        Me.cmbCassa.Size = New System.Drawing.Size(132, 25)
        Me.cmbCassa.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(788, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Cassa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTurno
        '
        Me.cmbTurno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTurno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTurno.ForeColor = System.Drawing.Color.Black
        Me.cmbTurno.FormattingEnabled = True
        Me.cmbTurno.Items.AddRange(New Object() {"Tutti", "Pranzo", "Cena"})
        Me.cmbTurno.Location = New System.Drawing.Point(718, 70)
        Me.cmbTurno.Name = "cmbTurno"
        Me.cmbTurno.Size = New System.Drawing.Size(67, 25)
        Me.cmbTurno.TabIndex = 11
        '
        'lblTurno
        '
        Me.lblTurno.AutoSize = True
        Me.lblTurno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurno.ForeColor = System.Drawing.Color.Black
        Me.lblTurno.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTurno.Location = New System.Drawing.Point(715, 51)
        Me.lblTurno.Name = "lblTurno"
        Me.lblTurno.Size = New System.Drawing.Size(44, 17)
        Me.lblTurno.TabIndex = 10
        Me.lblTurno.Text = "Turno"
        Me.lblTurno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoReport
        '
        Me.cmbTipoReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoReport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoReport.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoReport.FormattingEnabled = True
        Me.cmbTipoReport.Items.AddRange(New Object() {"Incassi Documenti", "Incassi Articoli", "Incassi Totali", "Incassi Utenti", "Incassi Pos"})
        Me.cmbTipoReport.Location = New System.Drawing.Point(390, 70)
        Me.cmbTipoReport.Name = "cmbTipoReport"
        Me.cmbTipoReport.Size = New System.Drawing.Size(170, 25)
        Me.cmbTipoReport.TabIndex = 7
        '
        'lblArticoli
        '
        Me.lblArticoli.AutoSize = True
        Me.lblArticoli.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticoli.ForeColor = System.Drawing.Color.Black
        Me.lblArticoli.Location = New System.Drawing.Point(387, 51)
        Me.lblArticoli.Name = "lblArticoli"
        Me.lblArticoli.Size = New System.Drawing.Size(81, 17)
        Me.lblArticoli.TabIndex = 6
        Me.lblArticoli.Text = "Tipo Report"
        Me.lblArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbVisualizzaAsporto
        '
        Me.cmbVisualizzaAsporto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisualizzaAsporto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVisualizzaAsporto.ForeColor = System.Drawing.Color.Black
        Me.cmbVisualizzaAsporto.FormattingEnabled = True
        Me.cmbVisualizzaAsporto.Items.AddRange(New Object() {"Tutti", "Asporto", "Tavoli", "Consegne", "Ritiri", "Cassa"})
        Me.cmbVisualizzaAsporto.Location = New System.Drawing.Point(267, 70)
        Me.cmbVisualizzaAsporto.Name = "cmbVisualizzaAsporto"
        Me.cmbVisualizzaAsporto.Size = New System.Drawing.Size(117, 25)
        Me.cmbVisualizzaAsporto.TabIndex = 5
        '
        'cmbChiusuraFiscale
        '
        Me.cmbChiusuraFiscale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChiusuraFiscale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbChiusuraFiscale.ForeColor = System.Drawing.Color.Black
        Me.cmbChiusuraFiscale.FormattingEnabled = True
        Me.cmbChiusuraFiscale.Items.AddRange(New Object() {"No", "Si", "Tutto"})
        Me.cmbChiusuraFiscale.Location = New System.Drawing.Point(566, 70)
        Me.cmbChiusuraFiscale.Name = "cmbChiusuraFiscale"
        Me.cmbChiusuraFiscale.Size = New System.Drawing.Size(146, 25)
        Me.cmbChiusuraFiscale.TabIndex = 9
        '
        'lblVisualizza
        '
        Me.lblVisualizza.AutoSize = True
        Me.lblVisualizza.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisualizza.ForeColor = System.Drawing.Color.Black
        Me.lblVisualizza.Location = New System.Drawing.Point(264, 51)
        Me.lblVisualizza.Name = "lblVisualizza"
        Me.lblVisualizza.Size = New System.Drawing.Size(82, 17)
        Me.lblVisualizza.TabIndex = 4
        Me.lblVisualizza.Text = "Tipo Ordine"
        Me.lblVisualizza.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblChiusuraTurno
        '
        Me.lblChiusuraTurno.AutoSize = True
        Me.lblChiusuraTurno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChiusuraTurno.ForeColor = System.Drawing.Color.Black
        Me.lblChiusuraTurno.Location = New System.Drawing.Point(563, 51)
        Me.lblChiusuraTurno.Name = "lblChiusuraTurno"
        Me.lblChiusuraTurno.Size = New System.Drawing.Size(149, 17)
        Me.lblChiusuraTurno.TabIndex = 8
        Me.lblChiusuraTurno.Text = "Chiusura Turno/Fiscale"
        Me.lblChiusuraTurno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUtente
        '
        Me.lblUtente.AutoSize = True
        Me.lblUtente.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUtente.ForeColor = System.Drawing.Color.Black
        Me.lblUtente.Location = New System.Drawing.Point(926, 51)
        Me.lblUtente.Name = "lblUtente"
        Me.lblUtente.Size = New System.Drawing.Size(70, 17)
        Me.lblUtente.TabIndex = 14
        Me.lblUtente.Text = "Operatore"
        Me.lblUtente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sys, Me.TipoDocumento, Me.Data, Me.Ora, Me.Numero, Me.Tavolo, Me.Utente, Me.Importo})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.Gainsboro
        Me.dgDati.Location = New System.Drawing.Point(15, 106)
        Me.dgDati.MultiSelect = False
        Me.dgDati.Name = "dgDati"
        Me.dgDati.ReadOnly = True
        Me.dgDati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDati.RowHeadersVisible = False
        Me.dgDati.RowHeadersWidth = 32
        Me.dgDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDati.RowTemplate.Height = 36
        Me.dgDati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDati.ShowCellErrors = False
        Me.dgDati.ShowCellToolTips = False
        Me.dgDati.ShowEditingIcon = False
        Me.dgDati.ShowRowErrors = False
        Me.dgDati.Size = New System.Drawing.Size(997, 600)
        Me.dgDati.TabIndex = 0
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.HeaderText = "Documento"
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TipoDocumento.Width = 135
        '
        'Data
        '
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Data.DefaultCellStyle = DataGridViewCellStyle3
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Data.Width = 110
        '
        'Ora
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Ora.DefaultCellStyle = DataGridViewCellStyle4
        Me.Ora.HeaderText = "Ora"
        Me.Ora.Name = "Ora"
        Me.Ora.ReadOnly = True
        Me.Ora.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ora.Width = 110
        '
        'Numero
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Numero.DefaultCellStyle = DataGridViewCellStyle5
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Tavolo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Tavolo.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tavolo.HeaderText = "Tavolo"
        Me.Tavolo.Name = "Tavolo"
        Me.Tavolo.ReadOnly = True
        Me.Tavolo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Tavolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tavolo.Width = 120
        '
        'Utente
        '
        Me.Utente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Utente.HeaderText = "Descrizione"
        Me.Utente.Name = "Utente"
        Me.Utente.ReadOnly = True
        Me.Utente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Importo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle7
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Width = 130
        '
        'btnChiusuraCassa
        '
        Me.btnChiusuraCassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiusuraCassa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnChiusuraCassa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnChiusuraCassa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiusuraCassa.FlatAppearance.BorderSize = 0
        Me.btnChiusuraCassa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiusuraCassa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiusuraCassa.ForeColor = System.Drawing.Color.White
        Me.btnChiusuraCassa.Location = New System.Drawing.Point(867, 719)
        Me.btnChiusuraCassa.Margin = New System.Windows.Forms.Padding(0)
        Me.btnChiusuraCassa.Name = "btnChiusuraCassa"
        Me.btnChiusuraCassa.Size = New System.Drawing.Size(145, 40)
        Me.btnChiusuraCassa.TabIndex = 16
        Me.btnChiusuraCassa.TabStop = False
        Me.btnChiusuraCassa.Text = "&CHIUSURA FISCALE"
        Me.btnChiusuraCassa.UseVisualStyleBackColor = False
        '
        'btnChiusuraTurno
        '
        Me.btnChiusuraTurno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiusuraTurno.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnChiusuraTurno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnChiusuraTurno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiusuraTurno.FlatAppearance.BorderSize = 0
        Me.btnChiusuraTurno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiusuraTurno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiusuraTurno.ForeColor = System.Drawing.Color.White
        Me.btnChiusuraTurno.Location = New System.Drawing.Point(714, 719)
        Me.btnChiusuraTurno.Margin = New System.Windows.Forms.Padding(0)
        Me.btnChiusuraTurno.Name = "btnChiusuraTurno"
        Me.btnChiusuraTurno.Size = New System.Drawing.Size(145, 40)
        Me.btnChiusuraTurno.TabIndex = 17
        Me.btnChiusuraTurno.TabStop = False
        Me.btnChiusuraTurno.Text = "&CHIUSURA TURNO"
        Me.btnChiusuraTurno.UseVisualStyleBackColor = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'btnRegistroCorrispettivi
        '
        Me.btnRegistroCorrispettivi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRegistroCorrispettivi.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRegistroCorrispettivi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRegistroCorrispettivi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegistroCorrispettivi.FlatAppearance.BorderSize = 0
        Me.btnRegistroCorrispettivi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistroCorrispettivi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistroCorrispettivi.ForeColor = System.Drawing.Color.White
        Me.btnRegistroCorrispettivi.Location = New System.Drawing.Point(102, 719)
        Me.btnRegistroCorrispettivi.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRegistroCorrispettivi.Name = "btnRegistroCorrispettivi"
        Me.btnRegistroCorrispettivi.Size = New System.Drawing.Size(145, 40)
        Me.btnRegistroCorrispettivi.TabIndex = 21
        Me.btnRegistroCorrispettivi.TabStop = False
        Me.btnRegistroCorrispettivi.Text = "&REG CORRISPETTIVI"
        Me.btnRegistroCorrispettivi.UseVisualStyleBackColor = False
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 284)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 14
        Me.picProgress.TabStop = False
        '
        'btnStampaPdf
        '
        Me.btnStampaPdf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampaPdf.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnStampaPdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStampaPdf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaPdf.FlatAppearance.BorderSize = 0
        Me.btnStampaPdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaPdf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaPdf.ForeColor = System.Drawing.Color.White
        Me.btnStampaPdf.Location = New System.Drawing.Point(561, 719)
        Me.btnStampaPdf.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStampaPdf.Name = "btnStampaPdf"
        Me.btnStampaPdf.Size = New System.Drawing.Size(145, 40)
        Me.btnStampaPdf.TabIndex = 18
        Me.btnStampaPdf.TabStop = False
        Me.btnStampaPdf.Text = "&STAMPA PDF"
        Me.btnStampaPdf.UseVisualStyleBackColor = False
        '
        'btnStampa80m
        '
        Me.btnStampa80m.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa80m.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnStampa80m.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStampa80m.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa80m.FlatAppearance.BorderSize = 0
        Me.btnStampa80m.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa80m.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa80m.ForeColor = System.Drawing.Color.White
        Me.btnStampa80m.Location = New System.Drawing.Point(408, 719)
        Me.btnStampa80m.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStampa80m.Name = "btnStampa80m"
        Me.btnStampa80m.Size = New System.Drawing.Size(145, 40)
        Me.btnStampa80m.TabIndex = 19
        Me.btnStampa80m.TabStop = False
        Me.btnStampa80m.Text = "&STAMPA 80MM"
        Me.btnStampa80m.UseVisualStyleBackColor = False
        '
        'btnLetturaFiscale
        '
        Me.btnLetturaFiscale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLetturaFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnLetturaFiscale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLetturaFiscale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLetturaFiscale.FlatAppearance.BorderSize = 0
        Me.btnLetturaFiscale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLetturaFiscale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLetturaFiscale.ForeColor = System.Drawing.Color.White
        Me.btnLetturaFiscale.Location = New System.Drawing.Point(255, 719)
        Me.btnLetturaFiscale.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLetturaFiscale.Name = "btnLetturaFiscale"
        Me.btnLetturaFiscale.Size = New System.Drawing.Size(145, 40)
        Me.btnLetturaFiscale.TabIndex = 20
        Me.btnLetturaFiscale.TabStop = False
        Me.btnLetturaFiscale.Text = "&LETTURA FISCALE"
        Me.btnLetturaFiscale.UseVisualStyleBackColor = False
        '
        'btnFunzioniRT
        '
        Me.btnFunzioniRT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFunzioniRT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFunzioniRT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFunzioniRT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFunzioniRT.FlatAppearance.BorderSize = 0
        Me.btnFunzioniRT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFunzioniRT.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFunzioniRT.ForeColor = System.Drawing.Color.White
        Me.btnFunzioniRT.Location = New System.Drawing.Point(15, 719)
        Me.btnFunzioniRT.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFunzioniRT.Name = "btnFunzioniRT"
        Me.btnFunzioniRT.Size = New System.Drawing.Size(79, 40)
        Me.btnFunzioniRT.TabIndex = 22
        Me.btnFunzioniRT.TabStop = False
        Me.btnFunzioniRT.Text = "FX RT"
        Me.btnFunzioniRT.UseVisualStyleBackColor = False
        '
        'frmReportIncassiGiornalieri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.cmbCassa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFunzioniRT)
        Me.Controls.Add(Me.btnRegistroCorrispettivi)
        Me.Controls.Add(Me.cmbTurno)
        Me.Controls.Add(Me.btnLetturaFiscale)
        Me.Controls.Add(Me.btnStampa80m)
        Me.Controls.Add(Me.btnChiusuraTurno)
        Me.Controls.Add(Me.lblTurno)
        Me.Controls.Add(Me.btnStampaPdf)
        Me.Controls.Add(Me.btnChiusuraCassa)
        Me.Controls.Add(Me.cmbTipoReport)
        Me.Controls.Add(Me.lblArticoli)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.dtData2)
        Me.Controls.Add(Me.cmbVisualizzaAsporto)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.cmbChiusuraFiscale)
        Me.Controls.Add(Me.lblIncassi)
        Me.Controls.Add(Me.cmbOperatore)
        Me.Controls.Add(Me.lblUtente)
        Me.Controls.Add(Me.dtData1)
        Me.Controls.Add(Me.lblChiusuraTurno)
        Me.Controls.Add(Me.lblAl)
        Me.Controls.Add(Me.lblVisualizza)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportIncassiGiornalieri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RalveRix - Report Incassi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
