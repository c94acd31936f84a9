Partial Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientiFatture))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.btnTastiera = New System.Windows.Forms.Button
        Me.lblTitolo = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblIndirizzo = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.lblCittà = New System.Windows.Forms.Label
        Me.txtCittà = New System.Windows.Forms.TextBox
        Me.txtProvincia = New System.Windows.Forms.TextBox
        Me.lblProvincia = New System.Windows.Forms.Label
        Me.lblPartitaIva = New System.Windows.Forms.Label
        Me.txtPartitaIva = New System.Windows.Forms.TextBox
        Me.txtCap = New System.Windows.Forms.TextBox
        Me.lblCap = New System.Windows.Forms.Label
        Me.lblCodFiscale = New System.Windows.Forms.Label
        Me.txtCodFiscale = New System.Windows.Forms.TextBox
        Me.txtIndirizzo = New System.Windows.Forms.TextBox
        Me.lblCognome = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.txtCognome = New System.Windows.Forms.TextBox
        Me.gbCliente = New System.Windows.Forms.GroupBox
        Me.cmbTipoFattura = New System.Windows.Forms.ComboBox
        Me.txtNazione = New System.Windows.Forms.TextBox
        Me.btnPercentuale = New System.Windows.Forms.Button
        Me.btnGestioneClienti = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnFindPiva = New System.Windows.Forms.Button
        Me.txtRiferimentoPreferenze = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIdCliente = New System.Windows.Forms.TextBox
        Me.btnCercaClientePreferenze = New System.Windows.Forms.Button
        Me.btnCercaCliente = New System.Windows.Forms.Button
        Me.txtSconto = New System.Windows.Forms.TextBox
        Me.lblSconto = New System.Windows.Forms.Label
        Me.cmbSplitPayment = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbDatiFattura = New System.Windows.Forms.GroupBox
        Me.btnTextDown = New System.Windows.Forms.Button
        Me.txtTipoPagamento = New System.Windows.Forms.TextBox
        Me.btnPagamenti = New System.Windows.Forms.Button
        Me.txtData = New System.Windows.Forms.DateTimePicker
        Me.cmbPagato = New System.Windows.Forms.ComboBox
        Me.txtCorrispettivo = New System.Windows.Forms.TextBox
        Me.cmbRegistro = New System.Windows.Forms.ComboBox
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.lblDettaglioPagamento = New System.Windows.Forms.Label
        Me.lblTipoPagamento = New System.Windows.Forms.Label
        Me.lblRegistro = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.lblNumero = New System.Windows.Forms.Label
        Me.lblPagato = New System.Windows.Forms.Label
        Me.lblCorrispettivoPagato = New System.Windows.Forms.Label
        Me.gbTotali = New System.Windows.Forms.GroupBox
        Me.txtTotale = New System.Windows.Forms.TextBox
        Me.txtImponibile = New System.Windows.Forms.TextBox
        Me.txtIva = New System.Windows.Forms.TextBox
        Me.lblTotale = New System.Windows.Forms.Label
        Me.lblImponibile = New System.Windows.Forms.Label
        Me.lblIva = New System.Windows.Forms.Label
        Me.gbNote = New System.Windows.Forms.GroupBox
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.btnNoContab = New System.Windows.Forms.Button
        Me.btnElimina = New System.Windows.Forms.Button
        Me.btnSalvaFattura = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCodiceDestinatario = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmailPec = New System.Windows.Forms.TextBox
        Me.gbFatturaelettronica = New System.Windows.Forms.GroupBox
        Me.gbPubblicaAmministrazione = New System.Windows.Forms.GroupBox
        Me.txtCIG = New System.Windows.Forms.TextBox
        Me.txtCUP = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnStampa = New System.Windows.Forms.Button
        Me.btnDocumentView = New System.Windows.Forms.Button
        Me.btnNotaCredito = New System.Windows.Forms.Button
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCliente.SuspendLayout()
        Me.gbDatiFattura.SuspendLayout()
        Me.gbTotali.SuspendLayout()
        Me.gbNote.SuspendLayout()
        Me.gbFatturaelettronica.SuspendLayout()
        Me.gbPubblicaAmministrazione.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnClose)
        Me.pnlTop.Controls.Add(Me.txtID)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(838, 40)
        Me.pnlTop.TabIndex = 9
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
        Me.btnTastiera.Location = New System.Drawing.Point(750, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(44, 40)
        Me.btnTastiera.TabIndex = 35
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(750, 40)
        Me.lblTitolo.TabIndex = 13
        Me.lblTitolo.Text = "FATTURA ELETTRONICA"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.picLogo.TabIndex = 12
        Me.picLogo.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(794, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(44, 40)
        Me.btnClose.TabIndex = 2
        Me.btnClose.TabStop = False
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(722, 8)
        Me.txtID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(22, 21)
        Me.txtID.TabIndex = 1
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'lblIndirizzo
        '
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndirizzo.ForeColor = System.Drawing.Color.Black
        Me.lblIndirizzo.Location = New System.Drawing.Point(3, 133)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(61, 16)
        Me.lblIndirizzo.TabIndex = 15
        Me.lblIndirizzo.Text = "Indirizzo"
        '
        'lblNome
        '
        Me.lblNome.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNome.AutoSize = True
        Me.lblNome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Black
        Me.lblNome.Location = New System.Drawing.Point(440, 78)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(43, 16)
        Me.lblNome.TabIndex = 11
        Me.lblNome.Text = "Nome"
        '
        'lblCittà
        '
        Me.lblCittà.AutoSize = True
        Me.lblCittà.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCittà.ForeColor = System.Drawing.Color.Black
        Me.lblCittà.Location = New System.Drawing.Point(440, 133)
        Me.lblCittà.Name = "lblCittà"
        Me.lblCittà.Size = New System.Drawing.Size(39, 16)
        Me.lblCittà.TabIndex = 19
        Me.lblCittà.Text = "Città"
        '
        'txtCittà
        '
        Me.txtCittà.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCittà.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCittà.Location = New System.Drawing.Point(440, 151)
        Me.txtCittà.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCittà.MaxLength = 50
        Me.txtCittà.Name = "txtCittà"
        Me.txtCittà.Size = New System.Drawing.Size(283, 27)
        Me.txtCittà.TabIndex = 20
        '
        'txtProvincia
        '
        Me.txtProvincia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProvincia.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvincia.Location = New System.Drawing.Point(729, 151)
        Me.txtProvincia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtProvincia.MaxLength = 2
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(79, 27)
        Me.txtProvincia.TabIndex = 22
        Me.txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblProvincia
        '
        Me.lblProvincia.AutoSize = True
        Me.lblProvincia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia.ForeColor = System.Drawing.Color.Black
        Me.lblProvincia.Location = New System.Drawing.Point(735, 132)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(66, 16)
        Me.lblProvincia.TabIndex = 21
        Me.lblProvincia.Text = "Provincia"
        '
        'lblPartitaIva
        '
        Me.lblPartitaIva.AutoSize = True
        Me.lblPartitaIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartitaIva.ForeColor = System.Drawing.Color.Black
        Me.lblPartitaIva.Location = New System.Drawing.Point(3, 24)
        Me.lblPartitaIva.Name = "lblPartitaIva"
        Me.lblPartitaIva.Size = New System.Drawing.Size(77, 16)
        Me.lblPartitaIva.TabIndex = 0
        Me.lblPartitaIva.Text = "Partita Iva"
        '
        'txtPartitaIva
        '
        Me.txtPartitaIva.BackColor = System.Drawing.Color.White
        Me.txtPartitaIva.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPartitaIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartitaIva.Location = New System.Drawing.Point(41, 42)
        Me.txtPartitaIva.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPartitaIva.MaxLength = 16
        Me.txtPartitaIva.Name = "txtPartitaIva"
        Me.txtPartitaIva.Size = New System.Drawing.Size(278, 27)
        Me.txtPartitaIva.TabIndex = 1
        Me.txtPartitaIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCap
        '
        Me.txtCap.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCap.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCap.Location = New System.Drawing.Point(360, 151)
        Me.txtCap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCap.MaxLength = 5
        Me.txtCap.Name = "txtCap"
        Me.txtCap.Size = New System.Drawing.Size(74, 27)
        Me.txtCap.TabIndex = 18
        Me.txtCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCap
        '
        Me.lblCap.AutoSize = True
        Me.lblCap.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCap.ForeColor = System.Drawing.Color.Black
        Me.lblCap.Location = New System.Drawing.Point(357, 133)
        Me.lblCap.Name = "lblCap"
        Me.lblCap.Size = New System.Drawing.Size(32, 16)
        Me.lblCap.TabIndex = 17
        Me.lblCap.Text = "Cap"
        '
        'lblCodFiscale
        '
        Me.lblCodFiscale.AutoSize = True
        Me.lblCodFiscale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodFiscale.ForeColor = System.Drawing.Color.Black
        Me.lblCodFiscale.Location = New System.Drawing.Point(364, 24)
        Me.lblCodFiscale.Name = "lblCodFiscale"
        Me.lblCodFiscale.Size = New System.Drawing.Size(101, 16)
        Me.lblCodFiscale.TabIndex = 3
        Me.lblCodFiscale.Text = "Codice Fiscale"
        '
        'txtCodFiscale
        '
        Me.txtCodFiscale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodFiscale.BackColor = System.Drawing.Color.White
        Me.txtCodFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodFiscale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodFiscale.Location = New System.Drawing.Point(367, 42)
        Me.txtCodFiscale.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCodFiscale.MaxLength = 16
        Me.txtCodFiscale.Name = "txtCodFiscale"
        Me.txtCodFiscale.Size = New System.Drawing.Size(308, 27)
        Me.txtCodFiscale.TabIndex = 4
        Me.txtCodFiscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIndirizzo
        '
        Me.txtIndirizzo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIndirizzo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndirizzo.Location = New System.Drawing.Point(6, 151)
        Me.txtIndirizzo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIndirizzo.MaxLength = 100
        Me.txtIndirizzo.Name = "txtIndirizzo"
        Me.txtIndirizzo.Size = New System.Drawing.Size(348, 27)
        Me.txtIndirizzo.TabIndex = 16
        '
        'lblCognome
        '
        Me.lblCognome.AutoSize = True
        Me.lblCognome.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCognome.ForeColor = System.Drawing.Color.Black
        Me.lblCognome.Location = New System.Drawing.Point(3, 78)
        Me.lblCognome.Name = "lblCognome"
        Me.lblCognome.Size = New System.Drawing.Size(176, 16)
        Me.lblCognome.TabIndex = 8
        Me.lblCognome.Text = "Ragione Sociale/Cognome"
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(440, 97)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNome.MaxLength = 100
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(283, 27)
        Me.txtNome.TabIndex = 12
        '
        'txtCognome
        '
        Me.txtCognome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCognome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCognome.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCognome.Location = New System.Drawing.Point(6, 97)
        Me.txtCognome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCognome.MaxLength = 100
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Size = New System.Drawing.Size(428, 27)
        Me.txtCognome.TabIndex = 9
        '
        'gbCliente
        '
        Me.gbCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCliente.Controls.Add(Me.cmbTipoFattura)
        Me.gbCliente.Controls.Add(Me.txtNazione)
        Me.gbCliente.Controls.Add(Me.btnPercentuale)
        Me.gbCliente.Controls.Add(Me.btnGestioneClienti)
        Me.gbCliente.Controls.Add(Me.Label7)
        Me.gbCliente.Controls.Add(Me.btnFindPiva)
        Me.gbCliente.Controls.Add(Me.txtRiferimentoPreferenze)
        Me.gbCliente.Controls.Add(Me.Label2)
        Me.gbCliente.Controls.Add(Me.txtIdCliente)
        Me.gbCliente.Controls.Add(Me.btnCercaClientePreferenze)
        Me.gbCliente.Controls.Add(Me.btnCercaCliente)
        Me.gbCliente.Controls.Add(Me.txtCognome)
        Me.gbCliente.Controls.Add(Me.txtNome)
        Me.gbCliente.Controls.Add(Me.txtIndirizzo)
        Me.gbCliente.Controls.Add(Me.txtCap)
        Me.gbCliente.Controls.Add(Me.txtCittà)
        Me.gbCliente.Controls.Add(Me.txtProvincia)
        Me.gbCliente.Controls.Add(Me.lblCognome)
        Me.gbCliente.Controls.Add(Me.txtCodFiscale)
        Me.gbCliente.Controls.Add(Me.lblNome)
        Me.gbCliente.Controls.Add(Me.lblPartitaIva)
        Me.gbCliente.Controls.Add(Me.txtSconto)
        Me.gbCliente.Controls.Add(Me.lblIndirizzo)
        Me.gbCliente.Controls.Add(Me.lblSconto)
        Me.gbCliente.Controls.Add(Me.lblCittà)
        Me.gbCliente.Controls.Add(Me.txtPartitaIva)
        Me.gbCliente.Controls.Add(Me.lblProvincia)
        Me.gbCliente.Controls.Add(Me.lblCodFiscale)
        Me.gbCliente.Controls.Add(Me.lblCap)
        Me.gbCliente.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbCliente.Location = New System.Drawing.Point(12, 236)
        Me.gbCliente.Name = "gbCliente"
        Me.gbCliente.Size = New System.Drawing.Size(814, 246)
        Me.gbCliente.TabIndex = 0
        Me.gbCliente.TabStop = False
        Me.gbCliente.Text = "Riferimento Cliente"
        '
        'cmbTipoFattura
        '
        Me.cmbTipoFattura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoFattura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoFattura.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoFattura.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoFattura.FormattingEnabled = True
        Me.cmbTipoFattura.Items.AddRange(New Object() {"Normale", "Split Payment", "Iva Esente Art. 10", "Iva Esente Art. 72\8\9", "Iva 22", "Iva Esente Art. 15 - No Show", "Iva Esente Art. 7 - Ter", "Art. 17 ter comma 1- bis, del D.P.R. 26 ottobre 1972, n. 633 e la dicitura 'scissione dei pagamenti'", "Fuori campo iva ai sensi dell'art 2 comma 3 lettera a) DPR 633/72", "Iva Esente Art.41 del 331/23"})
        Me.cmbTipoFattura.Location = New System.Drawing.Point(579, 207)
        Me.cmbTipoFattura.Name = "cmbTipoFattura"
        Me.cmbTipoFattura.Size = New System.Drawing.Size(229, 26)
        Me.cmbTipoFattura.TabIndex = 26
        '
        'txtNazione
        '
        Me.txtNazione.BackColor = System.Drawing.Color.LightYellow
        Me.txtNazione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNazione.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNazione.Location = New System.Drawing.Point(6, 42)
        Me.txtNazione.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNazione.MaxLength = 2
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.Size = New System.Drawing.Size(36, 27)
        Me.txtNazione.TabIndex = 28
        Me.txtNazione.TabStop = False
        Me.txtNazione.Text = "IT"
        Me.txtNazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPercentuale
        '
        Me.btnPercentuale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPercentuale.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnPercentuale.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnPercentuale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPercentuale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPercentuale.ForeColor = System.Drawing.Color.Black
        Me.btnPercentuale.Location = New System.Drawing.Point(768, 42)
        Me.btnPercentuale.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPercentuale.Name = "btnPercentuale"
        Me.btnPercentuale.Size = New System.Drawing.Size(39, 27)
        Me.btnPercentuale.TabIndex = 7
        Me.btnPercentuale.Text = "%"
        Me.btnPercentuale.UseVisualStyleBackColor = False
        '
        'btnGestioneClienti
        '
        Me.btnGestioneClienti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGestioneClienti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnGestioneClienti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGestioneClienti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGestioneClienti.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnGestioneClienti.FlatAppearance.BorderSize = 0
        Me.btnGestioneClienti.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGestioneClienti.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGestioneClienti.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGestioneClienti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGestioneClienti.Image = CType(resources.GetObject("btnGestioneClienti.Image"), System.Drawing.Image)
        Me.btnGestioneClienti.Location = New System.Drawing.Point(729, 88)
        Me.btnGestioneClienti.Name = "btnGestioneClienti"
        Me.btnGestioneClienti.Size = New System.Drawing.Size(36, 36)
        Me.btnGestioneClienti.TabIndex = 13
        Me.btnGestioneClienti.TabStop = False
        Me.btnGestioneClienti.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(578, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(229, 14)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Tipo Fattura (Rielaborazione Iva)"
        '
        'btnFindPiva
        '
        Me.btnFindPiva.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnFindPiva.BackgroundImage = CType(resources.GetObject("btnFindPiva.BackgroundImage"), System.Drawing.Image)
        Me.btnFindPiva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFindPiva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFindPiva.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnFindPiva.FlatAppearance.BorderSize = 0
        Me.btnFindPiva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFindPiva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindPiva.ForeColor = System.Drawing.Color.White
        Me.btnFindPiva.Location = New System.Drawing.Point(325, 33)
        Me.btnFindPiva.Name = "btnFindPiva"
        Me.btnFindPiva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnFindPiva.Size = New System.Drawing.Size(36, 36)
        Me.btnFindPiva.TabIndex = 2
        Me.btnFindPiva.TabStop = False
        Me.btnFindPiva.UseVisualStyleBackColor = False
        '
        'txtRiferimentoPreferenze
        '
        Me.txtRiferimentoPreferenze.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRiferimentoPreferenze.BackColor = System.Drawing.Color.White
        Me.txtRiferimentoPreferenze.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRiferimentoPreferenze.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRiferimentoPreferenze.Location = New System.Drawing.Point(6, 206)
        Me.txtRiferimentoPreferenze.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRiferimentoPreferenze.MaxLength = 100
        Me.txtRiferimentoPreferenze.Name = "txtRiferimentoPreferenze"
        Me.txtRiferimentoPreferenze.ReadOnly = True
        Me.txtRiferimentoPreferenze.Size = New System.Drawing.Size(525, 27)
        Me.txtRiferimentoPreferenze.TabIndex = 24
        Me.txtRiferimentoPreferenze.TabStop = False
        Me.txtRiferimentoPreferenze.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(204, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Riferimento preferenze cliente"
        '
        'txtIdCliente
        '
        Me.txtIdCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtIdCliente.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdCliente.Location = New System.Drawing.Point(416, 97)
        Me.txtIdCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIdCliente.MaxLength = 50
        Me.txtIdCliente.Name = "txtIdCliente"
        Me.txtIdCliente.Size = New System.Drawing.Size(18, 27)
        Me.txtIdCliente.TabIndex = 10
        Me.txtIdCliente.Visible = False
        '
        'btnCercaClientePreferenze
        '
        Me.btnCercaClientePreferenze.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCercaClientePreferenze.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCercaClientePreferenze.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCercaClientePreferenze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCercaClientePreferenze.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCercaClientePreferenze.FlatAppearance.BorderSize = 0
        Me.btnCercaClientePreferenze.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaClientePreferenze.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaClientePreferenze.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaClientePreferenze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCercaClientePreferenze.Image = CType(resources.GetObject("btnCercaClientePreferenze.Image"), System.Drawing.Image)
        Me.btnCercaClientePreferenze.Location = New System.Drawing.Point(537, 197)
        Me.btnCercaClientePreferenze.Name = "btnCercaClientePreferenze"
        Me.btnCercaClientePreferenze.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaClientePreferenze.TabIndex = 25
        Me.btnCercaClientePreferenze.TabStop = False
        Me.btnCercaClientePreferenze.UseVisualStyleBackColor = False
        '
        'btnCercaCliente
        '
        Me.btnCercaCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCercaCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnCercaCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCercaCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCercaCliente.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCercaCliente.FlatAppearance.BorderSize = 0
        Me.btnCercaCliente.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaCliente.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCercaCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCercaCliente.Image = CType(resources.GetObject("btnCercaCliente.Image"), System.Drawing.Image)
        Me.btnCercaCliente.Location = New System.Drawing.Point(772, 88)
        Me.btnCercaCliente.Name = "btnCercaCliente"
        Me.btnCercaCliente.Size = New System.Drawing.Size(36, 36)
        Me.btnCercaCliente.TabIndex = 14
        Me.btnCercaCliente.TabStop = False
        Me.btnCercaCliente.UseVisualStyleBackColor = False
        '
        'txtSconto
        '
        Me.txtSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSconto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSconto.Location = New System.Drawing.Point(681, 42)
        Me.txtSconto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSconto.MaxLength = 5
        Me.txtSconto.Name = "txtSconto"
        Me.txtSconto.Size = New System.Drawing.Size(84, 27)
        Me.txtSconto.TabIndex = 6
        Me.txtSconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSconto
        '
        Me.lblSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSconto.AutoSize = True
        Me.lblSconto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSconto.ForeColor = System.Drawing.Color.Black
        Me.lblSconto.Location = New System.Drawing.Point(678, 24)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(88, 16)
        Me.lblSconto.TabIndex = 5
        Me.lblSconto.Text = "Sconto in €"
        '
        'cmbSplitPayment
        '
        Me.cmbSplitPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSplitPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSplitPayment.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSplitPayment.FormattingEnabled = True
        Me.cmbSplitPayment.Items.AddRange(New Object() {"SI", "NO"})
        Me.cmbSplitPayment.Location = New System.Drawing.Point(440, 40)
        Me.cmbSplitPayment.Name = "cmbSplitPayment"
        Me.cmbSplitPayment.Size = New System.Drawing.Size(91, 28)
        Me.cmbSplitPayment.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(437, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Split Payment"
        '
        'gbDatiFattura
        '
        Me.gbDatiFattura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDatiFattura.Controls.Add(Me.btnTextDown)
        Me.gbDatiFattura.Controls.Add(Me.txtTipoPagamento)
        Me.gbDatiFattura.Controls.Add(Me.btnPagamenti)
        Me.gbDatiFattura.Controls.Add(Me.txtData)
        Me.gbDatiFattura.Controls.Add(Me.cmbPagato)
        Me.gbDatiFattura.Controls.Add(Me.txtCorrispettivo)
        Me.gbDatiFattura.Controls.Add(Me.cmbRegistro)
        Me.gbDatiFattura.Controls.Add(Me.txtNumero)
        Me.gbDatiFattura.Controls.Add(Me.lblDettaglioPagamento)
        Me.gbDatiFattura.Controls.Add(Me.lblTipoPagamento)
        Me.gbDatiFattura.Controls.Add(Me.lblRegistro)
        Me.gbDatiFattura.Controls.Add(Me.lblData)
        Me.gbDatiFattura.Controls.Add(Me.lblNumero)
        Me.gbDatiFattura.Controls.Add(Me.lblPagato)
        Me.gbDatiFattura.Controls.Add(Me.lblCorrispettivoPagato)
        Me.gbDatiFattura.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDatiFattura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbDatiFattura.Location = New System.Drawing.Point(12, 52)
        Me.gbDatiFattura.Name = "gbDatiFattura"
        Me.gbDatiFattura.Size = New System.Drawing.Size(814, 87)
        Me.gbDatiFattura.TabIndex = 10
        Me.gbDatiFattura.TabStop = False
        Me.gbDatiFattura.Text = "Dati Fattura"
        '
        'btnTextDown
        '
        Me.btnTextDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextDown.BackColor = System.Drawing.Color.White
        Me.btnTextDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTextDown.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnTextDown.FlatAppearance.BorderSize = 0
        Me.btnTextDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTextDown.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTextDown.ForeColor = System.Drawing.Color.Black
        Me.btnTextDown.Image = CType(resources.GetObject("btnTextDown.Image"), System.Drawing.Image)
        Me.btnTextDown.Location = New System.Drawing.Point(546, 43)
        Me.btnTextDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTextDown.Name = "btnTextDown"
        Me.btnTextDown.Size = New System.Drawing.Size(34, 25)
        Me.btnTextDown.TabIndex = 9
        Me.btnTextDown.UseVisualStyleBackColor = False
        '
        'txtTipoPagamento
        '
        Me.txtTipoPagamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTipoPagamento.BackColor = System.Drawing.Color.White
        Me.txtTipoPagamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipoPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtTipoPagamento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoPagamento.Location = New System.Drawing.Point(331, 42)
        Me.txtTipoPagamento.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTipoPagamento.MaxLength = 0
        Me.txtTipoPagamento.Name = "txtTipoPagamento"
        Me.txtTipoPagamento.ReadOnly = True
        Me.txtTipoPagamento.Size = New System.Drawing.Size(250, 27)
        Me.txtTipoPagamento.TabIndex = 8
        Me.txtTipoPagamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnPagamenti
        '
        Me.btnPagamenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPagamenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPagamenti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPagamenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagamenti.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnPagamenti.FlatAppearance.BorderSize = 0
        Me.btnPagamenti.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamenti.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamenti.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPagamenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamenti.ForeColor = System.Drawing.Color.White
        Me.btnPagamenti.Image = CType(resources.GetObject("btnPagamenti.Image"), System.Drawing.Image)
        Me.btnPagamenti.Location = New System.Drawing.Point(587, 33)
        Me.btnPagamenti.Name = "btnPagamenti"
        Me.btnPagamenti.Size = New System.Drawing.Size(36, 36)
        Me.btnPagamenti.TabIndex = 10
        Me.btnPagamenti.TabStop = False
        Me.btnPagamenti.UseVisualStyleBackColor = False
        '
        'txtData
        '
        Me.txtData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtData.CalendarFont = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.CalendarMonthBackground = System.Drawing.Color.White
        Me.txtData.CalendarTitleBackColor = System.Drawing.Color.Navy
        Me.txtData.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtData.Location = New System.Drawing.Point(6, 42)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(146, 27)
        Me.txtData.TabIndex = 1
        '
        'cmbPagato
        '
        Me.cmbPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPagato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPagato.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPagato.FormattingEnabled = True
        Me.cmbPagato.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbPagato.Location = New System.Drawing.Point(751, 42)
        Me.cmbPagato.Name = "cmbPagato"
        Me.cmbPagato.Size = New System.Drawing.Size(57, 26)
        Me.cmbPagato.TabIndex = 14
        '
        'txtCorrispettivo
        '
        Me.txtCorrispettivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCorrispettivo.BackColor = System.Drawing.Color.White
        Me.txtCorrispettivo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorrispettivo.Location = New System.Drawing.Point(629, 42)
        Me.txtCorrispettivo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCorrispettivo.MaxLength = 9
        Me.txtCorrispettivo.Name = "txtCorrispettivo"
        Me.txtCorrispettivo.ReadOnly = True
        Me.txtCorrispettivo.Size = New System.Drawing.Size(116, 27)
        Me.txtCorrispettivo.TabIndex = 12
        Me.txtCorrispettivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbRegistro
        '
        Me.cmbRegistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegistro.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegistro.FormattingEnabled = True
        Me.cmbRegistro.Items.AddRange(New Object() {"", "/A", "/B", "/C", "/D", "/E", "/F", "/G", "/H", "/I", "/L", "/M", "/N", "/O", "/P", "/Q", "/R", "/S", "/T", "/U", "/V", "/X", "/Y", "/W", "/Z", "/PA", " CA", "-01", "-02", "-03", "-04", "-05", "-06", "-07", "-08", "-09"})
        Me.cmbRegistro.Location = New System.Drawing.Point(261, 43)
        Me.cmbRegistro.Name = "cmbRegistro"
        Me.cmbRegistro.Size = New System.Drawing.Size(64, 26)
        Me.cmbRegistro.TabIndex = 5
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(159, 42)
        Me.txtNumero.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNumero.MaxLength = 9
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(96, 27)
        Me.txtNumero.TabIndex = 3
        Me.txtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDettaglioPagamento
        '
        Me.lblDettaglioPagamento.AutoSize = True
        Me.lblDettaglioPagamento.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDettaglioPagamento.ForeColor = System.Drawing.Color.Navy
        Me.lblDettaglioPagamento.Location = New System.Drawing.Point(261, 71)
        Me.lblDettaglioPagamento.Name = "lblDettaglioPagamento"
        Me.lblDettaglioPagamento.Size = New System.Drawing.Size(13, 12)
        Me.lblDettaglioPagamento.TabIndex = 6
        Me.lblDettaglioPagamento.Text = "[]"
        '
        'lblTipoPagamento
        '
        Me.lblTipoPagamento.AutoSize = True
        Me.lblTipoPagamento.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPagamento.ForeColor = System.Drawing.Color.Black
        Me.lblTipoPagamento.Location = New System.Drawing.Point(328, 23)
        Me.lblTipoPagamento.Name = "lblTipoPagamento"
        Me.lblTipoPagamento.Size = New System.Drawing.Size(113, 16)
        Me.lblTipoPagamento.TabIndex = 7
        Me.lblTipoPagamento.Text = "Tipo Pagamento"
        '
        'lblRegistro
        '
        Me.lblRegistro.AutoSize = True
        Me.lblRegistro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistro.ForeColor = System.Drawing.Color.Black
        Me.lblRegistro.Location = New System.Drawing.Point(258, 23)
        Me.lblRegistro.Name = "lblRegistro"
        Me.lblRegistro.Size = New System.Drawing.Size(60, 16)
        Me.lblRegistro.TabIndex = 4
        Me.lblRegistro.Text = "Registro"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Black
        Me.lblData.Location = New System.Drawing.Point(3, 22)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(38, 16)
        Me.lblData.TabIndex = 0
        Me.lblData.Text = "Data"
        '
        'lblNumero
        '
        Me.lblNumero.AutoSize = True
        Me.lblNumero.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.ForeColor = System.Drawing.Color.Black
        Me.lblNumero.Location = New System.Drawing.Point(156, 23)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(56, 16)
        Me.lblNumero.TabIndex = 2
        Me.lblNumero.Text = "Numero"
        '
        'lblPagato
        '
        Me.lblPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPagato.AutoSize = True
        Me.lblPagato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagato.ForeColor = System.Drawing.Color.Black
        Me.lblPagato.Location = New System.Drawing.Point(748, 22)
        Me.lblPagato.Name = "lblPagato"
        Me.lblPagato.Size = New System.Drawing.Size(53, 16)
        Me.lblPagato.TabIndex = 13
        Me.lblPagato.Text = "Pagato"
        '
        'lblCorrispettivoPagato
        '
        Me.lblCorrispettivoPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCorrispettivoPagato.AutoSize = True
        Me.lblCorrispettivoPagato.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrispettivoPagato.ForeColor = System.Drawing.Color.Black
        Me.lblCorrispettivoPagato.Location = New System.Drawing.Point(626, 23)
        Me.lblCorrispettivoPagato.Name = "lblCorrispettivoPagato"
        Me.lblCorrispettivoPagato.Size = New System.Drawing.Size(91, 16)
        Me.lblCorrispettivoPagato.TabIndex = 11
        Me.lblCorrispettivoPagato.Text = "Corrispettivo"
        '
        'gbTotali
        '
        Me.gbTotali.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTotali.Controls.Add(Me.txtTotale)
        Me.gbTotali.Controls.Add(Me.txtImponibile)
        Me.gbTotali.Controls.Add(Me.txtIva)
        Me.gbTotali.Controls.Add(Me.lblTotale)
        Me.gbTotali.Controls.Add(Me.lblImponibile)
        Me.gbTotali.Controls.Add(Me.lblIva)
        Me.gbTotali.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTotali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbTotali.Location = New System.Drawing.Point(436, 493)
        Me.gbTotali.Name = "gbTotali"
        Me.gbTotali.Size = New System.Drawing.Size(390, 80)
        Me.gbTotali.TabIndex = 2
        Me.gbTotali.TabStop = False
        Me.gbTotali.Text = "Totale Fattura"
        '
        'txtTotale
        '
        Me.txtTotale.BackColor = System.Drawing.Color.White
        Me.txtTotale.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtTotale.Location = New System.Drawing.Point(261, 42)
        Me.txtTotale.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTotale.MaxLength = 50
        Me.txtTotale.Name = "txtTotale"
        Me.txtTotale.ReadOnly = True
        Me.txtTotale.Size = New System.Drawing.Size(123, 27)
        Me.txtTotale.TabIndex = 5
        Me.txtTotale.TabStop = False
        Me.txtTotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImponibile
        '
        Me.txtImponibile.BackColor = System.Drawing.Color.White
        Me.txtImponibile.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImponibile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtImponibile.Location = New System.Drawing.Point(8, 42)
        Me.txtImponibile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtImponibile.MaxLength = 50
        Me.txtImponibile.Name = "txtImponibile"
        Me.txtImponibile.ReadOnly = True
        Me.txtImponibile.Size = New System.Drawing.Size(120, 27)
        Me.txtImponibile.TabIndex = 1
        Me.txtImponibile.TabStop = False
        Me.txtImponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIva
        '
        Me.txtIva.BackColor = System.Drawing.Color.White
        Me.txtIva.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtIva.Location = New System.Drawing.Point(134, 42)
        Me.txtIva.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIva.MaxLength = 50
        Me.txtIva.Name = "txtIva"
        Me.txtIva.ReadOnly = True
        Me.txtIva.Size = New System.Drawing.Size(120, 27)
        Me.txtIva.TabIndex = 3
        Me.txtIva.TabStop = False
        Me.txtIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotale
        '
        Me.lblTotale.AutoSize = True
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.Black
        Me.lblTotale.Location = New System.Drawing.Point(258, 24)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(52, 16)
        Me.lblTotale.TabIndex = 4
        Me.lblTotale.Text = "Totale"
        '
        'lblImponibile
        '
        Me.lblImponibile.AutoSize = True
        Me.lblImponibile.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImponibile.ForeColor = System.Drawing.Color.Black
        Me.lblImponibile.Location = New System.Drawing.Point(5, 23)
        Me.lblImponibile.Name = "lblImponibile"
        Me.lblImponibile.Size = New System.Drawing.Size(72, 16)
        Me.lblImponibile.TabIndex = 0
        Me.lblImponibile.Text = "Imponibile"
        '
        'lblIva
        '
        Me.lblIva.AutoSize = True
        Me.lblIva.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.ForeColor = System.Drawing.Color.Black
        Me.lblIva.Location = New System.Drawing.Point(131, 25)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(28, 16)
        Me.lblIva.TabIndex = 2
        Me.lblIva.Text = "Iva"
        '
        'gbNote
        '
        Me.gbNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNote.Controls.Add(Me.txtNote)
        Me.gbNote.Controls.Add(Me.lblNote)
        Me.gbNote.Controls.Add(Me.btnNoContab)
        Me.gbNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbNote.Location = New System.Drawing.Point(12, 493)
        Me.gbNote.Name = "gbNote"
        Me.gbNote.Size = New System.Drawing.Size(418, 80)
        Me.gbNote.TabIndex = 1
        Me.gbNote.TabStop = False
        Me.gbNote.Text = "Eventuali Note"
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.BackColor = System.Drawing.Color.White
        Me.txtNote.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(6, 42)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNote.MaxLength = 250
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(406, 27)
        Me.txtNote.TabIndex = 1
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Black
        Me.lblNote.Location = New System.Drawing.Point(6, 23)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(38, 16)
        Me.lblNote.TabIndex = 0
        Me.lblNote.Text = "Note"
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
        Me.btnNoContab.Location = New System.Drawing.Point(379, 9)
        Me.btnNoContab.Name = "btnNoContab"
        Me.btnNoContab.Size = New System.Drawing.Size(32, 32)
        Me.btnNoContab.TabIndex = 2
        Me.btnNoContab.TabStop = False
        Me.btnNoContab.UseVisualStyleBackColor = False
        '
        'btnElimina
        '
        Me.btnElimina.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnElimina.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnElimina.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElimina.FlatAppearance.BorderSize = 0
        Me.btnElimina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnElimina.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnElimina.ForeColor = System.Drawing.Color.White
        Me.btnElimina.Location = New System.Drawing.Point(506, 586)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnElimina.Size = New System.Drawing.Size(155, 40)
        Me.btnElimina.TabIndex = 4
        Me.btnElimina.TabStop = False
        Me.btnElimina.Text = "&ELIMINA FATTURA"
        Me.btnElimina.UseVisualStyleBackColor = False
        '
        'btnSalvaFattura
        '
        Me.btnSalvaFattura.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalvaFattura.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSalvaFattura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSalvaFattura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvaFattura.FlatAppearance.BorderSize = 0
        Me.btnSalvaFattura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvaFattura.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSalvaFattura.ForeColor = System.Drawing.Color.White
        Me.btnSalvaFattura.Location = New System.Drawing.Point(671, 586)
        Me.btnSalvaFattura.Name = "btnSalvaFattura"
        Me.btnSalvaFattura.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnSalvaFattura.Size = New System.Drawing.Size(155, 40)
        Me.btnSalvaFattura.TabIndex = 3
        Me.btnSalvaFattura.Text = "&INVIA FATTURA"
        Me.btnSalvaFattura.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Codice Destinatario"
        '
        'txtCodiceDestinatario
        '
        Me.txtCodiceDestinatario.BackColor = System.Drawing.Color.White
        Me.txtCodiceDestinatario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceDestinatario.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceDestinatario.Location = New System.Drawing.Point(6, 41)
        Me.txtCodiceDestinatario.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCodiceDestinatario.MaxLength = 0
        Me.txtCodiceDestinatario.Name = "txtCodiceDestinatario"
        Me.txtCodiceDestinatario.Size = New System.Drawing.Size(147, 27)
        Me.txtCodiceDestinatario.TabIndex = 1
        Me.txtCodiceDestinatario.TabStop = False
        Me.txtCodiceDestinatario.Text = "0000000"
        Me.txtCodiceDestinatario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(159, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Email/Pec"
        '
        'txtEmailPec
        '
        Me.txtEmailPec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmailPec.BackColor = System.Drawing.Color.White
        Me.txtEmailPec.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailPec.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPec.Location = New System.Drawing.Point(159, 41)
        Me.txtEmailPec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailPec.MaxLength = 100
        Me.txtEmailPec.Name = "txtEmailPec"
        Me.txtEmailPec.Size = New System.Drawing.Size(275, 27)
        Me.txtEmailPec.TabIndex = 3
        Me.txtEmailPec.TabStop = False
        Me.txtEmailPec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbFatturaelettronica
        '
        Me.gbFatturaelettronica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFatturaelettronica.Controls.Add(Me.txtCodiceDestinatario)
        Me.gbFatturaelettronica.Controls.Add(Me.txtEmailPec)
        Me.gbFatturaelettronica.Controls.Add(Me.Label3)
        Me.gbFatturaelettronica.Controls.Add(Me.cmbSplitPayment)
        Me.gbFatturaelettronica.Controls.Add(Me.Label4)
        Me.gbFatturaelettronica.Controls.Add(Me.Label1)
        Me.gbFatturaelettronica.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFatturaelettronica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbFatturaelettronica.Location = New System.Drawing.Point(12, 145)
        Me.gbFatturaelettronica.Name = "gbFatturaelettronica"
        Me.gbFatturaelettronica.Size = New System.Drawing.Size(540, 80)
        Me.gbFatturaelettronica.TabIndex = 11
        Me.gbFatturaelettronica.TabStop = False
        Me.gbFatturaelettronica.Text = "Fatturazione Elettronica SDI"
        '
        'gbPubblicaAmministrazione
        '
        Me.gbPubblicaAmministrazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPubblicaAmministrazione.Controls.Add(Me.txtCIG)
        Me.gbPubblicaAmministrazione.Controls.Add(Me.txtCUP)
        Me.gbPubblicaAmministrazione.Controls.Add(Me.Label5)
        Me.gbPubblicaAmministrazione.Controls.Add(Me.Label6)
        Me.gbPubblicaAmministrazione.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPubblicaAmministrazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbPubblicaAmministrazione.Location = New System.Drawing.Point(558, 145)
        Me.gbPubblicaAmministrazione.Name = "gbPubblicaAmministrazione"
        Me.gbPubblicaAmministrazione.Size = New System.Drawing.Size(268, 80)
        Me.gbPubblicaAmministrazione.TabIndex = 12
        Me.gbPubblicaAmministrazione.TabStop = False
        Me.gbPubblicaAmministrazione.Text = "Pubblica Amministrazione"
        '
        'txtCIG
        '
        Me.txtCIG.BackColor = System.Drawing.Color.White
        Me.txtCIG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCIG.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCIG.Location = New System.Drawing.Point(9, 41)
        Me.txtCIG.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCIG.MaxLength = 20
        Me.txtCIG.Name = "txtCIG"
        Me.txtCIG.Size = New System.Drawing.Size(120, 27)
        Me.txtCIG.TabIndex = 1
        Me.txtCIG.TabStop = False
        Me.txtCIG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCUP
        '
        Me.txtCUP.BackColor = System.Drawing.Color.White
        Me.txtCUP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCUP.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCUP.Location = New System.Drawing.Point(135, 41)
        Me.txtCUP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCUP.MaxLength = 20
        Me.txtCUP.Name = "txtCUP"
        Me.txtCUP.Size = New System.Drawing.Size(127, 27)
        Me.txtCUP.TabIndex = 3
        Me.txtCUP.TabStop = False
        Me.txtCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "CIG"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(132, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "CUP"
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStampa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnStampa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampa.FlatAppearance.BorderSize = 0
        Me.btnStampa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampa.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa.ForeColor = System.Drawing.Color.White
        Me.btnStampa.Location = New System.Drawing.Point(341, 586)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampa.Size = New System.Drawing.Size(155, 40)
        Me.btnStampa.TabIndex = 14
        Me.btnStampa.Text = "&RISTAMPA FATTURA"
        Me.btnStampa.UseVisualStyleBackColor = False
        Me.btnStampa.Visible = False
        '
        'btnDocumentView
        '
        Me.btnDocumentView.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDocumentView.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.btnDocumentView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDocumentView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDocumentView.FlatAppearance.BorderSize = 0
        Me.btnDocumentView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDocumentView.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDocumentView.ForeColor = System.Drawing.Color.White
        Me.btnDocumentView.Location = New System.Drawing.Point(176, 586)
        Me.btnDocumentView.Name = "btnDocumentView"
        Me.btnDocumentView.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnDocumentView.Size = New System.Drawing.Size(155, 40)
        Me.btnDocumentView.TabIndex = 14
        Me.btnDocumentView.Text = "&DETTAGLIO FATTURA"
        Me.btnDocumentView.UseVisualStyleBackColor = False
        Me.btnDocumentView.Visible = False
        '
        'btnNotaCredito
        '
        Me.btnNotaCredito.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNotaCredito.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNotaCredito.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNotaCredito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotaCredito.FlatAppearance.BorderSize = 0
        Me.btnNotaCredito.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNotaCredito.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotaCredito.ForeColor = System.Drawing.Color.White
        Me.btnNotaCredito.Location = New System.Drawing.Point(12, 586)
        Me.btnNotaCredito.Name = "btnNotaCredito"
        Me.btnNotaCredito.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnNotaCredito.Size = New System.Drawing.Size(155, 40)
        Me.btnNotaCredito.TabIndex = 14
        Me.btnNotaCredito.Text = "&NOTA CREDITO"
        Me.btnNotaCredito.UseVisualStyleBackColor = False
        Me.btnNotaCredito.Visible = False
        '
        'frmClientiFatture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(838, 633)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNotaCredito)
        Me.Controls.Add(Me.btnDocumentView)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.gbPubblicaAmministrazione)
        Me.Controls.Add(Me.gbFatturaelettronica)
        Me.Controls.Add(Me.gbNote)
        Me.Controls.Add(Me.gbTotali)
        Me.Controls.Add(Me.btnSalvaFattura)
        Me.Controls.Add(Me.gbDatiFattura)
        Me.Controls.Add(Me.gbCliente)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmClientiFatture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCliente.ResumeLayout(False)
        Me.gbCliente.PerformLayout()
        Me.gbDatiFattura.ResumeLayout(False)
        Me.gbDatiFattura.PerformLayout()
        Me.gbTotali.ResumeLayout(False)
        Me.gbTotali.PerformLayout()
        Me.gbNote.ResumeLayout(False)
        Me.gbNote.PerformLayout()
        Me.gbFatturaelettronica.ResumeLayout(False)
        Me.gbFatturaelettronica.PerformLayout()
        Me.gbPubblicaAmministrazione.ResumeLayout(False)
        Me.gbPubblicaAmministrazione.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
