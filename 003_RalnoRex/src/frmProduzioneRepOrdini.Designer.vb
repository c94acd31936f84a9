<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProduzioneRepOrdini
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProduzioneRepOrdini))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dtDataDal = New System.Windows.Forms.DateTimePicker
        Me.lbalDataDal = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lblConnection = New System.Windows.Forms.Label
        Me.btnExport = New System.Windows.Forms.Button
        Me.lblTitolo = New System.Windows.Forms.Label
        Me.btnAggiorna = New System.Windows.Forms.Button
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblElenco = New System.Windows.Forms.Label
        Me.picProgress = New System.Windows.Forms.PictureBox
        Me.lblOrdiniCorso = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.btnStampa = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgDati = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Articolo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Totale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.icon_view = New System.Windows.Forms.DataGridViewImageColumn
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtArticolo = New System.Windows.Forms.TextBox
        Me.btnPrecedente = New System.Windows.Forms.Button
        Me.btnSuccessivo = New System.Windows.Forms.Button
        Me.dtDataAl = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbSpediti = New System.Windows.Forms.ComboBox
        Me.btnRicercaCliente = New System.Windows.Forms.Button
        Me.cmbPiattaforma = New System.Windows.Forms.ComboBox
        Me.pnlTop.SuspendLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtDataDal
        '
        Me.dtDataDal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtDataDal.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataDal.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataDal.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtDataDal.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtDataDal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataDal.Location = New System.Drawing.Point(52, 71)
        Me.dtDataDal.Name = "dtDataDal"
        Me.dtDataDal.Size = New System.Drawing.Size(120, 27)
        Me.dtDataDal.TabIndex = 1
        '
        'lbalDataDal
        '
        Me.lbalDataDal.AutoSize = True
        Me.lbalDataDal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbalDataDal.ForeColor = System.Drawing.Color.Black
        Me.lbalDataDal.Location = New System.Drawing.Point(49, 54)
        Me.lbalDataDal.Name = "lbalDataDal"
        Me.lbalDataDal.Size = New System.Drawing.Size(62, 14)
        Me.lbalDataDal.TabIndex = 0
        Me.lbalDataDal.Text = "Data dal"
        Me.lbalDataDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.btnExport)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnAggiorna)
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
        Me.lblConnection.Location = New System.Drawing.Point(415, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(477, 40)
        Me.lblConnection.TabIndex = 1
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
        Me.btnExport.Location = New System.Drawing.Point(892, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(44, 40)
        Me.btnExport.TabIndex = 4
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
        Me.lblTitolo.Size = New System.Drawing.Size(391, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = " RalveRix - Report Ordini"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAggiorna
        '
        Me.btnAggiorna.BackColor = System.Drawing.Color.Transparent
        Me.btnAggiorna.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAggiorna.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnAggiorna.FlatAppearance.BorderSize = 0
        Me.btnAggiorna.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAggiorna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAggiorna.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiorna.Image = CType(resources.GetObject("btnAggiorna.Image"), System.Drawing.Image)
        Me.btnAggiorna.Location = New System.Drawing.Point(936, 0)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(44, 40)
        Me.btnAggiorna.TabIndex = 3
        Me.btnAggiorna.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAggiorna.UseVisualStyleBackColor = False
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
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'lblElenco
        '
        Me.lblElenco.AutoSize = True
        Me.lblElenco.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElenco.ForeColor = System.Drawing.Color.Black
        Me.lblElenco.Location = New System.Drawing.Point(12, 116)
        Me.lblElenco.Name = "lblElenco"
        Me.lblElenco.Size = New System.Drawing.Size(160, 14)
        Me.lblElenco.TabIndex = 6
        Me.lblElenco.Text = "Elenco articoli ordinati:"
        Me.lblElenco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(412, 331)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 35
        Me.picProgress.TabStop = False
        '
        'lblOrdiniCorso
        '
        Me.lblOrdiniCorso.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOrdiniCorso.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrdiniCorso.ForeColor = System.Drawing.Color.Black
        Me.lblOrdiniCorso.Location = New System.Drawing.Point(359, 431)
        Me.lblOrdiniCorso.Name = "lblOrdiniCorso"
        Me.lblOrdiniCorso.Size = New System.Drawing.Size(297, 32)
        Me.lblOrdiniCorso.TabIndex = 9
        Me.lblOrdiniCorso.Text = "Attenzione, non ci sono dati in corso"
        Me.lblOrdiniCorso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOrdiniCorso.Visible = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(549, 110)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(463, 20)
        Me.lblCount.TabIndex = 8
        Me.lblCount.Text = "count"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(860, 716)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa.Size = New System.Drawing.Size(150, 40)
        Me.btnStampa.TabIndex = 11
        Me.btnStampa.TabStop = False
        Me.btnStampa.Text = "&STAMPA"
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(412, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Filtro Piattaforma"
        '
        'txtCliente
        '
        Me.txtCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtCliente.Location = New System.Drawing.Point(762, 71)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCliente.MaxLength = 0
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(122, 27)
        Me.txtCliente.TabIndex = 36
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(759, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Filtro Cliente"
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
        Me.dgDati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Cliente, Me.Codice, Me.Articolo, Me.Quantita, Me.Totale, Me.icon_view})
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
        Me.dgDati.Location = New System.Drawing.Point(15, 133)
        Me.dgDati.MultiSelect = False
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
        Me.dgDati.Size = New System.Drawing.Size(995, 577)
        Me.dgDati.TabIndex = 37
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        Me.ID.Width = 32
        '
        'Cliente
        '
        Me.Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Cliente.HeaderText = "Cliente"
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        Me.Cliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Codice
        '
        Me.Codice.HeaderText = "Codice"
        Me.Codice.Name = "Codice"
        Me.Codice.ReadOnly = True
        Me.Codice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Codice.Width = 120
        '
        'Articolo
        '
        Me.Articolo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Articolo.HeaderText = "Articolo"
        Me.Articolo.Name = "Articolo"
        Me.Articolo.ReadOnly = True
        Me.Articolo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Quantita
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle3
        Me.Quantita.HeaderText = "Quantita"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Quantita.Width = 120
        '
        'Totale
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Totale.DefaultCellStyle = DataGridViewCellStyle4
        Me.Totale.HeaderText = "Totale"
        Me.Totale.Name = "Totale"
        Me.Totale.ReadOnly = True
        Me.Totale.Width = 120
        '
        'icon_view
        '
        Me.icon_view.HeaderText = ""
        Me.icon_view.Image = CType(resources.GetObject("icon_view.Image"), System.Drawing.Image)
        Me.icon_view.Name = "icon_view"
        Me.icon_view.ReadOnly = True
        Me.icon_view.Width = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(568, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Filtro Articolo"
        '
        'txtArticolo
        '
        Me.txtArticolo.BackColor = System.Drawing.Color.White
        Me.txtArticolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticolo.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.txtArticolo.Location = New System.Drawing.Point(571, 71)
        Me.txtArticolo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtArticolo.MaxLength = 0
        Me.txtArticolo.Name = "txtArticolo"
        Me.txtArticolo.Size = New System.Drawing.Size(185, 27)
        Me.txtArticolo.TabIndex = 36
        '
        'btnPrecedente
        '
        Me.btnPrecedente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPrecedente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrecedente.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnPrecedente.FlatAppearance.BorderSize = 0
        Me.btnPrecedente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrecedente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrecedente.ForeColor = System.Drawing.Color.White
        Me.btnPrecedente.Location = New System.Drawing.Point(15, 71)
        Me.btnPrecedente.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrecedente.Name = "btnPrecedente"
        Me.btnPrecedente.Size = New System.Drawing.Size(30, 27)
        Me.btnPrecedente.TabIndex = 45
        Me.btnPrecedente.TabStop = False
        Me.btnPrecedente.Text = "<"
        Me.btnPrecedente.UseVisualStyleBackColor = False
        '
        'btnSuccessivo
        '
        Me.btnSuccessivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSuccessivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSuccessivo.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnSuccessivo.FlatAppearance.BorderSize = 0
        Me.btnSuccessivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSuccessivo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuccessivo.ForeColor = System.Drawing.Color.White
        Me.btnSuccessivo.Location = New System.Drawing.Point(179, 71)
        Me.btnSuccessivo.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSuccessivo.Name = "btnSuccessivo"
        Me.btnSuccessivo.Size = New System.Drawing.Size(30, 27)
        Me.btnSuccessivo.TabIndex = 46
        Me.btnSuccessivo.TabStop = False
        Me.btnSuccessivo.Text = ">"
        Me.btnSuccessivo.UseVisualStyleBackColor = False
        '
        'dtDataAl
        '
        Me.dtDataAl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtDataAl.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataAl.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtDataAl.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.dtDataAl.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.dtDataAl.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataAl.Location = New System.Drawing.Point(253, 71)
        Me.dtDataAl.Name = "dtDataAl"
        Me.dtDataAl.Size = New System.Drawing.Size(120, 27)
        Me.dtDataAl.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(253, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Data al"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(379, 71)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 27)
        Me.Button1.TabIndex = 46
        Me.Button1.TabStop = False
        Me.Button1.Text = ">"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(217, 71)
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 27)
        Me.Button2.TabIndex = 45
        Me.Button2.TabStop = False
        Me.Button2.Text = "<"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(923, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Spediti"
        '
        'cmbSpediti
        '
        Me.cmbSpediti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSpediti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpediti.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSpediti.ForeColor = System.Drawing.Color.Black
        Me.cmbSpediti.FormattingEnabled = True
        Me.cmbSpediti.Items.AddRange(New Object() {"- Tutti -", "Non Spediti", "Spediti"})
        Me.cmbSpediti.Location = New System.Drawing.Point(926, 72)
        Me.cmbSpediti.Name = "cmbSpediti"
        Me.cmbSpediti.Size = New System.Drawing.Size(86, 26)
        Me.cmbSpediti.Sorted = True
        Me.cmbSpediti.TabIndex = 5
        Me.cmbSpediti.TabStop = False
        '
        'btnRicercaCliente
        '
        Me.btnRicercaCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicercaCliente.BackgroundImage = CType(resources.GetObject("btnRicercaCliente.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaCliente.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRicercaCliente.FlatAppearance.BorderSize = 0
        Me.btnRicercaCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaCliente.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.btnRicercaCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRicercaCliente.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRicercaCliente.Location = New System.Drawing.Point(890, 72)
        Me.btnRicercaCliente.Name = "btnRicercaCliente"
        Me.btnRicercaCliente.Size = New System.Drawing.Size(30, 26)
        Me.btnRicercaCliente.TabIndex = 71
        Me.btnRicercaCliente.TabStop = False
        Me.btnRicercaCliente.UseVisualStyleBackColor = False
        '
        'cmbPiattaforma
        '
        Me.cmbPiattaforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPiattaforma.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPiattaforma.ForeColor = System.Drawing.Color.Black
        Me.cmbPiattaforma.FormattingEnabled = True
        Me.cmbPiattaforma.Items.AddRange(New Object() {"- Tutti -", "Ordini Clienti", "Ordini Locali", "Ordini Ecommerce"})
        Me.cmbPiattaforma.Location = New System.Drawing.Point(415, 71)
        Me.cmbPiattaforma.Name = "cmbPiattaforma"
        Me.cmbPiattaforma.Size = New System.Drawing.Size(150, 26)
        Me.cmbPiattaforma.TabIndex = 77
        '
        'frmProduzioneRepOrdini
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbPiattaforma)
        Me.Controls.Add(Me.btnRicercaCliente)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnPrecedente)
        Me.Controls.Add(Me.btnSuccessivo)
        Me.Controls.Add(Me.txtArticolo)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbSpediti)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOrdiniCorso)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblElenco)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.dtDataAl)
        Me.Controls.Add(Me.lbalDataDal)
        Me.Controls.Add(Me.dtDataDal)
        Me.Controls.Add(Me.dgDati)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProduzioneRepOrdini"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Ordini"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbalDataDal As System.Windows.Forms.Label
    Friend WithEvents dtDataDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnAggiorna As System.Windows.Forms.Button
    Friend WithEvents lblElenco As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblOrdiniCorso As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgDati As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtArticolo As System.Windows.Forms.TextBox
    Friend WithEvents btnPrecedente As System.Windows.Forms.Button
    Friend WithEvents btnSuccessivo As System.Windows.Forms.Button
    Friend WithEvents dtDataAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSpediti As System.Windows.Forms.ComboBox
    Friend WithEvents btnRicercaCliente As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents icon_view As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmbPiattaforma As System.Windows.Forms.ComboBox
End Class
