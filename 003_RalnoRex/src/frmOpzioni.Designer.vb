<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpzioni
    Inherits System.Windows.Forms.Form

    'Inserito dal Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpzioni))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.lblAvvioPrincipale = New System.Windows.Forms.Label()
        Me.cmbAvvio = New System.Windows.Forms.ComboBox()
        Me.lblDashboard = New System.Windows.Forms.Label()
        Me.cmbDashborad = New System.Windows.Forms.ComboBox()
        Me.lblLinguaggioSistema = New System.Windows.Forms.Label()
        Me.cmbLinguaSoftware = New System.Windows.Forms.ComboBox()
        Me.lblNomeCassa = New System.Windows.Forms.Label()
        Me.cmbCassa = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbMulticassa = New System.Windows.Forms.ComboBox()
        Me.lblSospensioneUtente = New System.Windows.Forms.Label()
        Me.txtLogoutUtenteSecondi = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbLogoutAutomatico = New System.Windows.Forms.ComboBox()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnAggiorna = New Button()
        Me.gbAvvio = New System.Windows.Forms.GroupBox()
        Me.lblNColonne = New System.Windows.Forms.Label()
        Me.cmbNColonne = New System.Windows.Forms.ComboBox()
        Me.lblNRighe = New System.Windows.Forms.Label()
        Me.cmbNRighe = New System.Windows.Forms.ComboBox()
        Me.cmbAltezzaRiga = New System.Windows.Forms.ComboBox()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.cmbDimensioneFont = New System.Windows.Forms.ComboBox()
        Me.chkGrassetto = New System.Windows.Forms.CheckBox()
        Me.lblOrdGridArticoli = New System.Windows.Forms.Label()
        Me.cmbOrdine = New System.Windows.Forms.ComboBox()
        Me.lblColoriGriglia = New System.Windows.Forms.Label()
        Me.pnlBack1 = New System.Windows.Forms.Panel()
        Me.lblFore1 = New System.Windows.Forms.Label()
        Me.pnlBack2 = New System.Windows.Forms.Panel()
        Me.lblFore2 = New System.Windows.Forms.Label()
        Me.gbGrigliaArticoli = New System.Windows.Forms.GroupBox()
        Me.lblPercentuale = New System.Windows.Forms.Label()
        Me.txtMaggiorazione = New System.Windows.Forms.TextBox()
        Me.lblPercentualeSimbolo = New System.Windows.Forms.Label()
        Me.lblCalcoloFineScontrino = New System.Windows.Forms.Label()
        Me.cmbMaggiorazioneFineScontrino = New System.Windows.Forms.ComboBox()
        Me.gbMaggiorazioneServizio = New System.Windows.Forms.GroupBox()
        Me.lblControlloQualitaScarico = New System.Windows.Forms.Label()
        Me.cmbControllaQuantitaMagazzino = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbFatturaAcquistoCaricaMagazzino = New System.Windows.Forms.ComboBox()
        Me.btnImportArticoli = New System.Windows.Forms.Button()
        Me.btnImportFIT = New System.Windows.Forms.Button()
        Me.btnUpdateBarcode = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.gbScaricoMagazzino = New System.Windows.Forms.GroupBox()
        Me.lblAzzeraTicket = New System.Windows.Forms.Label()
        Me.cmbAzzeraTicket = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnResetTrtaining = New System.Windows.Forms.Button()
        Me.gbTraining = New System.Windows.Forms.GroupBox()
        Me.lblGestioneMovimentiCassa = New System.Windows.Forms.Label()
        Me.cmbGestioneCompletaCassa = New System.Windows.Forms.ComboBox()
        Me.lblPrelieviCassa = New System.Windows.Forms.Label()
        Me.cmbPrelieviCassa = New System.Windows.Forms.ComboBox()
        Me.lblStampaScontrini = New System.Windows.Forms.Label()
        Me.cmbGestioneScontrini = New System.Windows.Forms.ComboBox()
        Me.lblStampaRicevute = New System.Windows.Forms.Label()
        Me.cmbGestioneRicevute = New System.Windows.Forms.ComboBox()
        Me.lblStampaTicket = New System.Windows.Forms.Label()
        Me.cmbGestioneTicket = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbListinoCassa = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbCassaVisualizzaPrezzi = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDisponibilitaCassa = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbFotoCassa = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbVisualizzaCategorie = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbPosizioneContoCassa = New System.Windows.Forms.ComboBox()
        Me.lblVistaCassa = New System.Windows.Forms.Label()
        Me.cmbVistaCassa = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPercentualeMezzePorzioni = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbDocumentiOrdinaArticoli = New System.Windows.Forms.ComboBox()
        Me.chkCassaDoppioClick = New System.Windows.Forms.CheckBox()
        Me.lblTastiera = New System.Windows.Forms.Label()
        Me.cmbTastieraVarie = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbContabilitaUtentiCassieri = New System.Windows.Forms.ComboBox()
        Me.lblDuplicaArticolo = New System.Windows.Forms.Label()
        Me.cmbDuplicaArticolo = New System.Windows.Forms.ComboBox()
        Me.lblLettoreBarcdodeSeriale = New System.Windows.Forms.Label()
        Me.cmbLettoreBarcodeSeriale = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCassaMaxImporto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSuono = New System.Windows.Forms.ComboBox()
        Me.lblCashology = New System.Windows.Forms.Label()
        Me.cmbCashologyInit = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbNoteScontoEliminazione = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTraduciDocumenti = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmbScontoStampaPercentuale = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbDriverBilancia = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbCassa = New System.Windows.Forms.GroupBox()
        Me.lblStampaPreconto = New System.Windows.Forms.Label()
        Me.cmbStampaPreconto = New System.Windows.Forms.ComboBox()
        Me.lblStampantePreconto = New System.Windows.Forms.Label()
        Me.cmbStampantePre = New System.Windows.Forms.ComboBox()
        Me.lblStampaFatture = New System.Windows.Forms.Label()
        Me.cmbStampaFattura = New System.Windows.Forms.ComboBox()
        Me.lblStamFattRicev = New System.Windows.Forms.Label()
        Me.cmbStampanteFatt = New System.Windows.Forms.ComboBox()
        Me.lblStampaPreconti = New System.Windows.Forms.Label()
        Me.cmbGestionePreconti = New System.Windows.Forms.ComboBox()
        Me.lblReparti = New System.Windows.Forms.Label()
        Me.cmbRepartoNonFiscale = New System.Windows.Forms.ComboBox()
        Me.lblVariazioniDaCassa = New System.Windows.Forms.Label()
        Me.cmbStampaVariazioniDaCassa = New System.Windows.Forms.ComboBox()
        Me.lblStampaScontriniNeiReparti = New System.Windows.Forms.Label()
        Me.cmbStampaScontrinoNeiReparti = New System.Windows.Forms.ComboBox()
        Me.lblStampaSospesiClienti = New System.Windows.Forms.Label()
        Me.cmbStampaSospesiClienti = New System.Windows.Forms.ComboBox()
        Me.lblStampaFatturaCortesia = New System.Windows.Forms.Label()
        Me.cmbStampaFatturaCortesia = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbPrecontoPrezziZero = New System.Windows.Forms.ComboBox()
        Me.lblStampaProgressivo = New System.Windows.Forms.Label()
        Me.cmbStampaProgressivo = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbAsportoStampaPreconto = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNotePreconto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrintBarodeIp = New System.Windows.Forms.TextBox()
        Me.gbGestioneStampa = New System.Windows.Forms.GroupBox()
        Me.lblRichiediPreconto = New System.Windows.Forms.Label()
        Me.cmbRichiediCoperto = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbControllaCoperto = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbRemindPrenotazioni = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbSincronizzaDelivery = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbBackupCloud = New System.Windows.Forms.ComboBox()
        Me.GbOpzioniComanda = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbFidelityAttiva = New System.Windows.Forms.ComboBox()
        Me.lblFidelityTipo = New System.Windows.Forms.Label()
        Me.cmbFidelityTipo = New System.Windows.Forms.ComboBox()
        Me.lblFidelityPunti = New System.Windows.Forms.Label()
        Me.txtFidelityPunti = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtFidelityCashBack = New System.Windows.Forms.TextBox()
        Me.gbFidelityCard = New System.Windows.Forms.GroupBox()
        Me.lblCodiceHotel = New System.Windows.Forms.Label()
        Me.txtCodeHotel5Stelle = New System.Windows.Forms.TextBox()
        Me.gbhotel5Stelle = New System.Windows.Forms.GroupBox()
        Me.lblCodicePresenza = New System.Windows.Forms.Label()
        Me.txtCodePresenze = New System.Windows.Forms.TextBox()
        Me.gbModuloPresenze = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCassaFiltroCategorie = New System.Windows.Forms.TextBox()
        Me.gbFiltroCategorie = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCodeContabilità = New System.Windows.Forms.TextBox()
        Me.gbContabilita = New System.Windows.Forms.GroupBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.cSerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.gbAvvio.SuspendLayout()
        Me.pnlBack1.SuspendLayout()
        Me.pnlBack2.SuspendLayout()
        Me.gbGrigliaArticoli.SuspendLayout()
        Me.gbMaggiorazioneServizio.SuspendLayout()
        Me.gbScaricoMagazzino.SuspendLayout()
        Me.gbTraining.SuspendLayout()
        Me.gbCassa.SuspendLayout()
        Me.gbGestioneStampa.SuspendLayout()
        Me.GbOpzioniComanda.SuspendLayout()
        Me.gbFidelityCard.SuspendLayout()
        Me.gbhotel5Stelle.SuspendLayout()
        Me.gbModuloPresenze.SuspendLayout()
        Me.gbFiltroCategorie.SuspendLayout()
        Me.gbContabilita.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.picLogo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(44, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(886, 40)
        Me.lblTitolo.TabIndex = 2
        Me.lblTitolo.Text = " RalveRix - Impostazioni"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnTastiera.ForeColor = System.Drawing.Color.White
        Me.btnTastiera.Image = CType(resources.GetObject("btnTastiera.Image"), System.Drawing.Image)
        Me.btnTastiera.Location = New System.Drawing.Point(930, 0)
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Size = New System.Drawing.Size(50, 40)
        Me.btnTastiera.TabIndex = 1
        Me.btnTastiera.TabStop = False
        Me.btnTastiera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTastiera.UseVisualStyleBackColor = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLogo.Location = New System.Drawing.Point(0, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(44, 40)
        Me.picLogo.TabIndex = 3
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
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(980, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 0
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'lblAvvioPrincipale
        '
        Me.lblAvvioPrincipale.AutoSize = False
        Me.lblAvvioPrincipale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvvioPrincipale.ForeColor = System.Drawing.Color.Black
        Me.lblAvvioPrincipale.Location = New System.Drawing.Point(8, 23)
        Me.lblAvvioPrincipale.Name = "lblAvvioPrincipale"
        Me.lblAvvioPrincipale.Size = New System.Drawing.Size(160, 18)
        Me.lblAvvioPrincipale.TabIndex = 1
        Me.lblAvvioPrincipale.Text = "Avvio principale"
        '
        'cmbAvvio
        '
        Me.cmbAvvio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAvvio.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbAvvio.FormattingEnabled = True
        Me.cmbAvvio.Items.AddRange(New Object() {"LOGIN UTENTE", "MODULO PRESENZE", "MONITOR COMANDE", "DISPLAY CLIENTE", "DASHBOARD TARIFFE", "CASSA VNE"})
        Me.cmbAvvio.Location = New System.Drawing.Point(170, 20)
        Me.cmbAvvio.Name = "cmbAvvio"
        Me.cmbAvvio.Size = New System.Drawing.Size(144, 23)
        Me.cmbAvvio.TabIndex = 2
        '
        'lblDashboard
        '
        Me.lblDashboard.AutoSize = False
        Me.lblDashboard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDashboard.ForeColor = System.Drawing.Color.Black
        Me.lblDashboard.Location = New System.Drawing.Point(8, 50)
        Me.lblDashboard.Name = "lblDashboard"
        Me.lblDashboard.Size = New System.Drawing.Size(160, 18)
        Me.lblDashboard.TabIndex = 3
        Me.lblDashboard.Text = "Dashboard"
        '
        'cmbDashborad
        '
        Me.cmbDashborad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDashborad.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDashborad.FormattingEnabled = True
        Me.cmbDashborad.Location = New System.Drawing.Point(170, 47)
        Me.cmbDashborad.Name = "cmbDashborad"
        Me.cmbDashborad.Size = New System.Drawing.Size(144, 23)
        Me.cmbDashborad.TabIndex = 4
        '
        'lblLinguaggioSistema
        '
        Me.lblLinguaggioSistema.AutoSize = False
        Me.lblLinguaggioSistema.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinguaggioSistema.ForeColor = System.Drawing.Color.Black
        Me.lblLinguaggioSistema.Location = New System.Drawing.Point(8, 77)
        Me.lblLinguaggioSistema.Name = "lblLinguaggioSistema"
        Me.lblLinguaggioSistema.Size = New System.Drawing.Size(160, 18)
        Me.lblLinguaggioSistema.TabIndex = 5
        Me.lblLinguaggioSistema.Text = "Linguaggio sistema"
        '
        'cmbLinguaSoftware
        '
        Me.cmbLinguaSoftware.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLinguaSoftware.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbLinguaSoftware.FormattingEnabled = True
        Me.cmbLinguaSoftware.Items.AddRange(New Object() {"IT", "EN", "SY"})
        Me.cmbLinguaSoftware.Location = New System.Drawing.Point(170, 74)
        Me.cmbLinguaSoftware.Name = "cmbLinguaSoftware"
        Me.cmbLinguaSoftware.Size = New System.Drawing.Size(144, 23)
        Me.cmbLinguaSoftware.TabIndex = 6
        '
        'lblNomeCassa
        '
        Me.lblNomeCassa.AutoSize = False
        Me.lblNomeCassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeCassa.ForeColor = System.Drawing.Color.Black
        Me.lblNomeCassa.Location = New System.Drawing.Point(8, 104)
        Me.lblNomeCassa.Name = "lblNomeCassa"
        Me.lblNomeCassa.Size = New System.Drawing.Size(160, 18)
        Me.lblNomeCassa.TabIndex = 7
        Me.lblNomeCassa.Text = "Nome cassa"
        '
        'cmbCassa
        '
        Me.cmbCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbCassa.FormattingEnabled = True
        Me.cmbCassa.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cmbCassa.Location = New System.Drawing.Point(170, 101)
        Me.cmbCassa.Name = "cmbCassa"
        Me.cmbCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbCassa.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = False
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 18)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Multicassa"
        '
        'cmbMulticassa
        '
        Me.cmbMulticassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMulticassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbMulticassa.FormattingEnabled = True
        Me.cmbMulticassa.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbMulticassa.Location = New System.Drawing.Point(170, 128)
        Me.cmbMulticassa.Name = "cmbMulticassa"
        Me.cmbMulticassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbMulticassa.TabIndex = 10
        '
        'lblSospensioneUtente
        '
        Me.lblSospensioneUtente.AutoSize = False
        Me.lblSospensioneUtente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSospensioneUtente.ForeColor = System.Drawing.Color.Black
        Me.lblSospensioneUtente.Location = New System.Drawing.Point(8, 158)
        Me.lblSospensioneUtente.Name = "lblSospensioneUtente"
        Me.lblSospensioneUtente.Size = New System.Drawing.Size(160, 18)
        Me.lblSospensioneUtente.TabIndex = 11
        Me.lblSospensioneUtente.Text = "Sospensione utente (sec.)"
        '
        'txtLogoutUtenteSecondi
        '
        Me.txtLogoutUtenteSecondi.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtLogoutUtenteSecondi.Location = New System.Drawing.Point(170, 155)
        Me.txtLogoutUtenteSecondi.Name = "txtLogoutUtenteSecondi"
        Me.txtLogoutUtenteSecondi.Size = New System.Drawing.Size(144, 23)
        Me.txtLogoutUtenteSecondi.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = False
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 185)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 18)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Logout automatico"
        '
        'cmbLogoutAutomatico
        '
        Me.cmbLogoutAutomatico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLogoutAutomatico.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbLogoutAutomatico.FormattingEnabled = True
        Me.cmbLogoutAutomatico.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbLogoutAutomatico.Location = New System.Drawing.Point(170, 182)
        Me.cmbLogoutAutomatico.Name = "cmbLogoutAutomatico"
        Me.cmbLogoutAutomatico.Size = New System.Drawing.Size(144, 23)
        Me.cmbLogoutAutomatico.TabIndex = 14
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = False
        Me.lblConnection.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.ForeColor = System.Drawing.Color.Black
        Me.lblConnection.Location = New System.Drawing.Point(8, 219)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(160, 18)
        Me.lblConnection.TabIndex = 15
        Me.lblConnection.Text = "Connessione"
        '
        'btnAggiorna
        '
        Me.btnAggiorna.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnAggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAggiorna.FlatAppearance.BorderSize = 0
        Me.btnAggiorna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAggiorna.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiorna.ForeColor = System.Drawing.Color.White
        Me.btnAggiorna.Location = New System.Drawing.Point(170, 211)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(144, 36)
        Me.btnAggiorna.TabIndex = 16
        Me.btnAggiorna.Text = "AGGIORNA"
        Me.btnAggiorna.UseVisualStyleBackColor = False
        '
        'gbAvvio
        '
        Me.gbAvvio.Controls.Add(Me.btnAggiorna)
        Me.gbAvvio.Controls.Add(Me.lblConnection)
        Me.gbAvvio.Controls.Add(Me.cmbLogoutAutomatico)
        Me.gbAvvio.Controls.Add(Me.Label12)
        Me.gbAvvio.Controls.Add(Me.txtLogoutUtenteSecondi)
        Me.gbAvvio.Controls.Add(Me.lblSospensioneUtente)
        Me.gbAvvio.Controls.Add(Me.cmbMulticassa)
        Me.gbAvvio.Controls.Add(Me.Label10)
        Me.gbAvvio.Controls.Add(Me.cmbCassa)
        Me.gbAvvio.Controls.Add(Me.lblNomeCassa)
        Me.gbAvvio.Controls.Add(Me.cmbLinguaSoftware)
        Me.gbAvvio.Controls.Add(Me.lblLinguaggioSistema)
        Me.gbAvvio.Controls.Add(Me.cmbDashborad)
        Me.gbAvvio.Controls.Add(Me.lblDashboard)
        Me.gbAvvio.Controls.Add(Me.cmbAvvio)
        Me.gbAvvio.Controls.Add(Me.lblAvvioPrincipale)
        Me.gbAvvio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAvvio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbAvvio.Location = New System.Drawing.Point(8, 48)
        Me.gbAvvio.Name = "gbAvvio"
        Me.gbAvvio.Size = New System.Drawing.Size(322, 257)
        Me.gbAvvio.TabStop = False
        Me.gbAvvio.Text = "AVVIO"
        '
        'lblNColonne
        '
        Me.lblNColonne.AutoSize = False
        Me.lblNColonne.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNColonne.ForeColor = System.Drawing.Color.Black
        Me.lblNColonne.Location = New System.Drawing.Point(8, 23)
        Me.lblNColonne.Name = "lblNColonne"
        Me.lblNColonne.Size = New System.Drawing.Size(160, 18)
        Me.lblNColonne.TabIndex = 1
        Me.lblNColonne.Text = "N. colonne"
        '
        'cmbNColonne
        '
        Me.cmbNColonne.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNColonne.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbNColonne.FormattingEnabled = True
        Me.cmbNColonne.Items.AddRange(New Object() {"3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbNColonne.Location = New System.Drawing.Point(170, 20)
        Me.cmbNColonne.Name = "cmbNColonne"
        Me.cmbNColonne.Size = New System.Drawing.Size(144, 23)
        Me.cmbNColonne.TabIndex = 2
        '
        'lblNRighe
        '
        Me.lblNRighe.AutoSize = False
        Me.lblNRighe.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNRighe.ForeColor = System.Drawing.Color.Black
        Me.lblNRighe.Location = New System.Drawing.Point(8, 50)
        Me.lblNRighe.Name = "lblNRighe"
        Me.lblNRighe.Size = New System.Drawing.Size(160, 18)
        Me.lblNRighe.TabIndex = 3
        Me.lblNRighe.Text = "N. righe / altezza riga"
        '
        'cmbNRighe
        '
        Me.cmbNRighe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNRighe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbNRighe.FormattingEnabled = True
        Me.cmbNRighe.Location = New System.Drawing.Point(170, 47)
        Me.cmbNRighe.Name = "cmbNRighe"
        Me.cmbNRighe.Size = New System.Drawing.Size(70, 23)
        Me.cmbNRighe.TabIndex = 4
        '
        'cmbAltezzaRiga
        '
        Me.cmbAltezzaRiga.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAltezzaRiga.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbAltezzaRiga.FormattingEnabled = True
        Me.cmbAltezzaRiga.Location = New System.Drawing.Point(243, 47)
        Me.cmbAltezzaRiga.Name = "cmbAltezzaRiga"
        Me.cmbAltezzaRiga.Size = New System.Drawing.Size(70, 23)
        Me.cmbAltezzaRiga.TabIndex = 5
        '
        'lblFont
        '
        Me.lblFont.AutoSize = False
        Me.lblFont.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFont.ForeColor = System.Drawing.Color.Black
        Me.lblFont.Location = New System.Drawing.Point(8, 77)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(160, 18)
        Me.lblFont.TabIndex = 6
        Me.lblFont.Text = "Dimensione font"
        '
        'cmbDimensioneFont
        '
        Me.cmbDimensioneFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDimensioneFont.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDimensioneFont.FormattingEnabled = True
        Me.cmbDimensioneFont.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cmbDimensioneFont.Location = New System.Drawing.Point(170, 74)
        Me.cmbDimensioneFont.Name = "cmbDimensioneFont"
        Me.cmbDimensioneFont.Size = New System.Drawing.Size(144, 23)
        Me.cmbDimensioneFont.TabIndex = 7
        '
        'chkGrassetto
        '
        Me.chkGrassetto.AutoSize = True
        Me.chkGrassetto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGrassetto.ForeColor = System.Drawing.Color.Black
        Me.chkGrassetto.Location = New System.Drawing.Point(10, 103)
        Me.chkGrassetto.Name = "chkGrassetto"
        Me.chkGrassetto.TabIndex = 8
        Me.chkGrassetto.Text = "Grassetto"
        Me.chkGrassetto.UseVisualStyleBackColor = True
        '
        'lblOrdGridArticoli
        '
        Me.lblOrdGridArticoli.AutoSize = False
        Me.lblOrdGridArticoli.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrdGridArticoli.ForeColor = System.Drawing.Color.Black
        Me.lblOrdGridArticoli.Location = New System.Drawing.Point(8, 131)
        Me.lblOrdGridArticoli.Name = "lblOrdGridArticoli"
        Me.lblOrdGridArticoli.Size = New System.Drawing.Size(160, 18)
        Me.lblOrdGridArticoli.TabIndex = 9
        Me.lblOrdGridArticoli.Text = "Ordinamento articoli"
        '
        'cmbOrdine
        '
        Me.cmbOrdine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrdine.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbOrdine.FormattingEnabled = True
        Me.cmbOrdine.Location = New System.Drawing.Point(170, 128)
        Me.cmbOrdine.Name = "cmbOrdine"
        Me.cmbOrdine.Size = New System.Drawing.Size(144, 23)
        Me.cmbOrdine.TabIndex = 10
        '
        'lblColoriGriglia
        '
        Me.lblColoriGriglia.AutoSize = False
        Me.lblColoriGriglia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColoriGriglia.ForeColor = System.Drawing.Color.Black
        Me.lblColoriGriglia.Location = New System.Drawing.Point(8, 167)
        Me.lblColoriGriglia.Name = "lblColoriGriglia"
        Me.lblColoriGriglia.Size = New System.Drawing.Size(160, 18)
        Me.lblColoriGriglia.TabIndex = 11
        Me.lblColoriGriglia.Text = "Colori griglia"
        '
        'pnlBack1
        '
        Me.pnlBack1.BackColor = System.Drawing.Color.White
        Me.pnlBack1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBack1.Controls.Add(Me.lblFore1)
        Me.pnlBack1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlBack1.ForeColor = System.Drawing.Color.Black
        Me.pnlBack1.Location = New System.Drawing.Point(170, 155)
        Me.pnlBack1.Name = "pnlBack1"
        Me.pnlBack1.Size = New System.Drawing.Size(70, 40)
        Me.pnlBack1.TabIndex = 12
        '
        'lblFore1
        '
        Me.lblFore1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFore1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFore1.ForeColor = System.Drawing.Color.Black
        Me.lblFore1.Location = New System.Drawing.Point(8, 11)
        Me.lblFore1.Name = "lblFore1"
        Me.lblFore1.Size = New System.Drawing.Size(52, 16)
        Me.lblFore1.TabIndex = 0
        Me.lblFore1.Text = "Testo"
        Me.lblFore1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBack2
        '
        Me.pnlBack2.BackColor = System.Drawing.Color.White
        Me.pnlBack2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBack2.Controls.Add(Me.lblFore2)
        Me.pnlBack2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlBack2.ForeColor = System.Drawing.Color.Black
        Me.pnlBack2.Location = New System.Drawing.Point(243, 155)
        Me.pnlBack2.Name = "pnlBack2"
        Me.pnlBack2.Size = New System.Drawing.Size(70, 40)
        Me.pnlBack2.TabIndex = 13
        '
        'lblFore2
        '
        Me.lblFore2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFore2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFore2.ForeColor = System.Drawing.Color.Black
        Me.lblFore2.Location = New System.Drawing.Point(8, 11)
        Me.lblFore2.Name = "lblFore2"
        Me.lblFore2.Size = New System.Drawing.Size(52, 16)
        Me.lblFore2.TabIndex = 0
        Me.lblFore2.Text = "Testo"
        Me.lblFore2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbGrigliaArticoli
        '
        Me.gbGrigliaArticoli.Controls.Add(Me.pnlBack2)
        Me.gbGrigliaArticoli.Controls.Add(Me.pnlBack1)
        Me.gbGrigliaArticoli.Controls.Add(Me.lblColoriGriglia)
        Me.gbGrigliaArticoli.Controls.Add(Me.cmbOrdine)
        Me.gbGrigliaArticoli.Controls.Add(Me.lblOrdGridArticoli)
        Me.gbGrigliaArticoli.Controls.Add(Me.chkGrassetto)
        Me.gbGrigliaArticoli.Controls.Add(Me.cmbDimensioneFont)
        Me.gbGrigliaArticoli.Controls.Add(Me.lblFont)
        Me.gbGrigliaArticoli.Controls.Add(Me.cmbAltezzaRiga)
        Me.gbGrigliaArticoli.Controls.Add(Me.cmbNRighe)
        Me.gbGrigliaArticoli.Controls.Add(Me.lblNRighe)
        Me.gbGrigliaArticoli.Controls.Add(Me.cmbNColonne)
        Me.gbGrigliaArticoli.Controls.Add(Me.lblNColonne)
        Me.gbGrigliaArticoli.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGrigliaArticoli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbGrigliaArticoli.Location = New System.Drawing.Point(8, 313)
        Me.gbGrigliaArticoli.Name = "gbGrigliaArticoli"
        Me.gbGrigliaArticoli.Size = New System.Drawing.Size(322, 207)
        Me.gbGrigliaArticoli.TabStop = False
        Me.gbGrigliaArticoli.Text = "GRIGLIA ARTICOLI"
        '
        'lblPercentuale
        '
        Me.lblPercentuale.AutoSize = False
        Me.lblPercentuale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentuale.ForeColor = System.Drawing.Color.Black
        Me.lblPercentuale.Location = New System.Drawing.Point(8, 23)
        Me.lblPercentuale.Name = "lblPercentuale"
        Me.lblPercentuale.Size = New System.Drawing.Size(160, 18)
        Me.lblPercentuale.TabIndex = 1
        Me.lblPercentuale.Text = "Percentuale"
        '
        'txtMaggiorazione
        '
        Me.txtMaggiorazione.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtMaggiorazione.Location = New System.Drawing.Point(170, 20)
        Me.txtMaggiorazione.Name = "txtMaggiorazione"
        Me.txtMaggiorazione.Size = New System.Drawing.Size(120, 23)
        Me.txtMaggiorazione.TabIndex = 2
        '
        'lblPercentualeSimbolo
        '
        Me.lblPercentualeSimbolo.AutoSize = True
        Me.lblPercentualeSimbolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentualeSimbolo.ForeColor = System.Drawing.Color.Black
        Me.lblPercentualeSimbolo.Location = New System.Drawing.Point(294, 23)
        Me.lblPercentualeSimbolo.Name = "lblPercentualeSimbolo"
        Me.lblPercentualeSimbolo.TabIndex = 3
        Me.lblPercentualeSimbolo.Text = "%"
        '
        'lblCalcoloFineScontrino
        '
        Me.lblCalcoloFineScontrino.AutoSize = False
        Me.lblCalcoloFineScontrino.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalcoloFineScontrino.ForeColor = System.Drawing.Color.Black
        Me.lblCalcoloFineScontrino.Location = New System.Drawing.Point(8, 50)
        Me.lblCalcoloFineScontrino.Name = "lblCalcoloFineScontrino"
        Me.lblCalcoloFineScontrino.Size = New System.Drawing.Size(160, 18)
        Me.lblCalcoloFineScontrino.TabIndex = 4
        Me.lblCalcoloFineScontrino.Text = "Calcolo fine scontrino"
        '
        'cmbMaggiorazioneFineScontrino
        '
        Me.cmbMaggiorazioneFineScontrino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaggiorazioneFineScontrino.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbMaggiorazioneFineScontrino.FormattingEnabled = True
        Me.cmbMaggiorazioneFineScontrino.Items.AddRange(New Object() {"0 - NO", "1 - SEMPRE (NO ASPORTO)", "2 - SOLO AI TAVOLI"})
        Me.cmbMaggiorazioneFineScontrino.Location = New System.Drawing.Point(170, 47)
        Me.cmbMaggiorazioneFineScontrino.Name = "cmbMaggiorazioneFineScontrino"
        Me.cmbMaggiorazioneFineScontrino.Size = New System.Drawing.Size(144, 23)
        Me.cmbMaggiorazioneFineScontrino.TabIndex = 5
        '
        'gbMaggiorazioneServizio
        '
        Me.gbMaggiorazioneServizio.Controls.Add(Me.cmbMaggiorazioneFineScontrino)
        Me.gbMaggiorazioneServizio.Controls.Add(Me.lblCalcoloFineScontrino)
        Me.gbMaggiorazioneServizio.Controls.Add(Me.lblPercentualeSimbolo)
        Me.gbMaggiorazioneServizio.Controls.Add(Me.txtMaggiorazione)
        Me.gbMaggiorazioneServizio.Controls.Add(Me.lblPercentuale)
        Me.gbMaggiorazioneServizio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMaggiorazioneServizio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbMaggiorazioneServizio.Location = New System.Drawing.Point(8, 528)
        Me.gbMaggiorazioneServizio.Name = "gbMaggiorazioneServizio"
        Me.gbMaggiorazioneServizio.Size = New System.Drawing.Size(322, 80)
        Me.gbMaggiorazioneServizio.TabStop = False
        Me.gbMaggiorazioneServizio.Text = "MAGGIORAZIONE SERVIZIO"
        '
        'lblControlloQualitaScarico
        '
        Me.lblControlloQualitaScarico.AutoSize = False
        Me.lblControlloQualitaScarico.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlloQualitaScarico.ForeColor = System.Drawing.Color.Black
        Me.lblControlloQualitaScarico.Location = New System.Drawing.Point(8, 23)
        Me.lblControlloQualitaScarico.Name = "lblControlloQualitaScarico"
        Me.lblControlloQualitaScarico.Size = New System.Drawing.Size(160, 18)
        Me.lblControlloQualitaScarico.TabIndex = 1
        Me.lblControlloQualitaScarico.Text = "Controllo quantità scarico"
        '
        'cmbControllaQuantitaMagazzino
        '
        Me.cmbControllaQuantitaMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControllaQuantitaMagazzino.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbControllaQuantitaMagazzino.FormattingEnabled = True
        Me.cmbControllaQuantitaMagazzino.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbControllaQuantitaMagazzino.Location = New System.Drawing.Point(170, 20)
        Me.cmbControllaQuantitaMagazzino.Name = "cmbControllaQuantitaMagazzino"
        Me.cmbControllaQuantitaMagazzino.Size = New System.Drawing.Size(144, 23)
        Me.cmbControllaQuantitaMagazzino.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = False
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(8, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 18)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Carico da fatture acquisto"
        '
        'cmbFatturaAcquistoCaricaMagazzino
        '
        Me.cmbFatturaAcquistoCaricaMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFatturaAcquistoCaricaMagazzino.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbFatturaAcquistoCaricaMagazzino.FormattingEnabled = True
        Me.cmbFatturaAcquistoCaricaMagazzino.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbFatturaAcquistoCaricaMagazzino.Location = New System.Drawing.Point(170, 47)
        Me.cmbFatturaAcquistoCaricaMagazzino.Name = "cmbFatturaAcquistoCaricaMagazzino"
        Me.cmbFatturaAcquistoCaricaMagazzino.Size = New System.Drawing.Size(144, 23)
        Me.cmbFatturaAcquistoCaricaMagazzino.TabIndex = 4
        '
        'btnImportArticoli
        '
        Me.btnImportArticoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnImportArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportArticoli.FlatAppearance.BorderSize = 0
        Me.btnImportArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportArticoli.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportArticoli.ForeColor = System.Drawing.Color.White
        Me.btnImportArticoli.Location = New System.Drawing.Point(8, 76)
        Me.btnImportArticoli.Name = "btnImportArticoli"
        Me.btnImportArticoli.Size = New System.Drawing.Size(150, 36)
        Me.btnImportArticoli.TabIndex = 5
        Me.btnImportArticoli.Text = "IMPORTA ARTICOLI"
        Me.btnImportArticoli.UseVisualStyleBackColor = False
        '
        'btnImportFIT
        '
        Me.btnImportFIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnImportFIT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportFIT.FlatAppearance.BorderSize = 0
        Me.btnImportFIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportFIT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportFIT.ForeColor = System.Drawing.Color.White
        Me.btnImportFIT.Location = New System.Drawing.Point(164, 76)
        Me.btnImportFIT.Name = "btnImportFIT"
        Me.btnImportFIT.Size = New System.Drawing.Size(150, 36)
        Me.btnImportFIT.TabIndex = 6
        Me.btnImportFIT.Text = "IMPORTA FIT"
        Me.btnImportFIT.UseVisualStyleBackColor = False
        '
        'btnUpdateBarcode
        '
        Me.btnUpdateBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnUpdateBarcode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateBarcode.FlatAppearance.BorderSize = 0
        Me.btnUpdateBarcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateBarcode.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateBarcode.ForeColor = System.Drawing.Color.White
        Me.btnUpdateBarcode.Location = New System.Drawing.Point(8, 118)
        Me.btnUpdateBarcode.Name = "btnUpdateBarcode"
        Me.btnUpdateBarcode.Size = New System.Drawing.Size(150, 36)
        Me.btnUpdateBarcode.TabIndex = 7
        Me.btnUpdateBarcode.Text = "AGGIORNA BARCODE"
        Me.btnUpdateBarcode.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderSize = 0
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.ForeColor = System.Drawing.Color.White
        Me.btnSalva.Location = New System.Drawing.Point(164, 118)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(150, 36)
        Me.btnSalva.TabIndex = 8
        Me.btnSalva.Text = "SALVA"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'gbScaricoMagazzino
        '
        Me.gbScaricoMagazzino.Controls.Add(Me.btnSalva)
        Me.gbScaricoMagazzino.Controls.Add(Me.btnUpdateBarcode)
        Me.gbScaricoMagazzino.Controls.Add(Me.btnImportFIT)
        Me.gbScaricoMagazzino.Controls.Add(Me.btnImportArticoli)
        Me.gbScaricoMagazzino.Controls.Add(Me.cmbFatturaAcquistoCaricaMagazzino)
        Me.gbScaricoMagazzino.Controls.Add(Me.Label17)
        Me.gbScaricoMagazzino.Controls.Add(Me.cmbControllaQuantitaMagazzino)
        Me.gbScaricoMagazzino.Controls.Add(Me.lblControlloQualitaScarico)
        Me.gbScaricoMagazzino.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbScaricoMagazzino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbScaricoMagazzino.Location = New System.Drawing.Point(8, 616)
        Me.gbScaricoMagazzino.Name = "gbScaricoMagazzino"
        Me.gbScaricoMagazzino.Size = New System.Drawing.Size(322, 164)
        Me.gbScaricoMagazzino.TabStop = False
        Me.gbScaricoMagazzino.Text = "SCARICO MAGAZZINO"
        '
        'lblAzzeraTicket
        '
        Me.lblAzzeraTicket.AutoSize = False
        Me.lblAzzeraTicket.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAzzeraTicket.ForeColor = System.Drawing.Color.Black
        Me.lblAzzeraTicket.Location = New System.Drawing.Point(8, 23)
        Me.lblAzzeraTicket.Name = "lblAzzeraTicket"
        Me.lblAzzeraTicket.Size = New System.Drawing.Size(160, 18)
        Me.lblAzzeraTicket.TabIndex = 1
        Me.lblAzzeraTicket.Text = "Azzera ticket"
        '
        'cmbAzzeraTicket
        '
        Me.cmbAzzeraTicket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAzzeraTicket.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbAzzeraTicket.FormattingEnabled = True
        Me.cmbAzzeraTicket.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbAzzeraTicket.Location = New System.Drawing.Point(170, 20)
        Me.cmbAzzeraTicket.Name = "cmbAzzeraTicket"
        Me.cmbAzzeraTicket.Size = New System.Drawing.Size(144, 23)
        Me.cmbAzzeraTicket.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = False
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 18)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Training"
        '
        'btnResetTrtaining
        '
        Me.btnResetTrtaining.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnResetTrtaining.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnResetTrtaining.FlatAppearance.BorderSize = 0
        Me.btnResetTrtaining.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResetTrtaining.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetTrtaining.ForeColor = System.Drawing.Color.White
        Me.btnResetTrtaining.Location = New System.Drawing.Point(170, 49)
        Me.btnResetTrtaining.Name = "btnResetTrtaining"
        Me.btnResetTrtaining.Size = New System.Drawing.Size(144, 36)
        Me.btnResetTrtaining.TabIndex = 4
        Me.btnResetTrtaining.Text = "RESET TRAINING"
        Me.btnResetTrtaining.UseVisualStyleBackColor = False
        '
        'gbTraining
        '
        Me.gbTraining.Controls.Add(Me.btnResetTrtaining)
        Me.gbTraining.Controls.Add(Me.Label23)
        Me.gbTraining.Controls.Add(Me.cmbAzzeraTicket)
        Me.gbTraining.Controls.Add(Me.lblAzzeraTicket)
        Me.gbTraining.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTraining.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbTraining.Location = New System.Drawing.Point(8, 788)
        Me.gbTraining.Name = "gbTraining"
        Me.gbTraining.Size = New System.Drawing.Size(322, 95)
        Me.gbTraining.TabStop = False
        Me.gbTraining.Text = "TRAINING"
        '
        'lblGestioneMovimentiCassa
        '
        Me.lblGestioneMovimentiCassa.AutoSize = False
        Me.lblGestioneMovimentiCassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGestioneMovimentiCassa.ForeColor = System.Drawing.Color.Black
        Me.lblGestioneMovimentiCassa.Location = New System.Drawing.Point(8, 23)
        Me.lblGestioneMovimentiCassa.Name = "lblGestioneMovimentiCassa"
        Me.lblGestioneMovimentiCassa.Size = New System.Drawing.Size(160, 18)
        Me.lblGestioneMovimentiCassa.TabIndex = 1
        Me.lblGestioneMovimentiCassa.Text = "Gestione movimenti cassa"
        '
        'cmbGestioneCompletaCassa
        '
        Me.cmbGestioneCompletaCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneCompletaCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbGestioneCompletaCassa.FormattingEnabled = True
        Me.cmbGestioneCompletaCassa.Items.AddRange(New Object() {"0 - NO", "1 - SI", "2 - CON DICHIARATO"})
        Me.cmbGestioneCompletaCassa.Location = New System.Drawing.Point(170, 20)
        Me.cmbGestioneCompletaCassa.Name = "cmbGestioneCompletaCassa"
        Me.cmbGestioneCompletaCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbGestioneCompletaCassa.TabIndex = 2
        '
        'lblPrelieviCassa
        '
        Me.lblPrelieviCassa.AutoSize = False
        Me.lblPrelieviCassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrelieviCassa.ForeColor = System.Drawing.Color.Black
        Me.lblPrelieviCassa.Location = New System.Drawing.Point(8, 50)
        Me.lblPrelieviCassa.Name = "lblPrelieviCassa"
        Me.lblPrelieviCassa.Size = New System.Drawing.Size(160, 18)
        Me.lblPrelieviCassa.TabIndex = 3
        Me.lblPrelieviCassa.Text = "Prelievi cassa"
        '
        'cmbPrelieviCassa
        '
        Me.cmbPrelieviCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrelieviCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbPrelieviCassa.FormattingEnabled = True
        Me.cmbPrelieviCassa.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbPrelieviCassa.Location = New System.Drawing.Point(170, 47)
        Me.cmbPrelieviCassa.Name = "cmbPrelieviCassa"
        Me.cmbPrelieviCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbPrelieviCassa.TabIndex = 4
        '
        'lblStampaScontrini
        '
        Me.lblStampaScontrini.AutoSize = False
        Me.lblStampaScontrini.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaScontrini.ForeColor = System.Drawing.Color.Black
        Me.lblStampaScontrini.Location = New System.Drawing.Point(8, 77)
        Me.lblStampaScontrini.Name = "lblStampaScontrini"
        Me.lblStampaScontrini.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaScontrini.TabIndex = 5
        Me.lblStampaScontrini.Text = "Stampa scontrini"
        '
        'cmbGestioneScontrini
        '
        Me.cmbGestioneScontrini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneScontrini.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbGestioneScontrini.FormattingEnabled = True
        Me.cmbGestioneScontrini.Items.AddRange(New Object() {"0 - DISABILITATA", "1 - STANDARD", "2 - CON CONFERMA", "3 - TICKET CONSUMAZIONI", "4 - CON PAGAMENTI", "5 - CON DATI DOCUMENTO", "6 - RISTAMPA RCH ETHERNET", "7 - BIGLIETTI TICKERA", "8 - TAVOLO CHIUSO, RIGHE A ZERO", "9 - ASPORTO APERTO", "10 - SCONTRINO DIGITALE", "11 - TICKET CONSUMAZIONI T2", "12 - CON PRECONTO", "13 - TALLONCINO EPSON", "14 - RISTORAZIONE LIBERA", "15 - STANDARD", "16 - TICKET CONSUMAZIONI T3"})
        Me.cmbGestioneScontrini.Location = New System.Drawing.Point(170, 74)
        Me.cmbGestioneScontrini.Name = "cmbGestioneScontrini"
        Me.cmbGestioneScontrini.Size = New System.Drawing.Size(144, 23)
        Me.cmbGestioneScontrini.TabIndex = 6
        '
        'lblStampaRicevute
        '
        Me.lblStampaRicevute.AutoSize = False
        Me.lblStampaRicevute.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaRicevute.ForeColor = System.Drawing.Color.Black
        Me.lblStampaRicevute.Location = New System.Drawing.Point(8, 104)
        Me.lblStampaRicevute.Name = "lblStampaRicevute"
        Me.lblStampaRicevute.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaRicevute.TabIndex = 7
        Me.lblStampaRicevute.Text = "Stampa ricevute"
        '
        'cmbGestioneRicevute
        '
        Me.cmbGestioneRicevute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneRicevute.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbGestioneRicevute.FormattingEnabled = True
        Me.cmbGestioneRicevute.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbGestioneRicevute.Location = New System.Drawing.Point(170, 101)
        Me.cmbGestioneRicevute.Name = "cmbGestioneRicevute"
        Me.cmbGestioneRicevute.Size = New System.Drawing.Size(144, 23)
        Me.cmbGestioneRicevute.TabIndex = 8
        '
        'lblStampaTicket
        '
        Me.lblStampaTicket.AutoSize = False
        Me.lblStampaTicket.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaTicket.ForeColor = System.Drawing.Color.Black
        Me.lblStampaTicket.Location = New System.Drawing.Point(8, 131)
        Me.lblStampaTicket.Name = "lblStampaTicket"
        Me.lblStampaTicket.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaTicket.TabIndex = 9
        Me.lblStampaTicket.Text = "Stampa ticket (training)"
        '
        'cmbGestioneTicket
        '
        Me.cmbGestioneTicket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneTicket.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbGestioneTicket.FormattingEnabled = True
        Me.cmbGestioneTicket.Items.AddRange(New Object() {"0 - DISABILITATA", "1 - CON CONFERMA", "2 - CON PAGAMENTI", "3 - CON DISPOSITIVI", "4 - PULSANTE NASCOSTO", "5 - CON CASSA AUTOMATICA"})
        Me.cmbGestioneTicket.Location = New System.Drawing.Point(170, 128)
        Me.cmbGestioneTicket.Name = "cmbGestioneTicket"
        Me.cmbGestioneTicket.Size = New System.Drawing.Size(144, 23)
        Me.cmbGestioneTicket.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = False
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Listino cassa"
        '
        'cmbListinoCassa
        '
        Me.cmbListinoCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListinoCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbListinoCassa.FormattingEnabled = True
        Me.cmbListinoCassa.Items.AddRange(New Object() {"AUTOMATICO", "1", "2", "3", "4", "5"})
        Me.cmbListinoCassa.Location = New System.Drawing.Point(170, 155)
        Me.cmbListinoCassa.Name = "cmbListinoCassa"
        Me.cmbListinoCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbListinoCassa.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = False
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Visualizza prezzi"
        '
        'cmbCassaVisualizzaPrezzi
        '
        Me.cmbCassaVisualizzaPrezzi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCassaVisualizzaPrezzi.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbCassaVisualizzaPrezzi.FormattingEnabled = True
        Me.cmbCassaVisualizzaPrezzi.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbCassaVisualizzaPrezzi.Location = New System.Drawing.Point(170, 182)
        Me.cmbCassaVisualizzaPrezzi.Name = "cmbCassaVisualizzaPrezzi"
        Me.cmbCassaVisualizzaPrezzi.Size = New System.Drawing.Size(144, 23)
        Me.cmbCassaVisualizzaPrezzi.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = False
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 18)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Disponibilità articoli"
        '
        'cmbDisponibilitaCassa
        '
        Me.cmbDisponibilitaCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisponibilitaCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDisponibilitaCassa.FormattingEnabled = True
        Me.cmbDisponibilitaCassa.Items.AddRange(New Object() {"0 - NO", "1 - SE PRESENTE", "2 - SEMPRE"})
        Me.cmbDisponibilitaCassa.Location = New System.Drawing.Point(170, 209)
        Me.cmbDisponibilitaCassa.Name = "cmbDisponibilitaCassa"
        Me.cmbDisponibilitaCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbDisponibilitaCassa.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = False
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 18)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Foto articoli"
        '
        'cmbFotoCassa
        '
        Me.cmbFotoCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFotoCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbFotoCassa.FormattingEnabled = True
        Me.cmbFotoCassa.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbFotoCassa.Location = New System.Drawing.Point(170, 236)
        Me.cmbFotoCassa.Name = "cmbFotoCassa"
        Me.cmbFotoCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbFotoCassa.TabIndex = 18
        '
        'Label21
        '
        Me.Label21.AutoSize = False
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 266)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 18)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Visualizza categorie"
        '
        'cmbVisualizzaCategorie
        '
        Me.cmbVisualizzaCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisualizzaCategorie.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbVisualizzaCategorie.FormattingEnabled = True
        Me.cmbVisualizzaCategorie.Items.AddRange(New Object() {"0 - STANDARD", "1 - PRIMA CATEGORIA", "2 - PRIMA CATEGORIA", "3 - CATEGORIE", "4 - SOTTOCATEGORIE"})
        Me.cmbVisualizzaCategorie.Location = New System.Drawing.Point(170, 263)
        Me.cmbVisualizzaCategorie.Name = "cmbVisualizzaCategorie"
        Me.cmbVisualizzaCategorie.Size = New System.Drawing.Size(144, 23)
        Me.cmbVisualizzaCategorie.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.AutoSize = False
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 293)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 18)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Posizione conto"
        '
        'cmbPosizioneContoCassa
        '
        Me.cmbPosizioneContoCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosizioneContoCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbPosizioneContoCassa.FormattingEnabled = True
        Me.cmbPosizioneContoCassa.Items.AddRange(New Object() {"SINISTRA", "DESTRA"})
        Me.cmbPosizioneContoCassa.Location = New System.Drawing.Point(170, 290)
        Me.cmbPosizioneContoCassa.Name = "cmbPosizioneContoCassa"
        Me.cmbPosizioneContoCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbPosizioneContoCassa.TabIndex = 22
        '
        'lblVistaCassa
        '
        Me.lblVistaCassa.AutoSize = False
        Me.lblVistaCassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVistaCassa.ForeColor = System.Drawing.Color.Black
        Me.lblVistaCassa.Location = New System.Drawing.Point(8, 320)
        Me.lblVistaCassa.Name = "lblVistaCassa"
        Me.lblVistaCassa.Size = New System.Drawing.Size(160, 18)
        Me.lblVistaCassa.TabIndex = 23
        Me.lblVistaCassa.Text = "Vista cassa"
        '
        'cmbVistaCassa
        '
        Me.cmbVistaCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVistaCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbVistaCassa.FormattingEnabled = True
        Me.cmbVistaCassa.Items.AddRange(New Object() {"0 - STANDARD", "1 - DELIVERY", "2 - TABACCHI", "3 - AZIONE OBBLIGATORIA"})
        Me.cmbVistaCassa.Location = New System.Drawing.Point(170, 317)
        Me.cmbVistaCassa.Name = "cmbVistaCassa"
        Me.cmbVistaCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbVistaCassa.TabIndex = 24
        '
        'Label25
        '
        Me.Label25.AutoSize = False
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 347)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(160, 18)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "Mezze porzioni (%)"
        '
        'txtPercentualeMezzePorzioni
        '
        Me.txtPercentualeMezzePorzioni.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPercentualeMezzePorzioni.Location = New System.Drawing.Point(170, 344)
        Me.txtPercentualeMezzePorzioni.Name = "txtPercentualeMezzePorzioni"
        Me.txtPercentualeMezzePorzioni.Size = New System.Drawing.Size(144, 23)
        Me.txtPercentualeMezzePorzioni.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = False
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(8, 374)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(160, 18)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Documenti ordina articoli"
        '
        'cmbDocumentiOrdinaArticoli
        '
        Me.cmbDocumentiOrdinaArticoli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocumentiOrdinaArticoli.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDocumentiOrdinaArticoli.FormattingEnabled = True
        Me.cmbDocumentiOrdinaArticoli.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbDocumentiOrdinaArticoli.Location = New System.Drawing.Point(170, 371)
        Me.cmbDocumentiOrdinaArticoli.Name = "cmbDocumentiOrdinaArticoli"
        Me.cmbDocumentiOrdinaArticoli.Size = New System.Drawing.Size(144, 23)
        Me.cmbDocumentiOrdinaArticoli.TabIndex = 28
        '
        'chkCassaDoppioClick
        '
        Me.chkCassaDoppioClick.AutoSize = True
        Me.chkCassaDoppioClick.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCassaDoppioClick.ForeColor = System.Drawing.Color.Black
        Me.chkCassaDoppioClick.Location = New System.Drawing.Point(10, 400)
        Me.chkCassaDoppioClick.Name = "chkCassaDoppioClick"
        Me.chkCassaDoppioClick.TabIndex = 29
        Me.chkCassaDoppioClick.Text = "Doppio click sugli articoli"
        Me.chkCassaDoppioClick.UseVisualStyleBackColor = True
        '
        'lblTastiera
        '
        Me.lblTastiera.AutoSize = False
        Me.lblTastiera.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTastiera.ForeColor = System.Drawing.Color.Black
        Me.lblTastiera.Location = New System.Drawing.Point(8, 428)
        Me.lblTastiera.Name = "lblTastiera"
        Me.lblTastiera.Size = New System.Drawing.Size(160, 18)
        Me.lblTastiera.TabIndex = 30
        Me.lblTastiera.Text = "Tastiera varie (decimali)"
        '
        'cmbTastieraVarie
        '
        Me.cmbTastieraVarie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTastieraVarie.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbTastieraVarie.FormattingEnabled = True
        Me.cmbTastieraVarie.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cmbTastieraVarie.Location = New System.Drawing.Point(170, 425)
        Me.cmbTastieraVarie.Name = "cmbTastieraVarie"
        Me.cmbTastieraVarie.Size = New System.Drawing.Size(144, 23)
        Me.cmbTastieraVarie.TabIndex = 31
        '
        'Label32
        '
        Me.Label32.AutoSize = False
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(8, 455)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(160, 18)
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "Contabilità utenti cassieri"
        '
        'cmbContabilitaUtentiCassieri
        '
        Me.cmbContabilitaUtentiCassieri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContabilitaUtentiCassieri.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbContabilitaUtentiCassieri.FormattingEnabled = True
        Me.cmbContabilitaUtentiCassieri.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbContabilitaUtentiCassieri.Location = New System.Drawing.Point(170, 452)
        Me.cmbContabilitaUtentiCassieri.Name = "cmbContabilitaUtentiCassieri"
        Me.cmbContabilitaUtentiCassieri.Size = New System.Drawing.Size(144, 23)
        Me.cmbContabilitaUtentiCassieri.TabIndex = 33
        '
        'lblDuplicaArticolo
        '
        Me.lblDuplicaArticolo.AutoSize = False
        Me.lblDuplicaArticolo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuplicaArticolo.ForeColor = System.Drawing.Color.Black
        Me.lblDuplicaArticolo.Location = New System.Drawing.Point(8, 482)
        Me.lblDuplicaArticolo.Name = "lblDuplicaArticolo"
        Me.lblDuplicaArticolo.Size = New System.Drawing.Size(160, 18)
        Me.lblDuplicaArticolo.TabIndex = 34
        Me.lblDuplicaArticolo.Text = "Duplica articolo"
        '
        'cmbDuplicaArticolo
        '
        Me.cmbDuplicaArticolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDuplicaArticolo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDuplicaArticolo.FormattingEnabled = True
        Me.cmbDuplicaArticolo.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbDuplicaArticolo.Location = New System.Drawing.Point(170, 479)
        Me.cmbDuplicaArticolo.Name = "cmbDuplicaArticolo"
        Me.cmbDuplicaArticolo.Size = New System.Drawing.Size(144, 23)
        Me.cmbDuplicaArticolo.TabIndex = 35
        '
        'lblLettoreBarcdodeSeriale
        '
        Me.lblLettoreBarcdodeSeriale.AutoSize = False
        Me.lblLettoreBarcdodeSeriale.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLettoreBarcdodeSeriale.ForeColor = System.Drawing.Color.Black
        Me.lblLettoreBarcdodeSeriale.Location = New System.Drawing.Point(8, 509)
        Me.lblLettoreBarcdodeSeriale.Name = "lblLettoreBarcdodeSeriale"
        Me.lblLettoreBarcdodeSeriale.Size = New System.Drawing.Size(160, 18)
        Me.lblLettoreBarcdodeSeriale.TabIndex = 36
        Me.lblLettoreBarcdodeSeriale.Text = "Lettore barcode seriale"
        '
        'cmbLettoreBarcodeSeriale
        '
        Me.cmbLettoreBarcodeSeriale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLettoreBarcodeSeriale.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbLettoreBarcodeSeriale.FormattingEnabled = True
        Me.cmbLettoreBarcodeSeriale.Items.AddRange(New Object() {"NESSUNO", "COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8", "COM9"})
        Me.cmbLettoreBarcodeSeriale.Location = New System.Drawing.Point(170, 506)
        Me.cmbLettoreBarcodeSeriale.Name = "cmbLettoreBarcodeSeriale"
        Me.cmbLettoreBarcodeSeriale.Size = New System.Drawing.Size(144, 23)
        Me.cmbLettoreBarcodeSeriale.TabIndex = 37
        '
        'Label2
        '
        Me.Label2.AutoSize = False
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 536)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 18)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Importo massimo cassa"
        '
        'txtCassaMaxImporto
        '
        Me.txtCassaMaxImporto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCassaMaxImporto.Location = New System.Drawing.Point(170, 533)
        Me.txtCassaMaxImporto.Name = "txtCassaMaxImporto"
        Me.txtCassaMaxImporto.Size = New System.Drawing.Size(144, 23)
        Me.txtCassaMaxImporto.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = False
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 563)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 18)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Suono"
        '
        'cmbSuono
        '
        Me.cmbSuono.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSuono.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbSuono.FormattingEnabled = True
        Me.cmbSuono.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbSuono.Location = New System.Drawing.Point(170, 560)
        Me.cmbSuono.Name = "cmbSuono"
        Me.cmbSuono.Size = New System.Drawing.Size(144, 23)
        Me.cmbSuono.TabIndex = 41
        '
        'lblCashology
        '
        Me.lblCashology.AutoSize = False
        Me.lblCashology.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashology.ForeColor = System.Drawing.Color.Black
        Me.lblCashology.Location = New System.Drawing.Point(8, 590)
        Me.lblCashology.Name = "lblCashology"
        Me.lblCashology.Size = New System.Drawing.Size(160, 18)
        Me.lblCashology.TabIndex = 42
        Me.lblCashology.Text = "Cashlogy inizializza"
        '
        'cmbCashologyInit
        '
        Me.cmbCashologyInit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCashologyInit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbCashologyInit.FormattingEnabled = True
        Me.cmbCashologyInit.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbCashologyInit.Location = New System.Drawing.Point(170, 587)
        Me.cmbCashologyInit.Name = "cmbCashologyInit"
        Me.cmbCashologyInit.Size = New System.Drawing.Size(144, 23)
        Me.cmbCashologyInit.TabIndex = 43
        '
        'Label24
        '
        Me.Label24.AutoSize = False
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 617)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 18)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Note sconto eliminazione"
        '
        'cmbNoteScontoEliminazione
        '
        Me.cmbNoteScontoEliminazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoteScontoEliminazione.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbNoteScontoEliminazione.FormattingEnabled = True
        Me.cmbNoteScontoEliminazione.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbNoteScontoEliminazione.Location = New System.Drawing.Point(170, 614)
        Me.cmbNoteScontoEliminazione.Name = "cmbNoteScontoEliminazione"
        Me.cmbNoteScontoEliminazione.Size = New System.Drawing.Size(144, 23)
        Me.cmbNoteScontoEliminazione.TabIndex = 45
        '
        'Label3
        '
        Me.Label3.AutoSize = False
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 644)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 18)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Traduci documenti"
        '
        'cmbTraduciDocumenti
        '
        Me.cmbTraduciDocumenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTraduciDocumenti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbTraduciDocumenti.FormattingEnabled = True
        Me.cmbTraduciDocumenti.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbTraduciDocumenti.Location = New System.Drawing.Point(170, 641)
        Me.cmbTraduciDocumenti.Name = "cmbTraduciDocumenti"
        Me.cmbTraduciDocumenti.Size = New System.Drawing.Size(144, 23)
        Me.cmbTraduciDocumenti.TabIndex = 47
        '
        'Label30
        '
        Me.Label30.AutoSize = False
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(8, 671)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 18)
        Me.Label30.TabIndex = 48
        Me.Label30.Text = "Sconto stampa percentuale"
        '
        'cmbScontoStampaPercentuale
        '
        Me.cmbScontoStampaPercentuale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScontoStampaPercentuale.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbScontoStampaPercentuale.FormattingEnabled = True
        Me.cmbScontoStampaPercentuale.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbScontoStampaPercentuale.Location = New System.Drawing.Point(170, 668)
        Me.cmbScontoStampaPercentuale.Name = "cmbScontoStampaPercentuale"
        Me.cmbScontoStampaPercentuale.Size = New System.Drawing.Size(144, 23)
        Me.cmbScontoStampaPercentuale.TabIndex = 49
        '
        'Label31
        '
        Me.Label31.AutoSize = False
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(8, 698)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(160, 18)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "Driver bilancia"
        '
        'cmbDriverBilancia
        '
        Me.cmbDriverBilancia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDriverBilancia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbDriverBilancia.FormattingEnabled = True
        Me.cmbDriverBilancia.Location = New System.Drawing.Point(170, 695)
        Me.cmbDriverBilancia.Name = "cmbDriverBilancia"
        Me.cmbDriverBilancia.Size = New System.Drawing.Size(144, 23)
        Me.cmbDriverBilancia.TabIndex = 51
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 725)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(306, 32)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Le modifiche valgono alla prossima apertura della cassa."
        '
        'gbCassa
        '
        Me.gbCassa.Controls.Add(Me.Label8)
        Me.gbCassa.Controls.Add(Me.cmbDriverBilancia)
        Me.gbCassa.Controls.Add(Me.Label31)
        Me.gbCassa.Controls.Add(Me.cmbScontoStampaPercentuale)
        Me.gbCassa.Controls.Add(Me.Label30)
        Me.gbCassa.Controls.Add(Me.cmbTraduciDocumenti)
        Me.gbCassa.Controls.Add(Me.Label3)
        Me.gbCassa.Controls.Add(Me.cmbNoteScontoEliminazione)
        Me.gbCassa.Controls.Add(Me.Label24)
        Me.gbCassa.Controls.Add(Me.cmbCashologyInit)
        Me.gbCassa.Controls.Add(Me.lblCashology)
        Me.gbCassa.Controls.Add(Me.cmbSuono)
        Me.gbCassa.Controls.Add(Me.Label6)
        Me.gbCassa.Controls.Add(Me.txtCassaMaxImporto)
        Me.gbCassa.Controls.Add(Me.Label2)
        Me.gbCassa.Controls.Add(Me.cmbLettoreBarcodeSeriale)
        Me.gbCassa.Controls.Add(Me.lblLettoreBarcdodeSeriale)
        Me.gbCassa.Controls.Add(Me.cmbDuplicaArticolo)
        Me.gbCassa.Controls.Add(Me.lblDuplicaArticolo)
        Me.gbCassa.Controls.Add(Me.cmbContabilitaUtentiCassieri)
        Me.gbCassa.Controls.Add(Me.Label32)
        Me.gbCassa.Controls.Add(Me.cmbTastieraVarie)
        Me.gbCassa.Controls.Add(Me.lblTastiera)
        Me.gbCassa.Controls.Add(Me.chkCassaDoppioClick)
        Me.gbCassa.Controls.Add(Me.cmbDocumentiOrdinaArticoli)
        Me.gbCassa.Controls.Add(Me.Label26)
        Me.gbCassa.Controls.Add(Me.txtPercentualeMezzePorzioni)
        Me.gbCassa.Controls.Add(Me.Label25)
        Me.gbCassa.Controls.Add(Me.cmbVistaCassa)
        Me.gbCassa.Controls.Add(Me.lblVistaCassa)
        Me.gbCassa.Controls.Add(Me.cmbPosizioneContoCassa)
        Me.gbCassa.Controls.Add(Me.Label22)
        Me.gbCassa.Controls.Add(Me.cmbVisualizzaCategorie)
        Me.gbCassa.Controls.Add(Me.Label21)
        Me.gbCassa.Controls.Add(Me.cmbFotoCassa)
        Me.gbCassa.Controls.Add(Me.Label9)
        Me.gbCassa.Controls.Add(Me.cmbDisponibilitaCassa)
        Me.gbCassa.Controls.Add(Me.Label7)
        Me.gbCassa.Controls.Add(Me.cmbCassaVisualizzaPrezzi)
        Me.gbCassa.Controls.Add(Me.Label5)
        Me.gbCassa.Controls.Add(Me.cmbListinoCassa)
        Me.gbCassa.Controls.Add(Me.Label4)
        Me.gbCassa.Controls.Add(Me.cmbGestioneTicket)
        Me.gbCassa.Controls.Add(Me.lblStampaTicket)
        Me.gbCassa.Controls.Add(Me.cmbGestioneRicevute)
        Me.gbCassa.Controls.Add(Me.lblStampaRicevute)
        Me.gbCassa.Controls.Add(Me.cmbGestioneScontrini)
        Me.gbCassa.Controls.Add(Me.lblStampaScontrini)
        Me.gbCassa.Controls.Add(Me.cmbPrelieviCassa)
        Me.gbCassa.Controls.Add(Me.lblPrelieviCassa)
        Me.gbCassa.Controls.Add(Me.cmbGestioneCompletaCassa)
        Me.gbCassa.Controls.Add(Me.lblGestioneMovimentiCassa)
        Me.gbCassa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCassa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbCassa.Location = New System.Drawing.Point(338, 48)
        Me.gbCassa.Name = "gbCassa"
        Me.gbCassa.Size = New System.Drawing.Size(322, 764)
        Me.gbCassa.TabStop = False
        Me.gbCassa.Text = "CASSA"
        '
        'lblStampaPreconto
        '
        Me.lblStampaPreconto.AutoSize = False
        Me.lblStampaPreconto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaPreconto.ForeColor = System.Drawing.Color.Black
        Me.lblStampaPreconto.Location = New System.Drawing.Point(8, 23)
        Me.lblStampaPreconto.Name = "lblStampaPreconto"
        Me.lblStampaPreconto.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaPreconto.TabIndex = 1
        Me.lblStampaPreconto.Text = "Stampa preconto"
        '
        'cmbStampaPreconto
        '
        Me.cmbStampaPreconto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaPreconto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaPreconto.FormattingEnabled = True
        Me.cmbStampaPreconto.Items.AddRange(New Object() {"Driver Windows 80mm", "Stampante di Reparto", "Registratore di Cassa", "ESC/POS"})
        Me.cmbStampaPreconto.Location = New System.Drawing.Point(170, 20)
        Me.cmbStampaPreconto.Name = "cmbStampaPreconto"
        Me.cmbStampaPreconto.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaPreconto.TabIndex = 2
        '
        'lblStampantePreconto
        '
        Me.lblStampantePreconto.AutoSize = False
        Me.lblStampantePreconto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampantePreconto.ForeColor = System.Drawing.Color.Black
        Me.lblStampantePreconto.Location = New System.Drawing.Point(8, 50)
        Me.lblStampantePreconto.Name = "lblStampantePreconto"
        Me.lblStampantePreconto.Size = New System.Drawing.Size(160, 18)
        Me.lblStampantePreconto.TabIndex = 3
        Me.lblStampantePreconto.Text = "Stampante preconto"
        '
        'cmbStampantePre
        '
        Me.cmbStampantePre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbStampantePre.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampantePre.FormattingEnabled = True
        Me.cmbStampantePre.Location = New System.Drawing.Point(170, 47)
        Me.cmbStampantePre.Name = "cmbStampantePre"
        Me.cmbStampantePre.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampantePre.TabIndex = 4
        '
        'lblStampaFatture
        '
        Me.lblStampaFatture.AutoSize = False
        Me.lblStampaFatture.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaFatture.ForeColor = System.Drawing.Color.Black
        Me.lblStampaFatture.Location = New System.Drawing.Point(8, 77)
        Me.lblStampaFatture.Name = "lblStampaFatture"
        Me.lblStampaFatture.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaFatture.TabIndex = 5
        Me.lblStampaFatture.Text = "Stampa fatture"
        '
        'cmbStampaFattura
        '
        Me.cmbStampaFattura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaFattura.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaFattura.FormattingEnabled = True
        Me.cmbStampaFattura.Items.AddRange(New Object() {"Driver Windows PDF", "Driver Windows 80mm", "Driver Windows 57mm", "Driver Windows Prestampata", "Driver Windows A4", "Epson FP"})
        Me.cmbStampaFattura.Location = New System.Drawing.Point(170, 74)
        Me.cmbStampaFattura.Name = "cmbStampaFattura"
        Me.cmbStampaFattura.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaFattura.TabIndex = 6
        '
        'lblStamFattRicev
        '
        Me.lblStamFattRicev.AutoSize = False
        Me.lblStamFattRicev.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStamFattRicev.ForeColor = System.Drawing.Color.Black
        Me.lblStamFattRicev.Location = New System.Drawing.Point(8, 104)
        Me.lblStamFattRicev.Name = "lblStamFattRicev"
        Me.lblStamFattRicev.Size = New System.Drawing.Size(160, 18)
        Me.lblStamFattRicev.TabIndex = 7
        Me.lblStamFattRicev.Text = "Stampante fatt./ricevute"
        '
        'cmbStampanteFatt
        '
        Me.cmbStampanteFatt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbStampanteFatt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampanteFatt.FormattingEnabled = True
        Me.cmbStampanteFatt.Location = New System.Drawing.Point(170, 101)
        Me.cmbStampanteFatt.Name = "cmbStampanteFatt"
        Me.cmbStampanteFatt.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampanteFatt.TabIndex = 8
        '
        'lblStampaPreconti
        '
        Me.lblStampaPreconti.AutoSize = False
        Me.lblStampaPreconti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaPreconti.ForeColor = System.Drawing.Color.Black
        Me.lblStampaPreconti.Location = New System.Drawing.Point(8, 131)
        Me.lblStampaPreconti.Name = "lblStampaPreconti"
        Me.lblStampaPreconti.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaPreconti.TabIndex = 9
        Me.lblStampaPreconti.Text = "Stampa preconti"
        '
        'cmbGestionePreconti
        '
        Me.cmbGestionePreconti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestionePreconti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbGestionePreconti.FormattingEnabled = True
        Me.cmbGestionePreconti.Items.AddRange(New Object() {"0 - STANDARD", "1 - STANDARD", "2 - STANDARD", "3 - SENZA QUOTA A PERSONA", "4 - STANDARD", "5 - DOCUMENTO FISCALE IN CASSA", "6 - CON FIRMA", "7 - CON CAMERA", "8 - DOCUMENTO FISCALE IN CASSA", "9 - STANDARD", "10 - SENZA INTESTAZIONE", "11 - CON SUBTOTALI"})
        Me.cmbGestionePreconti.Location = New System.Drawing.Point(170, 128)
        Me.cmbGestionePreconti.Name = "cmbGestionePreconti"
        Me.cmbGestionePreconti.Size = New System.Drawing.Size(144, 23)
        Me.cmbGestionePreconti.TabIndex = 10
        '
        'lblReparti
        '
        Me.lblReparti.AutoSize = False
        Me.lblReparti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReparti.ForeColor = System.Drawing.Color.Black
        Me.lblReparti.Location = New System.Drawing.Point(8, 158)
        Me.lblReparti.Name = "lblReparti"
        Me.lblReparti.Size = New System.Drawing.Size(160, 18)
        Me.lblReparti.TabIndex = 11
        Me.lblReparti.Text = "Reparto non fiscale"
        '
        'cmbRepartoNonFiscale
        '
        Me.cmbRepartoNonFiscale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepartoNonFiscale.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbRepartoNonFiscale.FormattingEnabled = True
        Me.cmbRepartoNonFiscale.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbRepartoNonFiscale.Location = New System.Drawing.Point(170, 155)
        Me.cmbRepartoNonFiscale.Name = "cmbRepartoNonFiscale"
        Me.cmbRepartoNonFiscale.Size = New System.Drawing.Size(144, 23)
        Me.cmbRepartoNonFiscale.TabIndex = 12
        '
        'lblVariazioniDaCassa
        '
        Me.lblVariazioniDaCassa.AutoSize = False
        Me.lblVariazioniDaCassa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariazioniDaCassa.ForeColor = System.Drawing.Color.Black
        Me.lblVariazioniDaCassa.Location = New System.Drawing.Point(8, 185)
        Me.lblVariazioniDaCassa.Name = "lblVariazioniDaCassa"
        Me.lblVariazioniDaCassa.Size = New System.Drawing.Size(160, 18)
        Me.lblVariazioniDaCassa.TabIndex = 13
        Me.lblVariazioniDaCassa.Text = "Variazioni da cassa"
        '
        'cmbStampaVariazioniDaCassa
        '
        Me.cmbStampaVariazioniDaCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaVariazioniDaCassa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaVariazioniDaCassa.FormattingEnabled = True
        Me.cmbStampaVariazioniDaCassa.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbStampaVariazioniDaCassa.Location = New System.Drawing.Point(170, 182)
        Me.cmbStampaVariazioniDaCassa.Name = "cmbStampaVariazioniDaCassa"
        Me.cmbStampaVariazioniDaCassa.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaVariazioniDaCassa.TabIndex = 14
        '
        'lblStampaScontriniNeiReparti
        '
        Me.lblStampaScontriniNeiReparti.AutoSize = False
        Me.lblStampaScontriniNeiReparti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaScontriniNeiReparti.ForeColor = System.Drawing.Color.Black
        Me.lblStampaScontriniNeiReparti.Location = New System.Drawing.Point(8, 212)
        Me.lblStampaScontriniNeiReparti.Name = "lblStampaScontriniNeiReparti"
        Me.lblStampaScontriniNeiReparti.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaScontriniNeiReparti.TabIndex = 15
        Me.lblStampaScontriniNeiReparti.Text = "Scontrini nei reparti"
        '
        'cmbStampaScontrinoNeiReparti
        '
        Me.cmbStampaScontrinoNeiReparti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaScontrinoNeiReparti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaScontrinoNeiReparti.FormattingEnabled = True
        Me.cmbStampaScontrinoNeiReparti.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbStampaScontrinoNeiReparti.Location = New System.Drawing.Point(170, 209)
        Me.cmbStampaScontrinoNeiReparti.Name = "cmbStampaScontrinoNeiReparti"
        Me.cmbStampaScontrinoNeiReparti.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaScontrinoNeiReparti.TabIndex = 16
        '
        'lblStampaSospesiClienti
        '
        Me.lblStampaSospesiClienti.AutoSize = False
        Me.lblStampaSospesiClienti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaSospesiClienti.ForeColor = System.Drawing.Color.Black
        Me.lblStampaSospesiClienti.Location = New System.Drawing.Point(8, 239)
        Me.lblStampaSospesiClienti.Name = "lblStampaSospesiClienti"
        Me.lblStampaSospesiClienti.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaSospesiClienti.TabIndex = 17
        Me.lblStampaSospesiClienti.Text = "Sospesi clienti"
        '
        'cmbStampaSospesiClienti
        '
        Me.cmbStampaSospesiClienti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaSospesiClienti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaSospesiClienti.FormattingEnabled = True
        Me.cmbStampaSospesiClienti.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbStampaSospesiClienti.Location = New System.Drawing.Point(170, 236)
        Me.cmbStampaSospesiClienti.Name = "cmbStampaSospesiClienti"
        Me.cmbStampaSospesiClienti.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaSospesiClienti.TabIndex = 18
        '
        'lblStampaFatturaCortesia
        '
        Me.lblStampaFatturaCortesia.AutoSize = False
        Me.lblStampaFatturaCortesia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaFatturaCortesia.ForeColor = System.Drawing.Color.Black
        Me.lblStampaFatturaCortesia.Location = New System.Drawing.Point(8, 266)
        Me.lblStampaFatturaCortesia.Name = "lblStampaFatturaCortesia"
        Me.lblStampaFatturaCortesia.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaFatturaCortesia.TabIndex = 19
        Me.lblStampaFatturaCortesia.Text = "Fattura di cortesia"
        '
        'cmbStampaFatturaCortesia
        '
        Me.cmbStampaFatturaCortesia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaFatturaCortesia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaFatturaCortesia.FormattingEnabled = True
        Me.cmbStampaFatturaCortesia.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbStampaFatturaCortesia.Location = New System.Drawing.Point(170, 263)
        Me.cmbStampaFatturaCortesia.Name = "cmbStampaFatturaCortesia"
        Me.cmbStampaFatturaCortesia.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaFatturaCortesia.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = False
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 293)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 18)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Preconto prezzi zero"
        '
        'cmbPrecontoPrezziZero
        '
        Me.cmbPrecontoPrezziZero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrecontoPrezziZero.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbPrecontoPrezziZero.FormattingEnabled = True
        Me.cmbPrecontoPrezziZero.Items.AddRange(New Object() {"0 - NO", "1 - SI", "2 - SOLO ARTICOLI"})
        Me.cmbPrecontoPrezziZero.Location = New System.Drawing.Point(170, 290)
        Me.cmbPrecontoPrezziZero.Name = "cmbPrecontoPrezziZero"
        Me.cmbPrecontoPrezziZero.Size = New System.Drawing.Size(144, 23)
        Me.cmbPrecontoPrezziZero.TabIndex = 22
        '
        'lblStampaProgressivo
        '
        Me.lblStampaProgressivo.AutoSize = False
        Me.lblStampaProgressivo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStampaProgressivo.ForeColor = System.Drawing.Color.Black
        Me.lblStampaProgressivo.Location = New System.Drawing.Point(8, 320)
        Me.lblStampaProgressivo.Name = "lblStampaProgressivo"
        Me.lblStampaProgressivo.Size = New System.Drawing.Size(160, 18)
        Me.lblStampaProgressivo.TabIndex = 23
        Me.lblStampaProgressivo.Text = "Stampa progressivo"
        '
        'cmbStampaProgressivo
        '
        Me.cmbStampaProgressivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStampaProgressivo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbStampaProgressivo.FormattingEnabled = True
        Me.cmbStampaProgressivo.Items.AddRange(New Object() {"0 - GIORNALIERO", "1 - TAVOLO", "2 - REPARTO"})
        Me.cmbStampaProgressivo.Location = New System.Drawing.Point(170, 317)
        Me.cmbStampaProgressivo.Name = "cmbStampaProgressivo"
        Me.cmbStampaProgressivo.Size = New System.Drawing.Size(144, 23)
        Me.cmbStampaProgressivo.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = False
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 347)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 18)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Asporto stampa preconto"
        '
        'cmbAsportoStampaPreconto
        '
        Me.cmbAsportoStampaPreconto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAsportoStampaPreconto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbAsportoStampaPreconto.FormattingEnabled = True
        Me.cmbAsportoStampaPreconto.Items.AddRange(New Object() {"0 - NO", "1 - CON LO SCONTRINO", "2 - ALL'INVIO COMANDA"})
        Me.cmbAsportoStampaPreconto.Location = New System.Drawing.Point(170, 344)
        Me.cmbAsportoStampaPreconto.Name = "cmbAsportoStampaPreconto"
        Me.cmbAsportoStampaPreconto.Size = New System.Drawing.Size(144, 23)
        Me.cmbAsportoStampaPreconto.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = False
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(8, 374)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(160, 18)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Note preconto"
        '
        'txtNotePreconto
        '
        Me.txtNotePreconto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtNotePreconto.Location = New System.Drawing.Point(170, 371)
        Me.txtNotePreconto.Name = "txtNotePreconto"
        Me.txtNotePreconto.Size = New System.Drawing.Size(144, 23)
        Me.txtNotePreconto.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = False
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 401)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 18)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "IP stampa resti/barcode"
        '
        'txtPrintBarodeIp
        '
        Me.txtPrintBarodeIp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtPrintBarodeIp.Location = New System.Drawing.Point(170, 398)
        Me.txtPrintBarodeIp.Name = "txtPrintBarodeIp"
        Me.txtPrintBarodeIp.Size = New System.Drawing.Size(144, 23)
        Me.txtPrintBarodeIp.TabIndex = 30
        '
        'gbGestioneStampa
        '
        Me.gbGestioneStampa.Controls.Add(Me.txtPrintBarodeIp)
        Me.gbGestioneStampa.Controls.Add(Me.Label1)
        Me.gbGestioneStampa.Controls.Add(Me.txtNotePreconto)
        Me.gbGestioneStampa.Controls.Add(Me.Label27)
        Me.gbGestioneStampa.Controls.Add(Me.cmbAsportoStampaPreconto)
        Me.gbGestioneStampa.Controls.Add(Me.Label15)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaProgressivo)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaProgressivo)
        Me.gbGestioneStampa.Controls.Add(Me.cmbPrecontoPrezziZero)
        Me.gbGestioneStampa.Controls.Add(Me.Label13)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaFatturaCortesia)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaFatturaCortesia)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaSospesiClienti)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaSospesiClienti)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaScontrinoNeiReparti)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaScontriniNeiReparti)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaVariazioniDaCassa)
        Me.gbGestioneStampa.Controls.Add(Me.lblVariazioniDaCassa)
        Me.gbGestioneStampa.Controls.Add(Me.cmbRepartoNonFiscale)
        Me.gbGestioneStampa.Controls.Add(Me.lblReparti)
        Me.gbGestioneStampa.Controls.Add(Me.cmbGestionePreconti)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaPreconti)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampanteFatt)
        Me.gbGestioneStampa.Controls.Add(Me.lblStamFattRicev)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaFattura)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaFatture)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampantePre)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampantePreconto)
        Me.gbGestioneStampa.Controls.Add(Me.cmbStampaPreconto)
        Me.gbGestioneStampa.Controls.Add(Me.lblStampaPreconto)
        Me.gbGestioneStampa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGestioneStampa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbGestioneStampa.Location = New System.Drawing.Point(668, 48)
        Me.gbGestioneStampa.Name = "gbGestioneStampa"
        Me.gbGestioneStampa.Size = New System.Drawing.Size(322, 431)
        Me.gbGestioneStampa.TabStop = False
        Me.gbGestioneStampa.Text = "GESTIONE STAMPA"
        '
        'lblRichiediPreconto
        '
        Me.lblRichiediPreconto.AutoSize = False
        Me.lblRichiediPreconto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRichiediPreconto.ForeColor = System.Drawing.Color.Black
        Me.lblRichiediPreconto.Location = New System.Drawing.Point(8, 23)
        Me.lblRichiediPreconto.Name = "lblRichiediPreconto"
        Me.lblRichiediPreconto.Size = New System.Drawing.Size(160, 18)
        Me.lblRichiediPreconto.TabIndex = 1
        Me.lblRichiediPreconto.Text = "Richiedi coperto"
        '
        'cmbRichiediCoperto
        '
        Me.cmbRichiediCoperto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRichiediCoperto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbRichiediCoperto.FormattingEnabled = True
        Me.cmbRichiediCoperto.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbRichiediCoperto.Location = New System.Drawing.Point(170, 20)
        Me.cmbRichiediCoperto.Name = "cmbRichiediCoperto"
        Me.cmbRichiediCoperto.Size = New System.Drawing.Size(144, 23)
        Me.cmbRichiediCoperto.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = False
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(8, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 18)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Controlla coperto"
        '
        'cmbControllaCoperto
        '
        Me.cmbControllaCoperto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControllaCoperto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbControllaCoperto.FormattingEnabled = True
        Me.cmbControllaCoperto.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbControllaCoperto.Location = New System.Drawing.Point(170, 47)
        Me.cmbControllaCoperto.Name = "cmbControllaCoperto"
        Me.cmbControllaCoperto.Size = New System.Drawing.Size(144, 23)
        Me.cmbControllaCoperto.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = False
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(8, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 18)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Promemoria prenotazioni"
        '
        'cmbRemindPrenotazioni
        '
        Me.cmbRemindPrenotazioni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRemindPrenotazioni.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbRemindPrenotazioni.FormattingEnabled = True
        Me.cmbRemindPrenotazioni.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbRemindPrenotazioni.Location = New System.Drawing.Point(170, 74)
        Me.cmbRemindPrenotazioni.Name = "cmbRemindPrenotazioni"
        Me.cmbRemindPrenotazioni.Size = New System.Drawing.Size(144, 23)
        Me.cmbRemindPrenotazioni.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = False
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 18)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Sincronizza delivery"
        '
        'cmbSincronizzaDelivery
        '
        Me.cmbSincronizzaDelivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSincronizzaDelivery.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbSincronizzaDelivery.FormattingEnabled = True
        Me.cmbSincronizzaDelivery.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbSincronizzaDelivery.Location = New System.Drawing.Point(170, 101)
        Me.cmbSincronizzaDelivery.Name = "cmbSincronizzaDelivery"
        Me.cmbSincronizzaDelivery.Size = New System.Drawing.Size(144, 23)
        Me.cmbSincronizzaDelivery.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = False
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 18)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Backup cloud"
        '
        'cmbBackupCloud
        '
        Me.cmbBackupCloud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackupCloud.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbBackupCloud.FormattingEnabled = True
        Me.cmbBackupCloud.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbBackupCloud.Location = New System.Drawing.Point(170, 128)
        Me.cmbBackupCloud.Name = "cmbBackupCloud"
        Me.cmbBackupCloud.Size = New System.Drawing.Size(144, 23)
        Me.cmbBackupCloud.TabIndex = 10
        '
        'GbOpzioniComanda
        '
        Me.GbOpzioniComanda.Controls.Add(Me.cmbBackupCloud)
        Me.GbOpzioniComanda.Controls.Add(Me.Label14)
        Me.GbOpzioniComanda.Controls.Add(Me.cmbSincronizzaDelivery)
        Me.GbOpzioniComanda.Controls.Add(Me.Label19)
        Me.GbOpzioniComanda.Controls.Add(Me.cmbRemindPrenotazioni)
        Me.GbOpzioniComanda.Controls.Add(Me.Label18)
        Me.GbOpzioniComanda.Controls.Add(Me.cmbControllaCoperto)
        Me.GbOpzioniComanda.Controls.Add(Me.Label20)
        Me.GbOpzioniComanda.Controls.Add(Me.cmbRichiediCoperto)
        Me.GbOpzioniComanda.Controls.Add(Me.lblRichiediPreconto)
        Me.GbOpzioniComanda.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbOpzioniComanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.GbOpzioniComanda.Location = New System.Drawing.Point(338, 820)
        Me.GbOpzioniComanda.Name = "GbOpzioniComanda"
        Me.GbOpzioniComanda.Size = New System.Drawing.Size(322, 161)
        Me.GbOpzioniComanda.TabStop = False
        Me.GbOpzioniComanda.Text = "OPZIONI COMANDA"
        '
        'Label16
        '
        Me.Label16.AutoSize = False
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 18)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Fidelity attiva"
        '
        'cmbFidelityAttiva
        '
        Me.cmbFidelityAttiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFidelityAttiva.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbFidelityAttiva.FormattingEnabled = True
        Me.cmbFidelityAttiva.Items.AddRange(New Object() {"NO", "SI"})
        Me.cmbFidelityAttiva.Location = New System.Drawing.Point(170, 20)
        Me.cmbFidelityAttiva.Name = "cmbFidelityAttiva"
        Me.cmbFidelityAttiva.Size = New System.Drawing.Size(144, 23)
        Me.cmbFidelityAttiva.TabIndex = 2
        '
        'lblFidelityTipo
        '
        Me.lblFidelityTipo.AutoSize = False
        Me.lblFidelityTipo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFidelityTipo.ForeColor = System.Drawing.Color.Black
        Me.lblFidelityTipo.Location = New System.Drawing.Point(8, 50)
        Me.lblFidelityTipo.Name = "lblFidelityTipo"
        Me.lblFidelityTipo.Size = New System.Drawing.Size(160, 18)
        Me.lblFidelityTipo.TabIndex = 3
        Me.lblFidelityTipo.Text = "Tipo fidelity"
        '
        'cmbFidelityTipo
        '
        Me.cmbFidelityTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFidelityTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmbFidelityTipo.FormattingEnabled = True
        Me.cmbFidelityTipo.Items.AddRange(New Object() {"CREDITO", "PUNTI"})
        Me.cmbFidelityTipo.Location = New System.Drawing.Point(170, 47)
        Me.cmbFidelityTipo.Name = "cmbFidelityTipo"
        Me.cmbFidelityTipo.Size = New System.Drawing.Size(144, 23)
        Me.cmbFidelityTipo.TabIndex = 4
        '
        'lblFidelityPunti
        '
        Me.lblFidelityPunti.AutoSize = False
        Me.lblFidelityPunti.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFidelityPunti.ForeColor = System.Drawing.Color.Black
        Me.lblFidelityPunti.Location = New System.Drawing.Point(8, 77)
        Me.lblFidelityPunti.Name = "lblFidelityPunti"
        Me.lblFidelityPunti.Size = New System.Drawing.Size(160, 18)
        Me.lblFidelityPunti.TabIndex = 5
        Me.lblFidelityPunti.Text = "Punti per euro"
        '
        'txtFidelityPunti
        '
        Me.txtFidelityPunti.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtFidelityPunti.Location = New System.Drawing.Point(170, 74)
        Me.txtFidelityPunti.Name = "txtFidelityPunti"
        Me.txtFidelityPunti.Size = New System.Drawing.Size(144, 23)
        Me.txtFidelityPunti.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = False
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(8, 104)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(160, 18)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Cashback per punto"
        '
        'txtFidelityCashBack
        '
        Me.txtFidelityCashBack.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtFidelityCashBack.Location = New System.Drawing.Point(170, 101)
        Me.txtFidelityCashBack.Name = "txtFidelityCashBack"
        Me.txtFidelityCashBack.Size = New System.Drawing.Size(144, 23)
        Me.txtFidelityCashBack.TabIndex = 8
        '
        'gbFidelityCard
        '
        Me.gbFidelityCard.Controls.Add(Me.txtFidelityCashBack)
        Me.gbFidelityCard.Controls.Add(Me.Label29)
        Me.gbFidelityCard.Controls.Add(Me.txtFidelityPunti)
        Me.gbFidelityCard.Controls.Add(Me.lblFidelityPunti)
        Me.gbFidelityCard.Controls.Add(Me.cmbFidelityTipo)
        Me.gbFidelityCard.Controls.Add(Me.lblFidelityTipo)
        Me.gbFidelityCard.Controls.Add(Me.cmbFidelityAttiva)
        Me.gbFidelityCard.Controls.Add(Me.Label16)
        Me.gbFidelityCard.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFidelityCard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbFidelityCard.Location = New System.Drawing.Point(668, 487)
        Me.gbFidelityCard.Name = "gbFidelityCard"
        Me.gbFidelityCard.Size = New System.Drawing.Size(322, 134)
        Me.gbFidelityCard.TabStop = False
        Me.gbFidelityCard.Text = "FIDELITY CARD"
        '
        'lblCodiceHotel
        '
        Me.lblCodiceHotel.AutoSize = False
        Me.lblCodiceHotel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceHotel.ForeColor = System.Drawing.Color.Black
        Me.lblCodiceHotel.Location = New System.Drawing.Point(8, 23)
        Me.lblCodiceHotel.Name = "lblCodiceHotel"
        Me.lblCodiceHotel.Size = New System.Drawing.Size(160, 18)
        Me.lblCodiceHotel.TabIndex = 1
        Me.lblCodiceHotel.Text = "Codice hotel"
        '
        'txtCodeHotel5Stelle
        '
        Me.txtCodeHotel5Stelle.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCodeHotel5Stelle.Location = New System.Drawing.Point(170, 20)
        Me.txtCodeHotel5Stelle.Name = "txtCodeHotel5Stelle"
        Me.txtCodeHotel5Stelle.Size = New System.Drawing.Size(144, 23)
        Me.txtCodeHotel5Stelle.TabIndex = 2
        '
        'gbhotel5Stelle
        '
        Me.gbhotel5Stelle.Controls.Add(Me.txtCodeHotel5Stelle)
        Me.gbhotel5Stelle.Controls.Add(Me.lblCodiceHotel)
        Me.gbhotel5Stelle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbhotel5Stelle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbhotel5Stelle.Location = New System.Drawing.Point(668, 629)
        Me.gbhotel5Stelle.Name = "gbhotel5Stelle"
        Me.gbhotel5Stelle.Size = New System.Drawing.Size(322, 53)
        Me.gbhotel5Stelle.TabStop = False
        Me.gbhotel5Stelle.Text = "HOTEL 5 STELLE"
        '
        'lblCodicePresenza
        '
        Me.lblCodicePresenza.AutoSize = False
        Me.lblCodicePresenza.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodicePresenza.ForeColor = System.Drawing.Color.Black
        Me.lblCodicePresenza.Location = New System.Drawing.Point(8, 23)
        Me.lblCodicePresenza.Name = "lblCodicePresenza"
        Me.lblCodicePresenza.Size = New System.Drawing.Size(160, 18)
        Me.lblCodicePresenza.TabIndex = 1
        Me.lblCodicePresenza.Text = "Codice modulo"
        '
        'txtCodePresenze
        '
        Me.txtCodePresenze.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCodePresenze.Location = New System.Drawing.Point(170, 20)
        Me.txtCodePresenze.Name = "txtCodePresenze"
        Me.txtCodePresenze.Size = New System.Drawing.Size(144, 23)
        Me.txtCodePresenze.TabIndex = 2
        '
        'gbModuloPresenze
        '
        Me.gbModuloPresenze.Controls.Add(Me.txtCodePresenze)
        Me.gbModuloPresenze.Controls.Add(Me.lblCodicePresenza)
        Me.gbModuloPresenze.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbModuloPresenze.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbModuloPresenze.Location = New System.Drawing.Point(668, 690)
        Me.gbModuloPresenze.Name = "gbModuloPresenze"
        Me.gbModuloPresenze.Size = New System.Drawing.Size(322, 53)
        Me.gbModuloPresenze.TabStop = False
        Me.gbModuloPresenze.Text = "MODULO PRESENZE"
        '
        'Label11
        '
        Me.Label11.AutoSize = False
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 18)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Categoria cassa"
        '
        'txtCassaFiltroCategorie
        '
        Me.txtCassaFiltroCategorie.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCassaFiltroCategorie.Location = New System.Drawing.Point(170, 20)
        Me.txtCassaFiltroCategorie.Name = "txtCassaFiltroCategorie"
        Me.txtCassaFiltroCategorie.Size = New System.Drawing.Size(144, 23)
        Me.txtCassaFiltroCategorie.TabIndex = 2
        '
        'gbFiltroCategorie
        '
        Me.gbFiltroCategorie.Controls.Add(Me.txtCassaFiltroCategorie)
        Me.gbFiltroCategorie.Controls.Add(Me.Label11)
        Me.gbFiltroCategorie.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFiltroCategorie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbFiltroCategorie.Location = New System.Drawing.Point(668, 751)
        Me.gbFiltroCategorie.Name = "gbFiltroCategorie"
        Me.gbFiltroCategorie.Size = New System.Drawing.Size(322, 53)
        Me.gbFiltroCategorie.TabStop = False
        Me.gbFiltroCategorie.Text = "FILTRO CATEGORIE"
        '
        'Label28
        '
        Me.Label28.AutoSize = False
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(8, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 18)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Codice contabilità"
        '
        'txtCodeContabilità
        '
        Me.txtCodeContabilità.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCodeContabilità.Location = New System.Drawing.Point(170, 20)
        Me.txtCodeContabilità.Name = "txtCodeContabilità"
        Me.txtCodeContabilità.Size = New System.Drawing.Size(144, 23)
        Me.txtCodeContabilità.TabIndex = 2
        '
        'gbContabilita
        '
        Me.gbContabilita.Controls.Add(Me.txtCodeContabilità)
        Me.gbContabilita.Controls.Add(Me.Label28)
        Me.gbContabilita.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbContabilita.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.gbContabilita.Location = New System.Drawing.Point(668, 812)
        Me.gbContabilita.Name = "gbContabilita"
        Me.gbContabilita.Size = New System.Drawing.Size(322, 53)
        Me.gbContabilita.TabStop = False
        Me.gbContabilita.Text = "CONTABILITÀ"
        '
        'frmOpzioni
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.gbContabilita)
        Me.Controls.Add(Me.gbFiltroCategorie)
        Me.Controls.Add(Me.gbModuloPresenze)
        Me.Controls.Add(Me.gbhotel5Stelle)
        Me.Controls.Add(Me.gbFidelityCard)
        Me.Controls.Add(Me.GbOpzioniComanda)
        Me.Controls.Add(Me.gbGestioneStampa)
        Me.Controls.Add(Me.gbCassa)
        Me.Controls.Add(Me.gbTraining)
        Me.Controls.Add(Me.gbScaricoMagazzino)
        Me.Controls.Add(Me.gbMaggiorazioneServizio)
        Me.Controls.Add(Me.gbGrigliaArticoli)
        Me.Controls.Add(Me.gbAvvio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmOpzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalveRix - Impostazioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbAvvio.ResumeLayout(False)
        Me.gbAvvio.PerformLayout()
        Me.pnlBack1.ResumeLayout(False)
        Me.pnlBack2.ResumeLayout(False)
        Me.gbGrigliaArticoli.ResumeLayout(False)
        Me.gbGrigliaArticoli.PerformLayout()
        Me.gbMaggiorazioneServizio.ResumeLayout(False)
        Me.gbMaggiorazioneServizio.PerformLayout()
        Me.gbScaricoMagazzino.ResumeLayout(False)
        Me.gbScaricoMagazzino.PerformLayout()
        Me.gbTraining.ResumeLayout(False)
        Me.gbTraining.PerformLayout()
        Me.gbCassa.ResumeLayout(False)
        Me.gbCassa.PerformLayout()
        Me.gbGestioneStampa.ResumeLayout(False)
        Me.gbGestioneStampa.PerformLayout()
        Me.GbOpzioniComanda.ResumeLayout(False)
        Me.GbOpzioniComanda.PerformLayout()
        Me.gbFidelityCard.ResumeLayout(False)
        Me.gbFidelityCard.PerformLayout()
        Me.gbhotel5Stelle.ResumeLayout(False)
        Me.gbhotel5Stelle.PerformLayout()
        Me.gbModuloPresenze.ResumeLayout(False)
        Me.gbModuloPresenze.PerformLayout()
        Me.gbFiltroCategorie.ResumeLayout(False)
        Me.gbFiltroCategorie.PerformLayout()
        Me.gbContabilita.ResumeLayout(False)
        Me.gbContabilita.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents lblColoriGriglia As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblFore1 As System.Windows.Forms.Label
    Friend WithEvents pnlBack1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBack2 As System.Windows.Forms.Panel
    Friend WithEvents lblFore2 As System.Windows.Forms.Label
    Friend WithEvents lblOrdGridArticoli As System.Windows.Forms.Label
    Friend WithEvents cSerialPort As System.IO.Ports.SerialPort
    Friend WithEvents cmbAvvio As System.Windows.Forms.ComboBox
    Friend WithEvents lblAvvioPrincipale As System.Windows.Forms.Label
    Friend WithEvents gbGrigliaArticoli As System.Windows.Forms.GroupBox
    Friend WithEvents gbAvvio As System.Windows.Forms.GroupBox
    Friend WithEvents lblNColonne As System.Windows.Forms.Label
    Friend WithEvents lblNRighe As System.Windows.Forms.Label
    Friend WithEvents gbMaggiorazioneServizio As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaggiorazione As System.Windows.Forms.TextBox
    Friend WithEvents lblPercentuale As System.Windows.Forms.Label
    Friend WithEvents lblPercentualeSimbolo As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents chkGrassetto As System.Windows.Forms.CheckBox
    Friend WithEvents cmbOrdine As System.Windows.Forms.ComboBox
    Friend WithEvents gbGestioneStampa As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStampaPreconto As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaPreconto As System.Windows.Forms.Label
    Friend WithEvents cmbStampaFattura As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaFatture As System.Windows.Forms.Label
    Friend WithEvents lblCalcoloFineScontrino As System.Windows.Forms.Label
    Friend WithEvents cmbMaggiorazioneFineScontrino As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDuplicaArticolo As System.Windows.Forms.ComboBox
    Friend WithEvents lblDuplicaArticolo As System.Windows.Forms.Label
    Friend WithEvents cmbStampantePre As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampantePreconto As System.Windows.Forms.Label
    Friend WithEvents cmbStampanteFatt As System.Windows.Forms.ComboBox
    Friend WithEvents lblStamFattRicev As System.Windows.Forms.Label
    Friend WithEvents cmbGestionePreconti As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaPreconti As System.Windows.Forms.Label
    Friend WithEvents cmbRepartoNonFiscale As System.Windows.Forms.ComboBox
    Friend WithEvents lblReparti As System.Windows.Forms.Label
    Friend WithEvents cmbGestioneTicket As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaTicket As System.Windows.Forms.Label
    Friend WithEvents gbCassa As System.Windows.Forms.GroupBox
    Friend WithEvents cmbGestioneCompletaCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblGestioneMovimentiCassa As System.Windows.Forms.Label
    Friend WithEvents gbScaricoMagazzino As System.Windows.Forms.GroupBox
    Friend WithEvents cmbControllaQuantitaMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents lblControlloQualitaScarico As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents cmbLinguaSoftware As System.Windows.Forms.ComboBox
    Friend WithEvents lblLinguaggioSistema As System.Windows.Forms.Label
    Friend WithEvents cmbGestioneRicevute As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaRicevute As System.Windows.Forms.Label
    Friend WithEvents cmbStampaVariazioniDaCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblVariazioniDaCassa As System.Windows.Forms.Label
    Friend WithEvents cmbStampaScontrinoNeiReparti As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaScontriniNeiReparti As System.Windows.Forms.Label
    Friend WithEvents cmbPrelieviCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrelieviCassa As System.Windows.Forms.Label
    Friend WithEvents gbTraining As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAzzeraTicket As System.Windows.Forms.ComboBox
    Friend WithEvents lblAzzeraTicket As System.Windows.Forms.Label
    Friend WithEvents btnImportFIT As System.Windows.Forms.Button
    Friend WithEvents btnUpdateBarcode As System.Windows.Forms.Button
    Friend WithEvents btnImportArticoli As System.Windows.Forms.Button
    Friend WithEvents GbOpzioniComanda As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRichiediCoperto As System.Windows.Forms.ComboBox
    Friend WithEvents lblRichiediPreconto As System.Windows.Forms.Label
    Friend WithEvents cmbCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblNomeCassa As System.Windows.Forms.Label
    Friend WithEvents cmbGestioneScontrini As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaScontrini As System.Windows.Forms.Label
    Friend WithEvents gbFidelityCard As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFidelityTipo As System.Windows.Forms.ComboBox
    Friend WithEvents lblFidelityTipo As System.Windows.Forms.Label
    Friend WithEvents txtFidelityPunti As System.Windows.Forms.TextBox
    Friend WithEvents lblFidelityPunti As System.Windows.Forms.Label
    Friend WithEvents txtLogoutUtenteSecondi As System.Windows.Forms.TextBox
    Friend WithEvents lblSospensioneUtente As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrintBarodeIp As System.Windows.Forms.TextBox
    Friend WithEvents cmbStampaSospesiClienti As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaSospesiClienti As System.Windows.Forms.Label
    Friend WithEvents cmbLettoreBarcodeSeriale As System.Windows.Forms.ComboBox
    Friend WithEvents lblLettoreBarcdodeSeriale As System.Windows.Forms.Label
    Friend WithEvents txtCassaMaxImporto As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbhotel5Stelle As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodeHotel5Stelle As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiceHotel As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents cmbTraduciDocumenti As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbListinoCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCassaVisualizzaPrezzi As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSuono As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbDisponibilitaCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbFotoCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbMulticassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gbModuloPresenze As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodePresenze As System.Windows.Forms.TextBox
    Friend WithEvents lblCodicePresenza As System.Windows.Forms.Label
    Friend WithEvents gbFiltroCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents txtCassaFiltroCategorie As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbLogoutAutomatico As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbStampaFatturaCortesia As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaFatturaCortesia As System.Windows.Forms.Label
    Friend WithEvents cmbPrecontoPrezziZero As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbBackupCloud As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbStampaProgressivo As System.Windows.Forms.ComboBox
    Friend WithEvents lblStampaProgressivo As System.Windows.Forms.Label
    Friend WithEvents cmbAsportoStampaPreconto As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbFidelityAttiva As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbFatturaAcquistoCaricaMagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbRemindPrenotazioni As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbSincronizzaDelivery As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents cmbControllaCoperto As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbVisualizzaCategorie As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbPosizioneContoCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbNoteScontoEliminazione As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnResetTrtaining As System.Windows.Forms.Button
    Friend WithEvents cmbVistaCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblVistaCassa As System.Windows.Forms.Label
    Friend WithEvents txtPercentualeMezzePorzioni As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbDocumentiOrdinaArticoli As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbCashologyInit As System.Windows.Forms.ComboBox
    Friend WithEvents lblCashology As System.Windows.Forms.Label
    Friend WithEvents txtNotePreconto As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents chkCassaDoppioClick As System.Windows.Forms.CheckBox
    Friend WithEvents gbContabilita As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodeContabilità As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbDashborad As System.Windows.Forms.ComboBox
    Friend WithEvents lblDashboard As System.Windows.Forms.Label
    Friend WithEvents cmbNRighe As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAltezzaRiga As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDimensioneFont As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNColonne As System.Windows.Forms.ComboBox
    Friend WithEvents txtFidelityCashBack As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbScontoStampaPercentuale As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmbDriverBilancia As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnAggiorna As Button
    Friend WithEvents cmbTastieraVarie As System.Windows.Forms.ComboBox
    Friend WithEvents lblTastiera As System.Windows.Forms.Label
    Friend WithEvents cmbContabilitaUtentiCassieri As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label

    Private EpsonFP As Object
End Class
