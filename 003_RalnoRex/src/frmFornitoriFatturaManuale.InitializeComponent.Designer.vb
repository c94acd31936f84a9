Partial Class frmFornitoriFatturaManuale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla utilizzando l'editor del codice.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFornitoriFatturaManuale))
        Me.dgArticoli = New System.Windows.Forms.DataGridView()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodiceArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodiceFornitore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtFornitore = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNumeroRegistrazione = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.cmbNaturaIva = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbIvaArticoli = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAnagraficaFornitore = New System.Windows.Forms.Button()
        Me.lblCausale = New System.Windows.Forms.Label()
        Me.btnRicercaFornitore = New System.Windows.Forms.Button()
        Me.txtTipoDocumento = New System.Windows.Forms.TextBox()
        Me.gbRiferimenti = New System.Windows.Forms.GroupBox()
        Me.cmbPagato = New System.Windows.Forms.ComboBox()
        Me.lblPagato = New System.Windows.Forms.Label()
        Me.btnCercaPagamento = New System.Windows.Forms.Button()
        Me.txtAcconto = New System.Windows.Forms.TextBox()
        Me.lblAcconto = New System.Windows.Forms.Label()
        Me.txtTipoPagamento = New System.Windows.Forms.TextBox()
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
        Me.txtCodFiscale = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEmailPec = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbAutofattura = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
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
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnRicerca = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.gbScadenza = New System.Windows.Forms.GroupBox()
        Me.btnRicercaCentro = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCentroDescrizione = New System.Windows.Forms.TextBox()
        Me.dtDataScadenza = New System.Windows.Forms.DateTimePicker()
        Me.lblDataScadenza = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAFNumero = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAFData = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnMovimentiContabili = New System.Windows.Forms.Button()
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDati.SuspendLayout()
        Me.gbRiferimenti.SuspendLayout()
        Me.gbDatiContabili.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbScadenza.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.dgArticoli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.CodiceArticolo, Me.CodiceFornitore, Me.Descrizione, Me.Quantita, Me.PrezzoA, Me.Iva, Me.Importo})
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
        Me.dgArticoli.ReadOnly = True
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
        Me.imgScelta.Image = CType(My.Resources.Resources.icon_delete, System.Drawing.Image)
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
        'CodiceArticolo
        '
        Me.CodiceArticolo.HeaderText = "CodiceArticolo"
        Me.CodiceArticolo.Name = "CodiceArticolo"
        Me.CodiceArticolo.ReadOnly = True
        Me.CodiceArticolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CodiceArticolo.Width = 160
        '
        'CodiceFornitore
        '
        Me.CodiceFornitore.HeaderText = "Codice Fornitore"
        Me.CodiceFornitore.Name = "CodiceFornitore"
        Me.CodiceFornitore.ReadOnly = True
        Me.CodiceFornitore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CodiceFornitore.Width = 160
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle4
        Me.Quantita.HeaderText = "Quantità"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Quantita.Width = 90
        '
        'PrezzoA
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoA.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrezzoA.HeaderText = "Prezzo"
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.ReadOnly = True
        Me.PrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PrezzoA.Width = 120
        '
        'Iva
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle6
        Me.Iva.HeaderText = "Iva%"
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iva.Width = 55
        '
        'Importo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle7
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Importo.Width = 120
        '
        'txtFornitore
        '
        Me.txtFornitore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFornitore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtFornitore.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFornitore.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFornitore.Location = New System.Drawing.Point(578, 34)
        Me.txtFornitore.MaxLength = 100
        Me.txtFornitore.Name = "txtFornitore"
        Me.txtFornitore.ReadOnly = True
        Me.txtFornitore.Size = New System.Drawing.Size(140, 27)
        Me.txtFornitore.TabIndex = 3
        Me.txtFornitore.TabStop = False
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinatario.ForeColor = System.Drawing.Color.Black
        Me.lblDestinatario.Location = New System.Drawing.Point(575, 15)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(66, 16)
        Me.lblDestinatario.TabIndex = 8
        Me.lblDestinatario.Text = "Fornitore"
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.Color.White
        Me.txtNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(165, 34)
        Me.txtNumero.MaxLength = 20
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(169, 27)
        Me.txtNumero.TabIndex = 1
        Me.txtNumero.TabStop = False
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dtData
        '
        Me.dtData.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtData.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtData.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtData.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtData.Location = New System.Drawing.Point(12, 34)
        Me.dtData.Name = "dtData"
        Me.dtData.Size = New System.Drawing.Size(147, 27)
        Me.dtData.TabIndex = 0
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
        Me.gbDati.Controls.Add(Me.Label2)
        Me.gbDati.Controls.Add(Me.cmbIvaArticoli)
        Me.gbDati.Controls.Add(Me.Label11)
        Me.gbDati.Controls.Add(Me.btnAnagraficaFornitore)
        Me.gbDati.Controls.Add(Me.lblCausale)
        Me.gbDati.Controls.Add(Me.btnRicercaFornitore)
        Me.gbDati.Controls.Add(Me.dtData)
        Me.gbDati.Controls.Add(Me.txtNumero)
        Me.gbDati.Controls.Add(Me.txtTipoDocumento)
        Me.gbDati.Controls.Add(Me.txtFornitore)
        Me.gbDati.Controls.Add(Me.lblData)
        Me.gbDati.Controls.Add(Me.lblDestinatario)
        Me.gbDati.Controls.Add(Me.lblNumeroRegistrazione)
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
        Me.cmbNaturaIva.Location = New System.Drawing.Point(902, 34)
        Me.cmbNaturaIva.Name = "cmbNaturaIva"
        Me.cmbNaturaIva.Size = New System.Drawing.Size(95, 26)
        Me.cmbNaturaIva.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(899, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Natura Iva 0"
        '
        'cmbIvaArticoli
        '
        Me.cmbIvaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIvaArticoli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaArticoli.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIvaArticoli.FormattingEnabled = True
        Me.cmbIvaArticoli.Items.AddRange(New Object() {"Esclusa", "Inclusa"})
        Me.cmbIvaArticoli.Location = New System.Drawing.Point(807, 34)
        Me.cmbIvaArticoli.Name = "cmbIvaArticoli"
        Me.cmbIvaArticoli.Size = New System.Drawing.Size(89, 26)
        Me.cmbIvaArticoli.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(804, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Iva Articoli"
        '
        'btnAnagraficaFornitore
        '
        Me.btnAnagraficaFornitore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnagraficaFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAnagraficaFornitore.BackgroundImage = CType(resources.GetObject("btnAnagraficaFornitore.BackgroundImage"), System.Drawing.Image)
        Me.btnAnagraficaFornitore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAnagraficaFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnagraficaFornitore.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnAnagraficaFornitore.FlatAppearance.BorderSize = 0
        Me.btnAnagraficaFornitore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnagraficaFornitore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnagraficaFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnagraficaFornitore.Location = New System.Drawing.Point(724, 25)
        Me.btnAnagraficaFornitore.Name = "btnAnagraficaFornitore"
        Me.btnAnagraficaFornitore.Size = New System.Drawing.Size(36, 36)
        Me.btnAnagraficaFornitore.TabIndex = 4
        Me.btnAnagraficaFornitore.TabStop = False
        Me.btnAnagraficaFornitore.UseVisualStyleBackColor = False
        '
        'lblCausale
        '
        Me.lblCausale.AutoSize = True
        Me.lblCausale.BackColor = System.Drawing.Color.Transparent
        Me.lblCausale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausale.ForeColor = System.Drawing.Color.Black
        Me.lblCausale.Location = New System.Drawing.Point(337, 15)
        Me.lblCausale.Name = "lblCausale"
        Me.lblCausale.Size = New System.Drawing.Size(114, 16)
        Me.lblCausale.TabIndex = 6
        Me.lblCausale.Text = "Tipo Documento"
        '
        'btnRicercaFornitore
        '
        Me.btnRicercaFornitore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaFornitore.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaFornitore.BackgroundImage = CType(resources.GetObject("btnRicercaFornitore.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaFornitore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaFornitore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaFornitore.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaFornitore.FlatAppearance.BorderSize = 0
        Me.btnRicercaFornitore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaFornitore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaFornitore.Location = New System.Drawing.Point(765, 25)
        Me.btnRicercaFornitore.Name = "btnRicercaFornitore"
        Me.btnRicercaFornitore.Size = New System.Drawing.Size(36, 36)
        Me.btnRicercaFornitore.TabIndex = 5
        Me.btnRicercaFornitore.TabStop = False
        Me.btnRicercaFornitore.UseVisualStyleBackColor = False
        '
        'txtTipoDocumento
        '
        Me.txtTipoDocumento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTipoDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDocumento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDocumento.Location = New System.Drawing.Point(340, 34)
        Me.txtTipoDocumento.MaxLength = 100
        Me.txtTipoDocumento.Name = "txtTipoDocumento"
        Me.txtTipoDocumento.ReadOnly = True
        Me.txtTipoDocumento.Size = New System.Drawing.Size(232, 27)
        Me.txtTipoDocumento.TabIndex = 2
        Me.txtTipoDocumento.TabStop = False
        Me.txtTipoDocumento.Text = "FATTURA DI ACQUISTO"
        Me.txtTipoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbRiferimenti
        '
        Me.gbRiferimenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbRiferimenti.Controls.Add(Me.cmbPagato)
        Me.gbRiferimenti.Controls.Add(Me.lblPagato)
        Me.gbRiferimenti.Controls.Add(Me.btnCercaPagamento)
        Me.gbRiferimenti.Controls.Add(Me.txtAcconto)
        Me.gbRiferimenti.Controls.Add(Me.lblAcconto)
        Me.gbRiferimenti.Controls.Add(Me.txtTipoPagamento)
        Me.gbRiferimenti.Controls.Add(Me.Label3)
        Me.gbRiferimenti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbRiferimenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRiferimenti.Location = New System.Drawing.Point(12, 680)
        Me.gbRiferimenti.Name = "gbRiferimenti"
        Me.gbRiferimenti.Size = New System.Drawing.Size(434, 81)
        Me.gbRiferimenti.TabIndex = 2
        Me.gbRiferimenti.TabStop = False
        Me.gbRiferimenti.Text = "Pagamento"
        '
        'cmbPagato
        '
        Me.cmbPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"No", "Si"})
        Me.cmbPagato.Location = New System.Drawing.Point(258, 43)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(51, 26)
        Me.cmbPagato.TabIndex = 4
        '
        'lblPagato
        '
        Me.lblPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagato.AutoSize = True
        Me.lblPagato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagato.ForeColor = System.Drawing.Color.Black
        Me.lblPagato.Location = New System.Drawing.Point(255, 24)
        Me.lblPagato.Name = "lblPagato"
        Me.lblPagato.Size = New System.Drawing.Size(53, 16)
        Me.lblPagato.TabIndex = 3
        Me.lblPagato.Text = "Pagato"
        '
        'btnCercaPagamento
        '
        Me.btnCercaPagamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCercaPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCercaPagamento.BackgroundImage = CType(resources.GetObject("btnCercaPagamento.BackgroundImage"), System.Drawing.Image)
        Me.btnCercaPagamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCercaPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCercaPagamento.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCercaPagamento.FlatAppearance.BorderSize = 0
        Me.btnCercaPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCercaPagamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCercaPagamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCercaPagamento.Location = New System.Drawing.Point(216, 33)
        Me.btnCercaPagamento.Name = "btnCercaPagamento"
        Me.btnCercaPagamento.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaPagamento.TabIndex = 2
        Me.btnCercaPagamento.TabStop = False
        Me.btnCercaPagamento.UseVisualStyleBackColor = False
        '
        'txtAcconto
        '
        Me.txtAcconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAcconto.BackColor = System.Drawing.Color.White
        Me.txtAcconto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAcconto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcconto.ForeColor = System.Drawing.Color.Black
        Me.txtAcconto.Location = New System.Drawing.Point(315, 43)
        Me.txtAcconto.MaxLength = 9
        Me.txtAcconto.Name = "txtAcconto"
        Me.txtAcconto.Size = New System.Drawing.Size(111, 27)
        Me.txtAcconto.TabIndex = 1
        Me.txtAcconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAcconto
        '
        Me.lblAcconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAcconto.AutoSize = True
        Me.lblAcconto.BackColor = System.Drawing.Color.Transparent
        Me.lblAcconto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcconto.ForeColor = System.Drawing.Color.Black
        Me.lblAcconto.Location = New System.Drawing.Point(315, 24)
        Me.lblAcconto.Name = "lblAcconto"
        Me.lblAcconto.Size = New System.Drawing.Size(62, 16)
        Me.lblAcconto.TabIndex = 0
        Me.lblAcconto.Text = "Acconto"
        '
        'txtTipoPagamento
        '
        Me.txtTipoPagamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTipoPagamento.BackColor = System.Drawing.Color.White
        Me.txtTipoPagamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoPagamento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoPagamento.ForeColor = System.Drawing.Color.Black
        Me.txtTipoPagamento.Location = New System.Drawing.Point(6, 42)
        Me.txtTipoPagamento.MaxLength = 9
        Me.txtTipoPagamento.Name = "txtTipoPagamento"
        Me.txtTipoPagamento.ReadOnly = True
        Me.txtTipoPagamento.Size = New System.Drawing.Size(204, 27)
        Me.txtTipoPagamento.TabIndex = 1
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
        Me.Label3.TabIndex = 0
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
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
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
        Me.btnElimina.TabIndex = 3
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
        Me.btnStampa.TabIndex = 4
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
        Me.GroupBox2.Controls.Add(Me.txtNazione)
        Me.GroupBox2.Controls.Add(Me.txtPartitaIva)
        Me.GroupBox2.Controls.Add(Me.txtCodFiscale)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtEmailPec)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(694, 83)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fattura Elettronica"
        '
        'txtNazione
        '
        Me.txtNazione.BackColor = System.Drawing.Color.Ivory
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
        'txtEmailPec
        '
        Me.txtEmailPec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailPec.BackColor = System.Drawing.Color.White
        Me.txtEmailPec.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailPec.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPec.Location = New System.Drawing.Point(397, 42)
        Me.txtEmailPec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailPec.MaxLength = 100
        Me.txtEmailPec.Name = "txtEmailPec"
        Me.txtEmailPec.Size = New System.Drawing.Size(291, 27)
        Me.txtEmailPec.TabIndex = 8
        Me.txtEmailPec.TabStop = False
        Me.txtEmailPec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(394, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 16)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Email/pec"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        'cmbAutofattura
        '
        Me.cmbAutofattura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutofattura.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutofattura.FormattingEnabled = True
        Me.cmbAutofattura.Items.AddRange(New Object() {"NO", "TD17", "TD18", "TD19", "TD20", "TD27", "TD16", "TD29"})
        Me.cmbAutofattura.Location = New System.Drawing.Point(6, 44)
        Me.cmbAutofattura.Name = "cmbAutofattura"
        Me.cmbAutofattura.Size = New System.Drawing.Size(59, 26)
        Me.cmbAutofattura.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Tipo"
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
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 5
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(317, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(607, 40)
        Me.lblConnection.TabIndex = 28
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
        Me.btnTastiera.TabIndex = 27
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
        Me.lblTitolo.Size = New System.Drawing.Size(380, 40)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "Fattura Di Acquisto"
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
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtID.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtID.Location = New System.Drawing.Point(721, 58)
        Me.txtID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(127, 27)
        Me.txtID.TabIndex = 7
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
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
        Me.btnNuovo.TabIndex = 0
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
        Me.btnRicerca.TabIndex = 1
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
        Me.btnSalva.TabIndex = 2
        Me.btnSalva.Text = "&SALVA"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'gbScadenza
        '
        Me.gbScadenza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbScadenza.Controls.Add(Me.btnRicercaCentro)
        Me.gbScadenza.Controls.Add(Me.Label8)
        Me.gbScadenza.Controls.Add(Me.txtCentroDescrizione)
        Me.gbScadenza.Controls.Add(Me.dtDataScadenza)
        Me.gbScadenza.Controls.Add(Me.lblDataScadenza)
        Me.gbScadenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbScadenza.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbScadenza.Location = New System.Drawing.Point(712, 172)
        Me.gbScadenza.Name = "gbScadenza"
        Me.gbScadenza.Size = New System.Drawing.Size(303, 83)
        Me.gbScadenza.TabIndex = 1
        Me.gbScadenza.TabStop = False
        Me.gbScadenza.Text = "Contabilità"
        '
        'btnRicercaCentro
        '
        Me.btnRicercaCentro.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaCentro.BackgroundImage = CType(resources.GetObject("btnRicercaCentro.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaCentro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaCentro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaCentro.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaCentro.FlatAppearance.BorderSize = 0
        Me.btnRicercaCentro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaCentro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaCentro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaCentro.Location = New System.Drawing.Point(385, 41)
        Me.btnRicercaCentro.Name = "btnRicercaCentro"
        Me.btnRicercaCentro.Size = New System.Drawing.Size(30, 27)
        Me.btnRicercaCentro.TabIndex = 18
        Me.btnRicercaCentro.TabStop = False
        Me.btnRicercaCentro.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(150, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Centro di Costo"
        '
        'txtCentroDescrizione
        '
        Me.txtCentroDescrizione.BackColor = System.Drawing.Color.LightYellow
        Me.txtCentroDescrizione.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.txtCentroDescrizione.Location = New System.Drawing.Point(153, 41)
        Me.txtCentroDescrizione.MaxLength = 50
        Me.txtCentroDescrizione.Name = "txtCentroDescrizione"
        Me.txtCentroDescrizione.ReadOnly = True
        Me.txtCentroDescrizione.Size = New System.Drawing.Size(227, 27)
        Me.txtCentroDescrizione.TabIndex = 20
        '
        'dtDataScadenza
        '
        Me.dtDataScadenza.CalendarFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataScadenza.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataScadenza.CalendarTitleBackColor = System.Drawing.Color.Lavender
        Me.dtDataScadenza.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dtDataScadenza.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataScadenza.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataScadenza.Location = New System.Drawing.Point(9, 41)
        Me.dtDataScadenza.Name = "dtDataScadenza"
        Me.dtDataScadenza.Size = New System.Drawing.Size(138, 27)
        Me.dtDataScadenza.TabIndex = 1
        '
        'lblDataScadenza
        '
        Me.lblDataScadenza.AutoSize = True
        Me.lblDataScadenza.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataScadenza.ForeColor = System.Drawing.Color.Black
        Me.lblDataScadenza.Location = New System.Drawing.Point(6, 24)
        Me.lblDataScadenza.Name = "lblDataScadenza"
        Me.lblDataScadenza.Size = New System.Drawing.Size(107, 16)
        Me.lblDataScadenza.TabIndex = 2
        Me.lblDataScadenza.Text = "Data Scadenza"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmbAutofattura)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtAFNumero)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtAFData)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(452, 680)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 81)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dati per Autofattura"
        '
        'txtAFNumero
        '
        Me.txtAFNumero.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAFNumero.BackColor = System.Drawing.Color.White
        Me.txtAFNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAFNumero.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAFNumero.Location = New System.Drawing.Point(180, 43)
        Me.txtAFNumero.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAFNumero.MaxLength = 100
        Me.txtAFNumero.Name = "txtAFNumero"
        Me.txtAFNumero.Size = New System.Drawing.Size(0, 27)
        Me.txtAFNumero.TabIndex = 4
        Me.txtAFNumero.TabStop = False
        Me.txtAFNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(177, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Numero (ID)"
        '
        'txtAFData
        '
        Me.txtAFData.BackColor = System.Drawing.Color.White
        Me.txtAFData.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAFData.Location = New System.Drawing.Point(71, 43)
        Me.txtAFData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAFData.MaxLength = 100
        Me.txtAFData.Name = "txtAFData"
        Me.txtAFData.Size = New System.Drawing.Size(103, 27)
        Me.txtAFData.TabIndex = 3
        Me.txtAFData.TabStop = False
        Me.txtAFData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(68, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Data"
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
        Me.btnMovimentiContabili.TabIndex = 8
        Me.btnMovimentiContabili.TabStop = False
        Me.btnMovimentiContabili.UseVisualStyleBackColor = False
        '
        'frmFornitoriFatturaManuale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMovimentiContabili)
        Me.Controls.Add(Me.btnNuovo)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnLibero)
        Me.Controls.Add(Me.btnRicerca)
        Me.Controls.Add(Me.dgArticoli)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.gbScadenza)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.btnCercaArticolo)
        Me.Controls.Add(Me.GroupBox1)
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
        Me.Name = "frmFornitoriFatturaManuale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fattura Acquisto"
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
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbScadenza.ResumeLayout(False)
        Me.gbScadenza.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
