<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCeiSystems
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

    'NOTA:  la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportCeiSystems))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.txtAppFolder = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.btnImporta = New System.Windows.Forms.Button()
        Me.btnSceltaCartella = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.lblLogTitolo = New System.Windows.Forms.Label()
        Me.chkAnno = New System.Windows.Forms.CheckBox()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pnlTop.Size = New System.Drawing.Size(478, 40)
        Me.pnlTop.TabIndex = 3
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
        Me.btnChiudi.Location = New System.Drawing.Point(434, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 1
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(478, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "IMPORT CEI SYSTEMS"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAppFolder
        '
        Me.txtAppFolder.BackColor = System.Drawing.Color.White
        Me.txtAppFolder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAppFolder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAppFolder.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtAppFolder.Location = New System.Drawing.Point(12, 76)
        Me.txtAppFolder.MaxLength = 0
        Me.txtAppFolder.Name = "txtAppFolder"
        Me.txtAppFolder.ReadOnly = True
        Me.txtAppFolder.Size = New System.Drawing.Size(412, 24)
        Me.txtAppFolder.TabIndex = 2
        Me.txtAppFolder.Text = "C:\CEI"
        Me.txtAppFolder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBarcode
        '
        Me.lblBarcode.AutoSize = True
        Me.lblBarcode.BackColor = System.Drawing.Color.Transparent
        Me.lblBarcode.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblBarcode.Location = New System.Drawing.Point(10, 53)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(243, 16)
        Me.lblBarcode.TabIndex = 1
        Me.lblBarcode.Text = "Percorso applicazione CEI Systems:"
        '
        'btnImporta
        '
        Me.btnImporta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImporta.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnImporta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImporta.FlatAppearance.BorderSize = 0
        Me.btnImporta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImporta.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnImporta.ForeColor = System.Drawing.Color.White
        Me.btnImporta.Location = New System.Drawing.Point(325, 531)
        Me.btnImporta.Name = "btnImporta"
        Me.btnImporta.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnImporta.Size = New System.Drawing.Size(140, 40)
        Me.btnImporta.TabIndex = 0
        Me.btnImporta.TabStop = False
        Me.btnImporta.Text = "&IMPORTA"
        Me.btnImporta.UseVisualStyleBackColor = False
        '
        'btnSceltaCartella
        '
        Me.btnSceltaCartella.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSceltaCartella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSceltaCartella.FlatAppearance.BorderSize = 0
        Me.btnSceltaCartella.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSceltaCartella.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSceltaCartella.ForeColor = System.Drawing.Color.White
        Me.btnSceltaCartella.Location = New System.Drawing.Point(430, 76)
        Me.btnSceltaCartella.Name = "btnSceltaCartella"
        Me.btnSceltaCartella.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSceltaCartella.Size = New System.Drawing.Size(36, 24)
        Me.btnSceltaCartella.TabIndex = 3
        Me.btnSceltaCartella.TabStop = False
        Me.btnSceltaCartella.Text = "..."
        Me.btnSceltaCartella.UseVisualStyleBackColor = False
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.BackColor = System.Drawing.Color.White
        Me.txtLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLog.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLog.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtLog.Location = New System.Drawing.Point(12, 132)
        Me.txtLog.MaxLength = 0
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(453, 365)
        Me.txtLog.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Log Import:"
        '
        'pBar
        '
        Me.pBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pBar.Location = New System.Drawing.Point(12, 503)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(453, 23)
        Me.pBar.TabIndex = 4
        '
        'lblLogTitolo
        '
        Me.lblLogTitolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLogTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblLogTitolo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblLogTitolo.Location = New System.Drawing.Point(12, 545)
        Me.lblLogTitolo.Name = "lblLogTitolo"
        Me.lblLogTitolo.Size = New System.Drawing.Size(306, 26)
        Me.lblLogTitolo.TabIndex = 1
        Me.lblLogTitolo.Text = "[data log]"
        '
        'chkAnno
        '
        Me.chkAnno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAnno.AutoSize = True
        Me.chkAnno.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.chkAnno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.chkAnno.Location = New System.Drawing.Point(346, 109)
        Me.chkAnno.Name = "chkAnno"
        Me.chkAnno.Size = New System.Drawing.Size(120, 20)
        Me.chkAnno.TabIndex = 5
        Me.chkAnno.Text = "Anno corrente"
        Me.chkAnno.UseVisualStyleBackColor = True
        '
        'frmImportCeiSystems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(478, 578)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkAnno)
        Me.Controls.Add(Me.btnSceltaCartella)
        Me.Controls.Add(Me.btnImporta)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.txtAppFolder)
        Me.Controls.Add(Me.lblLogTitolo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pBar)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportCeiSystems"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents txtAppFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents btnImporta As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnSceltaCartella As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblLogTitolo As System.Windows.Forms.Label
    Friend WithEvents chkAnno As CheckBox
End Class
