Partial Class frmArticoli
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents tabArticolo As System.Windows.Forms.TabControl
    Friend WithEvents tabAnagrafica As System.Windows.Forms.TabPage
    Friend WithEvents gbListini As System.Windows.Forms.GroupBox
    Friend WithEvents txtListino3 As System.Windows.Forms.TextBox
    Friend WithEvents txtListino2 As System.Windows.Forms.TextBox
    Friend WithEvents lblListinoCena As System.Windows.Forms.Label
    Friend WithEvents txtListino1 As System.Windows.Forms.TextBox
    Friend WithEvents lblListinoPranzo As System.Windows.Forms.Label
    Friend WithEvents txtPrezzoA As System.Windows.Forms.TextBox
    Friend WithEvents lblPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents cmbSottocategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lblSC As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents tabMenuDelGiorno As System.Windows.Forms.TabPage
    Friend WithEvents tabMovimentiArticolo As System.Windows.Forms.TabPage
    Friend WithEvents gbCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents lblListinoAsporto As System.Windows.Forms.Label
    Friend WithEvents gbDatiArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents txtDisponibilità As System.Windows.Forms.TextBox
    Friend WithEvents lblDisponibilita As System.Windows.Forms.Label
    Friend WithEvents cmbUM As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTipoArticolo As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoVisualizzazione As System.Windows.Forms.Label
    Friend WithEvents cmbVisibileCassa As System.Windows.Forms.ComboBox
    Friend WithEvents lblVisibileCassa As System.Windows.Forms.Label
    Friend WithEvents cmbIvaV As System.Windows.Forms.ComboBox
    Friend WithEvents lblIvaVendita As System.Windows.Forms.Label
    Friend WithEvents lblUnitàMisura As System.Windows.Forms.Label
    Friend WithEvents txtPosizione As System.Windows.Forms.TextBox
    Friend WithEvents lblPosizione As System.Windows.Forms.Label
    Friend WithEvents lblNomeArticolo As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents gbNote As System.Windows.Forms.GroupBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblAnnotazioni As System.Windows.Forms.Label
    Friend WithEvents dgMagazzino As System.Windows.Forms.DataGridView
    Friend WithEvents cmbRepartoFiscale As System.Windows.Forms.ComboBox
    Friend WithEvents lblRepartoFiscale As System.Windows.Forms.Label
    Friend WithEvents txtQntScortaMin As System.Windows.Forms.TextBox
    Friend WithEvents lblScortaMinima As System.Windows.Forms.Label
    Friend WithEvents gbQuantita As System.Windows.Forms.GroupBox
    Friend WithEvents btnRicalcolaPrezzoA As System.Windows.Forms.Button
    Friend WithEvents cmbMenuGiorno As System.Windows.Forms.ComboBox
    Friend WithEvents lblMenuGiorno As System.Windows.Forms.Label
    Friend WithEvents gbDescDettagliata As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescrizioneArt As System.Windows.Forms.Label
    Friend WithEvents gbFotoArticolo As System.Windows.Forms.GroupBox
    Friend WithEvents btnCaricaLogo As System.Windows.Forms.Button
    Friend WithEvents picFotoArticolo As System.Windows.Forms.PictureBox
    Friend WithEvents btnCaricoImmediato As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnSalvaNuovo As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.tabArticolo = New System.Windows.Forms.TabControl()
        Me.tabAnagrafica = New System.Windows.Forms.TabPage()
        Me.gbListini = New System.Windows.Forms.GroupBox()
        Me.txtListino3 = New System.Windows.Forms.TextBox()
        Me.txtListino2 = New System.Windows.Forms.TextBox()
        Me.lblListinoCena = New System.Windows.Forms.Label()
        Me.txtListino1 = New System.Windows.Forms.TextBox()
        Me.lblListinoPranzo = New System.Windows.Forms.Label()
        Me.txtPrezzoA = New System.Windows.Forms.TextBox()
        Me.lblPrezzoAcquisto = New System.Windows.Forms.Label()
        Me.cmbSottocategoria = New System.Windows.Forms.ComboBox()
        Me.lblSC = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.tabMenuDelGiorno = New System.Windows.Forms.TabPage()
        Me.tabMovimentiArticolo = New System.Windows.Forms.TabPage()
        Me.gbCategorie = New System.Windows.Forms.GroupBox()
        Me.lblListinoAsporto = New System.Windows.Forms.Label()
        Me.gbDatiArticolo = New System.Windows.Forms.GroupBox()
        Me.txtDisponibilità = New System.Windows.Forms.TextBox()
        Me.lblDisponibilita = New System.Windows.Forms.Label()
        Me.cmbUM = New System.Windows.Forms.ComboBox()
        Me.cmbTipoArticolo = New System.Windows.Forms.ComboBox()
        Me.lblTipoVisualizzazione = New System.Windows.Forms.Label()
        Me.cmbVisibileCassa = New System.Windows.Forms.ComboBox()
        Me.lblVisibileCassa = New System.Windows.Forms.Label()
        Me.cmbIvaV = New System.Windows.Forms.ComboBox()
        Me.lblIvaVendita = New System.Windows.Forms.Label()
        Me.lblUnitàMisura = New System.Windows.Forms.Label()
        Me.txtPosizione = New System.Windows.Forms.TextBox()
        Me.lblPosizione = New System.Windows.Forms.Label()
        Me.lblNomeArticolo = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.gbNote = New System.Windows.Forms.GroupBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lblAnnotazioni = New System.Windows.Forms.Label()
        Me.dgMagazzino = New System.Windows.Forms.DataGridView()
        Me.cmbRepartoFiscale = New System.Windows.Forms.ComboBox()
        Me.lblRepartoFiscale = New System.Windows.Forms.Label()
        Me.txtQntScortaMin = New System.Windows.Forms.TextBox()
        Me.lblScortaMinima = New System.Windows.Forms.Label()
        Me.gbQuantita = New System.Windows.Forms.GroupBox()
        Me.btnRicalcolaPrezzoA = New System.Windows.Forms.Button()
        Me.cmbMenuGiorno = New System.Windows.Forms.ComboBox()
        Me.lblMenuGiorno = New System.Windows.Forms.Label()
        Me.gbDescDettagliata = New System.Windows.Forms.GroupBox()
        Me.lblDescrizioneArt = New System.Windows.Forms.Label()
        Me.gbFotoArticolo = New System.Windows.Forms.GroupBox()
        Me.btnCaricaLogo = New System.Windows.Forms.Button()
        Me.picFotoArticolo = New System.Windows.Forms.PictureBox()
        Me.btnCaricoImmediato = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnSalvaNuovo = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnImportZentador = New System.Windows.Forms.Button()
        Me.btnDuplica = New System.Windows.Forms.Button()
        Me.cmbSincroMenuKiosk = New System.Windows.Forms.ComboBox()
        Me.lblVisibileCliente = New System.Windows.Forms.Label()
        Me.dgMenuGiorno = New System.Windows.Forms.DataGridView()
        Me.gbStatistiche = New System.Windows.Forms.GroupBox()
        Me.txtPrezzoMediaVendita = New System.Windows.Forms.TextBox()
        Me.lblPrezzoMedioVendita = New System.Windows.Forms.Label()
        Me.txtQuantitaUscite = New System.Windows.Forms.TextBox()
        Me.lblQuantitaUscite = New System.Windows.Forms.Label()
        Me.txtQuantitaEntrate = New System.Windows.Forms.TextBox()
        Me.lblQuantitaEntrate = New System.Windows.Forms.Label()
        Me.txtPrezzoMedioAcquisto = New System.Windows.Forms.TextBox()
        Me.lblPrezzoMedioAcquisto = New System.Windows.Forms.Label()
        Me.txtUltimoPrezzoVendita = New System.Windows.Forms.TextBox()
        Me.lblUltimoPrezzoVendita = New System.Windows.Forms.Label()
        Me.txtUltimoPrezzoAcquisto = New System.Windows.Forms.TextBox()
        Me.lblUltimoPrezzoAcquisto = New System.Windows.Forms.Label()
        Me.cmbGestioneMagazzino = New System.Windows.Forms.ComboBox()
        Me.lblGestioneMagazzino = New System.Windows.Forms.Label()
        Me.btnInviaNewsLetterClienti = New System.Windows.Forms.Button()
        Me.btnStampaMenu = New System.Windows.Forms.Button()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.lblLogNewsletter = New System.Windows.Forms.Label()
        Me.cmbMenuPrezzoFisso = New System.Windows.Forms.ComboBox()
        Me.lblMenuPrezzoFisso = New System.Windows.Forms.Label()
        Me.btnStampaMenuGiorno = New System.Windows.Forms.Button()
        Me.tabDistintaBase = New System.Windows.Forms.TabPage()
        Me.lblDistintaBase = New System.Windows.Forms.Label()
        Me.dgDistintaBase = New System.Windows.Forms.DataGridView()
        Me.lblMenuDelGiorno = New System.Windows.Forms.Label()
        Me.lblMovimentiArticolo = New System.Windows.Forms.Label()
        Me.cmbStampanteReparto1 = New System.Windows.Forms.ComboBox()
        Me.lblStampaReparto = New System.Windows.Forms.Label()
        Me.btnMenuRowUp = New System.Windows.Forms.Button()
        Me.btnMenuRowDown = New System.Windows.Forms.Button()
        Me.gbVini = New System.Windows.Forms.GroupBox()
        Me.txtRegione = New System.Windows.Forms.TextBox()
        Me.lblRegione = New System.Windows.Forms.Label()
        Me.txtAnnata = New System.Windows.Forms.TextBox()
        Me.lblAnnata = New System.Windows.Forms.Label()
        Me.txtCantina = New System.Windows.Forms.TextBox()
        Me.lblCantina = New System.Windows.Forms.Label()
        Me.lblAllergeni = New System.Windows.Forms.Label()
        Me.txtPreferitiPosizione = New System.Windows.Forms.TextBox()
        Me.lblPosizionePreferiti = New System.Windows.Forms.Label()
        Me.cmbPreferiti = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTempoProduzione = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbYouCanEat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cSerialPortBarcode = New System.IO.Ports.SerialPort(Me.components)
        Me.txtFoodCost = New System.Windows.Forms.TextBox()
        Me.lblCosto = New System.Windows.Forms.Label()
        Me.btnStampaDistintaBase = New System.Windows.Forms.Button()
        Me.btnStampaMovimentiArticoli = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.cmbControllaPrezzo = New System.Windows.Forms.ComboBox()
        Me.lblControllaPrezzo = New System.Windows.Forms.Label()
        Me.txtListino4 = New System.Windows.Forms.TextBox()
        Me.lblListinoDelivery = New System.Windows.Forms.Label()
        Me.cmbSincroDeliveryTakeAway = New System.Windows.Forms.ComboBox()
        Me.lblSincronizza = New System.Windows.Forms.Label()
        Me.txtListino5 = New System.Windows.Forms.TextBox()
        Me.lblListinoCassa = New System.Windows.Forms.Label()
        Me.btnSincronizza = New System.Windows.Forms.Button()
        Me.btnRicalcolaPrezzi = New System.Windows.Forms.Button()
        Me.cmbIvaA = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblProgressivo = New System.Windows.Forms.Label()
        Me.txtProgressivoEdicola = New System.Windows.Forms.TextBox()
        Me.gbAltriDati = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbTipoScadenzaEdicola = New System.Windows.Forms.ComboBox()
        Me.btnNuovoProdotto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAddVariante = New System.Windows.Forms.Button()
        Me.dgVarianti = New System.Windows.Forms.DataGridView()
        Me.btnGeneraBarcode = New System.Windows.Forms.Button()
        Me.btnAllergeni = New System.Windows.Forms.Button()
        Me.MenuImgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.MenuImgEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.MenuId_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuId_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuGruppo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuCategoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuDescrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuPrezzoArticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuPrezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuTurno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuTurnoStampa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuFacoltativo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MenuNota = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tabFornitori = New System.Windows.Forms.TabPage()
        Me.gbFornitore = New System.Windows.Forms.GroupBox()
        Me.btnCercafornitore = New System.Windows.Forms.Button()
        Me.txtCodiceFornitore = New System.Windows.Forms.TextBox()
        Me.txtFornitore = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgFornitori = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAggiungiFornitore = New System.Windows.Forms.Button()
        Me.dgBarcode = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnCreaBarcode = New System.Windows.Forms.Button()
        Me.txtAllergeni = New System.Windows.Forms.TextBox()
        Me.txtDescrizioneArticoloFull = New System.Windows.Forms.TextBox()
        Me.txtArticolo = New System.Windows.Forms.TextBox()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnSalvaEsci = New System.Windows.Forms.Button()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.btnTastiera = New System.Windows.Forms.Button()
        Me.btnDeleteArticolo = New System.Windows.Forms.Button()
        Me.id_var = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoVariante = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Variante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoVariante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo_meno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbStampanteReparto2 = New System.Windows.Forms.ComboBox()
        Me.lblStampaReparto2 = New System.Windows.Forms.Label()
        Me.bar_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bar_barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bar_quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bar_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtQuantitaF = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.for_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.for_barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantitaF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.for_anagrafica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.for_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.for_prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblStampaReparto3 = New System.Windows.Forms.Label()
        Me.cmbStampanteReparto3 = New System.Windows.Forms.ComboBox()
        Me.txtFoodCostMargine = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFoodCostPer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnFatture = New System.Windows.Forms.Button()
        Me.btnRicercaBarcodeFornitore = New System.Windows.Forms.Button()
        Me.imgScelta = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoMeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cassa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnStampaEtichette = New System.Windows.Forms.Button()
        Me.txtDisponibilitàGiornaliera = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtYouCanEatCountPranzo = New System.Windows.Forms.TextBox()
        Me.lblYouCanEatCountPranzo = New System.Windows.Forms.Label()
        Me.btnValoriNutrizionali = New System.Windows.Forms.Button()
        Me.txtYouCanEatCountCena = New System.Windows.Forms.TextBox()
        Me.lblYouCanEatCountCena = New System.Windows.Forms.Label()
        Me.id_mov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Movimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrezzoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportoV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mov_um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantitaMagazzino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnListino = New System.Windows.Forms.Button()
        Me.txtPeso = New System.Windows.Forms.TextBox()
        Me.lblPeso = New System.Windows.Forms.Label()
        Me.txtTara = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblTitolo
        '
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Location = New System.Drawing.Point(8, 8)
        Me.lblTitolo.Size = New System.Drawing.Size(130, 20)
        Me.lblTitolo.Text = "Titolo"
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        '
        'picLogo
        '
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Location = New System.Drawing.Point(148, 8)
        Me.picLogo.Size = New System.Drawing.Size(130, 28)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pnlTop.Controls.Add(Me.picLogo)
        '
        'txtID
        '
        Me.txtID.Name = "txtID"
        Me.txtID.Location = New System.Drawing.Point(288, 8)
        Me.txtID.Size = New System.Drawing.Size(130, 22)
        Me.pnlTop.Controls.Add(Me.txtID)
        '
        'lblConnection
        '
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Location = New System.Drawing.Point(428, 8)
        Me.lblConnection.Size = New System.Drawing.Size(130, 20)
        Me.lblConnection.Text = "Connection"
        Me.pnlTop.Controls.Add(Me.lblConnection)
        '
        'btnChiudi
        '
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Location = New System.Drawing.Point(568, 8)
        Me.btnChiudi.Size = New System.Drawing.Size(130, 28)
        Me.btnChiudi.Text = "Chiudi"
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        '
        'btnSalvaNuovo
        '
        Me.btnSalvaNuovo.Name = "btnSalvaNuovo"
        Me.btnSalvaNuovo.Location = New System.Drawing.Point(708, 8)
        Me.btnSalvaNuovo.Size = New System.Drawing.Size(130, 28)
        Me.btnSalvaNuovo.Text = "SalvaNuovo"
        Me.pnlTop.Controls.Add(Me.btnSalvaNuovo)
        '
        'btnSalvaEsci
        '
        Me.btnSalvaEsci.Name = "btnSalvaEsci"
        Me.btnSalvaEsci.Location = New System.Drawing.Point(848, 8)
        Me.btnSalvaEsci.Size = New System.Drawing.Size(130, 28)
        Me.btnSalvaEsci.Text = "SalvaEsci"
        Me.pnlTop.Controls.Add(Me.btnSalvaEsci)
        '
        'btnTastiera
        '
        Me.btnTastiera.Name = "btnTastiera"
        Me.btnTastiera.Location = New System.Drawing.Point(8, 43)
        Me.btnTastiera.Size = New System.Drawing.Size(130, 28)
        Me.btnTastiera.Text = "Tastiera"
        Me.pnlTop.Controls.Add(Me.btnTastiera)
        '
        'btnDeleteArticolo
        '
        Me.btnDeleteArticolo.Name = "btnDeleteArticolo"
        Me.btnDeleteArticolo.Location = New System.Drawing.Point(148, 43)
        Me.btnDeleteArticolo.Size = New System.Drawing.Size(130, 28)
        Me.btnDeleteArticolo.Text = "DeleteArticolo"
        Me.pnlTop.Controls.Add(Me.btnDeleteArticolo)
        '
        'btnDuplica
        '
        Me.btnDuplica.Name = "btnDuplica"
        Me.btnDuplica.Location = New System.Drawing.Point(288, 43)
        Me.btnDuplica.Size = New System.Drawing.Size(130, 28)
        Me.btnDuplica.Text = "Duplica"
        Me.pnlTop.Controls.Add(Me.btnDuplica)
        '
        'btnNuovoProdotto
        '
        Me.btnNuovoProdotto.Name = "btnNuovoProdotto"
        Me.btnNuovoProdotto.Location = New System.Drawing.Point(428, 43)
        Me.btnNuovoProdotto.Size = New System.Drawing.Size(130, 28)
        Me.btnNuovoProdotto.Text = "NuovoProdotto"
        Me.pnlTop.Controls.Add(Me.btnNuovoProdotto)
        '
        'btnImportZentador
        '
        Me.btnImportZentador.Name = "btnImportZentador"
        Me.btnImportZentador.Location = New System.Drawing.Point(568, 43)
        Me.btnImportZentador.Size = New System.Drawing.Size(130, 28)
        Me.btnImportZentador.Text = "ImportZentador"
        Me.pnlTop.Controls.Add(Me.btnImportZentador)
        '
        'btnCaricoImmediato
        '
        Me.btnCaricoImmediato.Name = "btnCaricoImmediato"
        Me.btnCaricoImmediato.Location = New System.Drawing.Point(708, 43)
        Me.btnCaricoImmediato.Size = New System.Drawing.Size(130, 28)
        Me.btnCaricoImmediato.Text = "CaricoImmediato"
        Me.pnlTop.Controls.Add(Me.btnCaricoImmediato)
        '
        'btnFatture
        '
        Me.btnFatture.Name = "btnFatture"
        Me.btnFatture.Location = New System.Drawing.Point(848, 43)
        Me.btnFatture.Size = New System.Drawing.Size(130, 28)
        Me.btnFatture.Text = "Fatture"
        Me.pnlTop.Controls.Add(Me.btnFatture)
        '
        'btnListino
        '
        Me.btnListino.Name = "btnListino"
        Me.btnListino.Location = New System.Drawing.Point(8, 78)
        Me.btnListino.Size = New System.Drawing.Size(130, 28)
        Me.btnListino.Text = "Listino"
        Me.pnlTop.Controls.Add(Me.btnListino)
        '
        'btnStampaEtichette
        '
        Me.btnStampaEtichette.Name = "btnStampaEtichette"
        Me.btnStampaEtichette.Location = New System.Drawing.Point(148, 78)
        Me.btnStampaEtichette.Size = New System.Drawing.Size(130, 28)
        Me.btnStampaEtichette.Text = "StampaEtichette"
        Me.pnlTop.Controls.Add(Me.btnStampaEtichette)
        '
        'btnValoriNutrizionali
        '
        Me.btnValoriNutrizionali.Name = "btnValoriNutrizionali"
        Me.btnValoriNutrizionali.Location = New System.Drawing.Point(288, 78)
        Me.btnValoriNutrizionali.Size = New System.Drawing.Size(130, 28)
        Me.btnValoriNutrizionali.Text = "ValoriNutrizionali"
        Me.pnlTop.Controls.Add(Me.btnValoriNutrizionali)
        '
        'btnSincronizza
        '
        Me.btnSincronizza.Name = "btnSincronizza"
        Me.btnSincronizza.Location = New System.Drawing.Point(428, 78)
        Me.btnSincronizza.Size = New System.Drawing.Size(130, 28)
        Me.btnSincronizza.Text = "Sincronizza"
        Me.pnlTop.Controls.Add(Me.btnSincronizza)
        '
        'btnInviaNewsLetterClienti
        '
        Me.btnInviaNewsLetterClienti.Name = "btnInviaNewsLetterClienti"
        Me.btnInviaNewsLetterClienti.Location = New System.Drawing.Point(568, 78)
        Me.btnInviaNewsLetterClienti.Size = New System.Drawing.Size(130, 28)
        Me.btnInviaNewsLetterClienti.Text = "InviaNewsLetterClienti"
        Me.pnlTop.Controls.Add(Me.btnInviaNewsLetterClienti)
        '
        'lblLogNewsletter
        '
        Me.lblLogNewsletter.Name = "lblLogNewsletter"
        Me.lblLogNewsletter.Location = New System.Drawing.Point(708, 78)
        Me.lblLogNewsletter.Size = New System.Drawing.Size(130, 20)
        Me.lblLogNewsletter.Text = "LogNewsletter"
        Me.pnlTop.Controls.Add(Me.lblLogNewsletter)
        '
        'pBar
        '
        Me.pBar.Name = "pBar"
        Me.pBar.Location = New System.Drawing.Point(848, 78)
        Me.pBar.Size = New System.Drawing.Size(130, 20)
        Me.pnlTop.Controls.Add(Me.pBar)
        '
        'gbDatiArticolo
        '
        Me.gbDatiArticolo.Name = "gbDatiArticolo"
        Me.gbDatiArticolo.Location = New System.Drawing.Point(8, 20)
        Me.gbDatiArticolo.Size = New System.Drawing.Size(970, 330)
        Me.gbDatiArticolo.Text = "DatiArticolo"
        Me.tabAnagrafica.Controls.Add(Me.gbDatiArticolo)
        '
        'gbCategorie
        '
        Me.gbCategorie.Name = "gbCategorie"
        Me.gbCategorie.Location = New System.Drawing.Point(8, 358)
        Me.gbCategorie.Size = New System.Drawing.Size(970, 60)
        Me.gbCategorie.Text = "Categorie"
        Me.tabAnagrafica.Controls.Add(Me.gbCategorie)
        '
        'gbListini
        '
        Me.gbListini.Name = "gbListini"
        Me.gbListini.Location = New System.Drawing.Point(8, 426)
        Me.gbListini.Size = New System.Drawing.Size(970, 210)
        Me.gbListini.Text = "Listini"
        Me.tabAnagrafica.Controls.Add(Me.gbListini)
        '
        'gbQuantita
        '
        Me.gbQuantita.Name = "gbQuantita"
        Me.gbQuantita.Location = New System.Drawing.Point(8, 644)
        Me.gbQuantita.Size = New System.Drawing.Size(970, 120)
        Me.gbQuantita.Text = "Quantita"
        Me.tabAnagrafica.Controls.Add(Me.gbQuantita)
        '
        'gbNote
        '
        Me.gbNote.Name = "gbNote"
        Me.gbNote.Location = New System.Drawing.Point(8, 772)
        Me.gbNote.Size = New System.Drawing.Size(970, 60)
        Me.gbNote.Text = "Note"
        Me.tabAnagrafica.Controls.Add(Me.gbNote)
        '
        'gbDescDettagliata
        '
        Me.gbDescDettagliata.Name = "gbDescDettagliata"
        Me.gbDescDettagliata.Location = New System.Drawing.Point(8, 840)
        Me.gbDescDettagliata.Size = New System.Drawing.Size(970, 90)
        Me.gbDescDettagliata.Text = "DescDettagliata"
        Me.tabAnagrafica.Controls.Add(Me.gbDescDettagliata)
        '
        'gbFotoArticolo
        '
        Me.gbFotoArticolo.Name = "gbFotoArticolo"
        Me.gbFotoArticolo.Location = New System.Drawing.Point(8, 938)
        Me.gbFotoArticolo.Size = New System.Drawing.Size(970, 166)
        Me.gbFotoArticolo.Text = "FotoArticolo"
        Me.tabAnagrafica.Controls.Add(Me.gbFotoArticolo)
        '
        'gbVini
        '
        Me.gbVini.Name = "gbVini"
        Me.gbVini.Location = New System.Drawing.Point(8, 1112)
        Me.gbVini.Size = New System.Drawing.Size(970, 90)
        Me.gbVini.Text = "Vini"
        Me.tabAnagrafica.Controls.Add(Me.gbVini)
        '
        'gbAltriDati
        '
        Me.gbAltriDati.Name = "gbAltriDati"
        Me.gbAltriDati.Location = New System.Drawing.Point(8, 1210)
        Me.gbAltriDati.Size = New System.Drawing.Size(970, 60)
        Me.gbAltriDati.Text = "AltriDati"
        Me.tabAnagrafica.Controls.Add(Me.gbAltriDati)
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(8, 1278)
        Me.GroupBox2.Size = New System.Drawing.Size(970, 360)
        Me.GroupBox2.Text = "GroupBox2"
        Me.tabAnagrafica.Controls.Add(Me.GroupBox2)
        '
        'lblNomeArticolo
        '
        Me.lblNomeArticolo.Name = "lblNomeArticolo"
        Me.lblNomeArticolo.Location = New System.Drawing.Point(8, 20)
        Me.lblNomeArticolo.Size = New System.Drawing.Size(240, 20)
        Me.lblNomeArticolo.Text = "Nome Articolo"
        Me.gbDatiArticolo.Controls.Add(Me.lblNomeArticolo)
        '
        'txtArticolo
        '
        Me.txtArticolo.Name = "txtArticolo"
        Me.txtArticolo.Location = New System.Drawing.Point(258, 20)
        Me.txtArticolo.Size = New System.Drawing.Size(150, 22)
        Me.gbDatiArticolo.Controls.Add(Me.txtArticolo)
        '
        'lblBarcode
        '
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Location = New System.Drawing.Point(508, 20)
        Me.lblBarcode.Size = New System.Drawing.Size(240, 20)
        Me.lblBarcode.Text = "Barcode"
        Me.gbDatiArticolo.Controls.Add(Me.lblBarcode)
        '
        'txtBarcode
        '
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Location = New System.Drawing.Point(758, 20)
        Me.txtBarcode.Size = New System.Drawing.Size(150, 22)
        Me.gbDatiArticolo.Controls.Add(Me.txtBarcode)
        '
        'btnGeneraBarcode
        '
        Me.btnGeneraBarcode.Name = "btnGeneraBarcode"
        Me.btnGeneraBarcode.Location = New System.Drawing.Point(8, 50)
        Me.btnGeneraBarcode.Size = New System.Drawing.Size(130, 28)
        Me.btnGeneraBarcode.Text = "GeneraBarcode"
        Me.gbDatiArticolo.Controls.Add(Me.btnGeneraBarcode)
        '
        'lblPosizione
        '
        Me.lblPosizione.Name = "lblPosizione"
        Me.lblPosizione.Location = New System.Drawing.Point(508, 50)
        Me.lblPosizione.Size = New System.Drawing.Size(240, 20)
        Me.lblPosizione.Text = "Posizione Grid"
        Me.gbDatiArticolo.Controls.Add(Me.lblPosizione)
        '
        'txtPosizione
        '
        Me.txtPosizione.Name = "txtPosizione"
        Me.txtPosizione.Location = New System.Drawing.Point(758, 50)
        Me.txtPosizione.Size = New System.Drawing.Size(150, 22)
        Me.gbDatiArticolo.Controls.Add(Me.txtPosizione)
        '
        'lblUnitàMisura
        '
        Me.lblUnitàMisura.Name = "lblUnitàMisura"
        Me.lblUnitàMisura.Location = New System.Drawing.Point(8, 80)
        Me.lblUnitàMisura.Size = New System.Drawing.Size(240, 20)
        Me.lblUnitàMisura.Text = "UnitàMisura"
        Me.gbDatiArticolo.Controls.Add(Me.lblUnitàMisura)
        '
        'cmbUM
        '
        Me.cmbUM.Name = "cmbUM"
        Me.cmbUM.Location = New System.Drawing.Point(258, 80)
        Me.cmbUM.Size = New System.Drawing.Size(150, 24)
        Me.cmbUM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbUM.Items.AddRange(New Object() {"PZ", "KG", "LT", "GR", "CL", "ML"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbUM)
        '
        'lblTipoVisualizzazione
        '
        Me.lblTipoVisualizzazione.Name = "lblTipoVisualizzazione"
        Me.lblTipoVisualizzazione.Location = New System.Drawing.Point(508, 80)
        Me.lblTipoVisualizzazione.Size = New System.Drawing.Size(240, 20)
        Me.lblTipoVisualizzazione.Text = "TipoVisualizzazione"
        Me.gbDatiArticolo.Controls.Add(Me.lblTipoVisualizzazione)
        '
        'cmbTipoArticolo
        '
        Me.cmbTipoArticolo.Name = "cmbTipoArticolo"
        Me.cmbTipoArticolo.Location = New System.Drawing.Point(758, 80)
        Me.cmbTipoArticolo.Size = New System.Drawing.Size(150, 24)
        Me.cmbTipoArticolo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoArticolo.Items.AddRange(New Object() {"Normale", "Richiedi quantità"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbTipoArticolo)
        '
        'lblVisibileCassa
        '
        Me.lblVisibileCassa.Name = "lblVisibileCassa"
        Me.lblVisibileCassa.Location = New System.Drawing.Point(8, 110)
        Me.lblVisibileCassa.Size = New System.Drawing.Size(240, 20)
        Me.lblVisibileCassa.Text = "VisibileCassa"
        Me.gbDatiArticolo.Controls.Add(Me.lblVisibileCassa)
        '
        'cmbVisibileCassa
        '
        Me.cmbVisibileCassa.Name = "cmbVisibileCassa"
        Me.cmbVisibileCassa.Location = New System.Drawing.Point(258, 110)
        Me.cmbVisibileCassa.Size = New System.Drawing.Size(150, 24)
        Me.cmbVisibileCassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVisibileCassa.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbVisibileCassa)
        '
        'lblVisibileCliente
        '
        Me.lblVisibileCliente.Name = "lblVisibileCliente"
        Me.lblVisibileCliente.Location = New System.Drawing.Point(508, 110)
        Me.lblVisibileCliente.Size = New System.Drawing.Size(240, 20)
        Me.lblVisibileCliente.Text = "Visibile Menu / Kiosk"
        Me.gbDatiArticolo.Controls.Add(Me.lblVisibileCliente)
        '
        'cmbSincroMenuKiosk
        '
        Me.cmbSincroMenuKiosk.Name = "cmbSincroMenuKiosk"
        Me.cmbSincroMenuKiosk.Location = New System.Drawing.Point(758, 110)
        Me.cmbSincroMenuKiosk.Size = New System.Drawing.Size(150, 24)
        Me.cmbSincroMenuKiosk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSincroMenuKiosk.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbSincroMenuKiosk)
        '
        'lblSincronizza
        '
        Me.lblSincronizza.Name = "lblSincronizza"
        Me.lblSincronizza.Location = New System.Drawing.Point(8, 140)
        Me.lblSincronizza.Size = New System.Drawing.Size(240, 20)
        Me.lblSincronizza.Text = "Sincronizza"
        Me.gbDatiArticolo.Controls.Add(Me.lblSincronizza)
        '
        'cmbSincroDeliveryTakeAway
        '
        Me.cmbSincroDeliveryTakeAway.Name = "cmbSincroDeliveryTakeAway"
        Me.cmbSincroDeliveryTakeAway.Location = New System.Drawing.Point(258, 140)
        Me.cmbSincroDeliveryTakeAway.Size = New System.Drawing.Size(150, 24)
        Me.cmbSincroDeliveryTakeAway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSincroDeliveryTakeAway.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbSincroDeliveryTakeAway)
        '
        'lblIvaVendita
        '
        Me.lblIvaVendita.Name = "lblIvaVendita"
        Me.lblIvaVendita.Location = New System.Drawing.Point(508, 140)
        Me.lblIvaVendita.Size = New System.Drawing.Size(240, 20)
        Me.lblIvaVendita.Text = "IvaVendita"
        Me.gbDatiArticolo.Controls.Add(Me.lblIvaVendita)
        '
        'cmbIvaV
        '
        Me.cmbIvaV.Name = "cmbIvaV"
        Me.cmbIvaV.Location = New System.Drawing.Point(758, 140)
        Me.cmbIvaV.Size = New System.Drawing.Size(150, 24)
        Me.cmbIvaV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbIvaV.Items.AddRange(New Object() {"4", "5", "10", "22", "0"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbIvaV)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(8, 170)
        Me.Label6.Size = New System.Drawing.Size(240, 20)
        Me.Label6.Text = "IvaA"
        Me.gbDatiArticolo.Controls.Add(Me.Label6)
        '
        'cmbIvaA
        '
        Me.cmbIvaA.Name = "cmbIvaA"
        Me.cmbIvaA.Location = New System.Drawing.Point(258, 170)
        Me.cmbIvaA.Size = New System.Drawing.Size(150, 24)
        Me.cmbIvaA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbIvaA.Items.AddRange(New Object() {"4", "5", "10", "22", "0"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbIvaA)
        '
        'lblRepartoFiscale
        '
        Me.lblRepartoFiscale.Name = "lblRepartoFiscale"
        Me.lblRepartoFiscale.Location = New System.Drawing.Point(508, 170)
        Me.lblRepartoFiscale.Size = New System.Drawing.Size(240, 20)
        Me.lblRepartoFiscale.Text = "RepartoFiscale"
        Me.gbDatiArticolo.Controls.Add(Me.lblRepartoFiscale)
        '
        'cmbRepartoFiscale
        '
        Me.cmbRepartoFiscale.Name = "cmbRepartoFiscale"
        Me.cmbRepartoFiscale.Location = New System.Drawing.Point(758, 170)
        Me.cmbRepartoFiscale.Size = New System.Drawing.Size(150, 24)
        Me.cmbRepartoFiscale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepartoFiscale.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbRepartoFiscale)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(8, 200)
        Me.Label2.Size = New System.Drawing.Size(240, 20)
        Me.Label2.Text = "Preferiti"
        Me.gbDatiArticolo.Controls.Add(Me.Label2)
        '
        'cmbPreferiti
        '
        Me.cmbPreferiti.Name = "cmbPreferiti"
        Me.cmbPreferiti.Location = New System.Drawing.Point(258, 200)
        Me.cmbPreferiti.Size = New System.Drawing.Size(150, 24)
        Me.cmbPreferiti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreferiti.Items.AddRange(New Object() {"Nessuno", "Preferito"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbPreferiti)
        '
        'lblPosizionePreferiti
        '
        Me.lblPosizionePreferiti.Name = "lblPosizionePreferiti"
        Me.lblPosizionePreferiti.Location = New System.Drawing.Point(508, 200)
        Me.lblPosizionePreferiti.Size = New System.Drawing.Size(240, 20)
        Me.lblPosizionePreferiti.Text = "PosizionePreferiti"
        Me.gbDatiArticolo.Controls.Add(Me.lblPosizionePreferiti)
        '
        'txtPreferitiPosizione
        '
        Me.txtPreferitiPosizione.Name = "txtPreferitiPosizione"
        Me.txtPreferitiPosizione.Location = New System.Drawing.Point(758, 200)
        Me.txtPreferitiPosizione.Size = New System.Drawing.Size(150, 22)
        Me.gbDatiArticolo.Controls.Add(Me.txtPreferitiPosizione)
        '
        'lblControllaPrezzo
        '
        Me.lblControllaPrezzo.Name = "lblControllaPrezzo"
        Me.lblControllaPrezzo.Location = New System.Drawing.Point(8, 230)
        Me.lblControllaPrezzo.Size = New System.Drawing.Size(240, 20)
        Me.lblControllaPrezzo.Text = "ControllaPrezzo"
        Me.gbDatiArticolo.Controls.Add(Me.lblControllaPrezzo)
        '
        'cmbControllaPrezzo
        '
        Me.cmbControllaPrezzo.Name = "cmbControllaPrezzo"
        Me.cmbControllaPrezzo.Location = New System.Drawing.Point(258, 230)
        Me.cmbControllaPrezzo.Size = New System.Drawing.Size(150, 24)
        Me.cmbControllaPrezzo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControllaPrezzo.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbControllaPrezzo)
        '
        'lblStampaReparto
        '
        Me.lblStampaReparto.Name = "lblStampaReparto"
        Me.lblStampaReparto.Location = New System.Drawing.Point(508, 230)
        Me.lblStampaReparto.Size = New System.Drawing.Size(240, 20)
        Me.lblStampaReparto.Text = "Stampante di Reparto"
        Me.gbDatiArticolo.Controls.Add(Me.lblStampaReparto)
        '
        'cmbStampanteReparto1
        '
        Me.cmbStampanteReparto1.Name = "cmbStampanteReparto1"
        Me.cmbStampanteReparto1.Location = New System.Drawing.Point(758, 230)
        Me.cmbStampanteReparto1.Size = New System.Drawing.Size(150, 24)
        Me.cmbStampanteReparto1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gbDatiArticolo.Controls.Add(Me.cmbStampanteReparto1)
        '
        'lblStampaReparto2
        '
        Me.lblStampaReparto2.Name = "lblStampaReparto2"
        Me.lblStampaReparto2.Location = New System.Drawing.Point(8, 260)
        Me.lblStampaReparto2.Size = New System.Drawing.Size(240, 20)
        Me.lblStampaReparto2.Text = "StampaReparto2"
        Me.gbDatiArticolo.Controls.Add(Me.lblStampaReparto2)
        '
        'cmbStampanteReparto2
        '
        Me.cmbStampanteReparto2.Name = "cmbStampanteReparto2"
        Me.cmbStampanteReparto2.Location = New System.Drawing.Point(258, 260)
        Me.cmbStampanteReparto2.Size = New System.Drawing.Size(150, 24)
        Me.cmbStampanteReparto2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gbDatiArticolo.Controls.Add(Me.cmbStampanteReparto2)
        '
        'lblStampaReparto3
        '
        Me.lblStampaReparto3.Name = "lblStampaReparto3"
        Me.lblStampaReparto3.Location = New System.Drawing.Point(508, 260)
        Me.lblStampaReparto3.Size = New System.Drawing.Size(240, 20)
        Me.lblStampaReparto3.Text = "StampaReparto3"
        Me.gbDatiArticolo.Controls.Add(Me.lblStampaReparto3)
        '
        'cmbStampanteReparto3
        '
        Me.cmbStampanteReparto3.Name = "cmbStampanteReparto3"
        Me.cmbStampanteReparto3.Location = New System.Drawing.Point(758, 260)
        Me.cmbStampanteReparto3.Size = New System.Drawing.Size(150, 24)
        Me.cmbStampanteReparto3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gbDatiArticolo.Controls.Add(Me.cmbStampanteReparto3)
        '
        'lblMenuGiorno
        '
        Me.lblMenuGiorno.Name = "lblMenuGiorno"
        Me.lblMenuGiorno.Location = New System.Drawing.Point(8, 290)
        Me.lblMenuGiorno.Size = New System.Drawing.Size(240, 20)
        Me.lblMenuGiorno.Text = "MenuGiorno"
        Me.gbDatiArticolo.Controls.Add(Me.lblMenuGiorno)
        '
        'cmbMenuGiorno
        '
        Me.cmbMenuGiorno.Name = "cmbMenuGiorno"
        Me.cmbMenuGiorno.Location = New System.Drawing.Point(258, 290)
        Me.cmbMenuGiorno.Size = New System.Drawing.Size(150, 24)
        Me.cmbMenuGiorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMenuGiorno.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbMenuGiorno)
        '
        'lblMenuPrezzoFisso
        '
        Me.lblMenuPrezzoFisso.Name = "lblMenuPrezzoFisso"
        Me.lblMenuPrezzoFisso.Location = New System.Drawing.Point(508, 290)
        Me.lblMenuPrezzoFisso.Size = New System.Drawing.Size(240, 20)
        Me.lblMenuPrezzoFisso.Text = "MenuPrezzoFisso"
        Me.gbDatiArticolo.Controls.Add(Me.lblMenuPrezzoFisso)
        '
        'cmbMenuPrezzoFisso
        '
        Me.cmbMenuPrezzoFisso.Name = "cmbMenuPrezzoFisso"
        Me.cmbMenuPrezzoFisso.Location = New System.Drawing.Point(758, 290)
        Me.cmbMenuPrezzoFisso.Size = New System.Drawing.Size(150, 24)
        Me.cmbMenuPrezzoFisso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMenuPrezzoFisso.Items.AddRange(New Object() {"No", "Si"})
        Me.gbDatiArticolo.Controls.Add(Me.cmbMenuPrezzoFisso)
        '
        'lblCategoria
        '
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Location = New System.Drawing.Point(8, 20)
        Me.lblCategoria.Size = New System.Drawing.Size(240, 20)
        Me.lblCategoria.Text = "Categoria"
        Me.gbCategorie.Controls.Add(Me.lblCategoria)
        '
        'cmbCategoria
        '
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Location = New System.Drawing.Point(258, 20)
        Me.cmbCategoria.Size = New System.Drawing.Size(150, 24)
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gbCategorie.Controls.Add(Me.cmbCategoria)
        '
        'lblSC
        '
        Me.lblSC.Name = "lblSC"
        Me.lblSC.Location = New System.Drawing.Point(508, 20)
        Me.lblSC.Size = New System.Drawing.Size(240, 20)
        Me.lblSC.Text = "SC"
        Me.gbCategorie.Controls.Add(Me.lblSC)
        '
        'cmbSottocategoria
        '
        Me.cmbSottocategoria.Name = "cmbSottocategoria"
        Me.cmbSottocategoria.Location = New System.Drawing.Point(758, 20)
        Me.cmbSottocategoria.Size = New System.Drawing.Size(150, 24)
        Me.cmbSottocategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gbCategorie.Controls.Add(Me.cmbSottocategoria)
        '
        'lblPrezzoAcquisto
        '
        Me.lblPrezzoAcquisto.Name = "lblPrezzoAcquisto"
        Me.lblPrezzoAcquisto.Location = New System.Drawing.Point(8, 20)
        Me.lblPrezzoAcquisto.Size = New System.Drawing.Size(240, 20)
        Me.lblPrezzoAcquisto.Text = "PrezzoAcquisto"
        Me.gbListini.Controls.Add(Me.lblPrezzoAcquisto)
        '
        'txtPrezzoA
        '
        Me.txtPrezzoA.Name = "txtPrezzoA"
        Me.txtPrezzoA.Location = New System.Drawing.Point(258, 20)
        Me.txtPrezzoA.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtPrezzoA)
        '
        'btnRicalcolaPrezzoA
        '
        Me.btnRicalcolaPrezzoA.Name = "btnRicalcolaPrezzoA"
        Me.btnRicalcolaPrezzoA.Location = New System.Drawing.Point(508, 20)
        Me.btnRicalcolaPrezzoA.Size = New System.Drawing.Size(130, 28)
        Me.btnRicalcolaPrezzoA.Text = "RicalcolaPrezzoA"
        Me.gbListini.Controls.Add(Me.btnRicalcolaPrezzoA)
        '
        'lblCosto
        '
        Me.lblCosto.Name = "lblCosto"
        Me.lblCosto.Location = New System.Drawing.Point(8, 50)
        Me.lblCosto.Size = New System.Drawing.Size(240, 20)
        Me.lblCosto.Text = "Costo"
        Me.gbListini.Controls.Add(Me.lblCosto)
        '
        'txtFoodCost
        '
        Me.txtFoodCost.Name = "txtFoodCost"
        Me.txtFoodCost.Location = New System.Drawing.Point(258, 50)
        Me.txtFoodCost.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtFoodCost)
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(508, 50)
        Me.Label12.Size = New System.Drawing.Size(240, 20)
        Me.Label12.Text = "FoodCostPer"
        Me.gbListini.Controls.Add(Me.Label12)
        '
        'txtFoodCostPer
        '
        Me.txtFoodCostPer.Name = "txtFoodCostPer"
        Me.txtFoodCostPer.Location = New System.Drawing.Point(758, 50)
        Me.txtFoodCostPer.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtFoodCostPer)
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(8, 80)
        Me.Label13.Size = New System.Drawing.Size(240, 20)
        Me.Label13.Text = "FoodCostMargine"
        Me.gbListini.Controls.Add(Me.Label13)
        '
        'txtFoodCostMargine
        '
        Me.txtFoodCostMargine.Name = "txtFoodCostMargine"
        Me.txtFoodCostMargine.Location = New System.Drawing.Point(258, 80)
        Me.txtFoodCostMargine.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtFoodCostMargine)
        '
        'lblListinoPranzo
        '
        Me.lblListinoPranzo.Name = "lblListinoPranzo"
        Me.lblListinoPranzo.Location = New System.Drawing.Point(508, 80)
        Me.lblListinoPranzo.Size = New System.Drawing.Size(240, 20)
        Me.lblListinoPranzo.Text = "Listino Pranzo"
        Me.gbListini.Controls.Add(Me.lblListinoPranzo)
        '
        'txtListino1
        '
        Me.txtListino1.Name = "txtListino1"
        Me.txtListino1.Location = New System.Drawing.Point(758, 80)
        Me.txtListino1.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtListino1)
        '
        'lblListinoCena
        '
        Me.lblListinoCena.Name = "lblListinoCena"
        Me.lblListinoCena.Location = New System.Drawing.Point(8, 110)
        Me.lblListinoCena.Size = New System.Drawing.Size(240, 20)
        Me.lblListinoCena.Text = "Listino Cena"
        Me.gbListini.Controls.Add(Me.lblListinoCena)
        '
        'txtListino2
        '
        Me.txtListino2.Name = "txtListino2"
        Me.txtListino2.Location = New System.Drawing.Point(258, 110)
        Me.txtListino2.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtListino2)
        '
        'lblListinoAsporto
        '
        Me.lblListinoAsporto.Name = "lblListinoAsporto"
        Me.lblListinoAsporto.Location = New System.Drawing.Point(508, 110)
        Me.lblListinoAsporto.Size = New System.Drawing.Size(240, 20)
        Me.lblListinoAsporto.Text = "Listino Asporto"
        Me.gbListini.Controls.Add(Me.lblListinoAsporto)
        '
        'txtListino3
        '
        Me.txtListino3.Name = "txtListino3"
        Me.txtListino3.Location = New System.Drawing.Point(758, 110)
        Me.txtListino3.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtListino3)
        '
        'lblListinoDelivery
        '
        Me.lblListinoDelivery.Name = "lblListinoDelivery"
        Me.lblListinoDelivery.Location = New System.Drawing.Point(8, 140)
        Me.lblListinoDelivery.Size = New System.Drawing.Size(240, 20)
        Me.lblListinoDelivery.Text = "Listino Delivery"
        Me.gbListini.Controls.Add(Me.lblListinoDelivery)
        '
        'txtListino4
        '
        Me.txtListino4.Name = "txtListino4"
        Me.txtListino4.Location = New System.Drawing.Point(258, 140)
        Me.txtListino4.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtListino4)
        '
        'lblListinoCassa
        '
        Me.lblListinoCassa.Name = "lblListinoCassa"
        Me.lblListinoCassa.Location = New System.Drawing.Point(508, 140)
        Me.lblListinoCassa.Size = New System.Drawing.Size(240, 20)
        Me.lblListinoCassa.Text = "ListinoCassa"
        Me.gbListini.Controls.Add(Me.lblListinoCassa)
        '
        'txtListino5
        '
        Me.txtListino5.Name = "txtListino5"
        Me.txtListino5.Location = New System.Drawing.Point(758, 140)
        Me.txtListino5.Size = New System.Drawing.Size(150, 22)
        Me.gbListini.Controls.Add(Me.txtListino5)
        '
        'btnRicalcolaPrezzi
        '
        Me.btnRicalcolaPrezzi.Name = "btnRicalcolaPrezzi"
        Me.btnRicalcolaPrezzi.Location = New System.Drawing.Point(8, 170)
        Me.btnRicalcolaPrezzi.Size = New System.Drawing.Size(130, 28)
        Me.btnRicalcolaPrezzi.Text = "RicalcolaPrezzi"
        Me.gbListini.Controls.Add(Me.btnRicalcolaPrezzi)
        '
        'lblDisponibilita
        '
        Me.lblDisponibilita.Name = "lblDisponibilita"
        Me.lblDisponibilita.Location = New System.Drawing.Point(8, 20)
        Me.lblDisponibilita.Size = New System.Drawing.Size(240, 20)
        Me.lblDisponibilita.Text = "Disponibilita"
        Me.gbQuantita.Controls.Add(Me.lblDisponibilita)
        '
        'txtDisponibilità
        '
        Me.txtDisponibilità.Name = "txtDisponibilità"
        Me.txtDisponibilità.Location = New System.Drawing.Point(258, 20)
        Me.txtDisponibilità.Size = New System.Drawing.Size(150, 22)
        Me.gbQuantita.Controls.Add(Me.txtDisponibilità)
        '
        'lblScortaMinima
        '
        Me.lblScortaMinima.Name = "lblScortaMinima"
        Me.lblScortaMinima.Location = New System.Drawing.Point(508, 20)
        Me.lblScortaMinima.Size = New System.Drawing.Size(240, 20)
        Me.lblScortaMinima.Text = "ScortaMinima"
        Me.gbQuantita.Controls.Add(Me.lblScortaMinima)
        '
        'txtQntScortaMin
        '
        Me.txtQntScortaMin.Name = "txtQntScortaMin"
        Me.txtQntScortaMin.Location = New System.Drawing.Point(758, 20)
        Me.txtQntScortaMin.Size = New System.Drawing.Size(150, 22)
        Me.gbQuantita.Controls.Add(Me.txtQntScortaMin)
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(8, 50)
        Me.Label14.Size = New System.Drawing.Size(240, 20)
        Me.Label14.Text = "DisponibilitàGiornaliera"
        Me.gbQuantita.Controls.Add(Me.Label14)
        '
        'txtDisponibilitàGiornaliera
        '
        Me.txtDisponibilitàGiornaliera.Name = "txtDisponibilitàGiornaliera"
        Me.txtDisponibilitàGiornaliera.Location = New System.Drawing.Point(258, 50)
        Me.txtDisponibilitàGiornaliera.Size = New System.Drawing.Size(150, 22)
        Me.gbQuantita.Controls.Add(Me.txtDisponibilitàGiornaliera)
        '
        'lblGestioneMagazzino
        '
        Me.lblGestioneMagazzino.Name = "lblGestioneMagazzino"
        Me.lblGestioneMagazzino.Location = New System.Drawing.Point(508, 50)
        Me.lblGestioneMagazzino.Size = New System.Drawing.Size(240, 20)
        Me.lblGestioneMagazzino.Text = "GestioneMagazzino"
        Me.gbQuantita.Controls.Add(Me.lblGestioneMagazzino)
        '
        'cmbGestioneMagazzino
        '
        Me.cmbGestioneMagazzino.Name = "cmbGestioneMagazzino"
        Me.cmbGestioneMagazzino.Location = New System.Drawing.Point(758, 50)
        Me.cmbGestioneMagazzino.Size = New System.Drawing.Size(150, 24)
        Me.cmbGestioneMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGestioneMagazzino.Items.AddRange(New Object() {"No", "Si"})
        Me.gbQuantita.Controls.Add(Me.cmbGestioneMagazzino)
        '
        'lblPeso
        '
        Me.lblPeso.Name = "lblPeso"
        Me.lblPeso.Location = New System.Drawing.Point(8, 80)
        Me.lblPeso.Size = New System.Drawing.Size(240, 20)
        Me.lblPeso.Text = "Peso"
        Me.gbQuantita.Controls.Add(Me.lblPeso)
        '
        'txtPeso
        '
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Location = New System.Drawing.Point(258, 80)
        Me.txtPeso.Size = New System.Drawing.Size(150, 22)
        Me.gbQuantita.Controls.Add(Me.txtPeso)
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(508, 80)
        Me.Label15.Size = New System.Drawing.Size(130, 20)
        Me.Label15.Text = "Tara"
        Me.gbQuantita.Controls.Add(Me.Label15)
        '
        'txtTara
        '
        Me.txtTara.Name = "txtTara"
        Me.txtTara.Location = New System.Drawing.Point(758, 80)
        Me.txtTara.Size = New System.Drawing.Size(150, 22)
        Me.gbQuantita.Controls.Add(Me.txtTara)
        '
        'lblAnnotazioni
        '
        Me.lblAnnotazioni.Name = "lblAnnotazioni"
        Me.lblAnnotazioni.Location = New System.Drawing.Point(8, 20)
        Me.lblAnnotazioni.Size = New System.Drawing.Size(240, 20)
        Me.lblAnnotazioni.Text = "Descrizione per le stampanti di Reparto *"
        Me.gbNote.Controls.Add(Me.lblAnnotazioni)
        '
        'txtNote
        '
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Location = New System.Drawing.Point(258, 20)
        Me.txtNote.Size = New System.Drawing.Size(150, 22)
        Me.gbNote.Controls.Add(Me.txtNote)
        '
        'lblDescrizioneArt
        '
        Me.lblDescrizioneArt.Name = "lblDescrizioneArt"
        Me.lblDescrizioneArt.Location = New System.Drawing.Point(8, 20)
        Me.lblDescrizioneArt.Size = New System.Drawing.Size(240, 20)
        Me.lblDescrizioneArt.Text = "Descrizione Dettagliata"
        Me.gbDescDettagliata.Controls.Add(Me.lblDescrizioneArt)
        '
        'txtDescrizioneArticoloFull
        '
        Me.txtDescrizioneArticoloFull.Name = "txtDescrizioneArticoloFull"
        Me.txtDescrizioneArticoloFull.Location = New System.Drawing.Point(258, 20)
        Me.txtDescrizioneArticoloFull.Size = New System.Drawing.Size(150, 22)
        Me.gbDescDettagliata.Controls.Add(Me.txtDescrizioneArticoloFull)
        '
        'lblAllergeni
        '
        Me.lblAllergeni.Name = "lblAllergeni"
        Me.lblAllergeni.Location = New System.Drawing.Point(508, 20)
        Me.lblAllergeni.Size = New System.Drawing.Size(240, 20)
        Me.lblAllergeni.Text = "Allergeni"
        Me.gbDescDettagliata.Controls.Add(Me.lblAllergeni)
        '
        'txtAllergeni
        '
        Me.txtAllergeni.Name = "txtAllergeni"
        Me.txtAllergeni.Location = New System.Drawing.Point(758, 20)
        Me.txtAllergeni.Size = New System.Drawing.Size(150, 22)
        Me.gbDescDettagliata.Controls.Add(Me.txtAllergeni)
        '
        'btnAllergeni
        '
        Me.btnAllergeni.Name = "btnAllergeni"
        Me.btnAllergeni.Location = New System.Drawing.Point(8, 50)
        Me.btnAllergeni.Size = New System.Drawing.Size(130, 28)
        Me.btnAllergeni.Text = "Allergeni"
        Me.gbDescDettagliata.Controls.Add(Me.btnAllergeni)
        '
        'picFotoArticolo
        '
        Me.picFotoArticolo.Name = "picFotoArticolo"
        Me.picFotoArticolo.Location = New System.Drawing.Point(8, 20)
        Me.picFotoArticolo.Size = New System.Drawing.Size(130, 100)
        Me.picFotoArticolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.gbFotoArticolo.Controls.Add(Me.picFotoArticolo)
        '
        'btnCaricaLogo
        '
        Me.btnCaricaLogo.Name = "btnCaricaLogo"
        Me.btnCaricaLogo.Location = New System.Drawing.Point(8, 128)
        Me.btnCaricaLogo.Size = New System.Drawing.Size(130, 28)
        Me.btnCaricaLogo.Text = "CaricaLogo"
        Me.gbFotoArticolo.Controls.Add(Me.btnCaricaLogo)
        '
        'lblCantina
        '
        Me.lblCantina.Name = "lblCantina"
        Me.lblCantina.Location = New System.Drawing.Point(8, 20)
        Me.lblCantina.Size = New System.Drawing.Size(240, 20)
        Me.lblCantina.Text = "Cantina"
        Me.gbVini.Controls.Add(Me.lblCantina)
        '
        'txtCantina
        '
        Me.txtCantina.Name = "txtCantina"
        Me.txtCantina.Location = New System.Drawing.Point(258, 20)
        Me.txtCantina.Size = New System.Drawing.Size(150, 22)
        Me.gbVini.Controls.Add(Me.txtCantina)
        '
        'lblRegione
        '
        Me.lblRegione.Name = "lblRegione"
        Me.lblRegione.Location = New System.Drawing.Point(508, 20)
        Me.lblRegione.Size = New System.Drawing.Size(240, 20)
        Me.lblRegione.Text = "Regione"
        Me.gbVini.Controls.Add(Me.lblRegione)
        '
        'txtRegione
        '
        Me.txtRegione.Name = "txtRegione"
        Me.txtRegione.Location = New System.Drawing.Point(758, 20)
        Me.txtRegione.Size = New System.Drawing.Size(150, 22)
        Me.gbVini.Controls.Add(Me.txtRegione)
        '
        'lblAnnata
        '
        Me.lblAnnata.Name = "lblAnnata"
        Me.lblAnnata.Location = New System.Drawing.Point(8, 50)
        Me.lblAnnata.Size = New System.Drawing.Size(240, 20)
        Me.lblAnnata.Text = "Annata"
        Me.gbVini.Controls.Add(Me.lblAnnata)
        '
        'txtAnnata
        '
        Me.txtAnnata.Name = "txtAnnata"
        Me.txtAnnata.Location = New System.Drawing.Point(258, 50)
        Me.txtAnnata.Size = New System.Drawing.Size(150, 22)
        Me.gbVini.Controls.Add(Me.txtAnnata)
        '
        'lblProgressivo
        '
        Me.lblProgressivo.Name = "lblProgressivo"
        Me.lblProgressivo.Location = New System.Drawing.Point(8, 20)
        Me.lblProgressivo.Size = New System.Drawing.Size(240, 20)
        Me.lblProgressivo.Text = "Progressivo"
        Me.gbAltriDati.Controls.Add(Me.lblProgressivo)
        '
        'txtProgressivoEdicola
        '
        Me.txtProgressivoEdicola.Name = "txtProgressivoEdicola"
        Me.txtProgressivoEdicola.Location = New System.Drawing.Point(258, 20)
        Me.txtProgressivoEdicola.Size = New System.Drawing.Size(150, 22)
        Me.gbAltriDati.Controls.Add(Me.txtProgressivoEdicola)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(508, 20)
        Me.Label9.Size = New System.Drawing.Size(240, 20)
        Me.Label9.Text = "TipoScadenzaEdicola"
        Me.gbAltriDati.Controls.Add(Me.Label9)
        '
        'cmbTipoScadenzaEdicola
        '
        Me.cmbTipoScadenzaEdicola.Name = "cmbTipoScadenzaEdicola"
        Me.cmbTipoScadenzaEdicola.Location = New System.Drawing.Point(758, 20)
        Me.cmbTipoScadenzaEdicola.Size = New System.Drawing.Size(150, 24)
        Me.cmbTipoScadenzaEdicola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoScadenzaEdicola.Items.AddRange(New Object() {"Nessuna", "Giornaliera", "Settimanale", "Mensile"})
        Me.gbAltriDati.Controls.Add(Me.cmbTipoScadenzaEdicola)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.Text = "YouCanEat"
        Me.GroupBox2.Controls.Add(Me.Label1)
        '
        'cmbYouCanEat
        '
        Me.cmbYouCanEat.Name = "cmbYouCanEat"
        Me.cmbYouCanEat.Location = New System.Drawing.Point(258, 20)
        Me.cmbYouCanEat.Size = New System.Drawing.Size(150, 24)
        Me.cmbYouCanEat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYouCanEat.Items.AddRange(New Object() {"No", "Si"})
        Me.GroupBox2.Controls.Add(Me.cmbYouCanEat)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(508, 20)
        Me.Label5.Size = New System.Drawing.Size(240, 20)
        Me.Label5.Text = "TempoProduzione"
        Me.GroupBox2.Controls.Add(Me.Label5)
        '
        'txtTempoProduzione
        '
        Me.txtTempoProduzione.Name = "txtTempoProduzione"
        Me.txtTempoProduzione.Location = New System.Drawing.Point(758, 20)
        Me.txtTempoProduzione.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox2.Controls.Add(Me.txtTempoProduzione)
        '
        'lblYouCanEatCountPranzo
        '
        Me.lblYouCanEatCountPranzo.Name = "lblYouCanEatCountPranzo"
        Me.lblYouCanEatCountPranzo.Location = New System.Drawing.Point(8, 50)
        Me.lblYouCanEatCountPranzo.Size = New System.Drawing.Size(240, 20)
        Me.lblYouCanEatCountPranzo.Text = "YouCanEatCountPranzo"
        Me.GroupBox2.Controls.Add(Me.lblYouCanEatCountPranzo)
        '
        'txtYouCanEatCountPranzo
        '
        Me.txtYouCanEatCountPranzo.Name = "txtYouCanEatCountPranzo"
        Me.txtYouCanEatCountPranzo.Location = New System.Drawing.Point(258, 50)
        Me.txtYouCanEatCountPranzo.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox2.Controls.Add(Me.txtYouCanEatCountPranzo)
        '
        'lblYouCanEatCountCena
        '
        Me.lblYouCanEatCountCena.Name = "lblYouCanEatCountCena"
        Me.lblYouCanEatCountCena.Location = New System.Drawing.Point(508, 50)
        Me.lblYouCanEatCountCena.Size = New System.Drawing.Size(240, 20)
        Me.lblYouCanEatCountCena.Text = "YouCanEatCountCena"
        Me.GroupBox2.Controls.Add(Me.lblYouCanEatCountCena)
        '
        'txtYouCanEatCountCena
        '
        Me.txtYouCanEatCountCena.Name = "txtYouCanEatCountCena"
        Me.txtYouCanEatCountCena.Location = New System.Drawing.Point(758, 50)
        Me.txtYouCanEatCountCena.Size = New System.Drawing.Size(150, 22)
        Me.GroupBox2.Controls.Add(Me.txtYouCanEatCountCena)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Size = New System.Drawing.Size(240, 20)
        Me.Label3.Text = "Varianti"
        Me.GroupBox2.Controls.Add(Me.Label3)
        '
        'btnAddVariante
        '
        Me.btnAddVariante.Name = "btnAddVariante"
        Me.btnAddVariante.Location = New System.Drawing.Point(258, 80)
        Me.btnAddVariante.Size = New System.Drawing.Size(130, 28)
        Me.btnAddVariante.Text = "AddVariante"
        Me.GroupBox2.Controls.Add(Me.btnAddVariante)
        '
        'dgVarianti
        '
        Me.dgVarianti.Name = "dgVarianti"
        Me.dgVarianti.Location = New System.Drawing.Point(8, 110)
        Me.dgVarianti.Size = New System.Drawing.Size(900, 220)
        Me.dgVarianti.AllowUserToAddRows = False
        Me.dgVarianti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_var, Me.Codice, Me.TipoVariante, Me.Variante, Me.PrezzoVariante, Me.Prezzo_meno})
        Me.GroupBox2.Controls.Add(Me.dgVarianti)
        '
        'lblMenuDelGiorno
        '
        Me.lblMenuDelGiorno.Name = "lblMenuDelGiorno"
        Me.lblMenuDelGiorno.Location = New System.Drawing.Point(8, 20)
        Me.lblMenuDelGiorno.Size = New System.Drawing.Size(240, 20)
        Me.lblMenuDelGiorno.Text = "MenuDelGiorno"
        Me.tabMenuDelGiorno.Controls.Add(Me.lblMenuDelGiorno)
        '
        'btnMenuRowUp
        '
        Me.btnMenuRowUp.Name = "btnMenuRowUp"
        Me.btnMenuRowUp.Location = New System.Drawing.Point(258, 20)
        Me.btnMenuRowUp.Size = New System.Drawing.Size(130, 28)
        Me.btnMenuRowUp.Text = "MenuRowUp"
        Me.tabMenuDelGiorno.Controls.Add(Me.btnMenuRowUp)
        '
        'btnMenuRowDown
        '
        Me.btnMenuRowDown.Name = "btnMenuRowDown"
        Me.btnMenuRowDown.Location = New System.Drawing.Point(508, 20)
        Me.btnMenuRowDown.Size = New System.Drawing.Size(130, 28)
        Me.btnMenuRowDown.Text = "MenuRowDown"
        Me.tabMenuDelGiorno.Controls.Add(Me.btnMenuRowDown)
        '
        'btnStampaMenu
        '
        Me.btnStampaMenu.Name = "btnStampaMenu"
        Me.btnStampaMenu.Location = New System.Drawing.Point(758, 20)
        Me.btnStampaMenu.Size = New System.Drawing.Size(130, 28)
        Me.btnStampaMenu.Text = "StampaMenu"
        Me.tabMenuDelGiorno.Controls.Add(Me.btnStampaMenu)
        '
        'btnStampaMenuGiorno
        '
        Me.btnStampaMenuGiorno.Name = "btnStampaMenuGiorno"
        Me.btnStampaMenuGiorno.Location = New System.Drawing.Point(8, 50)
        Me.btnStampaMenuGiorno.Size = New System.Drawing.Size(130, 28)
        Me.btnStampaMenuGiorno.Text = "StampaMenuGiorno"
        Me.tabMenuDelGiorno.Controls.Add(Me.btnStampaMenuGiorno)
        '
        'dgMenuGiorno
        '
        Me.dgMenuGiorno.Name = "dgMenuGiorno"
        Me.dgMenuGiorno.Location = New System.Drawing.Point(8, 80)
        Me.dgMenuGiorno.Size = New System.Drawing.Size(900, 220)
        Me.dgMenuGiorno.AllowUserToAddRows = True
        Me.dgMenuGiorno.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MenuImgScelta, Me.MenuImgEdit, Me.MenuId_sys, Me.MenuId_art, Me.MenuGruppo, Me.MenuCategoria, Me.MenuArticolo, Me.MenuDescrizione, Me.MenuPrezzoArticolo, Me.MenuPrezzo, Me.MenuTurno, Me.MenuTurnoStampa, Me.MenuFacoltativo, Me.MenuNota})
        Me.tabMenuDelGiorno.Controls.Add(Me.dgMenuGiorno)
        '
        'lblMovimentiArticolo
        '
        Me.lblMovimentiArticolo.Name = "lblMovimentiArticolo"
        Me.lblMovimentiArticolo.Location = New System.Drawing.Point(8, 20)
        Me.lblMovimentiArticolo.Size = New System.Drawing.Size(240, 20)
        Me.lblMovimentiArticolo.Text = "MovimentiArticolo"
        Me.tabMovimentiArticolo.Controls.Add(Me.lblMovimentiArticolo)
        '
        'btnStampaMovimentiArticoli
        '
        Me.btnStampaMovimentiArticoli.Name = "btnStampaMovimentiArticoli"
        Me.btnStampaMovimentiArticoli.Location = New System.Drawing.Point(258, 20)
        Me.btnStampaMovimentiArticoli.Size = New System.Drawing.Size(130, 28)
        Me.btnStampaMovimentiArticoli.Text = "StampaMovimentiArticoli"
        Me.tabMovimentiArticolo.Controls.Add(Me.btnStampaMovimentiArticoli)
        '
        'gbStatistiche
        '
        Me.gbStatistiche.Name = "gbStatistiche"
        Me.gbStatistiche.Location = New System.Drawing.Point(8, 50)
        Me.gbStatistiche.Size = New System.Drawing.Size(970, 120)
        Me.gbStatistiche.Text = "Statistiche"
        Me.tabMovimentiArticolo.Controls.Add(Me.gbStatistiche)
        '
        'dgMagazzino
        '
        Me.dgMagazzino.Name = "dgMagazzino"
        Me.dgMagazzino.Location = New System.Drawing.Point(8, 178)
        Me.dgMagazzino.Size = New System.Drawing.Size(900, 220)
        Me.dgMagazzino.AllowUserToAddRows = False
        Me.dgMagazzino.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_mov, Me.Tipo, Me.Movimento, Me.Note, Me.Data, Me.PrezzoA, Me.PrezzoV, Me.ImportoV, Me.mov_um, Me.QuantitaMagazzino})
        Me.tabMovimentiArticolo.Controls.Add(Me.dgMagazzino)
        '
        'lblUltimoPrezzoAcquisto
        '
        Me.lblUltimoPrezzoAcquisto.Name = "lblUltimoPrezzoAcquisto"
        Me.lblUltimoPrezzoAcquisto.Location = New System.Drawing.Point(8, 20)
        Me.lblUltimoPrezzoAcquisto.Size = New System.Drawing.Size(240, 20)
        Me.lblUltimoPrezzoAcquisto.Text = "UltimoPrezzoAcquisto"
        Me.gbStatistiche.Controls.Add(Me.lblUltimoPrezzoAcquisto)
        '
        'txtUltimoPrezzoAcquisto
        '
        Me.txtUltimoPrezzoAcquisto.Name = "txtUltimoPrezzoAcquisto"
        Me.txtUltimoPrezzoAcquisto.Location = New System.Drawing.Point(258, 20)
        Me.txtUltimoPrezzoAcquisto.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtUltimoPrezzoAcquisto)
        '
        'lblPrezzoMedioAcquisto
        '
        Me.lblPrezzoMedioAcquisto.Name = "lblPrezzoMedioAcquisto"
        Me.lblPrezzoMedioAcquisto.Location = New System.Drawing.Point(508, 20)
        Me.lblPrezzoMedioAcquisto.Size = New System.Drawing.Size(240, 20)
        Me.lblPrezzoMedioAcquisto.Text = "PrezzoMedioAcquisto"
        Me.gbStatistiche.Controls.Add(Me.lblPrezzoMedioAcquisto)
        '
        'txtPrezzoMedioAcquisto
        '
        Me.txtPrezzoMedioAcquisto.Name = "txtPrezzoMedioAcquisto"
        Me.txtPrezzoMedioAcquisto.Location = New System.Drawing.Point(758, 20)
        Me.txtPrezzoMedioAcquisto.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtPrezzoMedioAcquisto)
        '
        'lblUltimoPrezzoVendita
        '
        Me.lblUltimoPrezzoVendita.Name = "lblUltimoPrezzoVendita"
        Me.lblUltimoPrezzoVendita.Location = New System.Drawing.Point(8, 50)
        Me.lblUltimoPrezzoVendita.Size = New System.Drawing.Size(240, 20)
        Me.lblUltimoPrezzoVendita.Text = "UltimoPrezzoVendita"
        Me.gbStatistiche.Controls.Add(Me.lblUltimoPrezzoVendita)
        '
        'txtUltimoPrezzoVendita
        '
        Me.txtUltimoPrezzoVendita.Name = "txtUltimoPrezzoVendita"
        Me.txtUltimoPrezzoVendita.Location = New System.Drawing.Point(258, 50)
        Me.txtUltimoPrezzoVendita.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtUltimoPrezzoVendita)
        '
        'lblPrezzoMedioVendita
        '
        Me.lblPrezzoMedioVendita.Name = "lblPrezzoMedioVendita"
        Me.lblPrezzoMedioVendita.Location = New System.Drawing.Point(508, 50)
        Me.lblPrezzoMedioVendita.Size = New System.Drawing.Size(240, 20)
        Me.lblPrezzoMedioVendita.Text = "PrezzoMedioVendita"
        Me.gbStatistiche.Controls.Add(Me.lblPrezzoMedioVendita)
        '
        'txtPrezzoMediaVendita
        '
        Me.txtPrezzoMediaVendita.Name = "txtPrezzoMediaVendita"
        Me.txtPrezzoMediaVendita.Location = New System.Drawing.Point(758, 50)
        Me.txtPrezzoMediaVendita.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtPrezzoMediaVendita)
        '
        'lblQuantitaEntrate
        '
        Me.lblQuantitaEntrate.Name = "lblQuantitaEntrate"
        Me.lblQuantitaEntrate.Location = New System.Drawing.Point(8, 80)
        Me.lblQuantitaEntrate.Size = New System.Drawing.Size(240, 20)
        Me.lblQuantitaEntrate.Text = "QuantitaEntrate"
        Me.gbStatistiche.Controls.Add(Me.lblQuantitaEntrate)
        '
        'txtQuantitaEntrate
        '
        Me.txtQuantitaEntrate.Name = "txtQuantitaEntrate"
        Me.txtQuantitaEntrate.Location = New System.Drawing.Point(258, 80)
        Me.txtQuantitaEntrate.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtQuantitaEntrate)
        '
        'lblQuantitaUscite
        '
        Me.lblQuantitaUscite.Name = "lblQuantitaUscite"
        Me.lblQuantitaUscite.Location = New System.Drawing.Point(508, 80)
        Me.lblQuantitaUscite.Size = New System.Drawing.Size(240, 20)
        Me.lblQuantitaUscite.Text = "QuantitaUscite"
        Me.gbStatistiche.Controls.Add(Me.lblQuantitaUscite)
        '
        'txtQuantitaUscite
        '
        Me.txtQuantitaUscite.Name = "txtQuantitaUscite"
        Me.txtQuantitaUscite.Location = New System.Drawing.Point(758, 80)
        Me.txtQuantitaUscite.Size = New System.Drawing.Size(150, 22)
        Me.gbStatistiche.Controls.Add(Me.txtQuantitaUscite)
        '
        'lblDistintaBase
        '
        Me.lblDistintaBase.Name = "lblDistintaBase"
        Me.lblDistintaBase.Location = New System.Drawing.Point(8, 20)
        Me.lblDistintaBase.Size = New System.Drawing.Size(240, 20)
        Me.lblDistintaBase.Text = "DistintaBase"
        Me.tabDistintaBase.Controls.Add(Me.lblDistintaBase)
        '
        'btnStampaDistintaBase
        '
        Me.btnStampaDistintaBase.Name = "btnStampaDistintaBase"
        Me.btnStampaDistintaBase.Location = New System.Drawing.Point(258, 20)
        Me.btnStampaDistintaBase.Size = New System.Drawing.Size(130, 28)
        Me.btnStampaDistintaBase.Text = "StampaDistintaBase"
        Me.tabDistintaBase.Controls.Add(Me.btnStampaDistintaBase)
        '
        'dgDistintaBase
        '
        Me.dgDistintaBase.Name = "dgDistintaBase"
        Me.dgDistintaBase.Location = New System.Drawing.Point(8, 50)
        Me.dgDistintaBase.Size = New System.Drawing.Size(900, 220)
        Me.dgDistintaBase.AllowUserToAddRows = True
        Me.dgDistintaBase.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.imgScelta, Me.id_sys, Me.id_art, Me.Descrizione, Me.Um, Me.PrezzoMeno, Me.Prezzo, Me.Cassa, Me.Quantita})
        Me.tabDistintaBase.Controls.Add(Me.dgDistintaBase)
        '
        'gbFornitore
        '
        Me.gbFornitore.Name = "gbFornitore"
        Me.gbFornitore.Location = New System.Drawing.Point(8, 20)
        Me.gbFornitore.Size = New System.Drawing.Size(970, 90)
        Me.gbFornitore.Text = "Fornitore"
        Me.tabFornitori.Controls.Add(Me.gbFornitore)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(8, 118)
        Me.Label4.Size = New System.Drawing.Size(240, 20)
        Me.Label4.Text = "Fornitori"
        Me.tabFornitori.Controls.Add(Me.Label4)
        '
        'btnAggiungiFornitore
        '
        Me.btnAggiungiFornitore.Name = "btnAggiungiFornitore"
        Me.btnAggiungiFornitore.Location = New System.Drawing.Point(258, 118)
        Me.btnAggiungiFornitore.Size = New System.Drawing.Size(130, 28)
        Me.btnAggiungiFornitore.Text = "AggiungiFornitore"
        Me.tabFornitori.Controls.Add(Me.btnAggiungiFornitore)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(508, 118)
        Me.Label11.Size = New System.Drawing.Size(240, 20)
        Me.Label11.Text = "QuantitaF"
        Me.tabFornitori.Controls.Add(Me.Label11)
        '
        'txtQuantitaF
        '
        Me.txtQuantitaF.Name = "txtQuantitaF"
        Me.txtQuantitaF.Location = New System.Drawing.Point(758, 118)
        Me.txtQuantitaF.Size = New System.Drawing.Size(150, 22)
        Me.tabFornitori.Controls.Add(Me.txtQuantitaF)
        '
        'btnRicercaBarcodeFornitore
        '
        Me.btnRicercaBarcodeFornitore.Name = "btnRicercaBarcodeFornitore"
        Me.btnRicercaBarcodeFornitore.Location = New System.Drawing.Point(8, 148)
        Me.btnRicercaBarcodeFornitore.Size = New System.Drawing.Size(130, 28)
        Me.btnRicercaBarcodeFornitore.Text = "RicercaBarcodeFornitore"
        Me.tabFornitori.Controls.Add(Me.btnRicercaBarcodeFornitore)
        '
        'dgFornitori
        '
        Me.dgFornitori.Name = "dgFornitori"
        Me.dgFornitori.Location = New System.Drawing.Point(8, 178)
        Me.dgFornitori.Size = New System.Drawing.Size(900, 220)
        Me.dgFornitori.AllowUserToAddRows = False
        Me.dgFornitori.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.for_id, Me.for_barcode, Me.QuantitaF, Me.for_anagrafica, Me.for_data, Me.for_prezzo})
        Me.tabFornitori.Controls.Add(Me.dgFornitori)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(8, 406)
        Me.Label10.Size = New System.Drawing.Size(240, 20)
        Me.Label10.Text = "Barcode"
        Me.tabFornitori.Controls.Add(Me.Label10)
        '
        'btnCreaBarcode
        '
        Me.btnCreaBarcode.Name = "btnCreaBarcode"
        Me.btnCreaBarcode.Location = New System.Drawing.Point(258, 406)
        Me.btnCreaBarcode.Size = New System.Drawing.Size(130, 28)
        Me.btnCreaBarcode.Text = "CreaBarcode"
        Me.tabFornitori.Controls.Add(Me.btnCreaBarcode)
        '
        'dgBarcode
        '
        Me.dgBarcode.Name = "dgBarcode"
        Me.dgBarcode.Location = New System.Drawing.Point(8, 436)
        Me.dgBarcode.Size = New System.Drawing.Size(900, 220)
        Me.dgBarcode.AllowUserToAddRows = True
        Me.dgBarcode.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bar_id, Me.bar_barcode, Me.bar_quantita, Me.bar_data})
        Me.tabFornitori.Controls.Add(Me.dgBarcode)
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(8, 20)
        Me.Label7.Size = New System.Drawing.Size(240, 20)
        Me.Label7.Text = "Fornitore"
        Me.gbFornitore.Controls.Add(Me.Label7)
        '
        'txtFornitore
        '
        Me.txtFornitore.Name = "txtFornitore"
        Me.txtFornitore.Location = New System.Drawing.Point(258, 20)
        Me.txtFornitore.Size = New System.Drawing.Size(150, 22)
        Me.gbFornitore.Controls.Add(Me.txtFornitore)
        '
        'btnCercafornitore
        '
        Me.btnCercafornitore.Name = "btnCercafornitore"
        Me.btnCercafornitore.Location = New System.Drawing.Point(508, 20)
        Me.btnCercafornitore.Size = New System.Drawing.Size(130, 28)
        Me.btnCercafornitore.Text = "Cercafornitore"
        Me.gbFornitore.Controls.Add(Me.btnCercafornitore)
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(8, 50)
        Me.Label8.Size = New System.Drawing.Size(240, 20)
        Me.Label8.Text = "CodiceFornitore"
        Me.gbFornitore.Controls.Add(Me.Label8)
        '
        'txtCodiceFornitore
        '
        Me.txtCodiceFornitore.Name = "txtCodiceFornitore"
        Me.txtCodiceFornitore.Location = New System.Drawing.Point(258, 50)
        Me.txtCodiceFornitore.Size = New System.Drawing.Size(150, 22)
        Me.gbFornitore.Controls.Add(Me.txtCodiceFornitore)
        '
        'tabAnagrafica
        '
        Me.tabAnagrafica.Name = "tabAnagrafica"
        Me.tabAnagrafica.Text = "Anagrafica"
        Me.tabAnagrafica.AutoScroll = True
        Me.tabArticolo.Controls.Add(Me.tabAnagrafica)
        '
        'tabMenuDelGiorno
        '
        Me.tabMenuDelGiorno.Name = "tabMenuDelGiorno"
        Me.tabMenuDelGiorno.Text = "MenuDelGiorno"
        Me.tabMenuDelGiorno.AutoScroll = True
        Me.tabArticolo.Controls.Add(Me.tabMenuDelGiorno)
        '
        'tabMovimentiArticolo
        '
        Me.tabMovimentiArticolo.Name = "tabMovimentiArticolo"
        Me.tabMovimentiArticolo.Text = "MovimentiArticolo"
        Me.tabMovimentiArticolo.AutoScroll = True
        Me.tabArticolo.Controls.Add(Me.tabMovimentiArticolo)
        '
        'tabDistintaBase
        '
        Me.tabDistintaBase.Name = "tabDistintaBase"
        Me.tabDistintaBase.Text = "DistintaBase"
        Me.tabDistintaBase.AutoScroll = True
        Me.tabArticolo.Controls.Add(Me.tabDistintaBase)
        '
        'tabFornitori
        '
        Me.tabFornitori.Name = "tabFornitori"
        Me.tabFornitori.Text = "Fornitori"
        Me.tabFornitori.AutoScroll = True
        Me.tabArticolo.Controls.Add(Me.tabFornitori)
        '
        'tabArticolo
        '
        Me.tabArticolo.Name = "tabArticolo"
        Me.tabArticolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.tabArticolo)
        '
        'pnlTop
        '
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(1000, 110)
        Me.Controls.Add(Me.pnlTop)
        Me.MenuImgScelta.Name = "MenuImgScelta"
        Me.MenuImgScelta.HeaderText = "MenuImgScelta"
        Me.MenuImgEdit.Name = "MenuImgEdit"
        Me.MenuImgEdit.HeaderText = "MenuImgEdit"
        Me.MenuId_sys.Name = "MenuId_sys"
        Me.MenuId_sys.HeaderText = "MenuId_sys"
        Me.MenuId_art.Name = "MenuId_art"
        Me.MenuId_art.HeaderText = "MenuId_art"
        Me.MenuGruppo.Name = "MenuGruppo"
        Me.MenuGruppo.HeaderText = "MenuGruppo"
        Me.MenuCategoria.Name = "MenuCategoria"
        Me.MenuCategoria.HeaderText = "MenuCategoria"
        Me.MenuArticolo.Name = "MenuArticolo"
        Me.MenuArticolo.HeaderText = "MenuArticolo"
        Me.MenuDescrizione.Name = "MenuDescrizione"
        Me.MenuDescrizione.HeaderText = "MenuDescrizione"
        Me.MenuPrezzoArticolo.Name = "MenuPrezzoArticolo"
        Me.MenuPrezzoArticolo.HeaderText = "MenuPrezzoArticolo"
        Me.MenuPrezzo.Name = "MenuPrezzo"
        Me.MenuPrezzo.HeaderText = "MenuPrezzo"
        Me.MenuTurno.Name = "MenuTurno"
        Me.MenuTurno.HeaderText = "MenuTurno"
        Me.MenuTurnoStampa.Name = "MenuTurnoStampa"
        Me.MenuTurnoStampa.HeaderText = "MenuTurnoStampa"
        Me.MenuFacoltativo.Name = "MenuFacoltativo"
        Me.MenuFacoltativo.HeaderText = "MenuFacoltativo"
        Me.MenuNota.Name = "MenuNota"
        Me.MenuNota.HeaderText = "MenuNota"
        Me.imgScelta.Name = "imgScelta"
        Me.imgScelta.HeaderText = "imgScelta"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.HeaderText = "id_sys"
        Me.id_art.Name = "id_art"
        Me.id_art.HeaderText = "id_art"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Um.Name = "Um"
        Me.Um.HeaderText = "Um"
        Me.PrezzoMeno.Name = "PrezzoMeno"
        Me.PrezzoMeno.HeaderText = "PrezzoMeno"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.HeaderText = "Prezzo"
        Me.Cassa.Name = "Cassa"
        Me.Cassa.HeaderText = "Cassa"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.HeaderText = "Quantita"
        Me.id_var.Name = "id_var"
        Me.id_var.HeaderText = "id_var"
        Me.Codice.Name = "Codice"
        Me.Codice.HeaderText = "Codice"
        Me.TipoVariante.Name = "TipoVariante"
        Me.TipoVariante.Items.AddRange(New Object() {"", "+/-", "+", "-", "Nota", "Formato"})
        Me.TipoVariante.HeaderText = "TipoVariante"
        Me.Variante.Name = "Variante"
        Me.Variante.HeaderText = "Variante"
        Me.PrezzoVariante.Name = "PrezzoVariante"
        Me.PrezzoVariante.HeaderText = "PrezzoVariante"
        Me.Prezzo_meno.Name = "Prezzo_meno"
        Me.Prezzo_meno.HeaderText = "Prezzo_meno"
        Me.bar_id.Name = "bar_id"
        Me.bar_id.HeaderText = "bar_id"
        Me.bar_barcode.Name = "bar_barcode"
        Me.bar_barcode.HeaderText = "bar_barcode"
        Me.bar_quantita.Name = "bar_quantita"
        Me.bar_quantita.HeaderText = "bar_quantita"
        Me.bar_data.Name = "bar_data"
        Me.bar_data.HeaderText = "bar_data"
        Me.for_id.Name = "for_id"
        Me.for_id.HeaderText = "for_id"
        Me.for_barcode.Name = "for_barcode"
        Me.for_barcode.HeaderText = "for_barcode"
        Me.QuantitaF.Name = "QuantitaF"
        Me.QuantitaF.HeaderText = "QuantitaF"
        Me.for_anagrafica.Name = "for_anagrafica"
        Me.for_anagrafica.HeaderText = "for_anagrafica"
        Me.for_data.Name = "for_data"
        Me.for_data.HeaderText = "for_data"
        Me.for_prezzo.Name = "for_prezzo"
        Me.for_prezzo.HeaderText = "for_prezzo"
        Me.id_mov.Name = "id_mov"
        Me.id_mov.HeaderText = "id_mov"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.HeaderText = "Tipo"
        Me.Movimento.Name = "Movimento"
        Me.Movimento.HeaderText = "Movimento"
        Me.Note.Name = "Note"
        Me.Note.HeaderText = "Note"
        Me.Data.Name = "Data"
        Me.Data.HeaderText = "Data"
        Me.PrezzoA.Name = "PrezzoA"
        Me.PrezzoA.HeaderText = "PrezzoA"
        Me.PrezzoV.Name = "PrezzoV"
        Me.PrezzoV.HeaderText = "PrezzoV"
        Me.ImportoV.Name = "ImportoV"
        Me.ImportoV.HeaderText = "ImportoV"
        Me.mov_um.Name = "mov_um"
        Me.mov_um.HeaderText = "mov_um"
        Me.QuantitaMagazzino.Name = "QuantitaMagazzino"
        Me.QuantitaMagazzino.HeaderText = "QuantitaMagazzino"
        Me.tTimer.Interval = 1000
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 760)
        Me.KeyPreview = True
        Me.Name = "frmArticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Text = "Articoli"
        Me.ResumeLayout(False)
    End Sub
End Class
