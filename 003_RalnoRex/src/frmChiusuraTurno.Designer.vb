<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiusuraTurno
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChiusuraTurno))
        Me.btnChiusuraTurno = New System.Windows.Forms.Button()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.cSerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.pnlDichiarato = New System.Windows.Forms.Panel()
        Me.lblDichiarazione = New System.Windows.Forms.Label()
        Me.btnCartaCredito = New System.Windows.Forms.Button()
        Me.btnBancomat = New System.Windows.Forms.Button()
        Me.btnContanti = New System.Windows.Forms.Button()
        Me.txtCartaCredito = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBancomat = New System.Windows.Forms.TextBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtContanti = New System.Windows.Forms.TextBox()
        Me.lblListinoPranzo = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDichiarato.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnChiusuraTurno
        '
        Me.btnChiusuraTurno.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnChiusuraTurno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiusuraTurno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiusuraTurno.FlatAppearance.BorderSize = 0
        Me.btnChiusuraTurno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiusuraTurno.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnChiusuraTurno.ForeColor = System.Drawing.Color.White
        Me.btnChiusuraTurno.Location = New System.Drawing.Point(341, 231)
        Me.btnChiusuraTurno.Name = "btnChiusuraTurno"
        Me.btnChiusuraTurno.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnChiusuraTurno.Size = New System.Drawing.Size(165, 40)
        Me.btnChiusuraTurno.TabIndex = 0
        Me.btnChiusuraTurno.Text = "&CHIUSURA TURNO"
        Me.btnChiusuraTurno.UseVisualStyleBackColor = False
        '
        'lblMessaggio
        '
        Me.lblMessaggio.BackColor = System.Drawing.Color.Transparent
        Me.lblMessaggio.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.ForeColor = System.Drawing.Color.Black
        Me.lblMessaggio.Location = New System.Drawing.Point(12, 47)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(494, 65)
        Me.lblMessaggio.TabIndex = 1
        Me.lblMessaggio.Text = "Questa funzione permette di effettuare la chiusura del turno." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Per confermare l'op" & _
            "erazione utilizzare i pulsanti di conferma."
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(518, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(430, 40)
        Me.lblTitolo.TabIndex = 28
        Me.lblTitolo.Text = "RALVERIX - CHIUSURA TURNO"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.picLogo.TabIndex = 26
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
        Me.btnChiudi.Location = New System.Drawing.Point(474, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 14
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'cSerialPort
        '
        '
        'pnlDichiarato
        '
        Me.pnlDichiarato.Controls.Add(Me.lblDichiarazione)
        Me.pnlDichiarato.Controls.Add(Me.btnCartaCredito)
        Me.pnlDichiarato.Controls.Add(Me.btnBancomat)
        Me.pnlDichiarato.Controls.Add(Me.btnContanti)
        Me.pnlDichiarato.Controls.Add(Me.txtCartaCredito)
        Me.pnlDichiarato.Controls.Add(Me.Label2)
        Me.pnlDichiarato.Controls.Add(Me.txtBancomat)
        Me.pnlDichiarato.Controls.Add(Me.lblTotale)
        Me.pnlDichiarato.Controls.Add(Me.Label1)
        Me.pnlDichiarato.Controls.Add(Me.txtContanti)
        Me.pnlDichiarato.Controls.Add(Me.lblListinoPranzo)
        Me.pnlDichiarato.Location = New System.Drawing.Point(15, 115)
        Me.pnlDichiarato.Name = "pnlDichiarato"
        Me.pnlDichiarato.Size = New System.Drawing.Size(491, 112)
        Me.pnlDichiarato.TabIndex = 6
        Me.pnlDichiarato.Visible = False
        '
        'lblDichiarazione
        '
        Me.lblDichiarazione.BackColor = System.Drawing.Color.Transparent
        Me.lblDichiarazione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDichiarazione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDichiarazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDichiarazione.Location = New System.Drawing.Point(0, 0)
        Me.lblDichiarazione.Name = "lblDichiarazione"
        Me.lblDichiarazione.Size = New System.Drawing.Size(491, 23)
        Me.lblDichiarazione.TabIndex = 7
        Me.lblDichiarazione.Text = "DICHIARAZIONE DISTINTA INCASSI"
        Me.lblDichiarazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCartaCredito
        '
        Me.btnCartaCredito.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCartaCredito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCartaCredito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCartaCredito.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCartaCredito.FlatAppearance.BorderSize = 0
        Me.btnCartaCredito.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCartaCredito.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCartaCredito.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCartaCredito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCartaCredito.Image = CType(resources.GetObject("btnCartaCredito.Image"), System.Drawing.Image)
        Me.btnCartaCredito.Location = New System.Drawing.Point(442, 47)
        Me.btnCartaCredito.Name = "btnCartaCredito"
        Me.btnCartaCredito.Size = New System.Drawing.Size(37, 27)
        Me.btnCartaCredito.TabIndex = 12
        Me.btnCartaCredito.TabStop = False
        Me.btnCartaCredito.UseVisualStyleBackColor = False
        '
        'btnBancomat
        '
        Me.btnBancomat.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnBancomat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBancomat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBancomat.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnBancomat.FlatAppearance.BorderSize = 0
        Me.btnBancomat.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBancomat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBancomat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBancomat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBancomat.Image = CType(resources.GetObject("btnBancomat.Image"), System.Drawing.Image)
        Me.btnBancomat.Location = New System.Drawing.Point(279, 47)
        Me.btnBancomat.Name = "btnBancomat"
        Me.btnBancomat.Size = New System.Drawing.Size(37, 27)
        Me.btnBancomat.TabIndex = 12
        Me.btnBancomat.TabStop = False
        Me.btnBancomat.UseVisualStyleBackColor = False
        '
        'btnContanti
        '
        Me.btnContanti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnContanti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnContanti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnContanti.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnContanti.FlatAppearance.BorderSize = 0
        Me.btnContanti.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnContanti.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnContanti.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnContanti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContanti.Image = CType(resources.GetObject("btnContanti.Image"), System.Drawing.Image)
        Me.btnContanti.Location = New System.Drawing.Point(121, 47)
        Me.btnContanti.Name = "btnContanti"
        Me.btnContanti.Size = New System.Drawing.Size(32, 27)
        Me.btnContanti.TabIndex = 12
        Me.btnContanti.TabStop = False
        Me.btnContanti.UseVisualStyleBackColor = False
        '
        'txtCartaCredito
        '
        Me.txtCartaCredito.BackColor = System.Drawing.Color.White
        Me.txtCartaCredito.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCartaCredito.ForeColor = System.Drawing.Color.Black
        Me.txtCartaCredito.Location = New System.Drawing.Point(327, 47)
        Me.txtCartaCredito.MaxLength = 9
        Me.txtCartaCredito.Name = "txtCartaCredito"
        Me.txtCartaCredito.ReadOnly = True
        Me.txtCartaCredito.Size = New System.Drawing.Size(115, 27)
        Me.txtCartaCredito.TabIndex = 4
        Me.txtCartaCredito.Text = "0,00"
        Me.txtCartaCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(327, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "CARTE DI CREDITO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBancomat
        '
        Me.txtBancomat.BackColor = System.Drawing.Color.White
        Me.txtBancomat.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBancomat.ForeColor = System.Drawing.Color.Black
        Me.txtBancomat.Location = New System.Drawing.Point(164, 47)
        Me.txtBancomat.MaxLength = 9
        Me.txtBancomat.Name = "txtBancomat"
        Me.txtBancomat.ReadOnly = True
        Me.txtBancomat.Size = New System.Drawing.Size(115, 27)
        Me.txtBancomat.TabIndex = 4
        Me.txtBancomat.Text = "0,00"
        Me.txtBancomat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotale
        '
        Me.lblTotale.BackColor = System.Drawing.Color.Transparent
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotale.Location = New System.Drawing.Point(164, 79)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(152, 27)
        Me.lblTotale.TabIndex = 5
        Me.lblTotale.Text = "0,00"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(164, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "BANCOMAT"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtContanti
        '
        Me.txtContanti.BackColor = System.Drawing.Color.White
        Me.txtContanti.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContanti.ForeColor = System.Drawing.Color.Black
        Me.txtContanti.Location = New System.Drawing.Point(6, 47)
        Me.txtContanti.MaxLength = 9
        Me.txtContanti.Name = "txtContanti"
        Me.txtContanti.ReadOnly = True
        Me.txtContanti.Size = New System.Drawing.Size(115, 27)
        Me.txtContanti.TabIndex = 4
        Me.txtContanti.Text = "0,00"
        Me.txtContanti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblListinoPranzo
        '
        Me.lblListinoPranzo.BackColor = System.Drawing.Color.Transparent
        Me.lblListinoPranzo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblListinoPranzo.ForeColor = System.Drawing.Color.Black
        Me.lblListinoPranzo.Location = New System.Drawing.Point(3, 28)
        Me.lblListinoPranzo.Name = "lblListinoPranzo"
        Me.lblListinoPranzo.Size = New System.Drawing.Size(150, 16)
        Me.lblListinoPranzo.TabIndex = 5
        Me.lblListinoPranzo.Text = "CONTANTI IN CASSA"
        Me.lblListinoPranzo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmChiusuraTurno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(518, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlDichiarato)
        Me.Controls.Add(Me.btnChiusuraTurno)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 280)
        Me.Name = "frmChiusuraTurno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDichiarato.ResumeLayout(False)
        Me.pnlDichiarato.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnChiusuraTurno As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents cSerialPort As System.IO.Ports.SerialPort
    Friend WithEvents pnlDichiarato As System.Windows.Forms.Panel
    Friend WithEvents txtCartaCredito As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBancomat As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtContanti As System.Windows.Forms.TextBox
    Friend WithEvents lblListinoPranzo As System.Windows.Forms.Label
    Friend WithEvents btnCartaCredito As System.Windows.Forms.Button
    Friend WithEvents btnBancomat As System.Windows.Forms.Button
    Friend WithEvents btnContanti As System.Windows.Forms.Button
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents lblDichiarazione As System.Windows.Forms.Label

End Class
