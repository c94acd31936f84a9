<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCashmaticV2Command
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCashmaticV2Command))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRiavvioServizio = New System.Windows.Forms.Button()
        Me.lbltitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.dgLivelli = New System.Windows.Forms.DataGridView()
        Me.tTimerLevel = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrelievo = New System.Windows.Forms.Button()
        Me.ReFillMonete = New System.Windows.Forms.Button()
        Me.btnSvuotaFondoCassaTotale = New System.Windows.Forms.Button()
        Me.btnWeb = New System.Windows.Forms.Button()
        Me.tTimerLog = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLog = New System.Windows.Forms.Panel()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.tTimerPrelievo = New System.Windows.Forms.Timer(Me.components)
        Me.btnSvuotaCashBox = New System.Windows.Forms.Button()
        Me.lblStato = New System.Windows.Forms.Label()
        Me.cmbRestoIntelligente = New System.Windows.Forms.ComboBox()
        Me.lblGestioneResto = New System.Windows.Forms.Label()
        Me.btnSvuotaFondoCassaMonete = New System.Windows.Forms.Button()
        Me.btnSvuotaFondoCassaBanconote = New System.Windows.Forms.Button()
        Me.btnApreCassa = New System.Windows.Forms.Button()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VALORE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAGLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIVELLO_MIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIVELLO_MAX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RECYCLER_VAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CASHBOX_VAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTALE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgLivelli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnRiavvioServizio)
        Me.Panel1.Controls.Add(Me.lbltitolo)
        Me.Panel1.Controls.Add(Me.btnChiudi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1022, 40)
        Me.Panel1.TabIndex = 10
        '
        'btnRiavvioServizio
        '
        Me.btnRiavvioServizio.BackColor = System.Drawing.Color.Transparent
        Me.btnRiavvioServizio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRiavvioServizio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRiavvioServizio.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRiavvioServizio.FlatAppearance.BorderSize = 0
        Me.btnRiavvioServizio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnRiavvioServizio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnRiavvioServizio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRiavvioServizio.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRiavvioServizio.ForeColor = System.Drawing.Color.White
        Me.btnRiavvioServizio.Image = CType(resources.GetObject("btnRiavvioServizio.Image"), System.Drawing.Image)
        Me.btnRiavvioServizio.Location = New System.Drawing.Point(922, 0)
        Me.btnRiavvioServizio.Name = "btnRiavvioServizio"
        Me.btnRiavvioServizio.Size = New System.Drawing.Size(50, 40)
        Me.btnRiavvioServizio.TabIndex = 28
        Me.btnRiavvioServizio.TabStop = False
        Me.btnRiavvioServizio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRiavvioServizio.UseVisualStyleBackColor = False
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
        Me.lbltitolo.TabIndex = 27
        Me.lbltitolo.Text = "PANNELLO DI CONTROLLO CASHMATIC V2"
        Me.lbltitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnChiudi.TabIndex = 9
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLivelli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgLivelli.ColumnHeadersHeight = 32
        Me.dgLivelli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgLivelli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.VALORE, Me.TAGLIO, Me.LIVELLO_MIN, Me.LIVELLO_MAX, Me.RECYCLER_VAL, Me.CASHBOX_VAL, Me.TOTALE})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLivelli.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgLivelli.EnableHeadersVisualStyles = False
        Me.dgLivelli.GridColor = System.Drawing.Color.Gainsboro
        Me.dgLivelli.Location = New System.Drawing.Point(12, 86)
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
        Me.dgLivelli.Size = New System.Drawing.Size(998, 527)
        Me.dgLivelli.TabIndex = 17
        '
        'tTimerLevel
        '
        Me.tTimerLevel.Enabled = True
        Me.tTimerLevel.Interval = 2500
        '
        'btnPrelievo
        '
        Me.btnPrelievo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPrelievo.BackColor = System.Drawing.Color.White
        Me.btnPrelievo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrelievo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnPrelievo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPrelievo.Location = New System.Drawing.Point(264, 665)
        Me.btnPrelievo.Name = "btnPrelievo"
        Me.btnPrelievo.Size = New System.Drawing.Size(240, 40)
        Me.btnPrelievo.TabIndex = 22
        Me.btnPrelievo.Text = "PRELIEVO"
        Me.btnPrelievo.UseVisualStyleBackColor = False
        '
        'ReFillMonete
        '
        Me.ReFillMonete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ReFillMonete.BackColor = System.Drawing.Color.White
        Me.ReFillMonete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReFillMonete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ReFillMonete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReFillMonete.Location = New System.Drawing.Point(12, 665)
        Me.ReFillMonete.Name = "ReFillMonete"
        Me.ReFillMonete.Size = New System.Drawing.Size(240, 40)
        Me.ReFillMonete.TabIndex = 23
        Me.ReFillMonete.Tag = "R"
        Me.ReFillMonete.Text = "RICARICA"
        Me.ReFillMonete.UseVisualStyleBackColor = False
        '
        'btnSvuotaFondoCassaTotale
        '
        Me.btnSvuotaFondoCassaTotale.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSvuotaFondoCassaTotale.BackColor = System.Drawing.Color.White
        Me.btnSvuotaFondoCassaTotale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSvuotaFondoCassaTotale.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSvuotaFondoCassaTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSvuotaFondoCassaTotale.Location = New System.Drawing.Point(264, 711)
        Me.btnSvuotaFondoCassaTotale.Name = "btnSvuotaFondoCassaTotale"
        Me.btnSvuotaFondoCassaTotale.Size = New System.Drawing.Size(240, 40)
        Me.btnSvuotaFondoCassaTotale.TabIndex = 25
        Me.btnSvuotaFondoCassaTotale.Text = "SVUOTAMENTO TOTALE"
        Me.btnSvuotaFondoCassaTotale.UseVisualStyleBackColor = False
        '
        'btnWeb
        '
        Me.btnWeb.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnWeb.BackColor = System.Drawing.Color.White
        Me.btnWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWeb.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWeb.Location = New System.Drawing.Point(770, 711)
        Me.btnWeb.Name = "btnWeb"
        Me.btnWeb.Size = New System.Drawing.Size(240, 40)
        Me.btnWeb.TabIndex = 33
        Me.btnWeb.Text = "WEB APP"
        Me.btnWeb.UseVisualStyleBackColor = False
        '
        'tTimerLog
        '
        Me.tTimerLog.Interval = 1000
        '
        'pnlLog
        '
        Me.pnlLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLog.Controls.Add(Me.lblLog)
        Me.pnlLog.Location = New System.Drawing.Point(12, 616)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Size = New System.Drawing.Size(998, 40)
        Me.pnlLog.TabIndex = 34
        '
        'lblLog
        '
        Me.lblLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLog.Font = New System.Drawing.Font("Calibri", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblLog.ForeColor = System.Drawing.Color.White
        Me.lblLog.Location = New System.Drawing.Point(0, 0)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(998, 40)
        Me.lblLog.TabIndex = 0
        Me.lblLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Green
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Location = New System.Drawing.Point(12, 47)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(32, 32)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tTimerPrelievo
        '
        Me.tTimerPrelievo.Interval = 1000
        '
        'btnSvuotaCashBox
        '
        Me.btnSvuotaCashBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSvuotaCashBox.BackColor = System.Drawing.Color.White
        Me.btnSvuotaCashBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSvuotaCashBox.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSvuotaCashBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSvuotaCashBox.Location = New System.Drawing.Point(12, 711)
        Me.btnSvuotaCashBox.Name = "btnSvuotaCashBox"
        Me.btnSvuotaCashBox.Size = New System.Drawing.Size(240, 40)
        Me.btnSvuotaCashBox.TabIndex = 22
        Me.btnSvuotaCashBox.Text = "AZZERA CASHBOX"
        Me.btnSvuotaCashBox.UseVisualStyleBackColor = False
        '
        'lblStato
        '
        Me.lblStato.AutoSize = True
        Me.lblStato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStato.Location = New System.Drawing.Point(48, 56)
        Me.lblStato.Name = "lblStato"
        Me.lblStato.Size = New System.Drawing.Size(158, 14)
        Me.lblStato.TabIndex = 35
        Me.lblStato.Text = "Stato Cassa Automatica"
        '
        'cmbRestoIntelligente
        '
        Me.cmbRestoIntelligente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRestoIntelligente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRestoIntelligente.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRestoIntelligente.FormattingEnabled = True
        Me.cmbRestoIntelligente.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbRestoIntelligente.Location = New System.Drawing.Point(922, 52)
        Me.cmbRestoIntelligente.Name = "cmbRestoIntelligente"
        Me.cmbRestoIntelligente.Size = New System.Drawing.Size(88, 22)
        Me.cmbRestoIntelligente.TabIndex = 36
        '
        'lblGestioneResto
        '
        Me.lblGestioneResto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGestioneResto.AutoSize = True
        Me.lblGestioneResto.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGestioneResto.Location = New System.Drawing.Point(735, 56)
        Me.lblGestioneResto.Name = "lblGestioneResto"
        Me.lblGestioneResto.Size = New System.Drawing.Size(184, 14)
        Me.lblGestioneResto.TabIndex = 35
        Me.lblGestioneResto.Text = "Gestione Resto Intelligente:"
        '
        'btnSvuotaFondoCassaMonete
        '
        Me.btnSvuotaFondoCassaMonete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSvuotaFondoCassaMonete.BackColor = System.Drawing.Color.White
        Me.btnSvuotaFondoCassaMonete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSvuotaFondoCassaMonete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSvuotaFondoCassaMonete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSvuotaFondoCassaMonete.Location = New System.Drawing.Point(517, 662)
        Me.btnSvuotaFondoCassaMonete.Name = "btnSvuotaFondoCassaMonete"
        Me.btnSvuotaFondoCassaMonete.Size = New System.Drawing.Size(240, 40)
        Me.btnSvuotaFondoCassaMonete.TabIndex = 26
        Me.btnSvuotaFondoCassaMonete.Text = "ALLINEAMENTO MONETE"
        Me.btnSvuotaFondoCassaMonete.UseVisualStyleBackColor = False
        '
        'btnSvuotaFondoCassaBanconote
        '
        Me.btnSvuotaFondoCassaBanconote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSvuotaFondoCassaBanconote.BackColor = System.Drawing.Color.White
        Me.btnSvuotaFondoCassaBanconote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSvuotaFondoCassaBanconote.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSvuotaFondoCassaBanconote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSvuotaFondoCassaBanconote.Location = New System.Drawing.Point(770, 662)
        Me.btnSvuotaFondoCassaBanconote.Name = "btnSvuotaFondoCassaBanconote"
        Me.btnSvuotaFondoCassaBanconote.Size = New System.Drawing.Size(240, 40)
        Me.btnSvuotaFondoCassaBanconote.TabIndex = 26
        Me.btnSvuotaFondoCassaBanconote.Text = "ALLINEAMENTO BANCONOTE"
        Me.btnSvuotaFondoCassaBanconote.UseVisualStyleBackColor = False
        '
        'btnApreCassa
        '
        Me.btnApreCassa.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApreCassa.BackColor = System.Drawing.Color.White
        Me.btnApreCassa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApreCassa.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnApreCassa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnApreCassa.Location = New System.Drawing.Point(517, 711)
        Me.btnApreCassa.Name = "btnApreCassa"
        Me.btnApreCassa.Size = New System.Drawing.Size(240, 40)
        Me.btnApreCassa.TabIndex = 22
        Me.btnApreCassa.Text = "APERTURA CASSA"
        Me.btnApreCassa.UseVisualStyleBackColor = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'VALORE
        '
        Me.VALORE.HeaderText = "VALORE"
        Me.VALORE.Name = "VALORE"
        Me.VALORE.ReadOnly = True
        Me.VALORE.Visible = False
        '
        'TAGLIO
        '
        Me.TAGLIO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TAGLIO.DefaultCellStyle = DataGridViewCellStyle3
        Me.TAGLIO.HeaderText = "TAGLIO"
        Me.TAGLIO.Name = "TAGLIO"
        Me.TAGLIO.ReadOnly = True
        Me.TAGLIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LIVELLO_MIN
        '
        Me.LIVELLO_MIN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LIVELLO_MIN.DefaultCellStyle = DataGridViewCellStyle4
        Me.LIVELLO_MIN.HeaderText = "LIVELLO_MIN"
        Me.LIVELLO_MIN.Name = "LIVELLO_MIN"
        Me.LIVELLO_MIN.ReadOnly = True
        Me.LIVELLO_MIN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LIVELLO_MAX
        '
        Me.LIVELLO_MAX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LIVELLO_MAX.DefaultCellStyle = DataGridViewCellStyle5
        Me.LIVELLO_MAX.HeaderText = "LIVELLO_MAX"
        Me.LIVELLO_MAX.Name = "LIVELLO_MAX"
        Me.LIVELLO_MAX.ReadOnly = True
        Me.LIVELLO_MAX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RECYCLER_VAL
        '
        Me.RECYCLER_VAL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RECYCLER_VAL.DefaultCellStyle = DataGridViewCellStyle6
        Me.RECYCLER_VAL.HeaderText = "RECYCLER"
        Me.RECYCLER_VAL.Name = "RECYCLER_VAL"
        Me.RECYCLER_VAL.ReadOnly = True
        Me.RECYCLER_VAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CASHBOX_VAL
        '
        Me.CASHBOX_VAL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CASHBOX_VAL.DefaultCellStyle = DataGridViewCellStyle7
        Me.CASHBOX_VAL.HeaderText = "CASHBOX"
        Me.CASHBOX_VAL.Name = "CASHBOX_VAL"
        Me.CASHBOX_VAL.ReadOnly = True
        '
        'TOTALE
        '
        Me.TOTALE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TOTALE.DefaultCellStyle = DataGridViewCellStyle8
        Me.TOTALE.HeaderText = "TOTALE"
        Me.TOTALE.Name = "TOTALE"
        Me.TOTALE.ReadOnly = True
        Me.TOTALE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmCashmaticV2Command
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1022, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbRestoIntelligente)
        Me.Controls.Add(Me.lblGestioneResto)
        Me.Controls.Add(Me.lblStato)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pnlLog)
        Me.Controls.Add(Me.btnApreCassa)
        Me.Controls.Add(Me.btnSvuotaCashBox)
        Me.Controls.Add(Me.btnPrelievo)
        Me.Controls.Add(Me.ReFillMonete)
        Me.Controls.Add(Me.btnSvuotaFondoCassaTotale)
        Me.Controls.Add(Me.btnSvuotaFondoCassaBanconote)
        Me.Controls.Add(Me.btnSvuotaFondoCassaMonete)
        Me.Controls.Add(Me.btnWeb)
        Me.Controls.Add(Me.dgLivelli)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCashmaticV2Command"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgLivelli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents lbltitolo As System.Windows.Forms.Label
    Friend WithEvents dgLivelli As System.Windows.Forms.DataGridView
    Friend WithEvents tTimerLevel As System.Windows.Forms.Timer
    Friend WithEvents btnPrelievo As System.Windows.Forms.Button
    Friend WithEvents ReFillMonete As System.Windows.Forms.Button
    Friend WithEvents btnSvuotaFondoCassaTotale As System.Windows.Forms.Button
    Friend WithEvents btnWeb As System.Windows.Forms.Button
    Friend WithEvents tTimerLog As System.Windows.Forms.Timer
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents tTimerPrelievo As System.Windows.Forms.Timer
    Friend WithEvents RECYCLER_V As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSvuotaCashBox As System.Windows.Forms.Button
    Friend WithEvents btnRiavvioServizio As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblStato As Label
    Friend WithEvents cmbRestoIntelligente As ComboBox
    Friend WithEvents lblGestioneResto As Label
    Friend WithEvents btnSvuotaFondoCassaMonete As Button
    Friend WithEvents btnSvuotaFondoCassaBanconote As Button
    Friend WithEvents btnApreCassa As Button
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents VALORE As DataGridViewTextBoxColumn
    Friend WithEvents TAGLIO As DataGridViewTextBoxColumn
    Friend WithEvents LIVELLO_MIN As DataGridViewTextBoxColumn
    Friend WithEvents LIVELLO_MAX As DataGridViewTextBoxColumn
    Friend WithEvents RECYCLER_VAL As DataGridViewTextBoxColumn
    Friend WithEvents CASHBOX_VAL As DataGridViewTextBoxColumn
    Friend WithEvents TOTALE As DataGridViewTextBoxColumn
End Class
