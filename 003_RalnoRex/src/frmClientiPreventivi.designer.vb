Partial Class frmClientiPreventivi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Visual Basic Designer.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle363 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientiPreventivi))
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle387 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle382 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle388 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle362 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgPreventivo = New System.Windows.Forms.DataGridView()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.dtData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNumeroRegistrazione = New System.Windows.Forms.Label()
        Me.gbDati = New System.Windows.Forms.GroupBox()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.txtOggetto = New System.Windows.Forms.TextBox()
        Me.cmbStato = New System.Windows.Forms.ComboBox()
        Me.cmbIvaArticoli = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAnagraficaClienti = New System.Windows.Forms.Button()
        Me.btnRicercaDestinatario = New System.Windows.Forms.Button()
        Me.gbRiferimenti = New System.Windows.Forms.GroupBox()
        Me.txtAcconto = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnCercaPagamento = New System.Windows.Forms.Button()
        Me.lblAcconto = New System.Windows.Forms.Label()
        Me.txtTipoPagamento = New System.Windows.Forms.TextBox()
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
        Me.btnDuplica = New System.Windows.Forms.Button()
        Me.tabPreventivo = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnRigaDown = New System.Windows.Forms.Button()
        Me.btnRigaUp = New System.Windows.Forms.Button()
        Me.btnArticoli = New System.Windows.Forms.Button()
        Me.btnSconto = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgCosti = New System.Windows.Forms.DataGridView()
        Me.CostiDescrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiQuantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiUM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiPrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiPrezzoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiImportoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostiImportoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgMagazzino = New System.Windows.Forms.DataGridView()
        Me.MagArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagQuantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagUM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgPreventivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDati.SuspendLayout()
        Me.gbRiferimenti.SuspendLayout()
        Me.gbDatiContabili.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPreventivo.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgCosti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgMagazzino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPreventivo
        '
        Me.dgPreventivo.AllowUserToAddRows = False
        Me.dgPreventivo.AllowUserToDeleteRows = False
        Me.dgPreventivo.AllowUserToOrderColumns = True
        Me.dgPreventivo.AllowUserToResizeColumns = False
        Me.dgPreventivo.AllowUserToResizeRows = False
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgPreventivo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgPreventivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPreventivo.BackgroundColor = System.Drawing.Color.White
        Me.dgPreventivo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPreventivo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle363.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle363.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle363.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle363.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle363.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle363.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle363.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPreventivo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle363
        Me.dgPreventivo.ColumnHeadersHeight = 35
        Me.dgPreventivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPreventivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.Codice, Me.Descrizione, Me.Quantita, Me.UM, Me.PrezzoA, Me.PrezzoV, Me.Iva, Me.Sconto, Me.Importo})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPreventivo.DefaultCellStyle = DataGridViewCellStyle35
        Me.dgPreventivo.EnableHeadersVisualStyles = False
        Me.dgPreventivo.GridColor = System.Drawing.Color.LightGray
        Me.dgPreventivo.Location = New System.Drawing.Point(8, 6)
        Me.dgPreventivo.MultiSelect = False
        Me.dgPreventivo.Name = "dgPreventivo"
        Me.dgPreventivo.ReadOnly = True
        Me.dgPreventivo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPreventivo.RowHeadersVisible = False
        Me.dgPreventivo.RowHeadersWidth = 32
        Me.dgPreventivo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPreventivo.RowTemplate.Height = 40
        Me.dgPreventivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPreventivo.ShowCellErrors = False
        Me.dgPreventivo.ShowCellToolTips = False
        Me.dgPreventivo.ShowEditingIcon = False
        Me.dgPreventivo.ShowRowErrors = False
        Me.dgPreventivo.Size = New System.Drawing.Size(936, 378)
        Me.dgPreventivo.TabIndex = 0
        '
        'imgScelta
        '
        Me.imgScelta.HeaderText = ""
        Me.imgScelta.Image = CType(resources.GetObject("imgScelta.Image"), System.Drawing.Image)
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.ReadOnly = True
        Me.imgScelta.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imgScelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imgScelta.Width = 32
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
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codice.DefaultCellStyle = DataGridViewCellStyle36
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.ReadOnly = True
        Me.Codice.Visible = False
        Me.Codice.Width = 160
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Descrizione.HeaderText = "Descrizione Riga"
        Me.Descrizione.MaxInputLength = 250
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Quantita
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle37
        Me.Quantita.HeaderText = "Quantità"
        Me.Quantita.MaxInputLength = 8
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Quantita.Width = 90
        '
        'UM
        '
        DataGridViewCellStyle387.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UM.DefaultCellStyle = DataGridViewCellStyle387
        Me.UM.HeaderText = "UM"
        Me.UM.MaxInputLength = 25
        Me.UM.Name = "UM"
        Me.UM.ReadOnly = True
        Me.UM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UM.Width = 60
        '
        'PrezzoA
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoA.DefaultCellStyle = DataGridViewCellStyle38
        Me.PrezzoA.HeaderText = "PrezzoA"
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.ReadOnly = True
        Me.PrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PrezzoV
        '
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PrezzoV.DefaultCellStyle = DataGridViewCellStyle97
        Me.PrezzoV.HeaderText = "PrezzoV"
        Me.PrezzoV.MaxInputLength = 12
        Me.PrezzoV.Name = "PrezzoV"
        Me.PrezzoV.ReadOnly = True
        Me.PrezzoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iva
        '
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Iva.DefaultCellStyle = DataGridViewCellStyle98
        Me.Iva.HeaderText = "Iva%"
        Me.Iva.MaxInputLength = 2
        Me.Iva.Name = "Iva"
        Me.Iva.ReadOnly = True
        Me.Iva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Iva.Width = 60
        '
        'Sconto
        '
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Sconto.DefaultCellStyle = DataGridViewCellStyle99
        Me.Sconto.HeaderText = "Sconto"
        Me.Sconto.Name = "Sconto"
        Me.Sconto.ReadOnly = True
        Me.Sconto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Sconto.Width = 70
        '
        'Importo
        '
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle100.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle100
        Me.Importo.HeaderText = "Importo"
        Me.Importo.MaxInputLength = 12
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txtCliente
        '
        Me.txtCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCliente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(279, 34)
        Me.txtCliente.MaxLength = 100
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(468, 27)
        Me.txtCliente.TabIndex = 5
        Me.txtCliente.TabStop = False
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinatario.ForeColor = System.Drawing.Color.Black
        Me.lblDestinatario.Location = New System.Drawing.Point(278, 15)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(52, 16)
        Me.lblDestinatario.TabIndex = 4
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
        Me.txtNumero.Size = New System.Drawing.Size(108, 27)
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
        Me.lblNumeroRegistrazione.Size = New System.Drawing.Size(98, 16)
        Me.lblNumeroRegistrazione.TabIndex = 2
        Me.lblNumeroRegistrazione.Text = "N° Preventivo"
        '
        'gbDati
        '
        Me.gbDati.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDati.Controls.Add(Me.txtNazione)
        Me.gbDati.Controls.Add(Me.txtOggetto)
        Me.gbDati.Controls.Add(Me.cmbStato)
        Me.gbDati.Controls.Add(Me.cmbIvaArticoli)
        Me.gbDati.Controls.Add(Me.Label4)
        Me.gbDati.Controls.Add(Me.Label2)
        Me.gbDati.Controls.Add(Me.Label6)
        Me.gbDati.Controls.Add(Me.Label11)
        Me.gbDati.Controls.Add(Me.btnAnagraficaClienti)
        Me.gbDati.Controls.Add(Me.btnRicercaDestinatario)
        Me.gbDati.Controls.Add(Me.dtData)
        Me.gbDati.Controls.Add(Me.txtNumero)
        Me.gbDati.Controls.Add(Me.txtCliente)
        Me.gbDati.Controls.Add(Me.lblData)
        Me.gbDati.Controls.Add(Me.lblDestinatario)
        Me.gbDati.Controls.Add(Me.lblNumeroRegistrazione)
        Me.gbDati.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDati.Location = New System.Drawing.Point(12, 103)
        Me.gbDati.Name = "gbDati"
        Me.gbDati.Size = New System.Drawing.Size(1000, 130)
        Me.gbDati.TabIndex = 0
        Me.gbDati.TabStop = False
        Me.gbDati.Text = "Dati Preventivo"
        '
        'txtNazione
        '
        Me.txtNazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazione.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNazione.Location = New System.Drawing.Point(753, 34)
        Me.txtNazione.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNazione.MaxLength = 250
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.ReadOnly = True
        Me.txtNazione.Size = New System.Drawing.Size(63, 27)
        Me.txtNazione.TabIndex = 7
        Me.txtNazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOggetto
        '
        Me.txtOggetto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOggetto.BackColor = System.Drawing.Color.White
        Me.txtOggetto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOggetto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOggetto.Location = New System.Drawing.Point(12, 94)
        Me.txtOggetto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtOggetto.MaxLength = 250
        Me.txtOggetto.Name = "txtOggetto"
        Me.txtOggetto.Size = New System.Drawing.Size(804, 27)
        Me.txtOggetto.TabIndex = 13
        '
        'cmbStato
        '
        Me.cmbStato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStato.FormattingEnabled = True
        Me.cmbStato.Items.AddRange(New Object() {"In Corso", "Accettato", "Non Accettato", "Pagato"})
        Me.cmbStato.Location = New System.Drawing.Point(822, 94)
        Me.cmbStato.Name = "cmbStato"
        Me.cmbStato.Size = New System.Drawing.Size(172, 26)
        Me.cmbStato.TabIndex = 15
        '
        'cmbIvaArticoli
        '
        Me.cmbIvaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIvaArticoli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIvaArticoli.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIvaArticoli.FormattingEnabled = True
        Me.cmbIvaArticoli.Items.AddRange(New Object() {"Esclusa", "Inclusa"})
        Me.cmbIvaArticoli.Location = New System.Drawing.Point(905, 34)
        Me.cmbIvaArticoli.Name = "cmbIvaArticoli"
        Me.cmbIvaArticoli.Size = New System.Drawing.Size(89, 26)
        Me.cmbIvaArticoli.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(750, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nazione"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(819, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Stato"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(9, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(149, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Oggetto Preventivo"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(902, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Iva Articoli"
        '
        'btnAnagraficaClienti
        '
        Me.btnAnagraficaClienti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnagraficaClienti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAnagraficaClienti.BackgroundImage = CType(resources.GetObject("btnAnagraficaClienti.BackgroundImage"), System.Drawing.Image)
        Me.btnAnagraficaClienti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAnagraficaClienti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnagraficaClienti.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnAnagraficaClienti.FlatAppearance.BorderSize = 0
        Me.btnAnagraficaClienti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnagraficaClienti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnagraficaClienti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnagraficaClienti.Location = New System.Drawing.Point(822, 25)
        Me.btnAnagraficaClienti.Name = "btnAnagraficaClienti"
        Me.btnAnagraficaClienti.Size = New System.Drawing.Size(36, 36)
        Me.btnAnagraficaClienti.TabIndex = 8
        Me.btnAnagraficaClienti.TabStop = False
        Me.btnAnagraficaClienti.UseVisualStyleBackColor = False
        '
        'btnRicercaDestinatario
        '
        Me.btnRicercaDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaDestinatario.BackgroundImage = CType(resources.GetObject("btnRicercaDestinatario.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaDestinatario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaDestinatario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaDestinatario.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnRicercaDestinatario.FlatAppearance.BorderSize = 0
        Me.btnRicercaDestinatario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaDestinatario.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaDestinatario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaDestinatario.Location = New System.Drawing.Point(863, 25)
        Me.btnRicercaDestinatario.Name = "btnRicercaDestinatario"
        Me.btnRicercaDestinatario.Size = New System.Drawing.Size(36, 36)
        Me.btnRicercaDestinatario.TabIndex = 9
        Me.btnRicercaDestinatario.TabStop = False
        Me.btnRicercaDestinatario.UseVisualStyleBackColor = False
        '
        'gbRiferimenti
        '
        Me.gbRiferimenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRiferimenti.Controls.Add(Me.txtAcconto)
        Me.gbRiferimenti.Controls.Add(Me.txtNote)
        Me.gbRiferimenti.Controls.Add(Me.btnCercaPagamento)
        Me.gbRiferimenti.Controls.Add(Me.lblAcconto)
        Me.gbRiferimenti.Controls.Add(Me.txtTipoPagamento)
        Me.gbRiferimenti.Controls.Add(Me.Label9)
        Me.gbRiferimenti.Controls.Add(Me.Label3)
        Me.gbRiferimenti.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRiferimenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbRiferimenti.Location = New System.Drawing.Point(12, 680)
        Me.gbRiferimenti.Name = "gbRiferimenti"
        Me.gbRiferimenti.Size = New System.Drawing.Size(611, 81)
        Me.gbRiferimenti.TabIndex = 4
        Me.gbRiferimenti.TabStop = False
        Me.gbRiferimenti.Text = "Pagamento"
        '
        'txtAcconto
        '
        Me.txtAcconto.BackColor = System.Drawing.Color.White
        Me.txtAcconto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAcconto.Location = New System.Drawing.Point(309, 42)
        Me.txtAcconto.MaxLength = 250
        Me.txtAcconto.Name = "txtAcconto"
        Me.txtAcconto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAcconto.Size = New System.Drawing.Size(113, 27)
        Me.txtAcconto.TabIndex = 4
        Me.txtAcconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(428, 42)
        Me.txtNote.MaxLength = 250
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(177, 27)
        Me.txtNote.TabIndex = 4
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
        Me.btnCercaPagamento.Location = New System.Drawing.Point(267, 33)
        Me.btnCercaPagamento.Name = "btnCercaPagamento"
        Me.btnCercaPagamento.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaPagamento.TabIndex = 2
        Me.btnCercaPagamento.TabStop = False
        Me.btnCercaPagamento.UseVisualStyleBackColor = False
        '
        'lblAcconto
        '
        Me.lblAcconto.AutoSize = True
        Me.lblAcconto.BackColor = System.Drawing.Color.Transparent
        Me.lblAcconto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcconto.ForeColor = System.Drawing.Color.Black
        Me.lblAcconto.Location = New System.Drawing.Point(306, 24)
        Me.lblAcconto.Name = "lblAcconto"
        Me.lblAcconto.Size = New System.Drawing.Size(62, 16)
        Me.lblAcconto.TabIndex = 3
        Me.lblAcconto.Text = "Acconto"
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
        Me.txtTipoPagamento.Size = New System.Drawing.Size(255, 27)
        Me.txtTipoPagamento.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(425, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Note per uso interno"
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
        Me.gbDatiContabili.Size = New System.Drawing.Size(383, 81)
        Me.gbDatiContabili.TabIndex = 5
        Me.gbDatiContabili.TabStop = False
        Me.gbDatiContabili.Text = "Totale Preventivo"
        '
        'txtTotale
        '
        Me.txtTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotale.BackColor = System.Drawing.Color.White
        Me.txtTotale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtTotale.Location = New System.Drawing.Point(257, 42)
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
        Me.lblTotale.Location = New System.Drawing.Point(257, 24)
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
        Me.txtIva.Location = New System.Drawing.Point(136, 42)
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
        Me.txtImponibile.Location = New System.Drawing.Point(15, 42)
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
        Me.Label1.Location = New System.Drawing.Point(136, 24)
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
        Me.lblIva.Location = New System.Drawing.Point(15, 23)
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
        Me.btnElimina.TabIndex = 8
        Me.btnElimina.Text = "&ELIMINA"
        Me.btnElimina.UseVisualStyleBackColor = False
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(717, 51)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa.Size = New System.Drawing.Size(130, 41)
        Me.btnStampa.TabIndex = 10
        Me.btnStampa.Text = "&STAMPA"
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'cSerialPortBarcode
        '
        Me.cSerialPortBarcode.PortName = "COM2"
        Me.cSerialPortBarcode.ReadBufferSize = 8192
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
        Me.btnLibero.Location = New System.Drawing.Point(950, 48)
        Me.btnLibero.Name = "btnLibero"
        Me.btnLibero.Size = New System.Drawing.Size(36, 36)
        Me.btnLibero.TabIndex = 3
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
        Me.btnCercaArticolo.Location = New System.Drawing.Point(950, 6)
        Me.btnCercaArticolo.Name = "btnCercaArticolo"
        Me.btnCercaArticolo.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaArticolo.TabIndex = 2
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
        Me.pnlTop.TabIndex = 5
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(435, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(489, 40)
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
        Me.lblTitolo.Size = New System.Drawing.Size(380, 40)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "PREVENTIVO CLIENTE"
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
        Me.txtID.Location = New System.Drawing.Point(949, 7)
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
        'btnDuplica
        '
        Me.btnDuplica.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnDuplica.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDuplica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDuplica.FlatAppearance.BorderSize = 0
        Me.btnDuplica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDuplica.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnDuplica.ForeColor = System.Drawing.Color.White
        Me.btnDuplica.Location = New System.Drawing.Point(576, 51)
        Me.btnDuplica.Name = "btnDuplica"
        Me.btnDuplica.Size = New System.Drawing.Size(130, 41)
        Me.btnDuplica.TabIndex = 9
        Me.btnDuplica.Text = "&DUPLICA"
        Me.btnDuplica.UseVisualStyleBackColor = False
        '
        'tabPreventivo
        '
        Me.tabPreventivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPreventivo.Controls.Add(Me.TabPage1)
        Me.tabPreventivo.Controls.Add(Me.TabPage2)
        Me.tabPreventivo.Controls.Add(Me.TabPage3)
        Me.tabPreventivo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tabPreventivo.ItemSize = New System.Drawing.Size(150, 32)
        Me.tabPreventivo.Location = New System.Drawing.Point(12, 244)
        Me.tabPreventivo.Multiline = True
        Me.tabPreventivo.Name = "tabPreventivo"
        Me.tabPreventivo.Padding = New System.Drawing.Point(50, 4)
        Me.tabPreventivo.SelectedIndex = 0
        Me.tabPreventivo.Size = New System.Drawing.Size(1000, 430)
        Me.tabPreventivo.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnRigaDown)
        Me.TabPage1.Controls.Add(Me.btnRigaUp)
        Me.TabPage1.Controls.Add(Me.btnArticoli)
        Me.TabPage1.Controls.Add(Me.btnSconto)
        Me.TabPage1.Controls.Add(Me.dgPreventivo)
        Me.TabPage1.Controls.Add(Me.btnCercaArticolo)
        Me.TabPage1.Controls.Add(Me.btnLibero)
        Me.TabPage1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 36)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(992, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Righe Preventivo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnRigaDown
        '
        Me.btnRigaDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRigaDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnRigaDown.BackgroundImage = CType(resources.GetObject("btnRigaDown.BackgroundImage"), System.Drawing.Image)
        Me.btnRigaDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRigaDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRigaDown.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRigaDown.FlatAppearance.BorderSize = 0
        Me.btnRigaDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRigaDown.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRigaDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRigaDown.Location = New System.Drawing.Point(949, 216)
        Me.btnRigaDown.Name = "btnRigaDown"
        Me.btnRigaDown.Size = New System.Drawing.Size(36, 36)
        Me.btnRigaDown.TabIndex = 4
        Me.btnRigaDown.TabStop = False
        Me.btnRigaDown.UseVisualStyleBackColor = False
        '
        'btnRigaUp
        '
        Me.btnRigaUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRigaUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnRigaUp.BackgroundImage = CType(resources.GetObject("btnRigaUp.BackgroundImage"), System.Drawing.Image)
        Me.btnRigaUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRigaUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRigaUp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRigaUp.FlatAppearance.BorderSize = 0
        Me.btnRigaUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRigaUp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRigaUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRigaUp.Location = New System.Drawing.Point(949, 174)
        Me.btnRigaUp.Name = "btnRigaUp"
        Me.btnRigaUp.Size = New System.Drawing.Size(36, 36)
        Me.btnRigaUp.TabIndex = 4
        Me.btnRigaUp.TabStop = False
        Me.btnRigaUp.UseVisualStyleBackColor = False
        '
        'btnArticoli
        '
        Me.btnArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnArticoli.BackgroundImage = CType(resources.GetObject("btnArticoli.BackgroundImage"), System.Drawing.Image)
        Me.btnArticoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnArticoli.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnArticoli.FlatAppearance.BorderSize = 0
        Me.btnArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArticoli.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArticoli.Location = New System.Drawing.Point(949, 132)
        Me.btnArticoli.Name = "btnArticoli"
        Me.btnArticoli.Size = New System.Drawing.Size(36, 36)
        Me.btnArticoli.TabIndex = 4
        Me.btnArticoli.TabStop = False
        Me.btnArticoli.UseVisualStyleBackColor = False
        '
        'btnSconto
        '
        Me.btnSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSconto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSconto.BackgroundImage = CType(resources.GetObject("btnSconto.BackgroundImage"), System.Drawing.Image)
        Me.btnSconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSconto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSconto.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSconto.FlatAppearance.BorderSize = 0
        Me.btnSconto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSconto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSconto.Location = New System.Drawing.Point(950, 90)
        Me.btnSconto.Name = "btnSconto"
        Me.btnSconto.Size = New System.Drawing.Size(36, 36)
        Me.btnSconto.TabIndex = 4
        Me.btnSconto.TabStop = False
        Me.btnSconto.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgCosti)
        Me.TabPage2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 36)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(992, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Analisi dei Costi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgCosti
        '
        Me.dgCosti.AllowUserToAddRows = False
        Me.dgCosti.AllowUserToDeleteRows = False
        Me.dgCosti.AllowUserToOrderColumns = True
        Me.dgCosti.AllowUserToResizeColumns = False
        Me.dgCosti.AllowUserToResizeRows = False
        DataGridViewCellStyle102.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgCosti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle102
        Me.dgCosti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCosti.BackgroundColor = System.Drawing.Color.White
        Me.dgCosti.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgCosti.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle382.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle382.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle382.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle382.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle382.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle382.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle382.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCosti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle382
        Me.dgCosti.ColumnHeadersHeight = 35
        Me.dgCosti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCosti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CostiDescrizione, Me.CostiQuantita, Me.CostiUM, Me.CostiPrezzoA, Me.CostiPrezzoV, Me.CostiImportoA, Me.CostiImportoV})
        DataGridViewCellStyle388.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle388.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle388.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle388.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle388.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle388.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle388.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCosti.DefaultCellStyle = DataGridViewCellStyle388
        Me.dgCosti.EnableHeadersVisualStyles = False
        Me.dgCosti.GridColor = System.Drawing.Color.LightGray
        Me.dgCosti.Location = New System.Drawing.Point(8, 6)
        Me.dgCosti.MultiSelect = False
        Me.dgCosti.Name = "dgCosti"
        Me.dgCosti.ReadOnly = True
        Me.dgCosti.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCosti.RowHeadersVisible = False
        Me.dgCosti.RowHeadersWidth = 32
        Me.dgCosti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgCosti.RowTemplate.Height = 40
        Me.dgCosti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCosti.ShowCellErrors = False
        Me.dgCosti.ShowCellToolTips = False
        Me.dgCosti.ShowEditingIcon = False
        Me.dgCosti.ShowRowErrors = False
        Me.dgCosti.Size = New System.Drawing.Size(977, 378)
        Me.dgCosti.TabIndex = 2
        '
        'CostiDescrizione
        '
        Me.CostiDescrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CostiDescrizione.HeaderText = "Descrizione Riga"
        Me.CostiDescrizione.MaxInputLength = 250
        Me.CostiDescrizione.Name = "CostiDescrizione"
        Me.CostiDescrizione.ReadOnly = True
        Me.CostiDescrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostiQuantita
        '
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle103.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CostiQuantita.DefaultCellStyle = DataGridViewCellStyle103
        Me.CostiQuantita.HeaderText = "Quantità"
        Me.CostiQuantita.MaxInputLength = 8
        Me.CostiQuantita.Name = "CostiQuantita"
        Me.CostiQuantita.ReadOnly = True
        Me.CostiQuantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CostiQuantita.Width = 90
        '
        'CostiUM
        '
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CostiUM.DefaultCellStyle = DataGridViewCellStyle104
        Me.CostiUM.HeaderText = "UM"
        Me.CostiUM.MaxInputLength = 25
        Me.CostiUM.Name = "CostiUM"
        Me.CostiUM.ReadOnly = True
        Me.CostiUM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CostiUM.Width = 60
        '
        'CostiPrezzoA
        '
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle105.ForeColor = System.Drawing.Color.Maroon
        Me.CostiPrezzoA.DefaultCellStyle = DataGridViewCellStyle105
        Me.CostiPrezzoA.HeaderText = "PrezzoA"
        Me.CostiPrezzoA.Name = "CostiPrezzoA"
        Me.CostiPrezzoA.ReadOnly = True
        Me.CostiPrezzoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostiPrezzoV
        '
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle106.ForeColor = System.Drawing.Color.Green
        Me.CostiPrezzoV.DefaultCellStyle = DataGridViewCellStyle106
        Me.CostiPrezzoV.HeaderText = "PrezzoV"
        Me.CostiPrezzoV.MaxInputLength = 12
        Me.CostiPrezzoV.Name = "CostiPrezzoV"
        Me.CostiPrezzoV.ReadOnly = True
        Me.CostiPrezzoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostiImportoA
        '
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle107.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle107.ForeColor = System.Drawing.Color.Maroon
        Me.CostiImportoA.DefaultCellStyle = DataGridViewCellStyle107
        Me.CostiImportoA.HeaderText = "ImportoA"
        Me.CostiImportoA.MaxInputLength = 12
        Me.CostiImportoA.Name = "CostiImportoA"
        Me.CostiImportoA.ReadOnly = True
        Me.CostiImportoA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostiImportoV
        '
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle108.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle108.ForeColor = System.Drawing.Color.Green
        Me.CostiImportoV.DefaultCellStyle = DataGridViewCellStyle108
        Me.CostiImportoV.HeaderText = "ImportoV"
        Me.CostiImportoV.Name = "CostiImportoV"
        Me.CostiImportoV.ReadOnly = True
        Me.CostiImportoV.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgMagazzino)
        Me.TabPage3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 36)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(992, 390)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Analisi di Magazzino"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgMagazzino
        '
        Me.dgMagazzino.AllowUserToAddRows = False
        Me.dgMagazzino.AllowUserToDeleteRows = False
        Me.dgMagazzino.AllowUserToOrderColumns = True
        Me.dgMagazzino.AllowUserToResizeColumns = False
        Me.dgMagazzino.AllowUserToResizeRows = False
        DataGridViewCellStyle109.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMagazzino.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle109
        Me.dgMagazzino.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMagazzino.BackgroundColor = System.Drawing.Color.White
        Me.dgMagazzino.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMagazzino.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle101.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle101.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle101.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle101.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle101.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle101.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMagazzino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle101
        Me.dgMagazzino.ColumnHeadersHeight = 35
        Me.dgMagazzino.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgMagazzino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MagArticolo, Me.MagStock, Me.MagQuantita, Me.MagUM, Me.MagCosto})
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle110.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle110.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle110.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle110.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle110.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle110.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMagazzino.DefaultCellStyle = DataGridViewCellStyle110
        Me.dgMagazzino.EnableHeadersVisualStyles = False
        Me.dgMagazzino.GridColor = System.Drawing.Color.LightGray
        Me.dgMagazzino.Location = New System.Drawing.Point(8, 6)
        Me.dgMagazzino.MultiSelect = False
        Me.dgMagazzino.Name = "dgMagazzino"
        Me.dgMagazzino.ReadOnly = True
        Me.dgMagazzino.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgMagazzino.RowHeadersVisible = False
        Me.dgMagazzino.RowHeadersWidth = 32
        Me.dgMagazzino.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgMagazzino.RowTemplate.Height = 40
        Me.dgMagazzino.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMagazzino.ShowCellErrors = False
        Me.dgMagazzino.ShowCellToolTips = False
        Me.dgMagazzino.ShowEditingIcon = False
        Me.dgMagazzino.ShowRowErrors = False
        Me.dgMagazzino.Size = New System.Drawing.Size(977, 378)
        Me.dgMagazzino.TabIndex = 3
        '
        'MagArticolo
        '
        Me.MagArticolo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.MagArticolo.HeaderText = "Articolo"
        Me.MagArticolo.MaxInputLength = 250
        Me.MagArticolo.Name = "MagArticolo"
        Me.MagArticolo.ReadOnly = True
        Me.MagArticolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MagStock
        '
        DataGridViewCellStyle362.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle362.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagStock.DefaultCellStyle = DataGridViewCellStyle362
        Me.MagStock.HeaderText = "Stock"
        Me.MagStock.Name = "MagStock"
        Me.MagStock.ReadOnly = True
        Me.MagStock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MagQuantita
        '
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle111.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MagQuantita.DefaultCellStyle = DataGridViewCellStyle111
        Me.MagQuantita.HeaderText = "Quantità"
        Me.MagQuantita.MaxInputLength = 8
        Me.MagQuantita.Name = "MagQuantita"
        Me.MagQuantita.ReadOnly = True
        Me.MagQuantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MagUM
        '
        DataGridViewCellStyle112.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle112.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MagUM.DefaultCellStyle = DataGridViewCellStyle112
        Me.MagUM.HeaderText = "UM"
        Me.MagUM.MaxInputLength = 25
        Me.MagUM.Name = "MagUM"
        Me.MagUM.ReadOnly = True
        Me.MagUM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MagUM.Width = 60
        '
        'MagCosto
        '
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle113.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MagCosto.DefaultCellStyle = DataGridViewCellStyle113
        Me.MagCosto.HeaderText = "Costo"
        Me.MagCosto.Name = "MagCosto"
        Me.MagCosto.ReadOnly = True
        Me.MagCosto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmClientiPreventivi
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabPreventivo)
        Me.Controls.Add(Me.btnDuplica)
        Me.Controls.Add(Me.btnNuovo)
        Me.Controls.Add(Me.btnRicerca)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.btnElimina)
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
        Me.Name = "frmClientiPreventivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preventivo Cliente"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgPreventivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDati.ResumeLayout(False)
        Me.gbDati.PerformLayout()
        Me.gbRiferimenti.ResumeLayout(False)
        Me.gbRiferimenti.PerformLayout()
        Me.gbDatiContabili.ResumeLayout(False)
        Me.gbDatiContabili.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPreventivo.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgCosti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgMagazzino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
