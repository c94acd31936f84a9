Partial Class frmClientiFatturaManuale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientiFatturaManuale))
        Me.dgArticoli = New System.Windows.Forms.DataGridView()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_ddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDestinatario = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNumeroRegistrazione = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.cmbNaturaIva = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbIvaArticoli = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAnagraficaClienti = New System.Windows.Forms.Button()
        Me.cmbRegistro = New System.Windows.Forms.ComboBox()
        Me.lblCausale = New System.Windows.Forms.Label()
        Me.btnRicercaDestinatario = New System.Windows.Forms.Button()
        Me.txtTipoDocumento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbRiferimenti = New System.Windows.Forms.GroupBox()
        Me.cmbTipoPagamento = New System.Windows.Forms.ComboBox()
        Me.cmbTipoFattura = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnNoContab = New System.Windows.Forms.Button()
        Me.cmbPagato = New System.Windows.Forms.ComboBox()
        Me.lblPagato = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbDatiContabili = New System.Windows.Forms.GroupBox()
        Me.txtTotale = New System.Windows.Forms.TextBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.txtImponibile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.cSerialPortBarcode = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.txtPartitaIva = New System.Windows.Forms.TextBox()
        Me.txtEmailPec = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodiceDestinatario = New System.Windows.Forms.TextBox()
        Me.txtCodFiscale = New System.Windows.Forms.TextBox()
        Me.txtCIG = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCUP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnLibero = New System.Windows.Forms.Button()
        Me.btnCercaArticolo = New System.Windows.Forms.Button()
        Me.tsbNuovo = New System.Windows.Forms.ToolStripButton()
        Me.tsbApri = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalva = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbStampa = New System.Windows.Forms.ToolStripButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnRicerca = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnIncludiDocumento = New System.Windows.Forms.Button()
        Me.btnMovimentiContabili = New System.Windows.Forms.Button()
        Me.btnIncludiDDT = New System.Windows.Forms.Button()
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDati.SuspendLayout()
        Me.gbRiferimenti.SuspendLayout()
        Me.gbDatiContabili.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgArticoli
        '
        Me.dgArticoli.AllowUserToAddRows = False
        Me.dgArticoli.AllowUserToDeleteRows = False
        Me.dgArticoli.AllowUserToOrderColumns = True
        Me.dgArticoli.AllowUserToResizeColumns = False
        Me.dgArticoli.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgArticoli.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgArticoli.BackgroundColor = System.Drawing.Color.White
        Me.dgArticoli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgArticoli.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgArticoli.ColumnHeadersHeight = 35
        Me.dgArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgArticoli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.Codice, Me.Descrizione, Me.Quantita, Me.UM, Me.PrezzoV, Me.Iva, Me.Importo, Me.id_ddt})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgArticoli.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgArticoli.EnableHeadersVisualStyles = False
        Me.dgArticoli.GridColor = System.Drawing.Color.LightGray
        Me.dgArticoli.Location = New System.Drawing.Point(12, 261)
        Me.dgArticoli.MultiSelect = False
        Me.dgArticoli.Name = "dgArticoli"
        Me.dgArticoli.ReadOnly = False
        Me.dgArticoli.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgArticoli.RowHeadersVisible = False
        Me.dgArticoli.RowHeadersWidth = 32
        Me.dgArticoli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgArticoli.RowTemplate.Height = 40
        Me.dgArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgArticoli.ShowCellErrors = False
        Me.dgArticoli.ShowCellToolTips = False
        Me.dgArticoli.ShowEditingIcon = False
        Me.dgArticoli.ShowRowErrors = False
        Me.dgArticoli.Size = New System.Drawing.Size(961, 413)
        Me.dgArticoli.TabIndex = 4
        '
        'imgScelta
        '
        Me.imgScelta.HeaderText = ""
        Me.imgScelta.Image = My.Resources.Resources.icon_delete
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.ReadOnly = True
        Me.imgScelta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imgScelta.Width = 49
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        '
        'id_art
        '
        Me.id_art.HeaderText = "id_art"
        Me.id_art.Name = "id_art"
        Me.id_art.ReadOnly = True
        Me.id_art.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_art.Visible = False
        '
        'Codice
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.DefaultCellStyle = DataGridViewCellStyle4
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.ReadOnly = True
        Me.Codice.Visible = False
        Me.Codice.Width = 160
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descrizione.HeaderText = "Descrizione Articolo"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Quantita
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle5
        Me.Quantita.HeaderText = "Quantità"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = False
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UM
        '
        Me.UM.HeaderText = "UM"
        Me.UM.MaxInputLength = 10
        Me.UM.Name = "UM"
        Me.UM.ReadOnly = True
        Me.UM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UM.Width = 60
        '
        'PrezzoV
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoV.DefaultCellStyle = DataGridViewCellStyle6
        Me.PrezzoV.HeaderText = "Prezzo"
        Me.PrezzoV.Name = "PrezzoV"
        Me.PrezzoV.ReadOnly = False
        Me.PrezzoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PrezzoV.Width = 120
        '
        'Iva
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle7
        Me.Iva.HeaderText = "Iva%"
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = False
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iva.Width = 60
        '
        'Importo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle8
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Width = 120
        '
        'id_ddt
        '
        Me.id_ddt.HeaderText = "id_ddt"
        Me.id_ddt.Name = "id_ddt"
        Me.id_ddt.ReadOnly = True
        Me.id_ddt.Visible = False
        '
        'txtDestinatario
        '
        Me.txtDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestinatario.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestinatario.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinatario.Location = New System.Drawing.Point(548, 33)
        Me.txtDestinatario.MaxLength = 100
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.ReadOnly = True
        Me.txtDestinatario.Size = New System.Drawing.Size(186, 27)
        Me.txtDestinatario.TabIndex = 9
        Me.txtDestinatario.TabStop = False
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinatario.ForeColor = System.Drawing.Color.Black
        Me.lblDestinatario.Location = New System.Drawing.Point(545, 15)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(52, 16)
        Me.lblDestinatario.TabIndex = 8
        Me.lblDestinatario.Text = "Cliente"
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(165, 34)
        Me.txtNumero.MaxLength = 0
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(80, 27)
        Me.txtNumero.TabIndex = 3
        Me.txtNumero.TabStop = False
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtData
        '
        Me.dtData.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtData.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtData.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData.Location = New System.Drawing.Point(12, 34)
        Me.dtData.Name = "dtData"
        Me.dtData.Size = New System.Drawing.Size(147, 27)
        Me.dtData.TabIndex = 1
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Black
        Me.lblData.Location = New System.Drawing.Point(9, 15)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(38, 16)
        Me.lblData.TabIndex = 0
        Me.lblData.Text = "Data"
        '
        'lblNumeroRegistrazione
        '
        Me.lblNumeroRegistrazione.AutoSize = True
        Me.lblNumeroRegistrazione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroRegistrazione.ForeColor = System.Drawing.Color.Black
        Me.lblNumeroRegistrazione.Location = New System.Drawing.Point(162, 15)
        Me.lblNumeroRegistrazione.Name = "lblNumeroRegistrazione"
        Me.lblNumeroRegistrazione.Size = New System.Drawing.Size(76, 16)
        Me.lblNumeroRegistrazione.TabIndex = 2
        Me.lblNumeroRegistrazione.Text = "N° Fattura"
        '
        'gbDati
        '
        Me.gbDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDati.Controls.Add(Me.cmbNaturaIva)
        Me.gbDati.Controls.Add(Me.Label12)
        Me.gbDati.Controls.Add(Me.cmbIvaArticoli)
        Me.gbDati.Controls.Add(Me.Label11)
        Me.gbDati.Controls.Add(Me.btnAnagraficaClienti)
        Me.gbDati.Controls.Add(Me.cmbRegistro)
        Me.gbDati.Controls.Add(Me.lblCausale)
        Me.gbDati.Controls.Add(Me.btnRicercaDestinatario)
        Me.gbDati.Controls.Add(Me.dtData)
        Me.gbDati.Controls.Add(Me.txtNumero)
        Me.gbDati.Controls.Add(Me.txtTipoDocumento)
        Me.gbDati.Controls.Add(Me.txtDestinatario)
        Me.gbDati.Controls.Add(Me.lblData)
        Me.gbDati.Controls.Add(Me.lblDestinatario)
        Me.gbDati.Controls.Add(Me.lblNumeroRegistrazione)
        Me.gbDati.Controls.Add(Me.Label2)
        Me.gbDati.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbDati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDati.Location = New System.Drawing.Point(12, 98)
        Me.gbDati.Name = "gbDati"
        Me.gbDati.Size = New System.Drawing.Size(1003, 71)
        Me.gbDati.TabIndex = 0
        Me.gbDati.TabStop = False
        Me.gbDati.Text = "Dati"
        '
        'cmbNaturaIva
        '
        Me.cmbNaturaIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNaturaIva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNaturaIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNaturaIva.FormattingEnabled = True
        Me.cmbNaturaIva.Items.AddRange(New Object() {"N1", "N2.1", "N2.2", "N3.1", "N3.2", "N3.3", "N3.4", "N3.5", "N3.6", "N4", "N5", "N6.1", "N6.2", "N6.3", "N6.4", "N6.5", "N6.6", "N6.7", "N6.8", "N6.9", "N7"})
        Me.cmbNaturaIva.Location = New System.Drawing.Point(909, 34)
        Me.cmbNaturaIva.Name = "cmbNaturaIva"
        Me.cmbNaturaIva.Size = New System.Drawing.Size(88, 26)
        Me.cmbNaturaIva.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(906, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Natura Iva 0"
        '
        'cmbIvaArticoli
        '
        Me.cmbIvaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIvaArticoli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaArticoli.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIvaArticoli.FormattingEnabled = True
        Me.cmbIvaArticoli.Items.AddRange(New Object() {"Esclusa", "Inclusa"})
        Me.cmbIvaArticoli.Location = New System.Drawing.Point(824, 34)
        Me.cmbIvaArticoli.Name = "cmbIvaArticoli"
        Me.cmbIvaArticoli.Size = New System.Drawing.Size(79, 26)
        Me.cmbIvaArticoli.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(821, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Iva Articoli"
        '
        'btnAnagraficaClienti
        '
        Me.btnAnagraficaClienti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnagraficaClienti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAnagraficaClienti.BackgroundImage = CType(resources.GetObject("btnAnagraficaClienti.BackgroundImage"), System.Drawing.Image)
        Me.btnAnagraficaClienti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAnagraficaClienti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnagraficaClienti.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnAnagraficaClienti.FlatAppearance.BorderSize = 0
        Me.btnAnagraficaClienti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnagraficaClienti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnagraficaClienti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnagraficaClienti.Location = New System.Drawing.Point(740, 24)
        Me.btnAnagraficaClienti.Name = "btnAnagraficaClienti"
        Me.btnAnagraficaClienti.Size = New System.Drawing.Size(36, 36)
        Me.btnAnagraficaClienti.TabIndex = 10
        Me.btnAnagraficaClienti.TabStop = False
        Me.btnAnagraficaClienti.UseVisualStyleBackColor = False
        '
        'cmbRegistro
        '
        Me.cmbRegistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegistro.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegistro.ForeColor = System.Drawing.Color.Black
        Me.cmbRegistro.FormattingEnabled = True
        Me.cmbRegistro.Items.AddRange(New Object() {"", "/A", "/B", "/C", "/D", "/E", "/F", "/G", "/H", "/I", "/L", "/M", "/N", "/O", "/P", "/Q", "/R", "/S", "/T", "/U", "/V", "/X", "/Y", "/W", "/Z", "/PA", " CA", "-01", "-02", "-03", "-04", "-05", "-06", "-07", "-08", "-09"})
        Me.cmbRegistro.Location = New System.Drawing.Point(251, 34)
        Me.cmbRegistro.Name = "cmbRegistro"
        Me.cmbRegistro.Size = New System.Drawing.Size(58, 26)
        Me.cmbRegistro.TabIndex = 5
        '
        'lblCausale
        '
        Me.lblCausale.AutoSize = True
        Me.lblCausale.BackColor = System.Drawing.Color.Transparent
        Me.lblCausale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausale.ForeColor = System.Drawing.Color.Black
        Me.lblCausale.Location = New System.Drawing.Point(312, 14)
        Me.lblCausale.Name = "lblCausale"
        Me.lblCausale.Size = New System.Drawing.Size(114, 16)
        Me.lblCausale.TabIndex = 6
        Me.lblCausale.Text = "Tipo Documento"
        '
        'btnRicercaDestinatario
        '
        Me.btnRicercaDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaDestinatario.BackgroundImage = CType(resources.GetObject("btnRicercaDestinatario.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaDestinatario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaDestinatario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaDestinatario.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaDestinatario.FlatAppearance.BorderSize = 0
        Me.btnRicercaDestinatario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaDestinatario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaDestinatario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaDestinatario.Location = New System.Drawing.Point(782, 24)
        Me.btnRicercaDestinatario.Name = "btnRicercaDestinatario"
        Me.btnRicercaDestinatario.Size = New System.Drawing.Size(36, 36)
        Me.btnRicercaDestinatario.TabIndex = 11
        Me.btnRicercaDestinatario.TabStop = False
        Me.btnRicercaDestinatario.UseVisualStyleBackColor = False
        '
        'txtTipoDocumento
        '
        Me.txtTipoDocumento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTipoDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDocumento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDocumento.Location = New System.Drawing.Point(315, 33)
        Me.txtTipoDocumento.MaxLength = 100
        Me.txtTipoDocumento.Name = "txtTipoDocumento"
        Me.txtTipoDocumento.ReadOnly = True
        Me.txtTipoDocumento.Size = New System.Drawing.Size(227, 27)
        Me.txtTipoDocumento.TabIndex = 5
        Me.txtTipoDocumento.TabStop = False
        Me.txtTipoDocumento.Text = "FATTURA DI VENDITA"
        Me.txtTipoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(248, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Registro"
        '
        'gbRiferimenti
        '
        Me.gbRiferimenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRiferimenti.Controls.Add(Me.cmbTipoPagamento)
        Me.gbRiferimenti.Controls.Add(Me.cmbTipoFattura)
        Me.gbRiferimenti.Controls.Add(Me.Label13)
        Me.gbRiferimenti.Controls.Add(Me.btnNoContab)
        Me.gbRiferimenti.Controls.Add(Me.cmbPagato)
        Me.gbRiferimenti.Controls.Add(Me.lblPagato)
        Me.gbRiferimenti.Controls.Add(Me.txtNote)
        Me.gbRiferimenti.Controls.Add(Me.Label9)
        Me.gbRiferimenti.Controls.Add(Me.Label3)
        Me.gbRiferimenti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbRiferimenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRiferimenti.Location = New System.Drawing.Point(12, 680)
        Me.gbRiferimenti.Name = "gbRiferimenti"
        Me.gbRiferimenti.Size = New System.Drawing.Size(611, 81)
        Me.gbRiferimenti.TabIndex = 2
        Me.gbRiferimenti.TabStop = False
        Me.gbRiferimenti.Text = "Pagamento"
        '
        'cmbTipoPagamento
        '
        Me.cmbTipoPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPagamento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPagamento.FormattingEnabled = True
        Me.cmbTipoPagamento.Items.AddRange(New Object() {"Immediata", "Differita"})
        Me.cmbTipoPagamento.Location = New System.Drawing.Point(6, 43)
        Me.cmbTipoPagamento.Name = "cmbTipoPagamento"
        Me.cmbTipoPagamento.Size = New System.Drawing.Size(204, 26)
        Me.cmbTipoPagamento.TabIndex = 2
        '
        'cmbTipoFattura
        '
        Me.cmbTipoFattura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFattura.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoFattura.FormattingEnabled = True
        Me.cmbTipoFattura.Items.AddRange(New Object() {"IMMEDIATA", "DIFFERITA", "TD27 AUTOCONSUMO", "TD20 AUTOCONSUMO", "TD19 AUTOCONSUMO", "TD18 AUTOCONSUMO", "TD17 AUTOCONSUMO", "TD16 REVCHANGE INT", "TD26 CESSIONE DEI BENI"})
        Me.cmbTipoFattura.Location = New System.Drawing.Point(216, 43)
        Me.cmbTipoFattura.Name = "cmbTipoFattura"
        Me.cmbTipoFattura.Size = New System.Drawing.Size(187, 26)
        Me.cmbTipoFattura.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(213, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Tipo Fattura"
        '
        'btnNoContab
        '
        Me.btnNoContab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoContab.BackColor = System.Drawing.Color.Transparent
        Me.btnNoContab.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNoContab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoContab.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnNoContab.FlatAppearance.BorderSize = 0
        Me.btnNoContab.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNoContab.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNoContab.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNoContab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNoContab.Image = CType(resources.GetObject("btnNoContab.Image"), System.Drawing.Image)
        Me.btnNoContab.Location = New System.Drawing.Point(575, 9)
        Me.btnNoContab.Name = "btnNoContab"
        Me.btnNoContab.Size = New System.Drawing.Size(32, 32)
        Me.btnNoContab.TabIndex = 0
        Me.btnNoContab.TabStop = False
        Me.btnNoContab.UseVisualStyleBackColor = False
        '
        'cmbPagato
        '
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbPagato.Location = New System.Drawing.Point(409, 43)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(51, 26)
        Me.cmbPagato.TabIndex = 6
        '
        'lblPagato
        '
        Me.lblPagato.AutoSize = True
        Me.lblPagato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagato.ForeColor = System.Drawing.Color.Black
        Me.lblPagato.Location = New System.Drawing.Point(406, 23)
        Me.lblPagato.Name = "lblPagato"
        Me.lblPagato.Size = New System.Drawing.Size(53, 16)
        Me.lblPagato.TabIndex = 5
        Me.lblPagato.Text = "Pagato"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(466, 42)
        Me.txtNote.MaxLength = 100
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(139, 27)
        Me.txtNote.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(465, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Note"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Tipo Pagamento"
        '
        'tInfo
        '
        Me.tInfo.AutoPopDelay = 2000
        Me.tInfo.InitialDelay = 100
        Me.tInfo.IsBalloon = True
        Me.tInfo.ReshowDelay = 50
        Me.tInfo.ShowAlways = True
        Me.tInfo.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tInfo.ToolTipTitle = "Info - NetFatt"
        '
        'gbDatiContabili
        '
        Me.gbDatiContabili.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDatiContabili.Controls.Add(Me.txtTotale)
        Me.gbDatiContabili.Controls.Add(Me.lblTotale)
        Me.gbDatiContabili.Controls.Add(Me.txtIva)
        Me.gbDatiContabili.Controls.Add(Me.txtImponibile)
        Me.gbDatiContabili.Controls.Add(Me.Label1)
        Me.gbDatiContabili.Controls.Add(Me.lblIva)
        Me.gbDatiContabili.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDatiContabili.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDatiContabili.Location = New System.Drawing.Point(629, 680)
        Me.gbDatiContabili.Name = "gbDatiContabili"
        Me.gbDatiContabili.Size = New System.Drawing.Size(386, 81)
        Me.gbDatiContabili.TabIndex = 3
        Me.gbDatiContabili.TabStop = False
        Me.gbDatiContabili.Text = "Totale Fattura"
        '
        'txtTotale
        '
        Me.txtTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotale.BackColor = System.Drawing.Color.White
        Me.txtTotale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtTotale.Location = New System.Drawing.Point(260, 42)
        Me.txtTotale.MaxLength = 10
        Me.txtTotale.Name = "txtTotale"
        Me.txtTotale.ReadOnly = True
        Me.txtTotale.Size = New System.Drawing.Size(115, 27)
        Me.txtTotale.TabIndex = 5
        Me.txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.Black
        Me.lblTotale.Location = New System.Drawing.Point(260, 24)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(115, 16)
        Me.lblTotale.TabIndex = 4
        Me.lblTotale.Text = "Totale"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtIva
        '
        Me.txtIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIva.BackColor = System.Drawing.Color.White
        Me.txtIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIva.Location = New System.Drawing.Point(139, 42)
        Me.txtIva.MaxLength = 10
        Me.txtIva.Name = "txtIva"
        Me.txtIva.ReadOnly = True
        Me.txtIva.Size = New System.Drawing.Size(115, 27)
        Me.txtIva.TabIndex = 3
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImponibile
        '
        Me.txtImponibile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImponibile.BackColor = System.Drawing.Color.White
        Me.txtImponibile.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImponibile.Location = New System.Drawing.Point(18, 42)
        Me.txtImponibile.MaxLength = 10
        Me.txtImponibile.Name = "txtImponibile"
        Me.txtImponibile.ReadOnly = True
        Me.txtImponibile.Size = New System.Drawing.Size(115, 27)
        Me.txtImponibile.TabIndex = 1
        Me.txtImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(139, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Iva"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIva
        '
        Me.lblIva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.ForeColor = System.Drawing.Color.Black
        Me.lblIva.Location = New System.Drawing.Point(18, 23)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(115, 16)
        Me.lblIva.TabIndex = 0
        Me.lblIva.Text = "Imponibile"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnElimina
        '
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnElimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElimina.FlatAppearance.BorderSize = 0
        Me.btnElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElimina.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnElimina.ForeColor = System.Drawing.Color.White
        Me.btnElimina.Location = New System.Drawing.Point(435, 51)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnElimina.Size = New System.Drawing.Size(130, 41)
        Me.btnElimina.TabIndex = 8
        Me.btnElimina.Text = "&ELIMINA"
        Me.btnElimina.UseVisualStyleBackColor = False
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(576, 51)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa.Size = New System.Drawing.Size(130, 41)
        Me.btnStampa.TabIndex = 9
        Me.btnStampa.Text = "&STAMPA"
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'cSerialPortBarcode
        '
        Me.cSerialPortBarcode.PortName = "COM2"
        Me.cSerialPortBarcode.ReadBufferSize = 8192
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtNazione)
        Me.GroupBox2.Controls.Add(Me.txtPartitaIva)
        Me.GroupBox2.Controls.Add(Me.txtEmailPec)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtCodiceDestinatario)
        Me.GroupBox2.Controls.Add(Me.txtCodFiscale)
        Me.GroupBox2.Controls.Add(Me.txtCIG)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtCUP)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1003, 83)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fattura Elettronica"
        '
        'txtNazione
        '
        Me.txtNazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNazione.Location = New System.Drawing.Point(6, 41)
        Me.txtNazione.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNazione.MaxLength = 2
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.Size = New System.Drawing.Size(30, 27)
        Me.txtNazione.TabIndex = 1
        Me.txtNazione.TabStop = False
        Me.txtNazione.Text = "IT"
        Me.txtNazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPartitaIva
        '
        Me.txtPartitaIva.BackColor = System.Drawing.Color.White
        Me.txtPartitaIva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartitaIva.Location = New System.Drawing.Point(35, 41)
        Me.txtPartitaIva.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPartitaIva.MaxLength = 11
        Me.txtPartitaIva.Name = "txtPartitaIva"
        Me.txtPartitaIva.Size = New System.Drawing.Size(145, 27)
        Me.txtPartitaIva.TabIndex = 2
        Me.txtPartitaIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmailPec
        '
        Me.txtEmailPec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailPec.BackColor = System.Drawing.Color.White
        Me.txtEmailPec.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailPec.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPec.Location = New System.Drawing.Point(548, 41)
        Me.txtEmailPec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailPec.MaxLength = 100
        Me.txtEmailPec.Name = "txtEmailPec"
        Me.txtEmailPec.Size = New System.Drawing.Size(186, 27)
        Me.txtEmailPec.TabIndex = 8
        Me.txtEmailPec.TabStop = False
        Me.txtEmailPec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(548, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Email/Pec"
        '
        'txtCodiceDestinatario
        '
        Me.txtCodiceDestinatario.BackColor = System.Drawing.Color.White
        Me.txtCodiceDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceDestinatario.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceDestinatario.Location = New System.Drawing.Point(397, 41)
        Me.txtCodiceDestinatario.MaxLength = 7
        Me.txtCodiceDestinatario.Name = "txtCodiceDestinatario"
        Me.txtCodiceDestinatario.Size = New System.Drawing.Size(145, 27)
        Me.txtCodiceDestinatario.TabIndex = 6
        Me.txtCodiceDestinatario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCodFiscale
        '
        Me.txtCodFiscale.BackColor = System.Drawing.Color.White
        Me.txtCodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodFiscale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscale.Location = New System.Drawing.Point(186, 41)
        Me.txtCodFiscale.MaxLength = 16
        Me.txtCodFiscale.Name = "txtCodFiscale"
        Me.txtCodFiscale.Size = New System.Drawing.Size(205, 27)
        Me.txtCodFiscale.TabIndex = 4
        Me.txtCodFiscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCIG
        '
        Me.txtCIG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCIG.BackColor = System.Drawing.Color.White
        Me.txtCIG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCIG.Enabled = False
        Me.txtCIG.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCIG.Location = New System.Drawing.Point(740, 41)
        Me.txtCIG.MaxLength = 20
        Me.txtCIG.Name = "txtCIG"
        Me.txtCIG.Size = New System.Drawing.Size(131, 27)
        Me.txtCIG.TabIndex = 10
        Me.txtCIG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Partita Iva"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(392, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Codice Destinatario"
        '
        'txtCUP
        '
        Me.txtCUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCUP.BackColor = System.Drawing.Color.White
        Me.txtCUP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCUP.Enabled = False
        Me.txtCUP.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCUP.Location = New System.Drawing.Point(877, 41)
        Me.txtCUP.MaxLength = 20
        Me.txtCUP.Name = "txtCUP"
        Me.txtCUP.Size = New System.Drawing.Size(120, 27)
        Me.txtCUP.TabIndex = 12
        Me.txtCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(186, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Codice Fiscale"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(737, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Codice CIG"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(872, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Codice CUP"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewImageColumn1.Width = 25
        '
        'btnLibero
        '
        Me.btnLibero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLibero.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnLibero.BackgroundImage = CType(resources.GetObject("btnLibero.BackgroundImage"), System.Drawing.Image)
        Me.btnLibero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLibero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLibero.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLibero.FlatAppearance.BorderSize = 0
        Me.btnLibero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLibero.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLibero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLibero.Location = New System.Drawing.Point(979, 303)
        Me.btnLibero.Name = "btnLibero"
        Me.btnLibero.Size = New System.Drawing.Size(36, 36)
        Me.btnLibero.TabIndex = 7
        Me.btnLibero.TabStop = False
        Me.btnLibero.UseVisualStyleBackColor = False
        '
        'btnCercaArticolo
        '
        Me.btnCercaArticolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCercaArticolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCercaArticolo.BackgroundImage = CType(resources.GetObject("btnCercaArticolo.BackgroundImage"), System.Drawing.Image)
        Me.btnCercaArticolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCercaArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCercaArticolo.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCercaArticolo.FlatAppearance.BorderSize = 0
        Me.btnCercaArticolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCercaArticolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCercaArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCercaArticolo.Location = New System.Drawing.Point(979, 261)
        Me.btnCercaArticolo.Name = "btnCercaArticolo"
        Me.btnCercaArticolo.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaArticolo.TabIndex = 5
        Me.btnCercaArticolo.TabStop = False
        Me.btnCercaArticolo.UseVisualStyleBackColor = False
        '
        'tsbNuovo
        '
        Me.tsbNuovo.Image = CType(resources.GetObject("tsbNuovo.Image"), System.Drawing.Image)
        Me.tsbNuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuovo.Name = "tsbNuovo"
        Me.tsbNuovo.Size = New System.Drawing.Size(58, 22)
        Me.tsbNuovo.Text = "Nuovo"
        Me.tsbNuovo.ToolTipText = "Nuova registrazione"
        '
        'tsbApri
        '
        Me.tsbApri.Image = CType(resources.GetObject("tsbApri.Image"), System.Drawing.Image)
        Me.tsbApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbApri.Name = "tsbApri"
        Me.tsbApri.Size = New System.Drawing.Size(62, 22)
        Me.tsbApri.Text = "Ricerca"
        Me.tsbApri.ToolTipText = "Ricerca dati"
        '
        'tsbSalva
        '
        Me.tsbSalva.Image = CType(resources.GetObject("tsbSalva.Image"), System.Drawing.Image)
        Me.tsbSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalva.Name = "tsbSalva"
        Me.tsbSalva.Size = New System.Drawing.Size(53, 22)
        Me.tsbSalva.Text = "Salva"
        Me.tsbSalva.ToolTipText = "Salva"
        '
        'tsbDelete
        '
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(59, 22)
        Me.tsbDelete.Text = "Elimina"
        Me.tsbDelete.ToolTipText = "Elimina registrazione selezionata"
        '
        'tsbStampa
        '
        Me.tsbStampa.Image = CType(resources.GetObject("tsbStampa.Image"), System.Drawing.Image)
        Me.tsbStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStampa.Name = "tsbStampa"
        Me.tsbStampa.Size = New System.Drawing.Size(63, 22)
        Me.tsbStampa.Text = "Stampa"
        Me.tsbStampa.ToolTipText = "Stampa"
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.txtID)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 4
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(409, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(515, 40)
        Me.lblConnection.TabIndex = 37
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.btnTastiera.Location = New System.Drawing.Point(924, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 36
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(359, 40)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "Fattura di Vendita"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.picLogo.TabIndex = 25
        Me.picLogo.TabStop = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtID.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtID.Location = New System.Drawing.Point(837, 9)
        Me.txtID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(10, 27)
        Me.txtID.TabIndex = 7
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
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
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 10
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnNuovo
        '
        Me.btnNuovo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovo.FlatAppearance.BorderSize = 0
        Me.btnNuovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovo.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovo.ForeColor = System.Drawing.Color.White
        Me.btnNuovo.Location = New System.Drawing.Point(12, 51)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNuovo.Size = New System.Drawing.Size(130, 41)
        Me.btnNuovo.TabIndex = 5
        Me.btnNuovo.TabStop = False
        Me.btnNuovo.Text = "&NUOVO"
        Me.btnNuovo.UseVisualStyleBackColor = False
        '
        'btnRicerca
        '
        Me.btnRicerca.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRicerca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRicerca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicerca.FlatAppearance.BorderSize = 0
        Me.btnRicerca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicerca.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnRicerca.ForeColor = System.Drawing.Color.White
        Me.btnRicerca.Location = New System.Drawing.Point(153, 51)
        Me.btnRicerca.Name = "btnRicerca"
        Me.btnRicerca.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRicerca.Size = New System.Drawing.Size(130, 41)
        Me.btnRicerca.TabIndex = 6
        Me.btnRicerca.Text = "&RICERCA"
        Me.btnRicerca.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnSalva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Location = New System.Drawing.Point(294, 51)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSalva.Size = New System.Drawing.Size(130, 41)
        Me.btnSalva.TabIndex = 7
        Me.btnSalva.Text = "&SALVA"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'btnIncludiDocumento
        '
        Me.btnIncludiDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnIncludiDocumento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIncludiDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIncludiDocumento.Enabled = False
        Me.btnIncludiDocumento.FlatAppearance.BorderSize = 0
        Me.btnIncludiDocumento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIncludiDocumento.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnIncludiDocumento.ForeColor = System.Drawing.Color.White
        Me.btnIncludiDocumento.Location = New System.Drawing.Point(858, 51)
        Me.btnIncludiDocumento.Name = "btnIncludiDocumento"
        Me.btnIncludiDocumento.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnIncludiDocumento.Size = New System.Drawing.Size(130, 41)
        Me.btnIncludiDocumento.TabIndex = 11
        Me.btnIncludiDocumento.Text = "&INCLUDI FATTURA"
        Me.btnIncludiDocumento.UseVisualStyleBackColor = False
        '
        'btnMovimentiContabili
        '
        Me.btnMovimentiContabili.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMovimentiContabili.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMovimentiContabili.BackgroundImage = CType(resources.GetObject("btnMovimentiContabili.BackgroundImage"), System.Drawing.Image)
        Me.btnMovimentiContabili.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMovimentiContabili.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMovimentiContabili.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnMovimentiContabili.FlatAppearance.BorderSize = 0
        Me.btnMovimentiContabili.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovimentiContabili.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovimentiContabili.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMovimentiContabili.Location = New System.Drawing.Point(979, 345)
        Me.btnMovimentiContabili.Name = "btnMovimentiContabili"
        Me.btnMovimentiContabili.Size = New System.Drawing.Size(36, 36)
        Me.btnMovimentiContabili.TabIndex = 7
        Me.btnMovimentiContabili.TabStop = False
        Me.btnMovimentiContabili.UseVisualStyleBackColor = False
        '
        'btnIncludiDDT
        '
        Me.btnIncludiDDT.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnIncludiDDT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnIncludiDDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIncludiDDT.Enabled = False
        Me.btnIncludiDDT.FlatAppearance.BorderSize = 0
        Me.btnIncludiDDT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIncludiDDT.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnIncludiDDT.ForeColor = System.Drawing.Color.White
        Me.btnIncludiDDT.Location = New System.Drawing.Point(717, 51)
        Me.btnIncludiDDT.Name = "btnIncludiDDT"
        Me.btnIncludiDDT.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnIncludiDDT.Size = New System.Drawing.Size(130, 41)
        Me.btnIncludiDDT.TabIndex = 10
        Me.btnIncludiDDT.Text = "&INCLUDI DDT"
        Me.btnIncludiDDT.UseVisualStyleBackColor = False
        '
        'frmClientiFatturaManuale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnIncludiDDT)
        Me.Controls.Add(Me.btnIncludiDocumento)
        Me.Controls.Add(Me.btnNuovo)
        Me.Controls.Add(Me.btnMovimentiContabili)
        Me.Controls.Add(Me.btnLibero)
        Me.Controls.Add(Me.btnRicerca)
        Me.Controls.Add(Me.dgArticoli)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.btnCercaArticolo)
        Me.Controls.Add(Me.gbDatiContabili)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.gbRiferimenti)
        Me.Controls.Add(Me.gbDati)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmClientiFatturaManuale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fattura Vendita"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDati.ResumeLayout(False)
        Me.gbDati.PerformLayout()
        Me.gbRiferimenti.ResumeLayout(False)
        Me.gbRiferimenti.PerformLayout()
        Me.gbDatiContabili.ResumeLayout(False)
        Me.gbDatiContabili.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
