<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContabilitaScadenziario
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContabilitaScadenziario))
        Me.dtData2 = New System.Windows.Forms.DateTimePicker()
        Me.dtData1 = New System.Windows.Forms.DateTimePicker()
        Me.lblAl = New System.Windows.Forms.Label()
        Me.lblDal = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.txtRiferimento = New System.Windows.Forms.TextBox()
        Me.lblRiferimento = New System.Windows.Forms.Label()
        Me.cmbPagato = New System.Windows.Forms.ComboBox()
        Me.cmbTipoScadenziario = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.dgDati = New System.Windows.Forms.DataGridView()
        Me.imgSelect = New System.Windows.Forms.DataGridViewImageColumn()
        Me.chkSeleziona = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.id_doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataScadenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Riferimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoPagamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pagato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Day = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dtData2.Location = New System.Drawing.Point(148, 65)
        Me.dtData2.Name = "dtData2"
        Me.dtData2.Size = New System.Drawing.Size(130, 22)
        Me.dtData2.TabIndex = 3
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
        Me.dtData1.Location = New System.Drawing.Point(12, 65)
        Me.dtData1.Name = "dtData1"
        Me.dtData1.Size = New System.Drawing.Size(130, 22)
        Me.dtData1.TabIndex = 1
        '
        'lblAl
        '
        Me.lblAl.AutoSize = True
        Me.lblAl.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAl.ForeColor = System.Drawing.Color.Black
        Me.lblAl.Location = New System.Drawing.Point(145, 48)
        Me.lblAl.Name = "lblAl"
        Me.lblAl.Size = New System.Drawing.Size(54, 14)
        Me.lblAl.TabIndex = 2
        Me.lblAl.Text = "Data al"
        Me.lblAl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDal
        '
        Me.lblDal.AutoSize = True
        Me.lblDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDal.ForeColor = System.Drawing.Color.Black
        Me.lblDal.Location = New System.Drawing.Point(9, 48)
        Me.lblDal.Name = "lblDal"
        Me.lblDal.Size = New System.Drawing.Size(62, 14)
        Me.lblDal.TabIndex = 0
        Me.lblDal.Text = "Data dal"
        Me.lblDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnExport)
        Me.pnlTop.Controls.Add(Me.btnStampa)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnExportExcel)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 2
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
        Me.btnStampa.Location = New System.Drawing.Point(886, 0)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(44, 40)
        Me.btnStampa.TabIndex = 27
        Me.btnStampa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStampa.UseVisualStyleBackColor = False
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
        Me.lblTitolo.Size = New System.Drawing.Size(466, 40)
        Me.lblTitolo.TabIndex = 25
        Me.lblTitolo.Text = " RalveRix - Scadenziario"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportExcel
        '
        Me.btnExportExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExportExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExportExcel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnExportExcel.FlatAppearance.BorderSize = 0
        Me.btnExportExcel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnExportExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportExcel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnExportExcel.Image = CType(resources.GetObject("btnExportExcel.Image"), System.Drawing.Image)
        Me.btnExportExcel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnExportExcel.Location = New System.Drawing.Point(930, 0)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(50, 40)
        Me.btnExportExcel.TabIndex = 24
        Me.btnExportExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportExcel.UseVisualStyleBackColor = False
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
        Me.btnChiudi.TabIndex = 2
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'txtRiferimento
        '
        Me.txtRiferimento.BackColor = System.Drawing.Color.White
        Me.txtRiferimento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRiferimento.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimento.ForeColor = System.Drawing.Color.Black
        Me.txtRiferimento.Location = New System.Drawing.Point(472, 65)
        Me.txtRiferimento.MaxLength = 0
        Me.txtRiferimento.Name = "txtRiferimento"
        Me.txtRiferimento.Size = New System.Drawing.Size(333, 22)
        Me.txtRiferimento.TabIndex = 8
        '
        'lblRiferimento
        '
        Me.lblRiferimento.AutoSize = True
        Me.lblRiferimento.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiferimento.ForeColor = System.Drawing.Color.Black
        Me.lblRiferimento.Location = New System.Drawing.Point(472, 47)
        Me.lblRiferimento.Name = "lblRiferimento"
        Me.lblRiferimento.Size = New System.Drawing.Size(122, 14)
        Me.lblRiferimento.TabIndex = 4
        Me.lblRiferimento.Text = "Cliente/Fornitore"
        Me.lblRiferimento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPagato
        '
        Me.cmbPagato.AllowDrop = True
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"No", "Si", "Tutti"})
        Me.cmbPagato.Location = New System.Drawing.Point(811, 65)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(120, 22)
        Me.cmbPagato.TabIndex = 7
        '
        'cmbTipoScadenziario
        '
        Me.cmbTipoScadenziario.AllowDrop = True
        Me.cmbTipoScadenziario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoScadenziario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTipoScadenziario.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoScadenziario.FormattingEnabled = True
        Me.cmbTipoScadenziario.Items.AddRange(New Object() {"Clienti", "Fornitori"})
        Me.cmbTipoScadenziario.Location = New System.Drawing.Point(284, 65)
        Me.cmbTipoScadenziario.Name = "cmbTipoScadenziario"
        Me.cmbTipoScadenziario.Size = New System.Drawing.Size(182, 22)
        Me.cmbTipoScadenziario.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(808, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Pagato"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.Black
        Me.lblTipo.Location = New System.Drawing.Point(281, 48)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(124, 14)
        Me.lblTipo.TabIndex = 6
        Me.lblTipo.Text = "Tipo Scadenziario"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgDati
        '
        Me.dgDati.AllowUserToAddRows = False
        Me.dgDati.AllowUserToDeleteRows = False
        Me.dgDati.AllowUserToOrderColumns = True
        Me.dgDati.AllowUserToResizeColumns = False
        Me.dgDati.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDati.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgDati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDati.BackgroundColor = System.Drawing.Color.White
        Me.dgDati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDati.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDati.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgDati.ColumnHeadersHeight = 36
        Me.dgDati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgSelect, Me.chkSeleziona, Me.id_doc, Me.TipoDocumento, Me.Data, Me.DataScadenza, Me.Numero, Me.IdCliente, Me.Riferimento, Me.TipoPagamento, Me.Totale, Me.Pagato, Me.Day})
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
        Me.dgDati.Location = New System.Drawing.Point(12, 98)
        Me.dgDati.MultiSelect = False
        Me.dgDati.Name = "dgDati"
        Me.dgDati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDati.RowHeadersVisible = False
        Me.dgDati.RowHeadersWidth = 36
        Me.dgDati.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDati.RowTemplate.Height = 36
        Me.dgDati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDati.ShowCellErrors = False
        Me.dgDati.ShowCellToolTips = False
        Me.dgDati.ShowEditingIcon = False
        Me.dgDati.ShowRowErrors = False
        Me.dgDati.Size = New System.Drawing.Size(1000, 658)
        Me.dgDati.TabIndex = 0
        '
        'imgSelect
        '
        Me.imgSelect.HeaderText = ""
        Me.imgSelect.Image = CType(resources.GetObject("imgSelect.Image"), System.Drawing.Image)
        Me.imgSelect.Name = "imgSelect"
        Me.imgSelect.ReadOnly = True
        Me.imgSelect.Visible = False
        Me.imgSelect.Width = 32
        '
        'chkSeleziona
        '
        Me.chkSeleziona.HeaderText = ""
        Me.chkSeleziona.Name = "chkSeleziona"
        Me.chkSeleziona.Visible = False
        Me.chkSeleziona.Width = 32
        '
        'id_doc
        '
        Me.id_doc.HeaderText = "id_doc"
        Me.id_doc.Name = "id_doc"
        Me.id_doc.ReadOnly = True
        Me.id_doc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_doc.Visible = False
        '
        'TipoDocumento
        '
        Me.TipoDocumento.HeaderText = "Documento"
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.ReadOnly = True
        Me.TipoDocumento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TipoDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TipoDocumento.Width = 150
        '
        'Data
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Data.DefaultCellStyle = DataGridViewCellStyle3
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataScadenza
        '
        DataGridViewCellStyle4.Format = "d"
        Me.DataScadenza.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataScadenza.HeaderText = "Data Scadenza"
        Me.DataScadenza.Name = "DataScadenza"
        Me.DataScadenza.ReadOnly = True
        Me.DataScadenza.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataScadenza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataScadenza.Width = 150
        '
        'Numero
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Numero.DefaultCellStyle = DataGridViewCellStyle5
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Numero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Numero.Width = 160
        '
        'IdCliente
        '
        Me.IdCliente.HeaderText = "Codice"
        Me.IdCliente.Name = "IdCliente"
        Me.IdCliente.ReadOnly = True
        Me.IdCliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IdCliente.Visible = False
        '
        'Riferimento
        '
        Me.Riferimento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Riferimento.HeaderText = "Riferimento"
        Me.Riferimento.Name = "Riferimento"
        Me.Riferimento.ReadOnly = True
        Me.Riferimento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TipoPagamento
        '
        Me.TipoPagamento.HeaderText = "Pagamento"
        Me.TipoPagamento.Name = "TipoPagamento"
        Me.TipoPagamento.ReadOnly = True
        Me.TipoPagamento.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TipoPagamento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TipoPagamento.Visible = False
        Me.TipoPagamento.Width = 150
        '
        'Totale
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Totale.DefaultCellStyle = DataGridViewCellStyle6
        Me.Totale.HeaderText = "Totale"
        Me.Totale.Name = "Totale"
        Me.Totale.ReadOnly = True
        Me.Totale.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Totale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Totale.Width = 120
        '
        'Pagato
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Pagato.DefaultCellStyle = DataGridViewCellStyle9
        Me.Pagato.HeaderText = "Pagato"
        Me.Pagato.Name = "Pagato"
        Me.Pagato.ReadOnly = True
        Me.Pagato.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Pagato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Pagato.Width = 70
        '
        'Day
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Day.DefaultCellStyle = DataGridViewCellStyle7
        Me.Day.HeaderText = "Day"
        Me.Day.Name = "Day"
        Me.Day.ReadOnly = True
        Me.Day.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Day.Width = 60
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
        Me.btnExport.Location = New System.Drawing.Point(842, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(44, 40)
        Me.btnExport.TabIndex = 29
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(475, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(367, 40)
        Me.lblConnection.TabIndex = 30
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmContabilitaScadenziario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtRiferimento)
        Me.Controls.Add(Me.lblRiferimento)
        Me.Controls.Add(Me.dtData2)
        Me.Controls.Add(Me.cmbPagato)
        Me.Controls.Add(Me.dgDati)
        Me.Controls.Add(Me.cmbTipoScadenziario)
        Me.Controls.Add(Me.dtData1)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.lblDal)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContabilitaScadenziario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Scadenziario"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDal As System.Windows.Forms.Label
    Friend WithEvents dtData1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAl As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents dgDati As System.Windows.Forms.DataGridView
    Friend WithEvents lblRiferimento As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents cmbTipoScadenziario As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents txtRiferimento As System.Windows.Forms.TextBox
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents cmbPagato As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents imgSelect As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents chkSeleziona As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents id_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataScadenza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Riferimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoPagamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pagato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblConnection As System.Windows.Forms.Label
End Class
