<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCashGloryV2Command
    Inherits System.Windows.Forms.Form

    'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCashGloryV2Command))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgLivelli = New System.Windows.Forms.DataGridView()
        Me.TAGLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QUANTITA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTALE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CASHBOX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIVELLO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnPrelievoStandard = New System.Windows.Forms.Button()
        Me.btnVersamento = New System.Windows.Forms.Button()
        Me.btnAllineaMonete = New System.Windows.Forms.Button()
        Me.btnSpostaInValigia = New System.Windows.Forms.Button()
        Me.bntRiavvio = New System.Windows.Forms.Button()
        Me.btnSbloccaSafeDoor = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnPrelievoTagli = New System.Windows.Forms.Button()
        Me.btnBloccaSafeDoor = New System.Windows.Forms.Button()
        Me.btnWebApp = New System.Windows.Forms.Button()
        Me.btnAzzeraCashbox = New System.Windows.Forms.Button()
        Me.btnApriExitCover = New System.Windows.Forms.Button()
        Me.picStatus = New System.Windows.Forms.Label()
        Me.tTimerStatus = New System.Windows.Forms.Timer(Me.components)
        Me.btnStampaDistinta = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lbltitolo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlPrelievo = New RalnoRex.PanelButton()
        Me.btnNClear = New System.Windows.Forms.Button()
        Me.btnN0 = New System.Windows.Forms.Button()
        Me.btnN9 = New System.Windows.Forms.Button()
        Me.btnN8 = New System.Windows.Forms.Button()
        Me.btnN7 = New System.Windows.Forms.Button()
        Me.btnN6 = New System.Windows.Forms.Button()
        Me.btnN5 = New System.Windows.Forms.Button()
        Me.btnN4 = New System.Windows.Forms.Button()
        Me.btnN3 = New System.Windows.Forms.Button()
        Me.btnN2 = New System.Windows.Forms.Button()
        Me.btnN1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTitoloPrelievo = New System.Windows.Forms.Label()
        Me.btnChiudiPrelievo = New System.Windows.Forms.Button()
        Me.dgPrelievo = New System.Windows.Forms.DataGridView()
        Me.PRTAGLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRRICICLATORE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRPRELIEVO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAnnullaPrelievo = New System.Windows.Forms.Button()
        Me.btnConfermaPrelievo = New System.Windows.Forms.Button()
        CType(Me.dgLivelli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlPrelievo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgPrelievo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgLivelli
        '
        Me.dgLivelli.AllowUserToAddRows = False
        Me.dgLivelli.AllowUserToDeleteRows = False
        Me.dgLivelli.AllowUserToOrderColumns = True
        Me.dgLivelli.AllowUserToResizeColumns = False
        Me.dgLivelli.AllowUserToResizeRows = False
        Me.dgLivelli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgLivelli.BackgroundColor = System.Drawing.Color.White
        Me.dgLivelli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgLivelli.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgLivelli.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLivelli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgLivelli.ColumnHeadersHeight = 32
        Me.dgLivelli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgLivelli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TAGLIO, Me.QUANTITA, Me.TOTALE, Me.CASHBOX, Me.LIVELLO, Me.STATO})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLivelli.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgLivelli.EnableHeadersVisualStyles = False
        Me.dgLivelli.GridColor = System.Drawing.Color.Gainsboro
        Me.dgLivelli.Location = New System.Drawing.Point(22, 150)
        Me.dgLivelli.MultiSelect = False
        Me.dgLivelli.Name = "dgLivelli"
        Me.dgLivelli.ReadOnly = True
        Me.dgLivelli.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgLivelli.RowHeadersVisible = False
        Me.dgLivelli.RowHeadersWidth = 32
        Me.dgLivelli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgLivelli.RowTemplate.Height = 32
        Me.dgLivelli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLivelli.ShowCellErrors = False
        Me.dgLivelli.ShowCellToolTips = False
        Me.dgLivelli.ShowEditingIcon = False
        Me.dgLivelli.ShowRowErrors = False
        Me.dgLivelli.Size = New System.Drawing.Size(979, 548)
        Me.dgLivelli.TabIndex = 8
        '
        'TAGLIO
        '
        Me.TAGLIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TAGLIO.DefaultCellStyle = DataGridViewCellStyle9
        Me.TAGLIO.HeaderText = "TAGLIO"
        Me.TAGLIO.Name = "TAGLIO"
        Me.TAGLIO.ReadOnly = True
        Me.TAGLIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QUANTITA
        '
        Me.QUANTITA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QUANTITA.DefaultCellStyle = DataGridViewCellStyle10
        Me.QUANTITA.HeaderText = "RICICLATORE"
        Me.QUANTITA.Name = "QUANTITA"
        Me.QUANTITA.ReadOnly = True
        Me.QUANTITA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TOTALE
        '
        Me.TOTALE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TOTALE.DefaultCellStyle = DataGridViewCellStyle12
        Me.TOTALE.HeaderText = "TOTALE"
        Me.TOTALE.Name = "TOTALE"
        Me.TOTALE.ReadOnly = True
        Me.TOTALE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CASHBOX
        '
        Me.CASHBOX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CASHBOX.DefaultCellStyle = DataGridViewCellStyle11
        Me.CASHBOX.HeaderText = "CASHBOX"
        Me.CASHBOX.Name = "CASHBOX"
        Me.CASHBOX.ReadOnly = True
        Me.CASHBOX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LIVELLO
        '
        Me.LIVELLO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LIVELLO.DefaultCellStyle = DataGridViewCellStyle1
        Me.LIVELLO.HeaderText = "FONDO CASSA"
        Me.LIVELLO.Name = "LIVELLO"
        Me.LIVELLO.ReadOnly = True
        Me.LIVELLO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'STATO
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.STATO.DefaultCellStyle = DataGridViewCellStyle2
        Me.STATO.HeaderText = "STATO"
        Me.STATO.MinimumWidth = 60
        Me.STATO.Name = "STATO"
        Me.STATO.ReadOnly = True
        Me.STATO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnPrelievoStandard
        '
        Me.btnPrelievoStandard.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnPrelievoStandard.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrelievoStandard.Location = New System.Drawing.Point(309, 55)
        Me.btnPrelievoStandard.Name = "btnPrelievoStandard"
        Me.btnPrelievoStandard.Size = New System.Drawing.Size(200, 37)
        Me.btnPrelievoStandard.TabIndex = 2
        Me.btnPrelievoStandard.Text = "PRELIEVO"
        Me.btnPrelievoStandard.UseVisualStyleBackColor = True
        '
        'btnVersamento
        '
        Me.btnVersamento.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnVersamento.BackColor = System.Drawing.Color.White
        Me.btnVersamento.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVersamento.Location = New System.Drawing.Point(103, 55)
        Me.btnVersamento.Name = "btnVersamento"
        Me.btnVersamento.Size = New System.Drawing.Size(200, 37)
        Me.btnVersamento.TabIndex = 0
        Me.btnVersamento.Tag = "R"
        Me.btnVersamento.Text = "VERSAMENTO"
        Me.btnVersamento.UseVisualStyleBackColor = False
        '
        'btnAllineaMonete
        '
        Me.btnAllineaMonete.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAllineaMonete.Enabled = False
        Me.btnAllineaMonete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAllineaMonete.Location = New System.Drawing.Point(309, 98)
        Me.btnAllineaMonete.Name = "btnAllineaMonete"
        Me.btnAllineaMonete.Size = New System.Drawing.Size(200, 37)
        Me.btnAllineaMonete.TabIndex = 3
        Me.btnAllineaMonete.Text = "-"
        Me.btnAllineaMonete.UseVisualStyleBackColor = True
        '
        'btnSpostaInValigia
        '
        Me.btnSpostaInValigia.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSpostaInValigia.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpostaInValigia.Location = New System.Drawing.Point(103, 98)
        Me.btnSpostaInValigia.Name = "btnSpostaInValigia"
        Me.btnSpostaInValigia.Size = New System.Drawing.Size(200, 37)
        Me.btnSpostaInValigia.TabIndex = 1
        Me.btnSpostaInValigia.Text = "SPOSTA IN VALIGIA"
        Me.btnSpostaInValigia.UseVisualStyleBackColor = True
        '
        'bntRiavvio
        '
        Me.bntRiavvio.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.bntRiavvio.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntRiavvio.Location = New System.Drawing.Point(721, 55)
        Me.bntRiavvio.Name = "bntRiavvio"
        Me.bntRiavvio.Size = New System.Drawing.Size(200, 37)
        Me.bntRiavvio.TabIndex = 6
        Me.bntRiavvio.Text = "RIAVVIO CASSA"
        Me.bntRiavvio.UseVisualStyleBackColor = True
        '
        'btnSbloccaSafeDoor
        '
        Me.btnSbloccaSafeDoor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSbloccaSafeDoor.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSbloccaSafeDoor.Location = New System.Drawing.Point(228, 717)
        Me.btnSbloccaSafeDoor.Name = "btnSbloccaSafeDoor"
        Me.btnSbloccaSafeDoor.Size = New System.Drawing.Size(200, 37)
        Me.btnSbloccaSafeDoor.TabIndex = 11
        Me.btnSbloccaSafeDoor.Text = "SBLOCCA SAFEDOOR"
        Me.btnSbloccaSafeDoor.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnReset.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Location = New System.Drawing.Point(721, 98)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(200, 37)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "RESET CASSA"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnPrelievoTagli
        '
        Me.btnPrelievoTagli.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnPrelievoTagli.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrelievoTagli.Location = New System.Drawing.Point(515, 55)
        Me.btnPrelievoTagli.Name = "btnPrelievoTagli"
        Me.btnPrelievoTagli.Size = New System.Drawing.Size(200, 37)
        Me.btnPrelievoTagli.TabIndex = 7
        Me.btnPrelievoTagli.Text = "PRELIEVO X TAGLI"
        Me.btnPrelievoTagli.UseVisualStyleBackColor = True
        '
        'btnBloccaSafeDoor
        '
        Me.btnBloccaSafeDoor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnBloccaSafeDoor.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBloccaSafeDoor.Location = New System.Drawing.Point(434, 717)
        Me.btnBloccaSafeDoor.Name = "btnBloccaSafeDoor"
        Me.btnBloccaSafeDoor.Size = New System.Drawing.Size(200, 37)
        Me.btnBloccaSafeDoor.TabIndex = 12
        Me.btnBloccaSafeDoor.Text = "BLOCCA SAFEDOOR"
        Me.btnBloccaSafeDoor.UseVisualStyleBackColor = True
        '
        'btnWebApp
        '
        Me.btnWebApp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnWebApp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWebApp.ForeColor = System.Drawing.Color.Green
        Me.btnWebApp.Location = New System.Drawing.Point(831, 717)
        Me.btnWebApp.Name = "btnWebApp"
        Me.btnWebApp.Size = New System.Drawing.Size(170, 37)
        Me.btnWebApp.TabIndex = 14
        Me.btnWebApp.Text = "WEB APP"
        Me.btnWebApp.UseVisualStyleBackColor = True
        '
        'btnAzzeraCashbox
        '
        Me.btnAzzeraCashbox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAzzeraCashbox.Enabled = False
        Me.btnAzzeraCashbox.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAzzeraCashbox.Location = New System.Drawing.Point(515, 98)
        Me.btnAzzeraCashbox.Name = "btnAzzeraCashbox"
        Me.btnAzzeraCashbox.Size = New System.Drawing.Size(200, 37)
        Me.btnAzzeraCashbox.TabIndex = 5
        Me.btnAzzeraCashbox.Text = "-"
        Me.btnAzzeraCashbox.UseVisualStyleBackColor = True
        '
        'btnApriExitCover
        '
        Me.btnApriExitCover.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApriExitCover.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApriExitCover.Location = New System.Drawing.Point(22, 717)
        Me.btnApriExitCover.Name = "btnApriExitCover"
        Me.btnApriExitCover.Size = New System.Drawing.Size(200, 37)
        Me.btnApriExitCover.TabIndex = 10
        Me.btnApriExitCover.Text = "APRI EXIT COVER"
        Me.btnApriExitCover.UseVisualStyleBackColor = True
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picStatus.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.picStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.picStatus.Location = New System.Drawing.Point(14, 55)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(32, 32)
        Me.picStatus.TabIndex = 15
        Me.picStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimerStatus
        '
        Me.tTimerStatus.Interval = 500
        '
        'btnStampaDistinta
        '
        Me.btnStampaDistinta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStampaDistinta.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampaDistinta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStampaDistinta.Location = New System.Drawing.Point(640, 717)
        Me.btnStampaDistinta.Name = "btnStampaDistinta"
        Me.btnStampaDistinta.Size = New System.Drawing.Size(184, 37)
        Me.btnStampaDistinta.TabIndex = 13
        Me.btnStampaDistinta.Text = "STAMPA DISTINTA"
        Me.btnStampaDistinta.UseVisualStyleBackColor = True
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(972, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 1
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lbltitolo
        '
        Me.lbltitolo.BackColor = System.Drawing.Color.Transparent
        Me.lbltitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitolo.ForeColor = System.Drawing.Color.White
        Me.lbltitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltitolo.Location = New System.Drawing.Point(0, 0)
        Me.lbltitolo.Name = "lbltitolo"
        Me.lbltitolo.Padding = New System.Windows.Forms.Padding(50, 0, 0, 0)
        Me.lbltitolo.Size = New System.Drawing.Size(972, 40)
        Me.lbltitolo.TabIndex = 0
        Me.lbltitolo.Text = "PANNELLO DI CONTROLLO GLORY"
        Me.lbltitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lbltitolo)
        Me.Panel1.Controls.Add(Me.btnChiudi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 40)
        Me.Panel1.TabIndex = 10
        '
        'pnlPrelievo
        '
        Me.pnlPrelievo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlPrelievo.Controls.Add(Me.btnNClear)
        Me.pnlPrelievo.Controls.Add(Me.btnN0)
        Me.pnlPrelievo.Controls.Add(Me.btnN9)
        Me.pnlPrelievo.Controls.Add(Me.btnN8)
        Me.pnlPrelievo.Controls.Add(Me.btnN7)
        Me.pnlPrelievo.Controls.Add(Me.btnN6)
        Me.pnlPrelievo.Controls.Add(Me.btnN5)
        Me.pnlPrelievo.Controls.Add(Me.btnN4)
        Me.pnlPrelievo.Controls.Add(Me.btnN3)
        Me.pnlPrelievo.Controls.Add(Me.btnN2)
        Me.pnlPrelievo.Controls.Add(Me.btnN1)
        Me.pnlPrelievo.Controls.Add(Me.Panel2)
        Me.pnlPrelievo.Controls.Add(Me.dgPrelievo)
        Me.pnlPrelievo.Controls.Add(Me.btnAnnullaPrelievo)
        Me.pnlPrelievo.Controls.Add(Me.btnConfermaPrelievo)
        Me.pnlPrelievo.Location = New System.Drawing.Point(237, 195)
        Me.pnlPrelievo.Name = "pnlPrelievo"
        Me.pnlPrelievo.Size = New System.Drawing.Size(557, 488)
        Me.pnlPrelievo.TabIndex = 16
        Me.pnlPrelievo.Visible = False
        '
        'btnNClear
        '
        Me.btnNClear.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNClear.FlatAppearance.BorderSize = 0
        Me.btnNClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNClear.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnNClear.ForeColor = System.Drawing.Color.White
        Me.btnNClear.Location = New System.Drawing.Point(489, 388)
        Me.btnNClear.Name = "btnNClear"
        Me.btnNClear.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNClear.Size = New System.Drawing.Size(40, 40)
        Me.btnNClear.TabIndex = 14
        Me.btnNClear.Text = "<"
        Me.btnNClear.UseVisualStyleBackColor = False
        '
        'btnN0
        '
        Me.btnN0.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN0.FlatAppearance.BorderSize = 0
        Me.btnN0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN0.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN0.ForeColor = System.Drawing.Color.White
        Me.btnN0.Location = New System.Drawing.Point(443, 388)
        Me.btnN0.Name = "btnN0"
        Me.btnN0.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN0.Size = New System.Drawing.Size(40, 40)
        Me.btnN0.TabIndex = 16
        Me.btnN0.Text = "0"
        Me.btnN0.UseVisualStyleBackColor = False
        '
        'btnN9
        '
        Me.btnN9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN9.FlatAppearance.BorderSize = 0
        Me.btnN9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN9.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN9.ForeColor = System.Drawing.Color.White
        Me.btnN9.Location = New System.Drawing.Point(397, 388)
        Me.btnN9.Name = "btnN9"
        Me.btnN9.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN9.Size = New System.Drawing.Size(40, 40)
        Me.btnN9.TabIndex = 17
        Me.btnN9.Text = "9"
        Me.btnN9.UseVisualStyleBackColor = False
        '
        'btnN8
        '
        Me.btnN8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN8.FlatAppearance.BorderSize = 0
        Me.btnN8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN8.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN8.ForeColor = System.Drawing.Color.White
        Me.btnN8.Location = New System.Drawing.Point(351, 388)
        Me.btnN8.Name = "btnN8"
        Me.btnN8.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN8.Size = New System.Drawing.Size(40, 40)
        Me.btnN8.TabIndex = 18
        Me.btnN8.Text = "8"
        Me.btnN8.UseVisualStyleBackColor = False
        '
        'btnN7
        '
        Me.btnN7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN7.FlatAppearance.BorderSize = 0
        Me.btnN7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN7.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN7.ForeColor = System.Drawing.Color.White
        Me.btnN7.Location = New System.Drawing.Point(305, 388)
        Me.btnN7.Name = "btnN7"
        Me.btnN7.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN7.Size = New System.Drawing.Size(40, 40)
        Me.btnN7.TabIndex = 19
        Me.btnN7.Text = "7"
        Me.btnN7.UseVisualStyleBackColor = False
        '
        'btnN6
        '
        Me.btnN6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN6.FlatAppearance.BorderSize = 0
        Me.btnN6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN6.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN6.ForeColor = System.Drawing.Color.White
        Me.btnN6.Location = New System.Drawing.Point(259, 388)
        Me.btnN6.Name = "btnN6"
        Me.btnN6.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN6.Size = New System.Drawing.Size(40, 40)
        Me.btnN6.TabIndex = 20
        Me.btnN6.Text = "6"
        Me.btnN6.UseVisualStyleBackColor = False
        '
        'btnN5
        '
        Me.btnN5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN5.FlatAppearance.BorderSize = 0
        Me.btnN5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN5.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN5.ForeColor = System.Drawing.Color.White
        Me.btnN5.Location = New System.Drawing.Point(213, 388)
        Me.btnN5.Name = "btnN5"
        Me.btnN5.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN5.Size = New System.Drawing.Size(40, 40)
        Me.btnN5.TabIndex = 21
        Me.btnN5.Text = "5"
        Me.btnN5.UseVisualStyleBackColor = False
        '
        'btnN4
        '
        Me.btnN4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN4.FlatAppearance.BorderSize = 0
        Me.btnN4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN4.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN4.ForeColor = System.Drawing.Color.White
        Me.btnN4.Location = New System.Drawing.Point(167, 388)
        Me.btnN4.Name = "btnN4"
        Me.btnN4.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN4.Size = New System.Drawing.Size(40, 40)
        Me.btnN4.TabIndex = 22
        Me.btnN4.Text = "4"
        Me.btnN4.UseVisualStyleBackColor = False
        '
        'btnN3
        '
        Me.btnN3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN3.FlatAppearance.BorderSize = 0
        Me.btnN3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN3.ForeColor = System.Drawing.Color.White
        Me.btnN3.Location = New System.Drawing.Point(121, 388)
        Me.btnN3.Name = "btnN3"
        Me.btnN3.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN3.Size = New System.Drawing.Size(40, 40)
        Me.btnN3.TabIndex = 23
        Me.btnN3.Text = "3"
        Me.btnN3.UseVisualStyleBackColor = False
        '
        'btnN2
        '
        Me.btnN2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN2.FlatAppearance.BorderSize = 0
        Me.btnN2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN2.ForeColor = System.Drawing.Color.White
        Me.btnN2.Location = New System.Drawing.Point(75, 388)
        Me.btnN2.Name = "btnN2"
        Me.btnN2.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN2.Size = New System.Drawing.Size(40, 40)
        Me.btnN2.TabIndex = 24
        Me.btnN2.Text = "2"
        Me.btnN2.UseVisualStyleBackColor = False
        '
        'btnN1
        '
        Me.btnN1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnN1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnN1.FlatAppearance.BorderSize = 0
        Me.btnN1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnN1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnN1.ForeColor = System.Drawing.Color.White
        Me.btnN1.Location = New System.Drawing.Point(29, 388)
        Me.btnN1.Name = "btnN1"
        Me.btnN1.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnN1.Size = New System.Drawing.Size(40, 40)
        Me.btnN1.TabIndex = 25
        Me.btnN1.Text = "1"
        Me.btnN1.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lblTitoloPrelievo)
        Me.Panel2.Controls.Add(Me.btnChiudiPrelievo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(557, 40)
        Me.Panel2.TabIndex = 13
        '
        'lblTitoloPrelievo
        '
        Me.lblTitoloPrelievo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitoloPrelievo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitoloPrelievo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitoloPrelievo.ForeColor = System.Drawing.Color.White
        Me.lblTitoloPrelievo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitoloPrelievo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitoloPrelievo.Name = "lblTitoloPrelievo"
        Me.lblTitoloPrelievo.Padding = New System.Windows.Forms.Padding(50, 0, 0, 0)
        Me.lblTitoloPrelievo.Size = New System.Drawing.Size(507, 40)
        Me.lblTitoloPrelievo.TabIndex = 0
        Me.lblTitoloPrelievo.Text = "PRELIEVO DI CASSA"
        Me.lblTitoloPrelievo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChiudiPrelievo
        '
        Me.btnChiudiPrelievo.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudiPrelievo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudiPrelievo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudiPrelievo.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudiPrelievo.FlatAppearance.BorderSize = 0
        Me.btnChiudiPrelievo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnChiudiPrelievo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnChiudiPrelievo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudiPrelievo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudiPrelievo.ForeColor = System.Drawing.Color.White
        Me.btnChiudiPrelievo.Image = CType(resources.GetObject("btnChiudiPrelievo.Image"), System.Drawing.Image)
        Me.btnChiudiPrelievo.Location = New System.Drawing.Point(507, 0)
        Me.btnChiudiPrelievo.Name = "btnChiudiPrelievo"
        Me.btnChiudiPrelievo.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudiPrelievo.TabIndex = 1
        Me.btnChiudiPrelievo.TabStop = False
        Me.btnChiudiPrelievo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudiPrelievo.UseVisualStyleBackColor = False
        '
        'dgPrelievo
        '
        Me.dgPrelievo.AllowUserToAddRows = False
        Me.dgPrelievo.AllowUserToDeleteRows = False
        Me.dgPrelievo.AllowUserToOrderColumns = True
        Me.dgPrelievo.AllowUserToResizeColumns = False
        Me.dgPrelievo.AllowUserToResizeRows = False
        Me.dgPrelievo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPrelievo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dgPrelievo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPrelievo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgPrelievo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPrelievo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgPrelievo.ColumnHeadersHeight = 32
        Me.dgPrelievo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPrelievo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PRTAGLIO, Me.PRRICICLATORE, Me.PRPRELIEVO})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPrelievo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgPrelievo.EnableHeadersVisualStyles = False
        Me.dgPrelievo.GridColor = System.Drawing.Color.Gainsboro
        Me.dgPrelievo.Location = New System.Drawing.Point(15, 47)
        Me.dgPrelievo.MultiSelect = False
        Me.dgPrelievo.Name = "dgPrelievo"
        Me.dgPrelievo.ReadOnly = True
        Me.dgPrelievo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPrelievo.RowHeadersVisible = False
        Me.dgPrelievo.RowHeadersWidth = 32
        Me.dgPrelievo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPrelievo.RowTemplate.Height = 32
        Me.dgPrelievo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPrelievo.ShowCellErrors = False
        Me.dgPrelievo.ShowCellToolTips = False
        Me.dgPrelievo.ShowEditingIcon = False
        Me.dgPrelievo.ShowRowErrors = False
        Me.dgPrelievo.Size = New System.Drawing.Size(531, 335)
        Me.dgPrelievo.TabIndex = 12
        '
        'PRTAGLIO
        '
        Me.PRTAGLIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PRTAGLIO.DefaultCellStyle = DataGridViewCellStyle5
        Me.PRTAGLIO.HeaderText = "TAGLIO"
        Me.PRTAGLIO.Name = "PRTAGLIO"
        Me.PRTAGLIO.ReadOnly = True
        Me.PRTAGLIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PRRICICLATORE
        '
        Me.PRRICICLATORE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PRRICICLATORE.DefaultCellStyle = DataGridViewCellStyle13
        Me.PRRICICLATORE.HeaderText = "RICICLATORE"
        Me.PRRICICLATORE.Name = "PRRICICLATORE"
        Me.PRRICICLATORE.ReadOnly = True
        Me.PRRICICLATORE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PRPRELIEVO
        '
        Me.PRPRELIEVO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PRPRELIEVO.DefaultCellStyle = DataGridViewCellStyle6
        Me.PRPRELIEVO.HeaderText = "PRELIEVO"
        Me.PRPRELIEVO.Name = "PRPRELIEVO"
        Me.PRPRELIEVO.ReadOnly = True
        Me.PRPRELIEVO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnAnnullaPrelievo
        '
        Me.btnAnnullaPrelievo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAnnullaPrelievo.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnAnnullaPrelievo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnnullaPrelievo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnullaPrelievo.ForeColor = System.Drawing.Color.White
        Me.btnAnnullaPrelievo.Location = New System.Drawing.Point(79, 439)
        Me.btnAnnullaPrelievo.Name = "btnAnnullaPrelievo"
        Me.btnAnnullaPrelievo.Size = New System.Drawing.Size(200, 40)
        Me.btnAnnullaPrelievo.TabIndex = 11
        Me.btnAnnullaPrelievo.Text = "ANNULLA PRELIEVO"
        Me.btnAnnullaPrelievo.UseVisualStyleBackColor = False
        '
        'btnConfermaPrelievo
        '
        Me.btnConfermaPrelievo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnConfermaPrelievo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnConfermaPrelievo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConfermaPrelievo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfermaPrelievo.ForeColor = System.Drawing.Color.White
        Me.btnConfermaPrelievo.Location = New System.Drawing.Point(290, 439)
        Me.btnConfermaPrelievo.Name = "btnConfermaPrelievo"
        Me.btnConfermaPrelievo.Size = New System.Drawing.Size(200, 40)
        Me.btnConfermaPrelievo.TabIndex = 11
        Me.btnConfermaPrelievo.Text = "CONFERMA PRELIEVO"
        Me.btnConfermaPrelievo.UseVisualStyleBackColor = False
        '
        'frmCashGloryV2Command
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1022, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPrelievo)
        Me.Controls.Add(Me.btnStampaDistinta)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.btnBloccaSafeDoor)
        Me.Controls.Add(Me.btnPrelievoStandard)
        Me.Controls.Add(Me.btnVersamento)
        Me.Controls.Add(Me.btnApriExitCover)
        Me.Controls.Add(Me.btnAzzeraCashbox)
        Me.Controls.Add(Me.btnPrelievoTagli)
        Me.Controls.Add(Me.btnAllineaMonete)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSpostaInValigia)
        Me.Controls.Add(Me.bntRiavvio)
        Me.Controls.Add(Me.btnSbloccaSafeDoor)
        Me.Controls.Add(Me.btnWebApp)
        Me.Controls.Add(Me.dgLivelli)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCashGloryV2Command"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgLivelli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlPrelievo.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgPrelievo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgLivelli As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrelievoStandard As System.Windows.Forms.Button
    Friend WithEvents btnVersamento As System.Windows.Forms.Button
    Friend WithEvents btnAllineaMonete As System.Windows.Forms.Button
    Friend WithEvents btnSpostaInValigia As System.Windows.Forms.Button
    Friend WithEvents bntRiavvio As System.Windows.Forms.Button
    Friend WithEvents btnSbloccaSafeDoor As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnPrelievoTagli As System.Windows.Forms.Button
    Friend WithEvents btnBloccaSafeDoor As System.Windows.Forms.Button
    Friend WithEvents btnWebApp As System.Windows.Forms.Button
    Friend WithEvents btnAzzeraCashbox As System.Windows.Forms.Button
    Friend WithEvents btnApriExitCover As System.Windows.Forms.Button
    Friend WithEvents picStatus As System.Windows.Forms.Label
    Friend WithEvents tTimerStatus As System.Windows.Forms.Timer
    Friend WithEvents btnStampaDistinta As System.Windows.Forms.Button
    Friend WithEvents pnlPrelievo As RalnoRex.PanelButton
    Friend WithEvents btnAnnullaPrelievo As System.Windows.Forms.Button
    Friend WithEvents btnConfermaPrelievo As System.Windows.Forms.Button
    Friend WithEvents dgPrelievo As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTitoloPrelievo As System.Windows.Forms.Label
    Friend WithEvents btnChiudiPrelievo As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lbltitolo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PRTAGLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRRICICLATORE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRPRELIEVO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNClear As System.Windows.Forms.Button
    Friend WithEvents btnN0 As System.Windows.Forms.Button
    Friend WithEvents btnN9 As System.Windows.Forms.Button
    Friend WithEvents btnN8 As System.Windows.Forms.Button
    Friend WithEvents btnN7 As System.Windows.Forms.Button
    Friend WithEvents btnN6 As System.Windows.Forms.Button
    Friend WithEvents btnN5 As System.Windows.Forms.Button
    Friend WithEvents btnN4 As System.Windows.Forms.Button
    Friend WithEvents btnN3 As System.Windows.Forms.Button
    Friend WithEvents btnN2 As System.Windows.Forms.Button
    Friend WithEvents btnN1 As System.Windows.Forms.Button
    Friend WithEvents TAGLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QUANTITA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTALE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CASHBOX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIVELLO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
