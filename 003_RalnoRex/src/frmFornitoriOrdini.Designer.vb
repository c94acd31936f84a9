Partial Class frmFornitoriOrdini
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFornitoriOrdini))
        Me.dgArticoli = New System.Windows.Forms.DataGridView()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDestinatario = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNumeroRegistrazione = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.cmbIvaArticoli = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAnagraficaFornitori = New System.Windows.Forms.Button()
        Me.lblCausale = New System.Windows.Forms.Label()
        Me.btnRicercaFornitore = New System.Windows.Forms.Button()
        Me.txtTipoDocumento = New System.Windows.Forms.TextBox()
        Me.gbRiferimenti = New System.Windows.Forms.GroupBox()
        Me.txtNomeOrdine = New System.Windows.Forms.TextBox()
        Me.lblNomeOrdine = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnCercaPagamento = New System.Windows.Forms.Button()
        Me.txtTipoPagamento = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbDatiContabili = New System.Windows.Forms.GroupBox()
        Me.txtTotale = New System.Windows.Forms.TextBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.txtImponibile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.btnCreaReso = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.txtPartitaIva = New System.Windows.Forms.TextBox()
        Me.txtEmailPec = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodiceDestinatario = New System.Windows.Forms.TextBox()
        Me.txtCodFiscale = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnLibero = New System.Windows.Forms.Button()
        Me.btnCercaArticolo = New System.Windows.Forms.Button()
        Me.tsbNuovo = New System.Windows.Forms.ToolStripButton()
        Me.tsbApri = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalva = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbStampa = New System.Windows.Forms.ToolStripButton()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnRicerca = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnCaricoMagazzino = New System.Windows.Forms.Button()
        Me.btnDuplica = New System.Windows.Forms.Button()
        Me.btnWhatsApp = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblSendOrder = New System.Windows.Forms.Label()
        Me.btnExportFIT = New System.Windows.Forms.Button()
        Me.btnGeneraOrdine = New System.Windows.Forms.Button()
        Me.btnStorico = New System.Windows.Forms.Button()
        Me.btnArticoli = New System.Windows.Forms.Button()
        Me.txtRicercaBarcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgArticoli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgArticoli.ColumnHeadersHeight = 35
        Me.dgArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgArticoli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.Codice, Me.Descrizione, Me.Quantita, Me.PrezzoA, Me.Iva, Me.Importo, Me.Note})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgArticoli.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgArticoli.EnableHeadersVisualStyles = False
        Me.dgArticoli.GridColor = System.Drawing.Color.LightGray
        Me.dgArticoli.Location = New System.Drawing.Point(12, 266)
        Me.dgArticoli.MultiSelect = False
        Me.dgArticoli.Name = "dgArticoli"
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
        Me.dgArticoli.Size = New System.Drawing.Size(962, 350)
        Me.dgArticoli.TabIndex = 4
        '
        'imgScelta
        '
        Me.imgScelta.HeaderText = ""
        Me.imgScelta.Image = My.Resources.Resources.icon_delete
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imgScelta.Width = 49
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_sys.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_sys.Visible = False
        '
        'id_art
        '
        Me.id_art.HeaderText = "id_art"
        Me.id_art.Name = "id_art"
        Me.id_art.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_art.Visible = False
        '
        'Codice
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.DefaultCellStyle = DataGridViewCellStyle3
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Codice.Width = 150
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descrizione.HeaderText = "Descrizione Articolo"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Quantita
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle4
        Me.Quantita.HeaderText = "Quantità"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Quantita.Width = 90
        '
        'PrezzoA
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoA.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrezzoA.HeaderText = "PrezzoA"
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iva
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle6
        Me.Iva.HeaderText = "Iva%"
        Me.Iva.Name = "Iva"
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iva.Width = 50
        '
        'Importo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle7
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Note
        '
        Me.Note.HeaderText = "Note"
        Me.Note.Name = "Note"
        Me.Note.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Note.Width = 120
        '
        'txtDestinatario
        '
        Me.txtDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestinatario.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestinatario.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinatario.Location = New System.Drawing.Point(477, 34)
        Me.txtDestinatario.MaxLength = 100
        Me.txtDestinatario.Name = "txtDestinatario"
        Me.txtDestinatario.ReadOnly = True
        Me.txtDestinatario.Size = New System.Drawing.Size(341, 27)
        Me.txtDestinatario.TabIndex = 9
        Me.txtDestinatario.TabStop = False
        Me.txtDestinatario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinatario.ForeColor = System.Drawing.Color.Black
        Me.lblDestinatario.Location = New System.Drawing.Point(474, 15)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(66, 16)
        Me.lblDestinatario.TabIndex = 8
        Me.lblDestinatario.Text = "Fornitore"
        '
        'txtNumero
        '
        Me.txtNumero.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(165, 34)
        Me.txtNumero.MaxLength = 0
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(106, 27)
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
        Me.dtData.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.lblNumeroRegistrazione.Size = New System.Drawing.Size(70, 16)
        Me.lblNumeroRegistrazione.TabIndex = 2
        Me.lblNumeroRegistrazione.Text = "N° Ordine"
        '
        'gbDati
        '
        Me.gbDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDati.Controls.Add(Me.cmbIvaArticoli)
        Me.gbDati.Controls.Add(Me.Label11)
        Me.gbDati.Controls.Add(Me.btnAnagraficaFornitori)
        Me.gbDati.Controls.Add(Me.lblCausale)
        Me.gbDati.Controls.Add(Me.btnRicercaFornitore)
        Me.gbDati.Controls.Add(Me.dtData)
        Me.gbDati.Controls.Add(Me.txtNumero)
        Me.gbDati.Controls.Add(Me.txtTipoDocumento)
        Me.gbDati.Controls.Add(Me.txtDestinatario)
        Me.gbDati.Controls.Add(Me.lblData)
        Me.gbDati.Controls.Add(Me.lblDestinatario)
        Me.gbDati.Controls.Add(Me.lblNumeroRegistrazione)
        Me.gbDati.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.gbDati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDati.Location = New System.Drawing.Point(12, 100)
        Me.gbDati.Name = "gbDati"
        Me.gbDati.Size = New System.Drawing.Size(1003, 71)
        Me.gbDati.TabIndex = 0
        Me.gbDati.TabStop = False
        Me.gbDati.Text = "Dati"
        '
        'cmbIvaArticoli
        '
        Me.cmbIvaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIvaArticoli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaArticoli.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIvaArticoli.FormattingEnabled = True
        Me.cmbIvaArticoli.Items.AddRange(New Object() {"Esclusa", "Inclusa"})
        Me.cmbIvaArticoli.Location = New System.Drawing.Point(908, 34)
        Me.cmbIvaArticoli.Name = "cmbIvaArticoli"
        Me.cmbIvaArticoli.Size = New System.Drawing.Size(89, 26)
        Me.cmbIvaArticoli.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(905, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Iva Articoli"
        '
        'btnAnagraficaFornitori
        '
        Me.btnAnagraficaFornitori.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnagraficaFornitori.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAnagraficaFornitori.BackgroundImage = CType(resources.GetObject("btnAnagraficaFornitori.BackgroundImage"), System.Drawing.Image)
        Me.btnAnagraficaFornitori.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAnagraficaFornitori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnagraficaFornitori.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnAnagraficaFornitori.FlatAppearance.BorderSize = 0
        Me.btnAnagraficaFornitori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnagraficaFornitori.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnagraficaFornitori.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnagraficaFornitori.Location = New System.Drawing.Point(824, 25)
        Me.btnAnagraficaFornitori.Name = "btnAnagraficaFornitori"
        Me.btnAnagraficaFornitori.Size = New System.Drawing.Size(36, 36)
        Me.btnAnagraficaFornitori.TabIndex = 10
        Me.btnAnagraficaFornitori.TabStop = False
        Me.btnAnagraficaFornitori.UseVisualStyleBackColor = False
        '
        'lblCausale
        '
        Me.lblCausale.AutoSize = True
        Me.lblCausale.BackColor = System.Drawing.Color.Transparent
        Me.lblCausale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCausale.ForeColor = System.Drawing.Color.Black
        Me.lblCausale.Location = New System.Drawing.Point(274, 15)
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
        Me.btnRicercaFornitore.Location = New System.Drawing.Point(866, 25)
        Me.btnRicercaFornitore.Name = "btnRicercaFornitore"
        Me.btnRicercaFornitore.Size = New System.Drawing.Size(36, 36)
        Me.btnRicercaFornitore.TabIndex = 11
        Me.btnRicercaFornitore.TabStop = False
        Me.btnRicercaFornitore.UseVisualStyleBackColor = False
        '
        'txtTipoDocumento
        '
        Me.txtTipoDocumento.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTipoDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoDocumento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoDocumento.Location = New System.Drawing.Point(277, 34)
        Me.txtTipoDocumento.MaxLength = 100
        Me.txtTipoDocumento.Name = "txtTipoDocumento"
        Me.txtTipoDocumento.ReadOnly = True
        Me.txtTipoDocumento.Size = New System.Drawing.Size(194, 27)
        Me.txtTipoDocumento.TabIndex = 5
        Me.txtTipoDocumento.TabStop = False
        Me.txtTipoDocumento.Text = "ORDINE ACQUISTO"
        Me.txtTipoDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbRiferimenti
        '
        Me.gbRiferimenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRiferimenti.Controls.Add(Me.txtNomeOrdine)
        Me.gbRiferimenti.Controls.Add(Me.lblNomeOrdine)
        Me.gbRiferimenti.Controls.Add(Me.txtNote)
        Me.gbRiferimenti.Controls.Add(Me.btnCercaPagamento)
        Me.gbRiferimenti.Controls.Add(Me.txtTipoPagamento)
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
        'txtNomeOrdine
        '
        Me.txtNomeOrdine.BackColor = System.Drawing.Color.White
        Me.txtNomeOrdine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeOrdine.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtNomeOrdine.Location = New System.Drawing.Point(228, 42)
        Me.txtNomeOrdine.MaxLength = 100
        Me.txtNomeOrdine.Name = "txtNomeOrdine"
        Me.txtNomeOrdine.Size = New System.Drawing.Size(186, 27)
        Me.txtNomeOrdine.TabIndex = 20
        Me.txtNomeOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNomeOrdine
        '
        Me.lblNomeOrdine.AutoSize = True
        Me.lblNomeOrdine.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeOrdine.ForeColor = System.Drawing.Color.Black
        Me.lblNomeOrdine.Location = New System.Drawing.Point(228, 24)
        Me.lblNomeOrdine.Name = "lblNomeOrdine"
        Me.lblNomeOrdine.Size = New System.Drawing.Size(127, 16)
        Me.lblNomeOrdine.TabIndex = 19
        Me.lblNomeOrdine.Text = "Riferimento Ordine"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(420, 42)
        Me.txtNote.MaxLength = 100
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(185, 27)
        Me.txtNote.TabIndex = 6
        '
        'btnCercaPagamento
        '
        Me.btnCercaPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCercaPagamento.BackgroundImage = CType(resources.GetObject("btnCercaPagamento.BackgroundImage"), System.Drawing.Image)
        Me.btnCercaPagamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCercaPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCercaPagamento.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnCercaPagamento.FlatAppearance.BorderSize = 0
        Me.btnCercaPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCercaPagamento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCercaPagamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCercaPagamento.Location = New System.Drawing.Point(186, 33)
        Me.btnCercaPagamento.Name = "btnCercaPagamento"
        Me.btnCercaPagamento.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaPagamento.TabIndex = 2
        Me.btnCercaPagamento.TabStop = False
        Me.btnCercaPagamento.UseVisualStyleBackColor = False
        '
        'txtTipoPagamento
        '
        Me.txtTipoPagamento.BackColor = System.Drawing.Color.White
        Me.txtTipoPagamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoPagamento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoPagamento.ForeColor = System.Drawing.Color.Black
        Me.txtTipoPagamento.Location = New System.Drawing.Point(6, 42)
        Me.txtTipoPagamento.MaxLength = 9
        Me.txtTipoPagamento.Name = "txtTipoPagamento"
        Me.txtTipoPagamento.ReadOnly = True
        Me.txtTipoPagamento.Size = New System.Drawing.Size(174, 27)
        Me.txtTipoPagamento.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(420, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 5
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
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tipo Pagamento"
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
        Me.gbDatiContabili.Text = "Totale Ordine"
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
        'btnCreaReso
        '
        Me.btnCreaReso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreaReso.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCreaReso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCreaReso.FlatAppearance.BorderSize = 0
        Me.btnCreaReso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreaReso.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCreaReso.ForeColor = System.Drawing.Color.White
        Me.btnCreaReso.Location = New System.Drawing.Point(305, 628)
        Me.btnCreaReso.Name = "btnCreaReso"
        Me.btnCreaReso.Size = New System.Drawing.Size(125, 41)
        Me.btnCreaReso.TabIndex = 15
        Me.btnCreaReso.Text = "&RESO FORNITORE"
        Me.btnCreaReso.UseVisualStyleBackColor = False
        '
        'btnElimina
        '
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnElimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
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
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(835, 83)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati Contabili"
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
        Me.txtPartitaIva.ReadOnly = True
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
        Me.txtEmailPec.Location = New System.Drawing.Point(572, 41)
        Me.txtEmailPec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailPec.MaxLength = 100
        Me.txtEmailPec.Name = "txtEmailPec"
        Me.txtEmailPec.ReadOnly = True
        Me.txtEmailPec.Size = New System.Drawing.Size(257, 27)
        Me.txtEmailPec.TabIndex = 8
        Me.txtEmailPec.TabStop = False
        Me.txtEmailPec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(569, 22)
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
        Me.txtCodiceDestinatario.Location = New System.Drawing.Point(418, 41)
        Me.txtCodiceDestinatario.MaxLength = 7
        Me.txtCodiceDestinatario.Name = "txtCodiceDestinatario"
        Me.txtCodiceDestinatario.ReadOnly = True
        Me.txtCodiceDestinatario.Size = New System.Drawing.Size(148, 27)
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
        Me.txtCodFiscale.ReadOnly = True
        Me.txtCodFiscale.Size = New System.Drawing.Size(226, 27)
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(413, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(149, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Codice Destinatario"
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
        Me.btnLibero.Location = New System.Drawing.Point(979, 308)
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
        Me.btnCercaArticolo.Location = New System.Drawing.Point(979, 266)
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
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 5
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
        Me.lblTitolo.Size = New System.Drawing.Size(501, 40)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "ORDINE DI ACQUISTO"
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
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(563, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(411, 40)
        Me.lblConnection.TabIndex = 22
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtID.Location = New System.Drawing.Point(1002, 53)
        Me.txtID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(10, 27)
        Me.txtID.TabIndex = 7
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'btnNuovo
        '
        Me.btnNuovo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnNuovo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovo.FlatAppearance.BorderSize = 0
        Me.btnNuovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovo.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNuovo.ForeColor = System.Drawing.Color.White
        Me.btnNuovo.Location = New System.Drawing.Point(12, 51)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNuovo.Size = New System.Drawing.Size(130, 41)
        Me.btnNuovo.TabIndex = 0
        Me.btnNuovo.Text = "&NUOVO"
        Me.btnNuovo.UseVisualStyleBackColor = False
        '
        'btnRicerca
        '
        Me.btnRicerca.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnRicerca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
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
        'btnCaricoMagazzino
        '
        Me.btnCaricoMagazzino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCaricoMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCaricoMagazzino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCaricoMagazzino.FlatAppearance.BorderSize = 0
        Me.btnCaricoMagazzino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCaricoMagazzino.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCaricoMagazzino.ForeColor = System.Drawing.Color.White
        Me.btnCaricoMagazzino.Location = New System.Drawing.Point(849, 628)
        Me.btnCaricoMagazzino.Name = "btnCaricoMagazzino"
        Me.btnCaricoMagazzino.Size = New System.Drawing.Size(125, 41)
        Me.btnCaricoMagazzino.TabIndex = 15
        Me.btnCaricoMagazzino.Text = "CREA &CARICO"
        Me.btnCaricoMagazzino.UseVisualStyleBackColor = False
        '
        'btnDuplica
        '
        Me.btnDuplica.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnDuplica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDuplica.FlatAppearance.BorderSize = 0
        Me.btnDuplica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDuplica.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnDuplica.ForeColor = System.Drawing.Color.White
        Me.btnDuplica.Location = New System.Drawing.Point(717, 51)
        Me.btnDuplica.Name = "btnDuplica"
        Me.btnDuplica.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnDuplica.Size = New System.Drawing.Size(130, 41)
        Me.btnDuplica.TabIndex = 1
        Me.btnDuplica.Text = "&DUPLICA"
        Me.btnDuplica.UseVisualStyleBackColor = False
        '
        'btnWhatsApp
        '
        Me.btnWhatsApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnWhatsApp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnWhatsApp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWhatsApp.FlatAppearance.BorderSize = 0
        Me.btnWhatsApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhatsApp.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnWhatsApp.ForeColor = System.Drawing.Color.White
        Me.btnWhatsApp.Location = New System.Drawing.Point(858, 51)
        Me.btnWhatsApp.Name = "btnWhatsApp"
        Me.btnWhatsApp.Size = New System.Drawing.Size(130, 41)
        Me.btnWhatsApp.TabIndex = 13
        Me.btnWhatsApp.TabStop = False
        Me.btnWhatsApp.Tag = "W"
        Me.btnWhatsApp.Text = "INVIA &WHATSAPP"
        Me.btnWhatsApp.UseVisualStyleBackColor = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(713, 628)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnExport.Size = New System.Drawing.Size(125, 41)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "&EXPORT EXCEL"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblSendOrder
        '
        Me.lblSendOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSendOrder.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSendOrder.Location = New System.Drawing.Point(12, 640)
        Me.lblSendOrder.Name = "lblSendOrder"
        Me.lblSendOrder.Size = New System.Drawing.Size(287, 16)
        Me.lblSendOrder.TabIndex = 3
        Me.lblSendOrder.Text = "ORDINE INVIATO AL FORNITORE"
        Me.lblSendOrder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSendOrder.Visible = False
        '
        'btnExportFIT
        '
        Me.btnExportFIT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportFIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExportFIT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExportFIT.FlatAppearance.BorderSize = 0
        Me.btnExportFIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportFIT.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnExportFIT.ForeColor = System.Drawing.Color.White
        Me.btnExportFIT.Location = New System.Drawing.Point(577, 628)
        Me.btnExportFIT.Name = "btnExportFIT"
        Me.btnExportFIT.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnExportFIT.Size = New System.Drawing.Size(125, 41)
        Me.btnExportFIT.TabIndex = 1
        Me.btnExportFIT.Text = "&EXPORT LOGISTA"
        Me.btnExportFIT.UseVisualStyleBackColor = False
        '
        'btnGeneraOrdine
        '
        Me.btnGeneraOrdine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGeneraOrdine.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnGeneraOrdine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGeneraOrdine.FlatAppearance.BorderSize = 0
        Me.btnGeneraOrdine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneraOrdine.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnGeneraOrdine.ForeColor = System.Drawing.Color.White
        Me.btnGeneraOrdine.Location = New System.Drawing.Point(441, 628)
        Me.btnGeneraOrdine.Name = "btnGeneraOrdine"
        Me.btnGeneraOrdine.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnGeneraOrdine.Size = New System.Drawing.Size(125, 41)
        Me.btnGeneraOrdine.TabIndex = 1
        Me.btnGeneraOrdine.Text = "&GENERA ORDINE"
        Me.btnGeneraOrdine.UseVisualStyleBackColor = False
        Me.btnGeneraOrdine.Visible = False
        '
        'btnStorico
        '
        Me.btnStorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorico.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStorico.BackgroundImage = CType(resources.GetObject("btnStorico.BackgroundImage"), System.Drawing.Image)
        Me.btnStorico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStorico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStorico.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnStorico.FlatAppearance.BorderSize = 0
        Me.btnStorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStorico.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStorico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStorico.Location = New System.Drawing.Point(980, 580)
        Me.btnStorico.Name = "btnStorico"
        Me.btnStorico.Size = New System.Drawing.Size(36, 36)
        Me.btnStorico.TabIndex = 7
        Me.btnStorico.TabStop = False
        Me.btnStorico.UseVisualStyleBackColor = False
        '
        'btnArticoli
        '
        Me.btnArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnArticoli.BackgroundImage = CType(resources.GetObject("btnArticoli.BackgroundImage"), System.Drawing.Image)
        Me.btnArticoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnArticoli.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnArticoli.FlatAppearance.BorderSize = 0
        Me.btnArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArticoli.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArticoli.Location = New System.Drawing.Point(980, 538)
        Me.btnArticoli.Name = "btnArticoli"
        Me.btnArticoli.Size = New System.Drawing.Size(36, 36)
        Me.btnArticoli.TabIndex = 7
        Me.btnArticoli.TabStop = False
        Me.btnArticoli.UseVisualStyleBackColor = False
        '
        'txtRicercaBarcode
        '
        Me.txtRicercaBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRicercaBarcode.BackColor = System.Drawing.Color.White
        Me.txtRicercaBarcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtRicercaBarcode.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRicercaBarcode.Location = New System.Drawing.Point(858, 218)
        Me.txtRicercaBarcode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRicercaBarcode.MaxLength = 25
        Me.txtRicercaBarcode.Name = "txtRicercaBarcode"
        Me.txtRicercaBarcode.Size = New System.Drawing.Size(154, 27)
        Me.txtRicercaBarcode.TabIndex = 16
        Me.txtRicercaBarcode.TabStop = False
        Me.txtRicercaBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(855, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ricerca Barcode"
        '
        'frmFornitoriOrdini
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtRicercaBarcode)
        Me.Controls.Add(Me.btnWhatsApp)
        Me.Controls.Add(Me.btnCreaReso)
        Me.Controls.Add(Me.btnCaricoMagazzino)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnNuovo)
        Me.Controls.Add(Me.btnArticoli)
        Me.Controls.Add(Me.btnStorico)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnLibero)
        Me.Controls.Add(Me.btnGeneraOrdine)
        Me.Controls.Add(Me.btnExportFIT)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnDuplica)
        Me.Controls.Add(Me.btnRicerca)
        Me.Controls.Add(Me.lblSendOrder)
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
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmFornitoriOrdini"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fornitori Ordini Acquisto"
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
