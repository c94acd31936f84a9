<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContabilitaPagamentiIncassi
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContabilitaPagamentiIncassi))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtCodiceDestinatario = New System.Windows.Forms.TextBox()
        Me.lblCodiceDestinatario = New System.Windows.Forms.Label()
        Me.txtDestinatario = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.dgScadenziario = New System.Windows.Forms.DataGridView()
        Me.lbalDataDal = New System.Windows.Forms.Label()
        Me.lblDataAl = New System.Windows.Forms.Label()
        Me.dtData1 = New System.Windows.Forms.DateTimePicker()
        Me.dtData2 = New System.Windows.Forms.DateTimePicker()
        Me.lblScadenze = New System.Windows.Forms.Label()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgScadenziario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(838, 40)
        Me.pnlTop.TabIndex = 12
        '
        'lblTitolo
        '
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(794, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RalveRix - Pagamento Incassi"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(794, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 1
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(686, 552)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(140, 40)
        Me.btnOK.TabIndex = 65
        Me.btnOK.Text = "&SALVA"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtCodiceDestinatario
        '
        Me.txtCodiceDestinatario.BackColor = System.Drawing.Color.LightYellow
        Me.txtCodiceDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceDestinatario.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCodiceDestinatario.Location = New System.Drawing.Point(284, 67)
        Me.txtCodiceDestinatario.MaxLength = 100
        Me.txtCodiceDestinatario.Name = "txtCodiceDestinatario"
        Me.txtCodiceDestinatario.ReadOnly = True
        Me.txtCodiceDestinatario.Size = New System.Drawing.Size(130, 22)
        Me.txtCodiceDestinatario.TabIndex = 4
        Me.txtCodiceDestinatario.TabStop = False
        '
        'lblCodiceDestinatario
        '
        Me.lblCodiceDestinatario.AutoSize = True
        Me.lblCodiceDestinatario.Location = New System.Drawing.Point(281, 49)
        Me.lblCodiceDestinatario.Name = "lblCodiceDestinatario"
        Me.lblCodiceDestinatario.Size = New System.Drawing.Size(52, 16)
        Me.lblCodiceDestinatario.TabIndex = 2
        Me.lblCodiceDestinatario.Text = "Codice"
        '
        'txtDestinatario
        '
        Me.txtDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestinatario.BackColor = System.Drawing.Color.LightYellow
        Me.txtDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestinatario.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtDestinatario.Location = New System.Drawing.Point(420, 67)
        Me.txtDestinatario.MaxLength = 100
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.ReadOnly = True
        Me.txtDestinatario.Size = New System.Drawing.Size(406, 22)
        Me.txtDestinatario.TabIndex = 5
        Me.txtDestinatario.TabStop = False
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Location = New System.Drawing.Point(417, 49)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(87, 16)
        Me.lblDestinatario.TabIndex = 3
        Me.lblDestinatario.Text = "Destinatario"
        '
        'dgScadenziario
        '
        Me.dgScadenziario.AllowUserToAddRows = False
        Me.dgScadenziario.AllowUserToDeleteRows = False
        Me.dgScadenziario.AllowUserToResizeColumns = False
        Me.dgScadenziario.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgScadenziario.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgScadenziario.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgScadenziario.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgScadenziario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgScadenziario.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgScadenziario.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgScadenziario.ColumnHeadersHeight = 25
        Me.dgScadenziario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgScadenziario.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgScadenziario.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgScadenziario.EnableHeadersVisualStyles = False
        Me.dgScadenziario.GridColor = System.Drawing.Color.Silver
        Me.dgScadenziario.Location = New System.Drawing.Point(12, 131)
        Me.dgScadenziario.MultiSelect = False
        Me.dgScadenziario.Name = "dgScadenziario"
        Me.dgScadenziario.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgScadenziario.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgScadenziario.RowHeadersWidth = 25
        Me.dgScadenziario.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgScadenziario.RowTemplate.Height = 25
        Me.dgScadenziario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgScadenziario.ShowCellErrors = False
        Me.dgScadenziario.ShowCellToolTips = False
        Me.dgScadenziario.ShowEditingIcon = False
        Me.dgScadenziario.ShowRowErrors = False
        Me.dgScadenziario.Size = New System.Drawing.Size(814, 418)
        Me.dgScadenziario.TabIndex = 2
        '
        'lbalDataDal
        '
        Me.lbalDataDal.AutoSize = True
        Me.lbalDataDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbalDataDal.ForeColor = System.Drawing.Color.Black
        Me.lbalDataDal.Location = New System.Drawing.Point(9, 49)
        Me.lbalDataDal.Name = "lbalDataDal"
        Me.lbalDataDal.Size = New System.Drawing.Size(62, 14)
        Me.lbalDataDal.TabIndex = 68
        Me.lbalDataDal.Text = "Data dal"
        Me.lbalDataDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDataAl
        '
        Me.lblDataAl.AutoSize = True
        Me.lblDataAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAl.ForeColor = System.Drawing.Color.Black
        Me.lblDataAl.Location = New System.Drawing.Point(145, 49)
        Me.lblDataAl.Name = "lblDataAl"
        Me.lblDataAl.Size = New System.Drawing.Size(54, 14)
        Me.lblDataAl.TabIndex = 71
        Me.lblDataAl.Text = "Data al"
        Me.lblDataAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtData1
        '
        Me.dtData1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData1.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData1.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData1.Location = New System.Drawing.Point(12, 67)
        Me.dtData1.Name = "dtData1"
        Me.dtData1.Size = New System.Drawing.Size(130, 22)
        Me.dtData1.TabIndex = 69
        '
        'dtData2
        '
        Me.dtData2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtData2.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData2.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData2.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtData2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData2.Location = New System.Drawing.Point(148, 67)
        Me.dtData2.Name = "dtData2"
        Me.dtData2.Size = New System.Drawing.Size(130, 22)
        Me.dtData2.TabIndex = 70
        '
        'lblScadenze
        '
        Me.lblScadenze.AutoSize = True
        Me.lblScadenze.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScadenze.ForeColor = System.Drawing.Color.Black
        Me.lblScadenze.Location = New System.Drawing.Point(9, 109)
        Me.lblScadenze.Name = "lblScadenze"
        Me.lblScadenze.Size = New System.Drawing.Size(75, 14)
        Me.lblScadenze.TabIndex = 68
        Me.lblScadenze.Text = "Scadenze:"
        Me.lblScadenze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.Black
        Me.lblTotale.Location = New System.Drawing.Point(701, 109)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(125, 14)
        Me.lblTotale.TabIndex = 68
        Me.lblTotale.Text = "Totale"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmContabilitaPagamentiIncassi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(838, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgScadenziario)
        Me.Controls.Add(Me.txtDestinatario)
        Me.Controls.Add(Me.lblDestinatario)
        Me.Controls.Add(Me.txtCodiceDestinatario)
        Me.Controls.Add(Me.lblCodiceDestinatario)
        Me.Controls.Add(Me.lblScadenze)
        Me.Controls.Add(Me.lblTotale)
        Me.Controls.Add(Me.lbalDataDal)
        Me.Controls.Add(Me.lblDataAl)
        Me.Controls.Add(Me.dtData1)
        Me.Controls.Add(Me.dtData2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContabilitaPagamentiIncassi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgScadenziario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents dgScadenziario As System.Windows.Forms.DataGridView
    Friend WithEvents txtCodiceDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiceDestinatario As System.Windows.Forms.Label
    Friend WithEvents txtDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents lblDestinatario As System.Windows.Forms.Label
    Friend WithEvents lbalDataDal As System.Windows.Forms.Label
    Friend WithEvents lblDataAl As System.Windows.Forms.Label
    Friend WithEvents dtData1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblScadenze As System.Windows.Forms.Label
    Friend WithEvents lblTotale As System.Windows.Forms.Label
End Class
