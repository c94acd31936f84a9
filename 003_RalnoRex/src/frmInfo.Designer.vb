<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.txtLicenza = New System.Windows.Forms.TextBox
        Me.lblCopyright = New System.Windows.Forms.LinkLabel
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblCopyR = New System.Windows.Forms.Label
        Me.lblRiproduzione = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.lblTitolo = New System.Windows.Forms.Label
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLicenza
        '
        Me.txtLicenza.BackColor = System.Drawing.Color.White
        Me.txtLicenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenza.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtLicenza.Location = New System.Drawing.Point(17, 62)
        Me.txtLicenza.Margin = New System.Windows.Forms.Padding(8)
        Me.txtLicenza.Multiline = True
        Me.txtLicenza.Name = "txtLicenza"
        Me.txtLicenza.ReadOnly = True
        Me.txtLicenza.Size = New System.Drawing.Size(484, 114)
        Me.txtLicenza.TabIndex = 2
        Me.txtLicenza.TabStop = False
        Me.txtLicenza.Text = "Software in Licenza d'uso: "
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCopyright.Location = New System.Drawing.Point(190, 248)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(160, 13)
        Me.lblCopyright.TabIndex = 3
        Me.lblCopyright.TabStop = True
        Me.lblCopyright.Text = "Copyright .CybeTra"
        '
        'tmrTimer
        '
        Me.tmrTimer.Enabled = True
        Me.tmrTimer.Interval = 5000
        '
        'lblCopyR
        '
        Me.lblCopyR.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyR.Location = New System.Drawing.Point(15, 193)
        Me.lblCopyR.Name = "lblCopyR"
        Me.lblCopyR.Size = New System.Drawing.Size(486, 26)
        Me.lblCopyR.TabIndex = 0
        Me.lblCopyR.Text = "Attenzione: il presente programma è tutelato dalle leggi sul copyright e dai trat" & _
            "tati internazionali."
        Me.lblCopyR.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRiproduzione
        '
        Me.lblRiproduzione.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiproduzione.Location = New System.Drawing.Point(17, 208)
        Me.lblRiproduzione.Name = "lblRiproduzione"
        Me.lblRiproduzione.Size = New System.Drawing.Size(484, 26)
        Me.lblRiproduzione.TabIndex = 0
        Me.lblRiproduzione.Text = "La riproduzione o la distribuzione non autorizzata di questo programma, o parte d" & _
            "i esso, sarà perseguibile civilmente e penalmente."
        Me.lblRiproduzione.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(518, 40)
        Me.pnlTop.TabIndex = 22
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(473, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 22
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(518, 40)
        Me.lblTitolo.TabIndex = 23
        Me.lblTitolo.Text = " RalveRix Management"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(518, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.txtLicenza)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblRiproduzione)
        Me.Controls.Add(Me.lblCopyR)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 280)
        Me.Name = "frmInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtLicenza As System.Windows.Forms.TextBox
    Friend WithEvents lblCopyright As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrTimer As System.Windows.Forms.Timer
    Friend WithEvents lblCopyR As System.Windows.Forms.Label
    Friend WithEvents lblRiproduzione As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
End Class
