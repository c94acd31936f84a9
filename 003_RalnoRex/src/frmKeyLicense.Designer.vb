<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyLicense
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
    'È possibile modificarla in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeyLicense))
        Me.txtKEY = New System.Windows.Forms.TextBox()
        Me.lblInserimentoCodiceLicenza = New System.Windows.Forms.Label()
        Me.txtCodicePC = New System.Windows.Forms.TextBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnRegistra = New System.Windows.Forms.Button()
        Me.btnKey = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKEY
        '
        Me.txtKEY.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKEY.Location = New System.Drawing.Point(171, 130)
        Me.txtKEY.MaxLength = 25
        Me.txtKEY.Name = "txtKEY"
        Me.txtKEY.Size = New System.Drawing.Size(308, 33)
        Me.txtKEY.TabIndex = 0
        Me.txtKEY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInserimentoCodiceLicenza
        '
        Me.lblInserimentoCodiceLicenza.AutoSize = True
        Me.lblInserimentoCodiceLicenza.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInserimentoCodiceLicenza.ForeColor = System.Drawing.Color.Black
        Me.lblInserimentoCodiceLicenza.Location = New System.Drawing.Point(237, 110)
        Me.lblInserimentoCodiceLicenza.Name = "lblInserimentoCodiceLicenza"
        Me.lblInserimentoCodiceLicenza.Size = New System.Drawing.Size(180, 14)
        Me.lblInserimentoCodiceLicenza.TabIndex = 6
        Me.lblInserimentoCodiceLicenza.Text = "Inserimento Codice Licenza"
        '
        'txtCodicePC
        '
        Me.txtCodicePC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCodicePC.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.txtCodicePC.Location = New System.Drawing.Point(171, 68)
        Me.txtCodicePC.MaxLength = 5
        Me.txtCodicePC.Name = "txtCodicePC"
        Me.txtCodicePC.ReadOnly = True
        Me.txtCodicePC.Size = New System.Drawing.Size(308, 33)
        Me.txtCodicePC.TabIndex = 4
        Me.txtCodicePC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(530, 40)
        Me.pnlTop.TabIndex = 7
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 13
        Me.picLogo.TabStop = False
        '
        'btnRegistra
        '
        Me.btnRegistra.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRegistra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRegistra.FlatAppearance.BorderSize = 0
        Me.btnRegistra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistra.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnRegistra.ForeColor = System.Drawing.Color.White
        Me.btnRegistra.Location = New System.Drawing.Point(226, 184)
        Me.btnRegistra.Name = "btnRegistra"
        Me.btnRegistra.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRegistra.Size = New System.Drawing.Size(206, 40)
        Me.btnRegistra.TabIndex = 8
        Me.btnRegistra.Text = "&REGISTRA LICENZA"
        Me.btnRegistra.UseVisualStyleBackColor = False
        '
        'btnKey
        '
        Me.btnKey.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKey.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnKey.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKey.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKey.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKey.Image = CType(resources.GetObject("btnKey.Image"), System.Drawing.Image)
        Me.btnKey.Location = New System.Drawing.Point(486, 130)
        Me.btnKey.Name = "btnKey"
        Me.btnKey.Size = New System.Drawing.Size(36, 33)
        Me.btnKey.TabIndex = 30
        Me.btnKey.TabStop = False
        Me.btnKey.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 68)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(153, 156)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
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
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(480, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 23
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(436, 40)
        Me.lblTitolo.TabIndex = 24
        Me.lblTitolo.Text = "Software Copyright Contoso Sistemi"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmKeyLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(530, 245)
        Me.Controls.Add(Me.btnKey)
        Me.Controls.Add(Me.btnRegistra)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.txtCodicePC)
        Me.Controls.Add(Me.txtKEY)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblInserimentoCodiceLicenza)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Copyright Contoso Sistemi - Inserimento Codice Licenza"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtKEY As System.Windows.Forms.TextBox
    Friend WithEvents lblInserimentoCodiceLicenza As System.Windows.Forms.Label
    Friend WithEvents txtCodicePC As System.Windows.Forms.TextBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents btnRegistra As System.Windows.Forms.Button
    Friend WithEvents btnKey As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class
