<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCausaliEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCausaliEdit))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lbltitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbStato = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.txtCausale = New System.Windows.Forms.TextBox()
        Me.lblCausale = New System.Windows.Forms.Label()
        Me.lblPosizione = New System.Windows.Forms.Label()
        Me.txtPosizione = New System.Windows.Forms.TextBox()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lbltitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(518, 40)
        Me.pnlTop.TabIndex = 9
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
        Me.btnTastiera.Location = New System.Drawing.Point(424, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 1
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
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
        Me.lbltitolo.Size = New System.Drawing.Size(430, 40)
        Me.lbltitolo.TabIndex = 2
        Me.lbltitolo.Text = " RalveRix - Gestione Causali"
        Me.lbltitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnChiudi.Location = New System.Drawing.Point(474, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(376, 166)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(130, 40)
        Me.btnSalva.TabIndex = 8
        Me.btnSalva.Text = "&SALVA"
        Me.btnSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(12, 49)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(35, 16)
        Me.lblTipo.TabIndex = 0
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmbStato
        '
        Me.cmbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStato.FormattingEnabled = True
        Me.cmbStato.Items.AddRange(New Object() {"Disattivo", "Attivo"})
        Me.cmbStato.Location = New System.Drawing.Point(147, 126)
        Me.cmbStato.Name = "cmbStato"
        Me.cmbStato.Size = New System.Drawing.Size(152, 24)
        Me.cmbStato.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Stato"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.Color.White
        Me.txtTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipo.Location = New System.Drawing.Point(12, 69)
        Me.txtTipo.MaxLength = 20
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(129, 23)
        Me.txtTipo.TabIndex = 1
        Me.txtTipo.TabStop = False
        Me.txtTipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCausale
        '
        Me.txtCausale.BackColor = System.Drawing.Color.White
        Me.txtCausale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCausale.Location = New System.Drawing.Point(147, 69)
        Me.txtCausale.MaxLength = 50
        Me.txtCausale.Name = "txtCausale"
        Me.txtCausale.Size = New System.Drawing.Size(361, 23)
        Me.txtCausale.TabIndex = 3
        Me.txtCausale.TabStop = False
        Me.txtCausale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCausale
        '
        Me.lblCausale.AutoSize = True
        Me.lblCausale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausale.Location = New System.Drawing.Point(144, 50)
        Me.lblCausale.Name = "lblCausale"
        Me.lblCausale.Size = New System.Drawing.Size(58, 16)
        Me.lblCausale.TabIndex = 2
        Me.lblCausale.Text = "Causale"
        Me.lblCausale.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPosizione
        '
        Me.lblPosizione.AutoSize = True
        Me.lblPosizione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosizione.Location = New System.Drawing.Point(12, 106)
        Me.lblPosizione.Name = "lblPosizione"
        Me.lblPosizione.Size = New System.Drawing.Size(67, 16)
        Me.lblPosizione.TabIndex = 4
        Me.lblPosizione.Text = "Posizione"
        Me.lblPosizione.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtPosizione
        '
        Me.txtPosizione.BackColor = System.Drawing.Color.White
        Me.txtPosizione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosizione.Location = New System.Drawing.Point(12, 126)
        Me.txtPosizione.MaxLength = 20
        Me.txtPosizione.Name = "txtPosizione"
        Me.txtPosizione.Size = New System.Drawing.Size(129, 23)
        Me.txtPosizione.TabIndex = 5
        Me.txtPosizione.TabStop = False
        Me.txtPosizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmCausaliEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(518, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCausale)
        Me.Controls.Add(Me.lblCausale)
        Me.Controls.Add(Me.txtPosizione)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.cmbStato)
        Me.Controls.Add(Me.lblPosizione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCausaliEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbStato As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltitolo As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtCausale As System.Windows.Forms.TextBox
    Friend WithEvents lblCausale As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents lblPosizione As System.Windows.Forms.Label
    Friend WithEvents txtPosizione As System.Windows.Forms.TextBox
End Class
