<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientiFidelityCard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientiFidelityCard))
        Me.pnlTtop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnTraining = New System.Windows.Forms.Button()
        Me.btnFattura = New System.Windows.Forms.Button()
        Me.btnPreconto = New System.Windows.Forms.Button()
        Me.btnScontrino = New System.Windows.Forms.Button()
        Me.btnRicaricaCard = New System.Windows.Forms.Button()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.lblDescDoc = New System.Windows.Forms.Label()
        Me.txtTotaleDaPagare = New System.Windows.Forms.TextBox()
        Me.lblDaPagare = New System.Windows.Forms.Label()
        Me.lblCreditoFidelityCard = New System.Windows.Forms.Label()
        Me.txtFidelityCardCredito = New System.Windows.Forms.TextBox()
        Me.txtFidelityCardCreditoDopo = New System.Windows.Forms.TextBox()
        Me.lblCreditoDopoPagato = New System.Windows.Forms.Label()
        Me.lblTipoCard = New System.Windows.Forms.Label()
        Me.cmbTipoPagamento = New System.Windows.Forms.ComboBox()
        Me.lblPagamento = New System.Windows.Forms.Label()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.btnScaricoPunti = New System.Windows.Forms.Button()
        Me.pnlTtop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTtop
        '
        Me.pnlTtop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTtop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTtop.Controls.Add(Me.lblTitolo)
        Me.pnlTtop.Controls.Add(Me.picLogo)
        Me.pnlTtop.Controls.Add(Me.btnChiudi)
        Me.pnlTtop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTtop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTtop.Name = "pnlTtop"
        Me.pnlTtop.Size = New System.Drawing.Size(658, 40)
        Me.pnlTtop.TabIndex = 0
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(564, 40)
        Me.lblTitolo.TabIndex = 25
        Me.lblTitolo.Text = "PAGAMENTO FIDELITY CARD"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 24
        Me.picLogo.TabStop = False
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(608, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudi.TabIndex = 1
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnTraining
        '
        Me.btnTraining.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnTraining.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnTraining.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTraining.FlatAppearance.BorderSize = 0
        Me.btnTraining.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTraining.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTraining.ForeColor = System.Drawing.Color.White
        Me.btnTraining.Location = New System.Drawing.Point(274, 265)
        Me.btnTraining.Name = "btnTraining"
        Me.btnTraining.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTraining.Size = New System.Drawing.Size(115, 40)
        Me.btnTraining.TabIndex = 4
        Me.btnTraining.TabStop = False
        Me.btnTraining.Text = "&TRAINING"
        Me.btnTraining.UseVisualStyleBackColor = False
        '
        'btnFattura
        '
        Me.btnFattura.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFattura.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnFattura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFattura.FlatAppearance.BorderSize = 0
        Me.btnFattura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFattura.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFattura.ForeColor = System.Drawing.Color.White
        Me.btnFattura.Location = New System.Drawing.Point(400, 265)
        Me.btnFattura.Name = "btnFattura"
        Me.btnFattura.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnFattura.Size = New System.Drawing.Size(115, 40)
        Me.btnFattura.TabIndex = 1
        Me.btnFattura.TabStop = False
        Me.btnFattura.Text = "&FATTURA"
        Me.btnFattura.UseVisualStyleBackColor = False
        '
        'btnPreconto
        '
        Me.btnPreconto.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPreconto.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnPreconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPreconto.FlatAppearance.BorderSize = 0
        Me.btnPreconto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreconto.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreconto.ForeColor = System.Drawing.Color.White
        Me.btnPreconto.Location = New System.Drawing.Point(148, 265)
        Me.btnPreconto.Name = "btnPreconto"
        Me.btnPreconto.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnPreconto.Size = New System.Drawing.Size(115, 40)
        Me.btnPreconto.TabIndex = 2
        Me.btnPreconto.TabStop = False
        Me.btnPreconto.Text = "&PRECONTO"
        Me.btnPreconto.UseVisualStyleBackColor = False
        '
        'btnScontrino
        '
        Me.btnScontrino.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnScontrino.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnScontrino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnScontrino.FlatAppearance.BorderSize = 0
        Me.btnScontrino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScontrino.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScontrino.ForeColor = System.Drawing.Color.White
        Me.btnScontrino.Location = New System.Drawing.Point(526, 265)
        Me.btnScontrino.Name = "btnScontrino"
        Me.btnScontrino.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnScontrino.Size = New System.Drawing.Size(115, 40)
        Me.btnScontrino.TabIndex = 0
        Me.btnScontrino.TabStop = False
        Me.btnScontrino.Text = "&SCONTRINO"
        Me.btnScontrino.UseVisualStyleBackColor = False
        '
        'btnRicaricaCard
        '
        Me.btnRicaricaCard.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRicaricaCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnRicaricaCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRicaricaCard.FlatAppearance.BorderSize = 0
        Me.btnRicaricaCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicaricaCard.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicaricaCard.ForeColor = System.Drawing.Color.White
        Me.btnRicaricaCard.Location = New System.Drawing.Point(19, 265)
        Me.btnRicaricaCard.Name = "btnRicaricaCard"
        Me.btnRicaricaCard.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnRicaricaCard.Size = New System.Drawing.Size(118, 40)
        Me.btnRicaricaCard.TabIndex = 3
        Me.btnRicaricaCard.TabStop = False
        Me.btnRicaricaCard.Text = "&RICARICA CARD"
        Me.btnRicaricaCard.UseVisualStyleBackColor = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtCliente.Location = New System.Drawing.Point(47, 72)
        Me.txtCliente.MaxLength = 25
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(558, 33)
        Me.txtCliente.TabIndex = 2
        Me.txtCliente.Text = "CLIENTE"
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDescDoc
        '
        Me.lblDescDoc.AutoSize = True
        Me.lblDescDoc.BackColor = System.Drawing.Color.Transparent
        Me.lblDescDoc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescDoc.ForeColor = System.Drawing.Color.Black
        Me.lblDescDoc.Location = New System.Drawing.Point(44, 53)
        Me.lblDescDoc.Name = "lblDescDoc"
        Me.lblDescDoc.Size = New System.Drawing.Size(124, 17)
        Me.lblDescDoc.TabIndex = 1
        Me.lblDescDoc.Text = "Cliente selezionato:"
        '
        'txtTotaleDaPagare
        '
        Me.txtTotaleDaPagare.BackColor = System.Drawing.Color.White
        Me.txtTotaleDaPagare.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotaleDaPagare.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotaleDaPagare.Location = New System.Drawing.Point(245, 201)
        Me.txtTotaleDaPagare.MaxLength = 25
        Me.txtTotaleDaPagare.Name = "txtTotaleDaPagare"
        Me.txtTotaleDaPagare.ReadOnly = True
        Me.txtTotaleDaPagare.Size = New System.Drawing.Size(160, 33)
        Me.txtTotaleDaPagare.TabIndex = 8
        Me.txtTotaleDaPagare.Text = "0,00"
        Me.txtTotaleDaPagare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDaPagare
        '
        Me.lblDaPagare.BackColor = System.Drawing.Color.Transparent
        Me.lblDaPagare.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaPagare.ForeColor = System.Drawing.Color.Black
        Me.lblDaPagare.Location = New System.Drawing.Point(245, 182)
        Me.lblDaPagare.Name = "lblDaPagare"
        Me.lblDaPagare.Size = New System.Drawing.Size(160, 16)
        Me.lblDaPagare.TabIndex = 7
        Me.lblDaPagare.Text = "Totale da pagare"
        Me.lblDaPagare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCreditoFidelityCard
        '
        Me.lblCreditoFidelityCard.BackColor = System.Drawing.Color.Transparent
        Me.lblCreditoFidelityCard.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditoFidelityCard.ForeColor = System.Drawing.Color.Black
        Me.lblCreditoFidelityCard.Location = New System.Drawing.Point(47, 182)
        Me.lblCreditoFidelityCard.Name = "lblCreditoFidelityCard"
        Me.lblCreditoFidelityCard.Size = New System.Drawing.Size(160, 16)
        Me.lblCreditoFidelityCard.TabIndex = 5
        Me.lblCreditoFidelityCard.Text = "Credito fidelity card"
        Me.lblCreditoFidelityCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFidelityCardCredito
        '
        Me.txtFidelityCardCredito.BackColor = System.Drawing.Color.White
        Me.txtFidelityCardCredito.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFidelityCardCredito.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCardCredito.Location = New System.Drawing.Point(47, 201)
        Me.txtFidelityCardCredito.MaxLength = 25
        Me.txtFidelityCardCredito.Name = "txtFidelityCardCredito"
        Me.txtFidelityCardCredito.ReadOnly = True
        Me.txtFidelityCardCredito.Size = New System.Drawing.Size(160, 33)
        Me.txtFidelityCardCredito.TabIndex = 6
        Me.txtFidelityCardCredito.Text = "0,00"
        Me.txtFidelityCardCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFidelityCardCreditoDopo
        '
        Me.txtFidelityCardCreditoDopo.BackColor = System.Drawing.Color.White
        Me.txtFidelityCardCreditoDopo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFidelityCardCreditoDopo.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFidelityCardCreditoDopo.Location = New System.Drawing.Point(445, 201)
        Me.txtFidelityCardCreditoDopo.MaxLength = 25
        Me.txtFidelityCardCreditoDopo.Name = "txtFidelityCardCreditoDopo"
        Me.txtFidelityCardCreditoDopo.ReadOnly = True
        Me.txtFidelityCardCreditoDopo.Size = New System.Drawing.Size(160, 33)
        Me.txtFidelityCardCreditoDopo.TabIndex = 10
        Me.txtFidelityCardCreditoDopo.Text = "0,00"
        Me.txtFidelityCardCreditoDopo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCreditoDopoPagato
        '
        Me.lblCreditoDopoPagato.BackColor = System.Drawing.Color.Transparent
        Me.lblCreditoDopoPagato.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditoDopoPagato.ForeColor = System.Drawing.Color.Black
        Me.lblCreditoDopoPagato.Location = New System.Drawing.Point(445, 182)
        Me.lblCreditoDopoPagato.Name = "lblCreditoDopoPagato"
        Me.lblCreditoDopoPagato.Size = New System.Drawing.Size(160, 16)
        Me.lblCreditoDopoPagato.TabIndex = 9
        Me.lblCreditoDopoPagato.Text = "Credito dopo pagato"
        Me.lblCreditoDopoPagato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTipoCard
        '
        Me.lblTipoCard.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoCard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoCard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTipoCard.Location = New System.Drawing.Point(278, 53)
        Me.lblTipoCard.Name = "lblTipoCard"
        Me.lblTipoCard.Size = New System.Drawing.Size(327, 16)
        Me.lblTipoCard.TabIndex = 1
        Me.lblTipoCard.Text = "TIPO CARD"
        Me.lblTipoCard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoPagamento
        '
        Me.cmbTipoPagamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTipoPagamento.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPagamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoPagamento.FormattingEnabled = True
        Me.cmbTipoPagamento.Location = New System.Drawing.Point(45, 138)
        Me.cmbTipoPagamento.Name = "cmbTipoPagamento"
        Me.cmbTipoPagamento.Size = New System.Drawing.Size(560, 33)
        Me.cmbTipoPagamento.TabIndex = 4
        '
        'lblPagamento
        '
        Me.lblPagamento.AutoSize = True
        Me.lblPagamento.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPagamento.ForeColor = System.Drawing.Color.Black
        Me.lblPagamento.Location = New System.Drawing.Point(42, 118)
        Me.lblPagamento.Name = "lblPagamento"
        Me.lblPagamento.Size = New System.Drawing.Size(153, 17)
        Me.lblPagamento.TabIndex = 3
        Me.lblPagamento.Text = "Modalità di pagamento:"
        Me.lblPagamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLog
        '
        Me.lblLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLog.Font = New System.Drawing.Font("Segoe UI Semibold", 8.75!, System.Drawing.FontStyle.Bold)
        Me.lblLog.ForeColor = System.Drawing.Color.White
        Me.lblLog.Location = New System.Drawing.Point(47, 240)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(558, 20)
        Me.lblLog.TabIndex = 11
        Me.lblLog.Text = "*** FIDELITY CARD SCADUTA ***"
        Me.lblLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLog.Visible = False
        '
        'btnScaricoPunti
        '
        Me.btnScaricoPunti.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnScaricoPunti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnScaricoPunti.BackgroundImage = CType(resources.GetObject("btnScaricoPunti.BackgroundImage"), System.Drawing.Image)
        Me.btnScaricoPunti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnScaricoPunti.FlatAppearance.BorderSize = 0
        Me.btnScaricoPunti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScaricoPunti.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScaricoPunti.ForeColor = System.Drawing.Color.White
        Me.btnScaricoPunti.Location = New System.Drawing.Point(19, 265)
        Me.btnScaricoPunti.Margin = New System.Windows.Forms.Padding(0)
        Me.btnScaricoPunti.Name = "btnScaricoPunti"
        Me.btnScaricoPunti.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnScaricoPunti.Size = New System.Drawing.Size(118, 39)
        Me.btnScaricoPunti.TabIndex = 0
        Me.btnScaricoPunti.TabStop = False
        Me.btnScaricoPunti.UseVisualStyleBackColor = False
        Me.btnScaricoPunti.Visible = False
        '
        'frmClientiFidelityCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(658, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnScaricoPunti)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.cmbTipoPagamento)
        Me.Controls.Add(Me.lblPagamento)
        Me.Controls.Add(Me.btnRicaricaCard)
        Me.Controls.Add(Me.btnPreconto)
        Me.Controls.Add(Me.btnTraining)
        Me.Controls.Add(Me.txtFidelityCardCreditoDopo)
        Me.Controls.Add(Me.btnFattura)
        Me.Controls.Add(Me.lblCreditoDopoPagato)
        Me.Controls.Add(Me.txtFidelityCardCredito)
        Me.Controls.Add(Me.btnScontrino)
        Me.Controls.Add(Me.lblCreditoFidelityCard)
        Me.Controls.Add(Me.txtTotaleDaPagare)
        Me.Controls.Add(Me.lblDaPagare)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.lblTipoCard)
        Me.Controls.Add(Me.lblDescDoc)
        Me.Controls.Add(Me.pnlTtop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(660, 235)
        Me.Name = "frmClientiFidelityCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTtop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTtop As System.Windows.Forms.Panel
    Friend WithEvents btnScontrino As Button
    Friend WithEvents btnRicaricaCard As Button
    Friend WithEvents btnChiudi As Button
    Friend WithEvents txtCliente As TextBox
    Friend WithEvents lblDescDoc As Label
    Friend WithEvents txtTotaleDaPagare As TextBox
    Friend WithEvents lblDaPagare As Label
    Friend WithEvents btnPreconto As Button
    Friend WithEvents lblCreditoFidelityCard As Label
    Friend WithEvents txtFidelityCardCredito As TextBox
    Friend WithEvents txtFidelityCardCreditoDopo As TextBox
    Friend WithEvents lblCreditoDopoPagato As Label
    Friend WithEvents btnFattura As Button
    Friend WithEvents btnTraining As Button
    Friend WithEvents lblTipoCard As Label
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents lblTitolo As Label
    Friend WithEvents cmbTipoPagamento As ComboBox
    Friend WithEvents lblPagamento As Label
    Friend WithEvents lblLog As Label
    Friend WithEvents btnScaricoPunti As Button
End Class
