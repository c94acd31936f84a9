<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcconto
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcconto))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblFontSizeNumero = New System.Windows.Forms.Label()
        Me.txtImporto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescrizione = New System.Windows.Forms.ComboBox()
        Me.btnDescrizione = New System.Windows.Forms.Button()
        Me.btnImporto = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(522, 40)
        Me.pnlTop.TabIndex = 15
        '
        'lblTitolo
        '
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(428, 40)
        Me.lblTitolo.TabIndex = 1
        Me.lblTitolo.Text = "ACCONTO"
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
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(472, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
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
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(366, 262)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnOK.Size = New System.Drawing.Size(140, 40)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "&CONFERMA"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lblFontSizeNumero
        '
        Me.lblFontSizeNumero.AutoSize = True
        Me.lblFontSizeNumero.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFontSizeNumero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblFontSizeNumero.Location = New System.Drawing.Point(12, 115)
        Me.lblFontSizeNumero.Name = "lblFontSizeNumero"
        Me.lblFontSizeNumero.Size = New System.Drawing.Size(68, 16)
        Me.lblFontSizeNumero.TabIndex = 0
        Me.lblFontSizeNumero.Text = "IMPORTO"
        '
        'txtImporto
        '
        Me.txtImporto.BackColor = System.Drawing.Color.White
        Me.txtImporto.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.txtImporto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtImporto.Location = New System.Drawing.Point(12, 134)
        Me.txtImporto.MaxLength = 0
        Me.txtImporto.Name = "txtImporto"
        Me.txtImporto.Size = New System.Drawing.Size(159, 31)
        Me.txtImporto.TabIndex = 12
        Me.txtImporto.Text = "0,00"
        Me.txtImporto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "DESCRIZIONE"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescrizione.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrizione.FormattingEnabled = True
        Me.txtDescrizione.Items.AddRange(New Object() {"ACCONTO", "CAPARRA", "GIFTCARD", "CREDITO TAVOLO"})
        Me.txtDescrizione.Location = New System.Drawing.Point(12, 71)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(456, 31)
        Me.txtDescrizione.TabIndex = 1
        Me.txtDescrizione.Text = "ACCONTO"
        '
        'btnDescrizione
        '
        Me.btnDescrizione.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnDescrizione.BackgroundImage = CType(resources.GetObject("btnDescrizione.BackgroundImage"), System.Drawing.Image)
        Me.btnDescrizione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDescrizione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDescrizione.FlatAppearance.BorderSize = 0
        Me.btnDescrizione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDescrizione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescrizione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDescrizione.Location = New System.Drawing.Point(473, 66)
        Me.btnDescrizione.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDescrizione.Name = "btnDescrizione"
        Me.btnDescrizione.Size = New System.Drawing.Size(36, 36)
        Me.btnDescrizione.TabIndex = 16
        Me.btnDescrizione.TabStop = False
        Me.btnDescrizione.UseVisualStyleBackColor = False
        '
        'btnImporto
        '
        Me.btnImporto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnImporto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImporto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImporto.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnImporto.FlatAppearance.BorderSize = 0
        Me.btnImporto.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnImporto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnImporto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnImporto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImporto.Image = CType(resources.GetObject("btnImporto.Image"), System.Drawing.Image)
        Me.btnImporto.Location = New System.Drawing.Point(177, 129)
        Me.btnImporto.Name = "btnImporto"
        Me.btnImporto.Size = New System.Drawing.Size(36, 36)
        Me.btnImporto.TabIndex = 17
        Me.btnImporto.TabStop = False
        Me.btnImporto.UseVisualStyleBackColor = False
        '
        'frmAcconto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(522, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDescrizione)
        Me.Controls.Add(Me.btnImporto)
        Me.Controls.Add(Me.txtImporto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescrizione)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblFontSizeNumero)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcconto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lblFontSizeNumero As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents txtImporto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As System.Windows.Forms.ComboBox
    Friend WithEvents btnDescrizione As System.Windows.Forms.Button
    Friend WithEvents btnImporto As System.Windows.Forms.Button
End Class
