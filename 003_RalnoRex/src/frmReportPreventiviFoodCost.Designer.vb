<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportPreventiviFoodCost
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportPreventiviFoodCost))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnStampaPDF = New System.Windows.Forms.Button()
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.tabPreventivo = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgPreventivi = New System.Windows.Forms.DataGridView()
        Me.id_pre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Oggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ricavi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Costi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Margine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MarginePercentuale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imgPdf = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgMagazzino = New System.Windows.Forms.DataGridView()
        Me.MagArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagQuantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagUM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MagCosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPreventivo.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgPreventivi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgMagazzino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 2
        '
        'lblConnection
        '
        Me.lblConnection.BackColor = System.Drawing.Color.Transparent
        Me.lblConnection.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.White
        Me.lblConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblConnection.Location = New System.Drawing.Point(537, 0)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(437, 40)
        Me.lblConnection.TabIndex = 2
        Me.lblConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(487, 40)
        Me.lblTitolo.TabIndex = 1
        Me.lblTitolo.Text = " RalveRix - FoodCost Preventivi"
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
        Me.picLogo.TabIndex = 11
        Me.picLogo.TabStop = False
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
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'btnStampaPDF
        '
        Me.btnStampaPDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaPDF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaPDF.FlatAppearance.BorderSize = 0
        Me.btnStampaPDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaPDF.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaPDF.ForeColor = System.Drawing.Color.White
        Me.btnStampaPDF.Location = New System.Drawing.Point(12, 51)
        Me.btnStampaPDF.Name = "btnStampaPDF"
        Me.btnStampaPDF.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampaPDF.Size = New System.Drawing.Size(160, 40)
        Me.btnStampaPDF.TabIndex = 12
        Me.btnStampaPDF.Text = "&STAMPA PDF"
        Me.btnStampaPDF.UseVisualStyleBackColor = False
        '
        'picProgress
        '
        Me.picProgress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picProgress.BackColor = System.Drawing.Color.White
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgress.Location = New System.Drawing.Point(430, 332)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(200, 200)
        Me.picProgress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProgress.TabIndex = 7
        Me.picProgress.TabStop = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(183, 51)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnExport.Size = New System.Drawing.Size(160, 40)
        Me.btnExport.TabIndex = 12
        Me.btnExport.Text = "&EXPORT EXCEL"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'tabPreventivo
        '
        Me.tabPreventivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPreventivo.Controls.Add(Me.TabPage1)
        Me.tabPreventivo.Controls.Add(Me.TabPage3)
        Me.tabPreventivo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tabPreventivo.ItemSize = New System.Drawing.Size(150, 32)
        Me.tabPreventivo.Location = New System.Drawing.Point(12, 102)
        Me.tabPreventivo.Multiline = True
        Me.tabPreventivo.Name = "tabPreventivo"
        Me.tabPreventivo.Padding = New System.Drawing.Point(50, 4)
        Me.tabPreventivo.SelectedIndex = 0
        Me.tabPreventivo.Size = New System.Drawing.Size(1000, 651)
        Me.tabPreventivo.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgPreventivi)
        Me.TabPage1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 36)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(992, 611)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Preventivi"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgPreventivi
        '
        Me.dgPreventivi.AllowUserToAddRows = False
        Me.dgPreventivi.AllowUserToDeleteRows = False
        Me.dgPreventivi.AllowUserToOrderColumns = True
        Me.dgPreventivi.AllowUserToResizeColumns = False
        Me.dgPreventivi.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgPreventivi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgPreventivi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPreventivi.BackgroundColor = System.Drawing.Color.White
        Me.dgPreventivi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPreventivi.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgPreventivi.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPreventivi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgPreventivi.ColumnHeadersHeight = 36
        Me.dgPreventivi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPreventivi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_pre, Me.Data, Me.Numero, Me.Oggetto, Me.Cliente, Me.Stato, Me.Ricavi, Me.Costi, Me.Margine, Me.MarginePercentuale, Me.imgPdf})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPreventivi.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgPreventivi.EnableHeadersVisualStyles = False
        Me.dgPreventivi.GridColor = System.Drawing.Color.Gainsboro
        Me.dgPreventivi.Location = New System.Drawing.Point(8, 6)
        Me.dgPreventivi.MultiSelect = False
        Me.dgPreventivi.Name = "dgPreventivi"
        Me.dgPreventivi.ReadOnly = True
        Me.dgPreventivi.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPreventivi.RowHeadersVisible = False
        Me.dgPreventivi.RowHeadersWidth = 32
        Me.dgPreventivi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPreventivi.RowTemplate.Height = 36
        Me.dgPreventivi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPreventivi.ShowCellErrors = False
        Me.dgPreventivi.ShowCellToolTips = False
        Me.dgPreventivi.ShowEditingIcon = False
        Me.dgPreventivi.ShowRowErrors = False
        Me.dgPreventivi.Size = New System.Drawing.Size(978, 599)
        Me.dgPreventivi.TabIndex = 12
        '
        'id_pre
        '
        Me.id_pre.HeaderText = "id_pre"
        Me.id_pre.Name = "id_pre"
        Me.id_pre.ReadOnly = True
        Me.id_pre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_pre.Visible = False
        '
        'Data
        '
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Data.DefaultCellStyle = DataGridViewCellStyle4
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Data.Width = 130
        '
        'Numero
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Numero.DefaultCellStyle = DataGridViewCellStyle5
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Numero.Width = 70
        '
        'Oggetto
        '
        Me.Oggetto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Oggetto.HeaderText = "Oggetto"
        Me.Oggetto.Name = "Oggetto"
        Me.Oggetto.ReadOnly = True
        Me.Oggetto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cliente
        '
        Me.Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Cliente.HeaderText = "Cliente"
        Me.Cliente.MinimumWidth = 110
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        Me.Cliente.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stato
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stato.DefaultCellStyle = DataGridViewCellStyle6
        Me.Stato.HeaderText = "Stato"
        Me.Stato.Name = "Stato"
        Me.Stato.ReadOnly = True
        Me.Stato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Stato.Width = 55
        '
        'Ricavi
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Green
        Me.Ricavi.DefaultCellStyle = DataGridViewCellStyle7
        Me.Ricavi.HeaderText = "Ricavi"
        Me.Ricavi.Name = "Ricavi"
        Me.Ricavi.ReadOnly = True
        Me.Ricavi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ricavi.Width = 110
        '
        'Costi
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Maroon
        Me.Costi.DefaultCellStyle = DataGridViewCellStyle8
        Me.Costi.HeaderText = "Costi"
        Me.Costi.Name = "Costi"
        Me.Costi.ReadOnly = True
        Me.Costi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Costi.Width = 110
        '
        'Margine
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margine.DefaultCellStyle = DataGridViewCellStyle9
        Me.Margine.HeaderText = "Margine"
        Me.Margine.Name = "Margine"
        Me.Margine.ReadOnly = True
        Me.Margine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Margine.Width = 110
        '
        'MarginePercentuale
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MarginePercentuale.DefaultCellStyle = DataGridViewCellStyle10
        Me.MarginePercentuale.HeaderText = "%"
        Me.MarginePercentuale.Name = "MarginePercentuale"
        Me.MarginePercentuale.ReadOnly = True
        Me.MarginePercentuale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'imgPdf
        '
        Me.imgPdf.HeaderText = ""
        Me.imgPdf.Image = CType(resources.GetObject("imgPdf.Image"), System.Drawing.Image)
        Me.imgPdf.Name = "imgPdf"
        Me.imgPdf.ReadOnly = True
        Me.imgPdf.Width = 32
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgMagazzino)
        Me.TabPage3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 36)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(992, 611)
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
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMagazzino.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgMagazzino.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMagazzino.BackgroundColor = System.Drawing.Color.White
        Me.dgMagazzino.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMagazzino.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgMagazzino.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgMagazzino.ColumnHeadersHeight = 35
        Me.dgMagazzino.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgMagazzino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MagArticolo, Me.MagStock, Me.MagQuantita, Me.MagUM, Me.MagCosto})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMagazzino.DefaultCellStyle = DataGridViewCellStyle13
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
        Me.dgMagazzino.Size = New System.Drawing.Size(977, 599)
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagStock.DefaultCellStyle = DataGridViewCellStyle14
        Me.MagStock.HeaderText = "Stock"
        Me.MagStock.Name = "MagStock"
        Me.MagStock.ReadOnly = True
        Me.MagStock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MagQuantita
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MagQuantita.DefaultCellStyle = DataGridViewCellStyle15
        Me.MagQuantita.HeaderText = "Quantità"
        Me.MagQuantita.MaxInputLength = 8
        Me.MagQuantita.Name = "MagQuantita"
        Me.MagQuantita.ReadOnly = True
        Me.MagQuantita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MagUM
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MagUM.DefaultCellStyle = DataGridViewCellStyle16
        Me.MagUM.HeaderText = "UM"
        Me.MagUM.MaxInputLength = 25
        Me.MagUM.Name = "MagUM"
        Me.MagUM.ReadOnly = True
        Me.MagUM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MagUM.Width = 60
        '
        'MagCosto
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MagCosto.DefaultCellStyle = DataGridViewCellStyle17
        Me.MagCosto.HeaderText = "Costo"
        Me.MagCosto.Name = "MagCosto"
        Me.MagCosto.ReadOnly = True
        Me.MagCosto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MagCosto.Width = 120
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblCount.Location = New System.Drawing.Point(858, 117)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(152, 16)
        Me.lblCount.TabIndex = 15
        Me.lblCount.Text = "count"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmReportPreventiviFoodCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 760)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.tabPreventivo)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnStampaPDF)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportPreventiviFoodCost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report Preventivi - FoodCost"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPreventivo.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgPreventivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgMagazzino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnStampa80 As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnStampaPDF As System.Windows.Forms.Button
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents tabPreventivo As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgMagazzino As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents dgPreventivi As System.Windows.Forms.DataGridView
    Friend WithEvents MagArticolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagQuantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagUM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_pre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Oggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ricavi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Costi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Margine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarginePercentuale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imgPdf As System.Windows.Forms.DataGridViewImageColumn
End Class
