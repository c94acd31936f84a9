<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCashGloryV2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCashGloryV2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.tTimerPay = New System.Windows.Forms.Timer(Me.components)
        Me.lblIncassato = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.picStatus = New System.Windows.Forms.Label()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCoinWarnLabel8 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel7 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel6 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel5 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel4 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel3 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel2 = New System.Windows.Forms.TextBox()
        Me.txtCoinWarnLabel1 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue8 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel8 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue7 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel7 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue6 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel6 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue5 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel5 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue4 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel4 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue3 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel3 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue2 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel2 = New System.Windows.Forms.TextBox()
        Me.txtCoinValue1 = New System.Windows.Forms.TextBox()
        Me.txtCoinLabel1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNoteWarnLabel4 = New System.Windows.Forms.TextBox()
        Me.txtNoteWarnLabel3 = New System.Windows.Forms.TextBox()
        Me.txtNoteWarnLabel2 = New System.Windows.Forms.TextBox()
        Me.txtNoteWarnLabel1 = New System.Windows.Forms.TextBox()
        Me.txtNoteValue4 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.txtNoteValue3 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.txtNoteValue2 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.txtNoteValue1 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.btnMancatoResto = New System.Windows.Forms.Button()
        Me.tTimerInit = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lbltitolo)
        Me.Panel1.Controls.Add(Me.picLogo)
        Me.Panel1.Controls.Add(Me.btnChiudi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(633, 40)
        Me.Panel1.TabIndex = 10
        '
        'lbltitolo
        '
        Me.lbltitolo.BackColor = System.Drawing.Color.Transparent
        Me.lbltitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitolo.ForeColor = System.Drawing.Color.White
        Me.lbltitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitolo.Location = New System.Drawing.Point(44, 0)
        Me.lbltitolo.Name = "lbltitolo"
        Me.lbltitolo.Size = New System.Drawing.Size(539, 40)
        Me.lbltitolo.TabIndex = 27
        Me.lbltitolo.Text = "PAGAMENTO GLORY"
        Me.lbltitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 24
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
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(583, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 9
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotale.BackColor = System.Drawing.Color.Transparent
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 33.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTotale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotale.Location = New System.Drawing.Point(309, 126)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(282, 80)
        Me.lblTotale.TabIndex = 11
        Me.lblTotale.Text = "0,00 €"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimerPay
        '
        Me.tTimerPay.Interval = 500
        '
        'lblIncassato
        '
        Me.lblIncassato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIncassato.BackColor = System.Drawing.Color.Transparent
        Me.lblIncassato.Font = New System.Drawing.Font("Verdana", 33.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncassato.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblIncassato.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIncassato.Location = New System.Drawing.Point(318, 237)
        Me.lblIncassato.Name = "lblIncassato"
        Me.lblIncassato.Size = New System.Drawing.Size(273, 80)
        Me.lblIncassato.TabIndex = 11
        Me.lblIncassato.Text = "0,00 €"
        Me.lblIncassato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(43, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 71)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Totale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(43, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 70)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Versato:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLog
        '
        Me.lblLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLog.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblLog.ForeColor = System.Drawing.Color.White
        Me.lblLog.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLog.Location = New System.Drawing.Point(0, 618)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(633, 40)
        Me.lblLog.TabIndex = 14
        Me.lblLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picStatus.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.picStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.picStatus.Location = New System.Drawing.Point(25, 64)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(32, 32)
        Me.picStatus.TabIndex = 15
        Me.picStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAnnulla.BackColor = System.Drawing.Color.White
        Me.btnAnnulla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnnulla.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAnnulla.Location = New System.Drawing.Point(189, 557)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(250, 45)
        Me.btnAnnulla.TabIndex = 23
        Me.btnAnnulla.Text = "ANNULLA OPERAZIONE"
        Me.btnAnnulla.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel8)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel7)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel6)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel5)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel4)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel3)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel2)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel1)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue8)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel8)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue7)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel7)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue6)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel6)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue5)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel5)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue4)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel4)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue3)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel3)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue2)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel2)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue1)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel1)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(40, 383)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(345, 82)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Monete"
        '
        'txtCoinWarnLabel8
        '
        Me.txtCoinWarnLabel8.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel8.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel8.Location = New System.Drawing.Point(297, 60)
        Me.txtCoinWarnLabel8.Name = "txtCoinWarnLabel8"
        Me.txtCoinWarnLabel8.ReadOnly = True
        Me.txtCoinWarnLabel8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel8.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel8.TabIndex = 0
        Me.txtCoinWarnLabel8.TabStop = False
        Me.txtCoinWarnLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel7
        '
        Me.txtCoinWarnLabel7.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel7.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel7.Location = New System.Drawing.Point(256, 60)
        Me.txtCoinWarnLabel7.Name = "txtCoinWarnLabel7"
        Me.txtCoinWarnLabel7.ReadOnly = True
        Me.txtCoinWarnLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel7.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel7.TabIndex = 0
        Me.txtCoinWarnLabel7.TabStop = False
        Me.txtCoinWarnLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel6
        '
        Me.txtCoinWarnLabel6.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel6.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel6.Location = New System.Drawing.Point(215, 60)
        Me.txtCoinWarnLabel6.Name = "txtCoinWarnLabel6"
        Me.txtCoinWarnLabel6.ReadOnly = True
        Me.txtCoinWarnLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel6.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel6.TabIndex = 0
        Me.txtCoinWarnLabel6.TabStop = False
        Me.txtCoinWarnLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel5
        '
        Me.txtCoinWarnLabel5.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel5.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel5.Location = New System.Drawing.Point(174, 60)
        Me.txtCoinWarnLabel5.Name = "txtCoinWarnLabel5"
        Me.txtCoinWarnLabel5.ReadOnly = True
        Me.txtCoinWarnLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel5.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel5.TabIndex = 0
        Me.txtCoinWarnLabel5.TabStop = False
        Me.txtCoinWarnLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel4
        '
        Me.txtCoinWarnLabel4.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel4.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel4.Location = New System.Drawing.Point(133, 60)
        Me.txtCoinWarnLabel4.Name = "txtCoinWarnLabel4"
        Me.txtCoinWarnLabel4.ReadOnly = True
        Me.txtCoinWarnLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel4.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel4.TabIndex = 0
        Me.txtCoinWarnLabel4.TabStop = False
        Me.txtCoinWarnLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel3
        '
        Me.txtCoinWarnLabel3.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel3.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel3.Location = New System.Drawing.Point(92, 60)
        Me.txtCoinWarnLabel3.Name = "txtCoinWarnLabel3"
        Me.txtCoinWarnLabel3.ReadOnly = True
        Me.txtCoinWarnLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel3.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel3.TabIndex = 0
        Me.txtCoinWarnLabel3.TabStop = False
        Me.txtCoinWarnLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel2
        '
        Me.txtCoinWarnLabel2.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel2.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel2.Location = New System.Drawing.Point(51, 60)
        Me.txtCoinWarnLabel2.Name = "txtCoinWarnLabel2"
        Me.txtCoinWarnLabel2.ReadOnly = True
        Me.txtCoinWarnLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel2.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel2.TabIndex = 0
        Me.txtCoinWarnLabel2.TabStop = False
        Me.txtCoinWarnLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinWarnLabel1
        '
        Me.txtCoinWarnLabel1.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel1.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel1.Location = New System.Drawing.Point(10, 60)
        Me.txtCoinWarnLabel1.Name = "txtCoinWarnLabel1"
        Me.txtCoinWarnLabel1.ReadOnly = True
        Me.txtCoinWarnLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel1.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinWarnLabel1.TabIndex = 0
        Me.txtCoinWarnLabel1.TabStop = False
        Me.txtCoinWarnLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue8
        '
        Me.txtCoinValue8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue8.Location = New System.Drawing.Point(297, 35)
        Me.txtCoinValue8.Name = "txtCoinValue8"
        Me.txtCoinValue8.ReadOnly = True
        Me.txtCoinValue8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue8.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue8.TabIndex = 0
        Me.txtCoinValue8.TabStop = False
        Me.txtCoinValue8.Text = "0"
        Me.txtCoinValue8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel8
        '
        Me.txtCoinLabel8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel8.Location = New System.Drawing.Point(297, 20)
        Me.txtCoinLabel8.Name = "txtCoinLabel8"
        Me.txtCoinLabel8.ReadOnly = True
        Me.txtCoinLabel8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel8.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel8.TabIndex = 0
        Me.txtCoinLabel8.TabStop = False
        Me.txtCoinLabel8.Text = "2,00"
        Me.txtCoinLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue7
        '
        Me.txtCoinValue7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue7.Location = New System.Drawing.Point(256, 35)
        Me.txtCoinValue7.Name = "txtCoinValue7"
        Me.txtCoinValue7.ReadOnly = True
        Me.txtCoinValue7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue7.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue7.TabIndex = 0
        Me.txtCoinValue7.TabStop = False
        Me.txtCoinValue7.Text = "0"
        Me.txtCoinValue7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel7
        '
        Me.txtCoinLabel7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel7.Location = New System.Drawing.Point(256, 20)
        Me.txtCoinLabel7.Name = "txtCoinLabel7"
        Me.txtCoinLabel7.ReadOnly = True
        Me.txtCoinLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel7.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel7.TabIndex = 0
        Me.txtCoinLabel7.TabStop = False
        Me.txtCoinLabel7.Text = "1,00"
        Me.txtCoinLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue6
        '
        Me.txtCoinValue6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue6.Location = New System.Drawing.Point(215, 35)
        Me.txtCoinValue6.Name = "txtCoinValue6"
        Me.txtCoinValue6.ReadOnly = True
        Me.txtCoinValue6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue6.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue6.TabIndex = 0
        Me.txtCoinValue6.TabStop = False
        Me.txtCoinValue6.Text = "0"
        Me.txtCoinValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel6
        '
        Me.txtCoinLabel6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel6.Location = New System.Drawing.Point(215, 20)
        Me.txtCoinLabel6.Name = "txtCoinLabel6"
        Me.txtCoinLabel6.ReadOnly = True
        Me.txtCoinLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel6.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel6.TabIndex = 0
        Me.txtCoinLabel6.TabStop = False
        Me.txtCoinLabel6.Text = "0,50"
        Me.txtCoinLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue5
        '
        Me.txtCoinValue5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue5.Location = New System.Drawing.Point(174, 35)
        Me.txtCoinValue5.Name = "txtCoinValue5"
        Me.txtCoinValue5.ReadOnly = True
        Me.txtCoinValue5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue5.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue5.TabIndex = 0
        Me.txtCoinValue5.TabStop = False
        Me.txtCoinValue5.Text = "0"
        Me.txtCoinValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel5
        '
        Me.txtCoinLabel5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel5.Location = New System.Drawing.Point(174, 20)
        Me.txtCoinLabel5.Name = "txtCoinLabel5"
        Me.txtCoinLabel5.ReadOnly = True
        Me.txtCoinLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel5.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel5.TabIndex = 0
        Me.txtCoinLabel5.TabStop = False
        Me.txtCoinLabel5.Text = "0,20"
        Me.txtCoinLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue4
        '
        Me.txtCoinValue4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue4.Location = New System.Drawing.Point(133, 35)
        Me.txtCoinValue4.Name = "txtCoinValue4"
        Me.txtCoinValue4.ReadOnly = True
        Me.txtCoinValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue4.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue4.TabIndex = 0
        Me.txtCoinValue4.TabStop = False
        Me.txtCoinValue4.Text = "0"
        Me.txtCoinValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel4
        '
        Me.txtCoinLabel4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel4.Location = New System.Drawing.Point(133, 20)
        Me.txtCoinLabel4.Name = "txtCoinLabel4"
        Me.txtCoinLabel4.ReadOnly = True
        Me.txtCoinLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel4.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel4.TabIndex = 0
        Me.txtCoinLabel4.TabStop = False
        Me.txtCoinLabel4.Text = "0,10"
        Me.txtCoinLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue3
        '
        Me.txtCoinValue3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue3.Location = New System.Drawing.Point(92, 35)
        Me.txtCoinValue3.Name = "txtCoinValue3"
        Me.txtCoinValue3.ReadOnly = True
        Me.txtCoinValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue3.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue3.TabIndex = 0
        Me.txtCoinValue3.TabStop = False
        Me.txtCoinValue3.Text = "0"
        Me.txtCoinValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel3
        '
        Me.txtCoinLabel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel3.Location = New System.Drawing.Point(92, 20)
        Me.txtCoinLabel3.Name = "txtCoinLabel3"
        Me.txtCoinLabel3.ReadOnly = True
        Me.txtCoinLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel3.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel3.TabIndex = 0
        Me.txtCoinLabel3.TabStop = False
        Me.txtCoinLabel3.Text = "0,05"
        Me.txtCoinLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue2
        '
        Me.txtCoinValue2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue2.Location = New System.Drawing.Point(51, 35)
        Me.txtCoinValue2.Name = "txtCoinValue2"
        Me.txtCoinValue2.ReadOnly = True
        Me.txtCoinValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue2.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue2.TabIndex = 0
        Me.txtCoinValue2.TabStop = False
        Me.txtCoinValue2.Text = "0"
        Me.txtCoinValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel2
        '
        Me.txtCoinLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel2.Location = New System.Drawing.Point(51, 20)
        Me.txtCoinLabel2.Name = "txtCoinLabel2"
        Me.txtCoinLabel2.ReadOnly = True
        Me.txtCoinLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel2.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel2.TabIndex = 0
        Me.txtCoinLabel2.TabStop = False
        Me.txtCoinLabel2.Text = "0,02"
        Me.txtCoinLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinValue1
        '
        Me.txtCoinValue1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue1.Location = New System.Drawing.Point(10, 35)
        Me.txtCoinValue1.Name = "txtCoinValue1"
        Me.txtCoinValue1.ReadOnly = True
        Me.txtCoinValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue1.Size = New System.Drawing.Size(35, 20)
        Me.txtCoinValue1.TabIndex = 0
        Me.txtCoinValue1.TabStop = False
        Me.txtCoinValue1.Text = "0"
        Me.txtCoinValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCoinLabel1
        '
        Me.txtCoinLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel1.Location = New System.Drawing.Point(10, 20)
        Me.txtCoinLabel1.Name = "txtCoinLabel1"
        Me.txtCoinLabel1.ReadOnly = True
        Me.txtCoinLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel1.Size = New System.Drawing.Size(35, 13)
        Me.txtCoinLabel1.TabIndex = 0
        Me.txtCoinLabel1.TabStop = False
        Me.txtCoinLabel1.Text = "0,01"
        Me.txtCoinLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel4)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel3)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel2)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel1)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue4)
        Me.GroupBox1.Controls.Add(Me.TextBox18)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue3)
        Me.GroupBox1.Controls.Add(Me.TextBox20)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue2)
        Me.GroupBox1.Controls.Add(Me.TextBox22)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue1)
        Me.GroupBox1.Controls.Add(Me.TextBox24)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(408, 383)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 82)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Banconote"
        '
        'txtNoteWarnLabel4
        '
        Me.txtNoteWarnLabel4.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel4.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel4.Location = New System.Drawing.Point(133, 60)
        Me.txtNoteWarnLabel4.Name = "txtNoteWarnLabel4"
        Me.txtNoteWarnLabel4.ReadOnly = True
        Me.txtNoteWarnLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel4.Size = New System.Drawing.Size(35, 13)
        Me.txtNoteWarnLabel4.TabIndex = 0
        Me.txtNoteWarnLabel4.TabStop = False
        Me.txtNoteWarnLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteWarnLabel3
        '
        Me.txtNoteWarnLabel3.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel3.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel3.Location = New System.Drawing.Point(92, 60)
        Me.txtNoteWarnLabel3.Name = "txtNoteWarnLabel3"
        Me.txtNoteWarnLabel3.ReadOnly = True
        Me.txtNoteWarnLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel3.Size = New System.Drawing.Size(35, 13)
        Me.txtNoteWarnLabel3.TabIndex = 0
        Me.txtNoteWarnLabel3.TabStop = False
        Me.txtNoteWarnLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteWarnLabel2
        '
        Me.txtNoteWarnLabel2.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel2.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel2.Location = New System.Drawing.Point(51, 60)
        Me.txtNoteWarnLabel2.Name = "txtNoteWarnLabel2"
        Me.txtNoteWarnLabel2.ReadOnly = True
        Me.txtNoteWarnLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel2.Size = New System.Drawing.Size(35, 13)
        Me.txtNoteWarnLabel2.TabIndex = 0
        Me.txtNoteWarnLabel2.TabStop = False
        Me.txtNoteWarnLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteWarnLabel1
        '
        Me.txtNoteWarnLabel1.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel1.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel1.Location = New System.Drawing.Point(10, 60)
        Me.txtNoteWarnLabel1.Name = "txtNoteWarnLabel1"
        Me.txtNoteWarnLabel1.ReadOnly = True
        Me.txtNoteWarnLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel1.Size = New System.Drawing.Size(35, 13)
        Me.txtNoteWarnLabel1.TabIndex = 0
        Me.txtNoteWarnLabel1.TabStop = False
        Me.txtNoteWarnLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteValue4
        '
        Me.txtNoteValue4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue4.Location = New System.Drawing.Point(133, 35)
        Me.txtNoteValue4.Name = "txtNoteValue4"
        Me.txtNoteValue4.ReadOnly = True
        Me.txtNoteValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue4.Size = New System.Drawing.Size(35, 20)
        Me.txtNoteValue4.TabIndex = 0
        Me.txtNoteValue4.TabStop = False
        Me.txtNoteValue4.Text = "0"
        Me.txtNoteValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox18.Location = New System.Drawing.Point(133, 20)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox18.Size = New System.Drawing.Size(35, 13)
        Me.TextBox18.TabIndex = 0
        Me.TextBox18.TabStop = False
        Me.TextBox18.Text = "50,00"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteValue3
        '
        Me.txtNoteValue3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue3.Location = New System.Drawing.Point(92, 35)
        Me.txtNoteValue3.Name = "txtNoteValue3"
        Me.txtNoteValue3.ReadOnly = True
        Me.txtNoteValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue3.Size = New System.Drawing.Size(35, 20)
        Me.txtNoteValue3.TabIndex = 0
        Me.txtNoteValue3.TabStop = False
        Me.txtNoteValue3.Text = "0"
        Me.txtNoteValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox20.Location = New System.Drawing.Point(92, 20)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox20.Size = New System.Drawing.Size(35, 13)
        Me.TextBox20.TabIndex = 0
        Me.TextBox20.TabStop = False
        Me.TextBox20.Text = "20,00"
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteValue2
        '
        Me.txtNoteValue2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue2.Location = New System.Drawing.Point(51, 35)
        Me.txtNoteValue2.Name = "txtNoteValue2"
        Me.txtNoteValue2.ReadOnly = True
        Me.txtNoteValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue2.Size = New System.Drawing.Size(35, 20)
        Me.txtNoteValue2.TabIndex = 0
        Me.txtNoteValue2.TabStop = False
        Me.txtNoteValue2.Text = "0"
        Me.txtNoteValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox22.Location = New System.Drawing.Point(51, 20)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox22.Size = New System.Drawing.Size(35, 13)
        Me.TextBox22.TabIndex = 0
        Me.TextBox22.TabStop = False
        Me.TextBox22.Text = "10,00"
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNoteValue1
        '
        Me.txtNoteValue1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue1.Location = New System.Drawing.Point(10, 35)
        Me.txtNoteValue1.Name = "txtNoteValue1"
        Me.txtNoteValue1.ReadOnly = True
        Me.txtNoteValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue1.Size = New System.Drawing.Size(35, 20)
        Me.txtNoteValue1.TabIndex = 0
        Me.txtNoteValue1.TabStop = False
        Me.txtNoteValue1.Text = "0"
        Me.txtNoteValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox24.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox24.Location = New System.Drawing.Point(10, 20)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox24.Size = New System.Drawing.Size(35, 13)
        Me.TextBox24.TabIndex = 0
        Me.TextBox24.TabStop = False
        Me.TextBox24.Text = "5,00"
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMancatoResto
        '
        Me.btnMancatoResto.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMancatoResto.BackColor = System.Drawing.Color.White
        Me.btnMancatoResto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMancatoResto.FlatAppearance.BorderSize = 0
        Me.btnMancatoResto.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnMancatoResto.ForeColor = System.Drawing.Color.Green
        Me.btnMancatoResto.Location = New System.Drawing.Point(189, 496)
        Me.btnMancatoResto.Name = "btnMancatoResto"
        Me.btnMancatoResto.Size = New System.Drawing.Size(250, 45)
        Me.btnMancatoResto.TabIndex = 25
        Me.btnMancatoResto.Text = "ACCETTA PAGAMENTO PARZIALE"
        Me.btnMancatoResto.UseVisualStyleBackColor = False
        Me.btnMancatoResto.Visible = False
        '
        'tTimerInit
        '
        Me.tTimerInit.Interval = 500
        '
        'frmCashGloryV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(633, 658)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMancatoResto)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblIncassato)
        Me.Controls.Add(Me.lblTotale)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCashGloryV2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lbltitolo As System.Windows.Forms.Label
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents tTimerPay As System.Windows.Forms.Timer
    Friend WithEvents lblIncassato As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents picStatus As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCoinWarnLabel8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinWarnLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNoteWarnLabel4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteWarnLabel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteWarnLabel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteWarnLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents btnMancatoResto As System.Windows.Forms.Button
    Friend WithEvents tTimerInit As System.Windows.Forms.Timer
End Class
