Partial Public Class frmDashLogin
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDashLogin))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.lblDataAssistenza = New System.Windows.Forms.Label()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picLogoAttivita = New System.Windows.Forms.PictureBox()
        Me.lblPin = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.tTimerRalveRixPrint = New System.Windows.Forms.Timer(Me.components)
        Me.cSerialPhone = New System.IO.Ports.SerialPort(Me.components)
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.tTimerLicense = New System.Windows.Forms.Timer(Me.components)
        Me.btnBackground = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnRemoteCall = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnUpdateSoftware = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnConnessioni = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnSpegniPc = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnOK = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey9 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey0 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey8 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnCancel = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey7 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey6 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey3 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey5 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey2 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey4 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.btnKey1 = New RalnoRex.frmDashLogin.ButtonLogin()
        Me.tTimerMarketing = New System.Windows.Forms.Timer(Me.components)
        Me.tTimerUpdateVersion = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogoAttivita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 23
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 8
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(1024, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RALVERIX MANAGEMENT"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDataAssistenza
        '
        Me.lblDataAssistenza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDataAssistenza.BackColor = System.Drawing.Color.Transparent
        Me.lblDataAssistenza.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAssistenza.ForeColor = System.Drawing.Color.White
        Me.lblDataAssistenza.Location = New System.Drawing.Point(786, 671)
        Me.lblDataAssistenza.Name = "lblDataAssistenza"
        Me.lblDataAssistenza.Size = New System.Drawing.Size(226, 19)
        Me.lblDataAssistenza.TabIndex = 25
        Me.lblDataAssistenza.Text = "01/01/2016"
        Me.lblDataAssistenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(339, 230)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(353, 1)
        Me.Panel2.TabIndex = 27
        '
        'picLogoAttivita
        '
        Me.picLogoAttivita.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picLogoAttivita.BackColor = System.Drawing.Color.Transparent
        Me.picLogoAttivita.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picLogoAttivita.Location = New System.Drawing.Point(339, 72)
        Me.picLogoAttivita.Name = "picLogoAttivita"
        Me.picLogoAttivita.Size = New System.Drawing.Size(353, 115)
        Me.picLogoAttivita.TabIndex = 28
        Me.picLogoAttivita.TabStop = False
        Me.picLogoAttivita.Visible = False
        '
        'lblPin
        '
        Me.lblPin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPin.BackColor = System.Drawing.Color.Transparent
        Me.lblPin.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lblPin.ForeColor = System.Drawing.Color.White
        Me.lblPin.Location = New System.Drawing.Point(338, 194)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(355, 33)
        Me.lblPin.TabIndex = 30
        Me.lblPin.Text = "****"
        Me.lblPin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.Location = New System.Drawing.Point(0, 740)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(1024, 24)
        Me.lblDate.TabIndex = 3
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tTimerRalveRixPrint
        '
        Me.tTimerRalveRixPrint.Interval = 30000
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUpdate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.ForeColor = System.Drawing.Color.White
        Me.lblUpdate.Location = New System.Drawing.Point(339, 650)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(354, 40)
        Me.lblUpdate.TabIndex = 32
        Me.lblUpdate.Text = "UPDATE"
        Me.lblUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUpdate.Visible = False
        '
        'tTimerLicense
        '
        Me.tTimerLicense.Enabled = True
        Me.tTimerLicense.Interval = 300000
        Me.tTimerLicense.Tag = "5minuti"
        '
        'btnBackground
        '
        Me.btnBackground.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackground.BackColor = System.Drawing.Color.Transparent
        Me.btnBackground.BackgroundImage = CType(resources.GetObject("btnBackground.BackgroundImage"), System.Drawing.Image)
        Me.btnBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBackground.CausesValidation = False
        Me.btnBackground.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBackground.FlatAppearance.BorderSize = 0
        Me.btnBackground.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnBackground.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnBackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackground.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackground.ForeColor = System.Drawing.Color.White
        Me.btnBackground.Location = New System.Drawing.Point(770, 716)
        Me.btnBackground.Name = "btnBackground"
        Me.btnBackground.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnBackground.Size = New System.Drawing.Size(80, 50)
        Me.btnBackground.TabIndex = 31
        Me.btnBackground.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBackground.UseVisualStyleBackColor = False
        '
        'btnRemoteCall
        '
        Me.btnRemoteCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoteCall.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoteCall.BackgroundImage = CType(resources.GetObject("btnRemoteCall.BackgroundImage"), System.Drawing.Image)
        Me.btnRemoteCall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemoteCall.CausesValidation = False
        Me.btnRemoteCall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemoteCall.FlatAppearance.BorderSize = 0
        Me.btnRemoteCall.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRemoteCall.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRemoteCall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoteCall.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoteCall.ForeColor = System.Drawing.Color.White
        Me.btnRemoteCall.Location = New System.Drawing.Point(942, 715)
        Me.btnRemoteCall.Name = "btnRemoteCall"
        Me.btnRemoteCall.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRemoteCall.Size = New System.Drawing.Size(80, 50)
        Me.btnRemoteCall.TabIndex = 29
        Me.btnRemoteCall.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoteCall.UseVisualStyleBackColor = False
        '
        'btnUpdateSoftware
        '
        Me.btnUpdateSoftware.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateSoftware.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateSoftware.BackgroundImage = CType(resources.GetObject("btnUpdateSoftware.BackgroundImage"), System.Drawing.Image)
        Me.btnUpdateSoftware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnUpdateSoftware.CausesValidation = False
        Me.btnUpdateSoftware.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateSoftware.FlatAppearance.BorderSize = 0
        Me.btnUpdateSoftware.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnUpdateSoftware.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnUpdateSoftware.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateSoftware.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateSoftware.ForeColor = System.Drawing.Color.White
        Me.btnUpdateSoftware.Location = New System.Drawing.Point(856, 715)
        Me.btnUpdateSoftware.Name = "btnUpdateSoftware"
        Me.btnUpdateSoftware.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnUpdateSoftware.Size = New System.Drawing.Size(80, 50)
        Me.btnUpdateSoftware.TabIndex = 29
        Me.btnUpdateSoftware.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUpdateSoftware.UseVisualStyleBackColor = False
        '
        'btnConnessioni
        '
        Me.btnConnessioni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConnessioni.BackColor = System.Drawing.Color.Transparent
        Me.btnConnessioni.BackgroundImage = CType(resources.GetObject("btnConnessioni.BackgroundImage"), System.Drawing.Image)
        Me.btnConnessioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConnessioni.CausesValidation = False
        Me.btnConnessioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnessioni.FlatAppearance.BorderSize = 0
        Me.btnConnessioni.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnConnessioni.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnConnessioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnessioni.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnessioni.ForeColor = System.Drawing.Color.White
        Me.btnConnessioni.Location = New System.Drawing.Point(88, 716)
        Me.btnConnessioni.Name = "btnConnessioni"
        Me.btnConnessioni.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnConnessioni.Size = New System.Drawing.Size(80, 50)
        Me.btnConnessioni.TabIndex = 29
        Me.btnConnessioni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConnessioni.UseVisualStyleBackColor = False
        '
        'btnSpegniPc
        '
        Me.btnSpegniPc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSpegniPc.BackColor = System.Drawing.Color.Transparent
        Me.btnSpegniPc.BackgroundImage = CType(resources.GetObject("btnSpegniPc.BackgroundImage"), System.Drawing.Image)
        Me.btnSpegniPc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSpegniPc.CausesValidation = False
        Me.btnSpegniPc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpegniPc.FlatAppearance.BorderSize = 0
        Me.btnSpegniPc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSpegniPc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSpegniPc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSpegniPc.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpegniPc.ForeColor = System.Drawing.Color.White
        Me.btnSpegniPc.Location = New System.Drawing.Point(2, 716)
        Me.btnSpegniPc.Name = "btnSpegniPc"
        Me.btnSpegniPc.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSpegniPc.Size = New System.Drawing.Size(80, 50)
        Me.btnSpegniPc.TabIndex = 29
        Me.btnSpegniPc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSpegniPc.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(612, 515)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.btnOK.Size = New System.Drawing.Size(70, 70)
        Me.btnOK.TabIndex = 0
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnKey9
        '
        Me.btnKey9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey9.BackColor = System.Drawing.Color.Transparent
        Me.btnKey9.BackgroundImage = CType(resources.GetObject("btnKey9.BackgroundImage"), System.Drawing.Image)
        Me.btnKey9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnKey9.CausesValidation = False
        Me.btnKey9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey9.FlatAppearance.BorderSize = 0
        Me.btnKey9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey9.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey9.ForeColor = System.Drawing.Color.Black
        Me.btnKey9.Location = New System.Drawing.Point(612, 429)
        Me.btnKey9.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey9.Name = "btnKey9"
        Me.btnKey9.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey9.Size = New System.Drawing.Size(70, 70)
        Me.btnKey9.TabIndex = 9
        Me.btnKey9.Text = "9"
        Me.btnKey9.UseVisualStyleBackColor = False
        '
        'btnKey0
        '
        Me.btnKey0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey0.BackColor = System.Drawing.Color.Transparent
        Me.btnKey0.BackgroundImage = CType(resources.GetObject("btnKey0.BackgroundImage"), System.Drawing.Image)
        Me.btnKey0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey0.CausesValidation = False
        Me.btnKey0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey0.FlatAppearance.BorderSize = 0
        Me.btnKey0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey0.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey0.ForeColor = System.Drawing.Color.Black
        Me.btnKey0.Location = New System.Drawing.Point(475, 515)
        Me.btnKey0.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey0.Name = "btnKey0"
        Me.btnKey0.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey0.Size = New System.Drawing.Size(70, 70)
        Me.btnKey0.TabIndex = 10
        Me.btnKey0.Text = "0"
        Me.btnKey0.UseVisualStyleBackColor = False
        '
        'btnKey8
        '
        Me.btnKey8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey8.BackColor = System.Drawing.Color.Transparent
        Me.btnKey8.BackgroundImage = CType(resources.GetObject("btnKey8.BackgroundImage"), System.Drawing.Image)
        Me.btnKey8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey8.CausesValidation = False
        Me.btnKey8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey8.FlatAppearance.BorderSize = 0
        Me.btnKey8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey8.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey8.ForeColor = System.Drawing.Color.Black
        Me.btnKey8.Location = New System.Drawing.Point(475, 429)
        Me.btnKey8.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey8.Name = "btnKey8"
        Me.btnKey8.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey8.Size = New System.Drawing.Size(70, 70)
        Me.btnKey8.TabIndex = 8
        Me.btnKey8.Text = "8"
        Me.btnKey8.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCancel.Location = New System.Drawing.Point(339, 515)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 70)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnKey7
        '
        Me.btnKey7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey7.BackColor = System.Drawing.Color.Transparent
        Me.btnKey7.BackgroundImage = CType(resources.GetObject("btnKey7.BackgroundImage"), System.Drawing.Image)
        Me.btnKey7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey7.CausesValidation = False
        Me.btnKey7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey7.FlatAppearance.BorderSize = 0
        Me.btnKey7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey7.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey7.ForeColor = System.Drawing.Color.Black
        Me.btnKey7.Location = New System.Drawing.Point(339, 429)
        Me.btnKey7.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey7.Name = "btnKey7"
        Me.btnKey7.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey7.Size = New System.Drawing.Size(70, 70)
        Me.btnKey7.TabIndex = 7
        Me.btnKey7.Text = "7"
        Me.btnKey7.UseVisualStyleBackColor = False
        '
        'btnKey6
        '
        Me.btnKey6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey6.BackColor = System.Drawing.Color.Transparent
        Me.btnKey6.BackgroundImage = CType(resources.GetObject("btnKey6.BackgroundImage"), System.Drawing.Image)
        Me.btnKey6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey6.CausesValidation = False
        Me.btnKey6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey6.FlatAppearance.BorderSize = 0
        Me.btnKey6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey6.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey6.ForeColor = System.Drawing.Color.Black
        Me.btnKey6.Location = New System.Drawing.Point(612, 343)
        Me.btnKey6.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey6.Name = "btnKey6"
        Me.btnKey6.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey6.Size = New System.Drawing.Size(70, 70)
        Me.btnKey6.TabIndex = 6
        Me.btnKey6.Text = "6"
        Me.btnKey6.UseVisualStyleBackColor = False
        '
        'btnKey3
        '
        Me.btnKey3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey3.BackColor = System.Drawing.Color.Transparent
        Me.btnKey3.BackgroundImage = CType(resources.GetObject("btnKey3.BackgroundImage"), System.Drawing.Image)
        Me.btnKey3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey3.CausesValidation = False
        Me.btnKey3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey3.FlatAppearance.BorderSize = 0
        Me.btnKey3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey3.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey3.ForeColor = System.Drawing.Color.Black
        Me.btnKey3.Location = New System.Drawing.Point(612, 257)
        Me.btnKey3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey3.Name = "btnKey3"
        Me.btnKey3.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey3.Size = New System.Drawing.Size(70, 70)
        Me.btnKey3.TabIndex = 3
        Me.btnKey3.Text = "3"
        Me.btnKey3.UseVisualStyleBackColor = False
        '
        'btnKey5
        '
        Me.btnKey5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey5.BackColor = System.Drawing.Color.Transparent
        Me.btnKey5.BackgroundImage = CType(resources.GetObject("btnKey5.BackgroundImage"), System.Drawing.Image)
        Me.btnKey5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey5.CausesValidation = False
        Me.btnKey5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey5.FlatAppearance.BorderSize = 0
        Me.btnKey5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey5.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey5.ForeColor = System.Drawing.Color.Black
        Me.btnKey5.Location = New System.Drawing.Point(475, 343)
        Me.btnKey5.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey5.Name = "btnKey5"
        Me.btnKey5.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey5.Size = New System.Drawing.Size(70, 70)
        Me.btnKey5.TabIndex = 5
        Me.btnKey5.Text = "5"
        Me.btnKey5.UseVisualStyleBackColor = False
        '
        'btnKey2
        '
        Me.btnKey2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey2.BackColor = System.Drawing.Color.Transparent
        Me.btnKey2.BackgroundImage = CType(resources.GetObject("btnKey2.BackgroundImage"), System.Drawing.Image)
        Me.btnKey2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey2.CausesValidation = False
        Me.btnKey2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey2.FlatAppearance.BorderSize = 0
        Me.btnKey2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey2.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey2.ForeColor = System.Drawing.Color.Black
        Me.btnKey2.Location = New System.Drawing.Point(475, 257)
        Me.btnKey2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey2.Name = "btnKey2"
        Me.btnKey2.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey2.Size = New System.Drawing.Size(70, 70)
        Me.btnKey2.TabIndex = 2
        Me.btnKey2.Text = "2"
        Me.btnKey2.UseVisualStyleBackColor = False
        '
        'btnKey4
        '
        Me.btnKey4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey4.BackColor = System.Drawing.Color.Transparent
        Me.btnKey4.BackgroundImage = CType(resources.GetObject("btnKey4.BackgroundImage"), System.Drawing.Image)
        Me.btnKey4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey4.CausesValidation = False
        Me.btnKey4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey4.FlatAppearance.BorderSize = 0
        Me.btnKey4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey4.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnKey4.ForeColor = System.Drawing.Color.Black
        Me.btnKey4.Location = New System.Drawing.Point(339, 343)
        Me.btnKey4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey4.Name = "btnKey4"
        Me.btnKey4.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey4.Size = New System.Drawing.Size(70, 70)
        Me.btnKey4.TabIndex = 4
        Me.btnKey4.Text = "4"
        Me.btnKey4.UseVisualStyleBackColor = False
        '
        'btnKey1
        '
        Me.btnKey1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnKey1.BackColor = System.Drawing.Color.Transparent
        Me.btnKey1.BackgroundImage = CType(resources.GetObject("btnKey1.BackgroundImage"), System.Drawing.Image)
        Me.btnKey1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnKey1.CausesValidation = False
        Me.btnKey1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey1.FlatAppearance.BorderSize = 0
        Me.btnKey1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnKey1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnKey1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey1.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKey1.ForeColor = System.Drawing.Color.Black
        Me.btnKey1.Location = New System.Drawing.Point(339, 257)
        Me.btnKey1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnKey1.Name = "btnKey1"
        Me.btnKey1.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnKey1.Size = New System.Drawing.Size(70, 70)
        Me.btnKey1.TabIndex = 1
        Me.btnKey1.Text = "1"
        Me.btnKey1.UseVisualStyleBackColor = False
        '
        'tTimerMarketing
        '
        Me.tTimerMarketing.Interval = 1000
        '
        'tTimerUpdateVersion
        '
        Me.tTimerUpdateVersion.Enabled = True
        Me.tTimerUpdateVersion.Interval = 1
        '
        'frmDashLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.btnBackground)
        Me.Controls.Add(Me.lblPin)
        Me.Controls.Add(Me.btnRemoteCall)
        Me.Controls.Add(Me.btnUpdateSoftware)
        Me.Controls.Add(Me.btnConnessioni)
        Me.Controls.Add(Me.btnSpegniPc)
        Me.Controls.Add(Me.picLogoAttivita)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblDataAssistenza)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnKey9)
        Me.Controls.Add(Me.btnKey0)
        Me.Controls.Add(Me.btnKey8)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnKey7)
        Me.Controls.Add(Me.btnKey6)
        Me.Controls.Add(Me.btnKey3)
        Me.Controls.Add(Me.btnKey5)
        Me.Controls.Add(Me.btnKey2)
        Me.Controls.Add(Me.btnKey4)
        Me.Controls.Add(Me.btnKey1)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblDate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDashLogin"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "RalveRix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogoAttivita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
