Partial Class frmGestioneTavoli
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneTavoli))
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnSala1 = New System.Windows.Forms.Button()
        Me.btnSala2 = New System.Windows.Forms.Button()
        Me.btnSala3 = New System.Windows.Forms.Button()
        Me.btnSala4 = New System.Windows.Forms.Button()
        Me.btnSala5 = New System.Windows.Forms.Button()
        Me.btnSala6 = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnSala9 = New System.Windows.Forms.Button()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.btnSala8 = New System.Windows.Forms.Button()
        Me.btnSala7 = New System.Windows.Forms.Button()
        Me.mnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrenotaTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpostaTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnisciTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOccupaTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiberaTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUltimoDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisualizzaConti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRichiediPreconto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaQrCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApriCassa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPosizioneTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpostazioniTavolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMonitorKicthen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPushUtente = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSepHotel5Stelle = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWhatup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhatsAppPreparazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhatsAppPronto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhatsAppSpedito = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhatsAppLibero = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInviaHotel5Stelle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChiudiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblCmdInfo = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lblCountMobile = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnApriCassetto = New System.Windows.Forms.Button()
        Me.btnContiAperti = New System.Windows.Forms.Button()
        Me.btnInfoTavolo = New System.Windows.Forms.Button()
        Me.btnLiberaTavolo = New System.Windows.Forms.Button()
        Me.btnUnisciTavolo = New System.Windows.Forms.Button()
        Me.btnPrenotaTavolo = New System.Windows.Forms.Button()
        Me.tlpTavoli = New System.Windows.Forms.TableLayoutPanel()
        Me.niCall = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cSerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.tTimerPrenotazioni = New System.Windows.Forms.Timer(Me.components)
        Me.tTimerPay = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.mnuGrid.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'tTimer
        '
        Me.tTimer.Interval = 250
        '
        'btnSala1
        '
        Me.btnSala1.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSala1.FlatAppearance.BorderSize = 0
        Me.btnSala1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSala1.Location = New System.Drawing.Point(50, 0)
        Me.btnSala1.Name = "btnSala1"
        Me.btnSala1.Size = New System.Drawing.Size(140, 40)
        Me.btnSala1.TabIndex = 16
        Me.btnSala1.UseVisualStyleBackColor = False
        '
        'btnSala2
        '
        Me.btnSala2.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala2.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala2.FlatAppearance.BorderSize = 0
        Me.btnSala2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala2.Location = New System.Drawing.Point(196, 0)
        Me.btnSala2.Name = "btnSala2"
        Me.btnSala2.Size = New System.Drawing.Size(140, 40)
        Me.btnSala2.TabIndex = 16
        Me.btnSala2.UseVisualStyleBackColor = False
        '
        'btnSala3
        '
        Me.btnSala3.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala3.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala3.FlatAppearance.BorderSize = 0
        Me.btnSala3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala3.Location = New System.Drawing.Point(342, 0)
        Me.btnSala3.Name = "btnSala3"
        Me.btnSala3.Size = New System.Drawing.Size(140, 40)
        Me.btnSala3.TabIndex = 16
        Me.btnSala3.UseVisualStyleBackColor = False
        '
        'btnSala4
        '
        Me.btnSala4.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala4.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala4.FlatAppearance.BorderSize = 0
        Me.btnSala4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala4.Location = New System.Drawing.Point(488, 0)
        Me.btnSala4.Name = "btnSala4"
        Me.btnSala4.Size = New System.Drawing.Size(140, 40)
        Me.btnSala4.TabIndex = 16
        Me.btnSala4.UseVisualStyleBackColor = False
        '
        'btnSala5
        '
        Me.btnSala5.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala5.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala5.FlatAppearance.BorderSize = 0
        Me.btnSala5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala5.Location = New System.Drawing.Point(634, 0)
        Me.btnSala5.Name = "btnSala5"
        Me.btnSala5.Size = New System.Drawing.Size(140, 40)
        Me.btnSala5.TabIndex = 16
        Me.btnSala5.UseVisualStyleBackColor = False
        '
        'btnSala6
        '
        Me.btnSala6.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala6.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala6.FlatAppearance.BorderSize = 0
        Me.btnSala6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala6.Location = New System.Drawing.Point(780, 0)
        Me.btnSala6.Name = "btnSala6"
        Me.btnSala6.Size = New System.Drawing.Size(140, 40)
        Me.btnSala6.TabIndex = 16
        Me.btnSala6.UseVisualStyleBackColor = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.btnSala6)
        Me.pnlTop.Controls.Add(Me.lblTime)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.btnSala9)
        Me.pnlTop.Controls.Add(Me.btnMenu)
        Me.pnlTop.Controls.Add(Me.btnSala8)
        Me.pnlTop.Controls.Add(Me.btnSala5)
        Me.pnlTop.Controls.Add(Me.btnSala4)
        Me.pnlTop.Controls.Add(Me.btnSala3)
        Me.pnlTop.Controls.Add(Me.btnSala2)
        Me.pnlTop.Controls.Add(Me.btnSala1)
        Me.pnlTop.Controls.Add(Me.btnSala7)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblTime
        '
        Me.lblTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTime.Font = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblTime.ForeColor = System.Drawing.Color.Black
        Me.lblTime.Location = New System.Drawing.Point(842, 0)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(132, 40)
        Me.lblTime.TabIndex = 22
        Me.lblTime.Text = "12:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 19
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnSala9
        '
        Me.btnSala9.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala9.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala9.FlatAppearance.BorderSize = 0
        Me.btnSala9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala9.Location = New System.Drawing.Point(1218, 0)
        Me.btnSala9.Name = "btnSala9"
        Me.btnSala9.Size = New System.Drawing.Size(140, 40)
        Me.btnSala9.TabIndex = 21
        Me.btnSala9.UseVisualStyleBackColor = False
        '
        'btnMenu
        '
        Me.btnMenu.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnMenu.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnMenu.FlatAppearance.BorderSize = 0
        Me.btnMenu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnMenu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(0, 0)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(50, 40)
        Me.btnMenu.TabIndex = 20
        Me.btnMenu.TabStop = False
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'btnSala8
        '
        Me.btnSala8.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala8.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala8.FlatAppearance.BorderSize = 0
        Me.btnSala8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala8.Location = New System.Drawing.Point(1072, 0)
        Me.btnSala8.Name = "btnSala8"
        Me.btnSala8.Size = New System.Drawing.Size(140, 40)
        Me.btnSala8.TabIndex = 16
        Me.btnSala8.UseVisualStyleBackColor = False
        '
        'btnSala7
        '
        Me.btnSala7.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnSala7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSala7.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnSala7.FlatAppearance.BorderSize = 0
        Me.btnSala7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSala7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSala7.Location = New System.Drawing.Point(926, 0)
        Me.btnSala7.Name = "btnSala7"
        Me.btnSala7.Size = New System.Drawing.Size(140, 40)
        Me.btnSala7.TabIndex = 16
        Me.btnSala7.UseVisualStyleBackColor = False
        '
        'mnuGrid
        '
        Me.mnuGrid.BackColor = System.Drawing.Color.White
        Me.mnuGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuGrid.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGrid.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrenotaTavolo, Me.mnuSpostaTavolo, Me.mnuUnisciTavolo, Me.mnuOccupaTavolo, Me.mnuLiberaTavolo, Me.mnuInfoTavolo, Me.mnuUltimoDocumento, Me.mnuVisualizzaConti, Me.mnuRichiediPreconto, Me.mnuStampaQrCode, Me.mnuSep1, Me.mnuApriCassa, Me.mnuPosizioneTavolo, Me.mnuImpostazioniTavolo, Me.mnuMonitorKicthen, Me.mnuPushUtente, Me.mnuSepHotel5Stelle, Me.mnuWhatup, Me.mnuInviaHotel5Stelle, Me.mnuSep2, Me.mnuChiudiMenu})
        Me.mnuGrid.Name = "mnuGrid"
        Me.mnuGrid.Size = New System.Drawing.Size(219, 562)
        '
        'mnuPrenotaTavolo
        '
        Me.mnuPrenotaTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPrenotaTavolo.Image = CType(resources.GetObject("mnuPrenotaTavolo.Image"), System.Drawing.Image)
        Me.mnuPrenotaTavolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrenotaTavolo.Name = "mnuPrenotaTavolo"
        Me.mnuPrenotaTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuPrenotaTavolo.Text = "&Prenota Tavolo"
        '
        'mnuSpostaTavolo
        '
        Me.mnuSpostaTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSpostaTavolo.Image = CType(resources.GetObject("mnuSpostaTavolo.Image"), System.Drawing.Image)
        Me.mnuSpostaTavolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpostaTavolo.Name = "mnuSpostaTavolo"
        Me.mnuSpostaTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuSpostaTavolo.Text = "&Sposta Tavolo"
        '
        'mnuUnisciTavolo
        '
        Me.mnuUnisciTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUnisciTavolo.Image = CType(resources.GetObject("mnuUnisciTavolo.Image"), System.Drawing.Image)
        Me.mnuUnisciTavolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUnisciTavolo.Name = "mnuUnisciTavolo"
        Me.mnuUnisciTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuUnisciTavolo.Text = "&Unisci Tavolo"
        '
        'mnuOccupaTavolo
        '
        Me.mnuOccupaTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOccupaTavolo.Image = CType(resources.GetObject("mnuOccupaTavolo.Image"), System.Drawing.Image)
        Me.mnuOccupaTavolo.Name = "mnuOccupaTavolo"
        Me.mnuOccupaTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuOccupaTavolo.Text = "&Occupa Tavolo"
        '
        'mnuLiberaTavolo
        '
        Me.mnuLiberaTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLiberaTavolo.Image = CType(resources.GetObject("mnuLiberaTavolo.Image"), System.Drawing.Image)
        Me.mnuLiberaTavolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuLiberaTavolo.Name = "mnuLiberaTavolo"
        Me.mnuLiberaTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuLiberaTavolo.Text = "&Libera Tavolo"
        '
        'mnuInfoTavolo
        '
        Me.mnuInfoTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuInfoTavolo.Image = CType(resources.GetObject("mnuInfoTavolo.Image"), System.Drawing.Image)
        Me.mnuInfoTavolo.Name = "mnuInfoTavolo"
        Me.mnuInfoTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuInfoTavolo.Text = "&Info Tavolo"
        '
        'mnuUltimoDocumento
        '
        Me.mnuUltimoDocumento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUltimoDocumento.Image = CType(resources.GetObject("mnuUltimoDocumento.Image"), System.Drawing.Image)
        Me.mnuUltimoDocumento.Name = "mnuUltimoDocumento"
        Me.mnuUltimoDocumento.Size = New System.Drawing.Size(218, 30)
        Me.mnuUltimoDocumento.Text = "&Ultimo Documento"
        '
        'mnuVisualizzaConti
        '
        Me.mnuVisualizzaConti.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuVisualizzaConti.Image = CType(resources.GetObject("mnuVisualizzaConti.Image"), System.Drawing.Image)
        Me.mnuVisualizzaConti.Name = "mnuVisualizzaConti"
        Me.mnuVisualizzaConti.Size = New System.Drawing.Size(218, 30)
        Me.mnuVisualizzaConti.Text = "&Conti Aperti"
        '
        'mnuRichiediPreconto
        '
        Me.mnuRichiediPreconto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRichiediPreconto.Image = CType(resources.GetObject("mnuRichiediPreconto.Image"), System.Drawing.Image)
        Me.mnuRichiediPreconto.Name = "mnuRichiediPreconto"
        Me.mnuRichiediPreconto.Size = New System.Drawing.Size(218, 30)
        Me.mnuRichiediPreconto.Text = "&Richiedi Preconto"
        '
        'mnuStampaQrCode
        '
        Me.mnuStampaQrCode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStampaQrCode.Image = CType(resources.GetObject("mnuStampaQrCode.Image"), System.Drawing.Image)
        Me.mnuStampaQrCode.Name = "mnuStampaQrCode"
        Me.mnuStampaQrCode.Size = New System.Drawing.Size(218, 30)
        Me.mnuStampaQrCode.Text = "&Stampa &QrCode"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(215, 6)
        '
        'mnuApriCassa
        '
        Me.mnuApriCassa.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuApriCassa.Image = CType(resources.GetObject("mnuApriCassa.Image"), System.Drawing.Image)
        Me.mnuApriCassa.Name = "mnuApriCassa"
        Me.mnuApriCassa.Size = New System.Drawing.Size(218, 30)
        Me.mnuApriCassa.Text = "&Apri Cassetto"
        '
        'mnuPosizioneTavolo
        '
        Me.mnuPosizioneTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPosizioneTavolo.Image = CType(resources.GetObject("mnuPosizioneTavolo.Image"), System.Drawing.Image)
        Me.mnuPosizioneTavolo.Name = "mnuPosizioneTavolo"
        Me.mnuPosizioneTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuPosizioneTavolo.Text = "&Mappa Tavolo"
        '
        'mnuImpostazioniTavolo
        '
        Me.mnuImpostazioniTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuImpostazioniTavolo.Image = CType(resources.GetObject("mnuImpostazioniTavolo.Image"), System.Drawing.Image)
        Me.mnuImpostazioniTavolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuImpostazioniTavolo.Name = "mnuImpostazioniTavolo"
        Me.mnuImpostazioniTavolo.Size = New System.Drawing.Size(218, 30)
        Me.mnuImpostazioniTavolo.Text = "&Opzioni Sala"
        '
        'mnuMonitorKicthen
        '
        Me.mnuMonitorKicthen.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMonitorKicthen.Image = CType(resources.GetObject("mnuMonitorKicthen.Image"), System.Drawing.Image)
        Me.mnuMonitorKicthen.Name = "mnuMonitorKicthen"
        Me.mnuMonitorKicthen.Size = New System.Drawing.Size(218, 30)
        Me.mnuMonitorKicthen.Text = "Monitor &Kicthen"
        '
        'mnuPushUtente
        '
        Me.mnuPushUtente.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPushUtente.Image = CType(resources.GetObject("mnuPushUtente.Image"), System.Drawing.Image)
        Me.mnuPushUtente.Name = "mnuPushUtente"
        Me.mnuPushUtente.Size = New System.Drawing.Size(218, 30)
        Me.mnuPushUtente.Text = "&Push Utente"
        '
        'mnuSepHotel5Stelle
        '
        Me.mnuSepHotel5Stelle.Name = "mnuSepHotel5Stelle"
        Me.mnuSepHotel5Stelle.Size = New System.Drawing.Size(215, 6)
        Me.mnuSepHotel5Stelle.Visible = False
        '
        'mnuWhatup
        '
        Me.mnuWhatup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWhatsAppPreparazione, Me.mnuWhatsAppPronto, Me.mnuWhatsAppSpedito, Me.mnuWhatsAppLibero})
        Me.mnuWhatup.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuWhatup.ForeColor = System.Drawing.Color.Green
        Me.mnuWhatup.Image = CType(resources.GetObject("mnuWhatup.Image"), System.Drawing.Image)
        Me.mnuWhatup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuWhatup.Name = "mnuWhatup"
        Me.mnuWhatup.Size = New System.Drawing.Size(218, 30)
        Me.mnuWhatup.Text = "&Invia WhatsApp"
        '
        'mnuWhatsAppPreparazione
        '
        Me.mnuWhatsAppPreparazione.Image = CType(resources.GetObject("mnuWhatsAppPreparazione.Image"), System.Drawing.Image)
        Me.mnuWhatsAppPreparazione.Name = "mnuWhatsAppPreparazione"
        Me.mnuWhatsAppPreparazione.Size = New System.Drawing.Size(240, 26)
        Me.mnuWhatsAppPreparazione.Text = "Ordine in Preparazione"
        '
        'mnuWhatsAppPronto
        '
        Me.mnuWhatsAppPronto.Image = CType(resources.GetObject("mnuWhatsAppPronto.Image"), System.Drawing.Image)
        Me.mnuWhatsAppPronto.Name = "mnuWhatsAppPronto"
        Me.mnuWhatsAppPronto.Size = New System.Drawing.Size(240, 26)
        Me.mnuWhatsAppPronto.Text = "Ordine Pronto"
        '
        'mnuWhatsAppSpedito
        '
        Me.mnuWhatsAppSpedito.Image = CType(resources.GetObject("mnuWhatsAppSpedito.Image"), System.Drawing.Image)
        Me.mnuWhatsAppSpedito.Name = "mnuWhatsAppSpedito"
        Me.mnuWhatsAppSpedito.Size = New System.Drawing.Size(240, 26)
        Me.mnuWhatsAppSpedito.Text = "Ordine Spedito"
        '
        'mnuWhatsAppLibero
        '
        Me.mnuWhatsAppLibero.Image = CType(resources.GetObject("mnuWhatsAppLibero.Image"), System.Drawing.Image)
        Me.mnuWhatsAppLibero.Name = "mnuWhatsAppLibero"
        Me.mnuWhatsAppLibero.Size = New System.Drawing.Size(240, 26)
        Me.mnuWhatsAppLibero.Text = "Messaggio Libero"
        '
        'mnuInviaHotel5Stelle
        '
        Me.mnuInviaHotel5Stelle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuInviaHotel5Stelle.ForeColor = System.Drawing.Color.Purple
        Me.mnuInviaHotel5Stelle.Image = CType(resources.GetObject("mnuInviaHotel5Stelle.Image"), System.Drawing.Image)
        Me.mnuInviaHotel5Stelle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInviaHotel5Stelle.Name = "mnuInviaHotel5Stelle"
        Me.mnuInviaHotel5Stelle.Size = New System.Drawing.Size(218, 30)
        Me.mnuInviaHotel5Stelle.Text = "&Invia ad Hotel"
        Me.mnuInviaHotel5Stelle.Visible = False
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(215, 6)
        '
        'mnuChiudiMenu
        '
        Me.mnuChiudiMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuChiudiMenu.Image = CType(resources.GetObject("mnuChiudiMenu.Image"), System.Drawing.Image)
        Me.mnuChiudiMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuChiudiMenu.Name = "mnuChiudiMenu"
        Me.mnuChiudiMenu.Size = New System.Drawing.Size(218, 30)
        Me.mnuChiudiMenu.Text = "&Chiudi menù"
        '
        'lblCmdInfo
        '
        Me.lblCmdInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCmdInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblCmdInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCmdInfo.ForeColor = System.Drawing.Color.Black
        Me.lblCmdInfo.Location = New System.Drawing.Point(473, 12)
        Me.lblCmdInfo.Name = "lblCmdInfo"
        Me.lblCmdInfo.Size = New System.Drawing.Size(74, 16)
        Me.lblCmdInfo.TabIndex = 9
        Me.lblCmdInfo.Text = "COPERTI: 0"
        Me.lblCmdInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBottom.Controls.Add(Me.txtBarcode)
        Me.pnlBottom.Controls.Add(Me.lblCountMobile)
        Me.pnlBottom.Controls.Add(Me.lblCmdInfo)
        Me.pnlBottom.Controls.Add(Me.Button1)
        Me.pnlBottom.Controls.Add(Me.btnApriCassetto)
        Me.pnlBottom.Controls.Add(Me.btnContiAperti)
        Me.pnlBottom.Controls.Add(Me.btnInfoTavolo)
        Me.pnlBottom.Controls.Add(Me.btnLiberaTavolo)
        Me.pnlBottom.Controls.Add(Me.btnUnisciTavolo)
        Me.pnlBottom.Controls.Add(Me.btnPrenotaTavolo)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 728)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1024, 40)
        Me.pnlBottom.TabIndex = 6
        '
        'txtBarcode
        '
        Me.txtBarcode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtBarcode.Location = New System.Drawing.Point(903, 31)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(100, 23)
        Me.txtBarcode.TabIndex = 0
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCountMobile
        '
        Me.lblCountMobile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCountMobile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCountMobile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCountMobile.Font = New System.Drawing.Font("Segoe UI", 9.25!, System.Drawing.FontStyle.Bold)
        Me.lblCountMobile.ForeColor = System.Drawing.Color.White
        Me.lblCountMobile.Location = New System.Drawing.Point(458, 0)
        Me.lblCountMobile.Name = "lblCountMobile"
        Me.lblCountMobile.Size = New System.Drawing.Size(113, 40)
        Me.lblCountMobile.TabIndex = 10
        Me.lblCountMobile.Text = "MOBILE"
        Me.lblCountMobile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCountMobile.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Enabled = False
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(453, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(118, 40)
        Me.Button1.TabIndex = 17
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnApriCassetto
        '
        Me.btnApriCassetto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApriCassetto.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnApriCassetto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApriCassetto.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnApriCassetto.FlatAppearance.BorderSize = 0
        Me.btnApriCassetto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApriCassetto.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnApriCassetto.ForeColor = System.Drawing.Color.Black
        Me.btnApriCassetto.Location = New System.Drawing.Point(879, 0)
        Me.btnApriCassetto.Name = "btnApriCassetto"
        Me.btnApriCassetto.Size = New System.Drawing.Size(145, 40)
        Me.btnApriCassetto.TabIndex = 16
        Me.btnApriCassetto.Text = "&APRI CASSETTO"
        Me.btnApriCassetto.UseVisualStyleBackColor = False
        '
        'btnContiAperti
        '
        Me.btnContiAperti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContiAperti.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnContiAperti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnContiAperti.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnContiAperti.FlatAppearance.BorderSize = 0
        Me.btnContiAperti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContiAperti.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnContiAperti.ForeColor = System.Drawing.Color.Black
        Me.btnContiAperti.Location = New System.Drawing.Point(728, 0)
        Me.btnContiAperti.Name = "btnContiAperti"
        Me.btnContiAperti.Size = New System.Drawing.Size(145, 40)
        Me.btnContiAperti.TabIndex = 16
        Me.btnContiAperti.Text = "&CONTI APERTI"
        Me.btnContiAperti.UseVisualStyleBackColor = False
        '
        'btnInfoTavolo
        '
        Me.btnInfoTavolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInfoTavolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnInfoTavolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfoTavolo.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnInfoTavolo.FlatAppearance.BorderSize = 0
        Me.btnInfoTavolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInfoTavolo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnInfoTavolo.ForeColor = System.Drawing.Color.Black
        Me.btnInfoTavolo.Location = New System.Drawing.Point(577, 0)
        Me.btnInfoTavolo.Name = "btnInfoTavolo"
        Me.btnInfoTavolo.Size = New System.Drawing.Size(145, 40)
        Me.btnInfoTavolo.TabIndex = 16
        Me.btnInfoTavolo.Tag = "T"
        Me.btnInfoTavolo.Text = "&INFO TAVOLO"
        Me.btnInfoTavolo.UseVisualStyleBackColor = False
        '
        'btnLiberaTavolo
        '
        Me.btnLiberaTavolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnLiberaTavolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLiberaTavolo.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnLiberaTavolo.FlatAppearance.BorderSize = 0
        Me.btnLiberaTavolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLiberaTavolo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnLiberaTavolo.ForeColor = System.Drawing.Color.Black
        Me.btnLiberaTavolo.Location = New System.Drawing.Point(302, 0)
        Me.btnLiberaTavolo.Name = "btnLiberaTavolo"
        Me.btnLiberaTavolo.Size = New System.Drawing.Size(145, 40)
        Me.btnLiberaTavolo.TabIndex = 16
        Me.btnLiberaTavolo.Text = "&LIBERA TAVOLO"
        Me.btnLiberaTavolo.UseVisualStyleBackColor = False
        '
        'btnUnisciTavolo
        '
        Me.btnUnisciTavolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnUnisciTavolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUnisciTavolo.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnUnisciTavolo.FlatAppearance.BorderSize = 0
        Me.btnUnisciTavolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnisciTavolo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnUnisciTavolo.ForeColor = System.Drawing.Color.Black
        Me.btnUnisciTavolo.Location = New System.Drawing.Point(151, 0)
        Me.btnUnisciTavolo.Name = "btnUnisciTavolo"
        Me.btnUnisciTavolo.Size = New System.Drawing.Size(145, 40)
        Me.btnUnisciTavolo.TabIndex = 16
        Me.btnUnisciTavolo.Tag = "U"
        Me.btnUnisciTavolo.Text = "&UNISCI TAVOLO"
        Me.btnUnisciTavolo.UseVisualStyleBackColor = False
        '
        'btnPrenotaTavolo
        '
        Me.btnPrenotaTavolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnPrenotaTavolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrenotaTavolo.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnPrenotaTavolo.FlatAppearance.BorderSize = 0
        Me.btnPrenotaTavolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrenotaTavolo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPrenotaTavolo.ForeColor = System.Drawing.Color.Black
        Me.btnPrenotaTavolo.Location = New System.Drawing.Point(0, 0)
        Me.btnPrenotaTavolo.Name = "btnPrenotaTavolo"
        Me.btnPrenotaTavolo.Size = New System.Drawing.Size(145, 40)
        Me.btnPrenotaTavolo.TabIndex = 16
        Me.btnPrenotaTavolo.Text = "&PRENOTA TAVOLO"
        Me.btnPrenotaTavolo.UseVisualStyleBackColor = False
        '
        'tlpTavoli
        '
        Me.tlpTavoli.BackColor = System.Drawing.Color.Transparent
        Me.tlpTavoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tlpTavoli.ColumnCount = 1
        Me.tlpTavoli.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.tlpTavoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTavoli.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlpTavoli.Location = New System.Drawing.Point(0, 40)
        Me.tlpTavoli.Name = "tlpTavoli"
        Me.tlpTavoli.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.tlpTavoli.RowCount = 1
        Me.tlpTavoli.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.tlpTavoli.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpTavoli.Size = New System.Drawing.Size(1024, 688)
        Me.tlpTavoli.TabIndex = 7
        '
        'niCall
        '
        Me.niCall.Icon = CType(resources.GetObject("niCall.Icon"), System.Drawing.Icon)
        '
        'tTimerPrenotazioni
        '
        Me.tTimerPrenotazioni.Enabled = True
        Me.tTimerPrenotazioni.Interval = 1000
        '
        'tTimerPay
        '
        Me.tTimerPay.Interval = 2500
        '
        'frmGestioneTavoli
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpTavoli)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmGestioneTavoli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Tavoli"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        Me.mnuGrid.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
