<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestioneMessaggi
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGestioneMessaggi))
        Me.txtIdTav = New System.Windows.Forms.TextBox()
        Me.cmbReparto = New System.Windows.Forms.ComboBox()
        Me.lblRepStamp = New System.Windows.Forms.Label()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.cmbMessaggioPred = New System.Windows.Forms.ComboBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtIdTav
        '
        Me.txtIdTav.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtIdTav.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdTav.Location = New System.Drawing.Point(446, 83)
        Me.txtIdTav.Name = "txtIdTav"
        Me.txtIdTav.ReadOnly = True
        Me.txtIdTav.Size = New System.Drawing.Size(74, 26)
        Me.txtIdTav.TabIndex = 4
        Me.txtIdTav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIdTav.Visible = False
        '
        'cmbReparto
        '
        Me.cmbReparto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReparto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReparto.ForeColor = System.Drawing.Color.LightYellow
        Me.cmbReparto.FormattingEnabled = True
        Me.cmbReparto.Location = New System.Drawing.Point(12, 83)
        Me.cmbReparto.Name = "cmbReparto"
        Me.cmbReparto.Size = New System.Drawing.Size(328, 26)
        Me.cmbReparto.TabIndex = 15
        '
        'lblRepStamp
        '
        Me.lblRepStamp.AutoSize = True
        Me.lblRepStamp.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRepStamp.Location = New System.Drawing.Point(9, 62)
        Me.lblRepStamp.Name = "lblRepStamp"
        Me.lblRepStamp.Size = New System.Drawing.Size(192, 18)
        Me.lblRepStamp.TabIndex = 16
        Me.lblRepStamp.Text = "Reparto su cui Stampare"
        '
        'lblMessaggio
        '
        Me.lblMessaggio.AutoSize = True
        Me.lblMessaggio.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.Location = New System.Drawing.Point(12, 128)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(86, 18)
        Me.lblMessaggio.TabIndex = 18
        Me.lblMessaggio.Text = "Messaggio"
        '
        'cmbMessaggioPred
        '
        Me.cmbMessaggioPred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMessaggioPred.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMessaggioPred.ForeColor = System.Drawing.Color.LightYellow
        Me.cmbMessaggioPred.FormattingEnabled = True
        Me.cmbMessaggioPred.Location = New System.Drawing.Point(12, 149)
        Me.cmbMessaggioPred.Name = "cmbMessaggioPred"
        Me.cmbMessaggioPred.Size = New System.Drawing.Size(508, 26)
        Me.cmbMessaggioPred.TabIndex = 17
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
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 40)
        Me.pnlTop.TabIndex = 19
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
        Me.lblTitolo.Size = New System.Drawing.Size(438, 40)
        Me.lblTitolo.TabIndex = 23
        Me.lblTitolo.Text = "RalveRix - Gestione Messaggi"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(482, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 22
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnAnnulla
        '
        Me.btnAnnulla.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAnnulla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAnnulla.FlatAppearance.BorderSize = 0
        Me.btnAnnulla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnnulla.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.btnAnnulla.ForeColor = System.Drawing.Color.White
        Me.btnAnnulla.Location = New System.Drawing.Point(249, 192)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnAnnulla.Size = New System.Drawing.Size(130, 40)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "&ANNULLA"
        Me.btnAnnulla.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(390, 192)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnOK.Size = New System.Drawing.Size(130, 40)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&SALVA"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmGestioneMessaggi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(532, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.cmbMessaggioPred)
        Me.Controls.Add(Me.cmbReparto)
        Me.Controls.Add(Me.txtIdTav)
        Me.Controls.Add(Me.lblRepStamp)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 230)
        Me.Name = "frmGestioneMessaggi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Messaggi"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbReparto As System.Windows.Forms.ComboBox
    Friend WithEvents lblRepStamp As System.Windows.Forms.Label
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents cmbMessaggioPred As System.Windows.Forms.ComboBox
    Friend WithEvents txtIdTav As System.Windows.Forms.TextBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
End Class
