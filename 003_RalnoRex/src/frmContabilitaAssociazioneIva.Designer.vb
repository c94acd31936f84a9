<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContabilitaAssociazioneIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContabilitaAssociazioneIva))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.btnEsporta = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.imgView = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblElenco = New System.Windows.Forms.Label()
        Me.lbtTipoMovimenti = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.cmbIva = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnImpostIva = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnExport)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnStampa)
        Me.pnlTop.Controls.Add(Me.btnEsporta)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 3
        '
        'lblConnection
        '
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(378, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(470, 40)
        Me.lblConnection.TabIndex = 38
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExport.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(848, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(44, 40)
        Me.btnExport.TabIndex = 37
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(416, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix - Associazione Codici Iva"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.Transparent
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStampa.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnStampa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa.Image = CType(resources.GetObject("btnStampa.Image"), System.Drawing.Image)
        Me.btnStampa.Location = New System.Drawing.Point(892, 0)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(44, 40)
        Me.btnStampa.TabIndex = 24
        Me.btnStampa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'btnEsporta
        '
        Me.btnEsporta.BackColor = System.Drawing.Color.Transparent
        Me.btnEsporta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEsporta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEsporta.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEsporta.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnEsporta.FlatAppearance.BorderSize = 0
        Me.btnEsporta.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnEsporta.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnEsporta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEsporta.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsporta.Image = CType(resources.GetObject("btnEsporta.Image"), System.Drawing.Image)
        Me.btnEsporta.Location = New System.Drawing.Point(936, 0)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(44, 40)
        Me.btnEsporta.TabIndex = 23
        Me.btnEsporta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsporta.UseVisualStyleBackColor = False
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
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 16
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'dgDati
        '
        Me.dgDati.AllowUserToAddRows = False
        Me.dgDati.AllowUserToDeleteRows = False
        Me.dgDati.AllowUserToOrderColumns = True
        Me.dgDati.AllowUserToResizeColumns = False
        Me.dgDati.AllowUserToResizeRows = False
        Me.dgDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDati.BackgroundColor = System.Drawing.Color.White
        Me.dgDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDati.ColumnHeadersHeight = 32
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgView})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDati.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgDati.EnableHeadersVisualStyles = False
        Me.dgDati.GridColor = System.Drawing.Color.LightGray
        Me.dgDati.Location = New System.Drawing.Point(12, 125)
        Me.dgDati.Name = "dgDati"
        Me.dgDati.ReadOnly = True
        Me.dgDati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDati.RowHeadersVisible = False
        Me.dgDati.RowHeadersWidth = 32
        Me.dgDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDati.RowTemplate.Height = 32
        Me.dgDati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDati.ShowCellErrors = False
        Me.dgDati.ShowCellToolTips = False
        Me.dgDati.ShowEditingIcon = False
        Me.dgDati.ShowRowErrors = False
        Me.dgDati.Size = New System.Drawing.Size(1003, 631)
        Me.dgDati.TabIndex = 5
        '
        'imgView
        '
        Me.imgView.HeaderText = ""
        Me.imgView.Image = CType(resources.GetObject("imgView.Image"), System.Drawing.Image)
        Me.imgView.Name = "imgView"
        Me.imgView.ReadOnly = True
        Me.imgView.Width = 36
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'lblElenco
        '
        Me.lblElenco.AutoSize = True
        Me.lblElenco.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElenco.ForeColor = System.Drawing.Color.Black
        Me.lblElenco.Location = New System.Drawing.Point(9, 106)
        Me.lblElenco.Name = "lblElenco"
        Me.lblElenco.Size = New System.Drawing.Size(137, 14)
        Me.lblElenco.TabIndex = 4
        Me.lblElenco.Text = "Elenco item fatture:"
        Me.lblElenco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbtTipoMovimenti
        '
        Me.lbtTipoMovimenti.AutoSize = True
        Me.lbtTipoMovimenti.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbtTipoMovimenti.ForeColor = System.Drawing.Color.Black
        Me.lbtTipoMovimenti.Location = New System.Drawing.Point(12, 48)
        Me.lbtTipoMovimenti.Name = "lbtTipoMovimenti"
        Me.lbtTipoMovimenti.Size = New System.Drawing.Size(113, 14)
        Me.lbtTipoMovimenti.TabIndex = 0
        Me.lbtTipoMovimenti.Text = "Tipo Documento"
        Me.lbtTipoMovimenti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.Color.White
        Me.txtTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipo.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.txtTipo.Location = New System.Drawing.Point(12, 65)
        Me.txtTipo.MaxLength = 50
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(174, 27)
        Me.txtTipo.TabIndex = 1
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 311)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 35
        Me.picProgress.TabStop = False
        '
        'cmbIva
        '
        Me.cmbIva.AllowDrop = True
        Me.cmbIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIva.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold)
        Me.cmbIva.FormattingEnabled = True
        Me.cmbIva.Items.AddRange(New Object() {"Tutti", "Con Iva", "Senza Iva"})
        Me.cmbIva.Location = New System.Drawing.Point(192, 64)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.Size = New System.Drawing.Size(153, 28)
        Me.cmbIva.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(189, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Associazione Iva"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnImpostIva
        '
        Me.btnImpostIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnImpostIva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImpostIva.FlatAppearance.BorderSize = 0
        Me.btnImpostIva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImpostIva.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnImpostIva.ForeColor = System.Drawing.Color.White
        Me.btnImpostIva.Location = New System.Drawing.Point(885, 79)
        Me.btnImpostIva.Name = "btnImpostIva"
        Me.btnImpostIva.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.btnImpostIva.Size = New System.Drawing.Size(130, 40)
        Me.btnImpostIva.TabIndex = 36
        Me.btnImpostIva.Text = "&IMPOSTA IVA"
        Me.btnImpostIva.UseVisualStyleBackColor = False
        '
        'frmContabilitaAssociazioneIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnImpostIva)
        Me.Controls.Add(Me.cmbIva)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.lbtTipoMovimenti)
        Me.Controls.Add(Me.lblElenco)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContabilitaAssociazioneIva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Associazione Codice Iva"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents dgDati As System.Windows.Forms.DataGridView
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents btnEsporta As System.Windows.Forms.Button
    Friend WithEvents lblElenco As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lbtTipoMovimenti As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents imgView As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmbIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImpostIva As System.Windows.Forms.Button
End Class
