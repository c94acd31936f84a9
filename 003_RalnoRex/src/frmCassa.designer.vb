Partial Class frmCassa
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCassa))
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
        Me.mnuPreconto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPrecontoAnnulla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrecontoChiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuImpostaSfondo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpostaImmagine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPosizionaPreferiti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPosizionaArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnnullaImmagine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNuovoArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGestioneArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModificaArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuGiorno = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSincronizza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuGiornoStampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuGiornoNewsletter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbilitaArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisabilitaArticolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbilitaOrdineCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDisabilitaOrdineCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuChiudiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.cSerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.cSerialPortBarcode = New System.IO.Ports.SerialPort(Me.components)
        Me.lblTotaleIncassato = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblUtente = New System.Windows.Forms.Label()
        Me.btnTavoli = New System.Windows.Forms.Button()
        Me.btnViewOrder = New System.Windows.Forms.Button()
        Me.btnNuovaCassa = New System.Windows.Forms.Button()
        Me.lblTavolo = New System.Windows.Forms.Label()
        Me.btnAnnullaComanda = New System.Windows.Forms.Button()
        Me.btnUltimaScontrino = New System.Windows.Forms.Button()
        Me.btnChiudiUp = New System.Windows.Forms.Button()
        Me.tTimerFirstOpen = New System.Windows.Forms.Timer(Me.components)
        Me.mnuGridOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSpostaArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEliminaArticoli = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnInviraTurnoSingolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCambiaTurno = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChiusiMenu2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.flpVarianti = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgArticoli = New System.Windows.Forms.DataGridView()
        Me.tTimerInfo = New System.Windows.Forms.Timer(Me.components)
        Me.pnlConto = New RalnoRex.PanelButton()
        Me.lblPezzi = New System.Windows.Forms.Label()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.picInfoLogo = New System.Windows.Forms.PictureBox()
        Me.lblInfoText = New System.Windows.Forms.Label()
        Me.lblInfoOra = New System.Windows.Forms.Label()
        Me.lblInfoData = New System.Windows.Forms.Label()
        Me.pnlSottoconti = New RalnoRex.PanelButton()
        Me.btnPostazione6 = New System.Windows.Forms.Button()
        Me.btnPostazione5 = New System.Windows.Forms.Button()
        Me.btnPostazione4 = New System.Windows.Forms.Button()
        Me.btnPostazione3 = New System.Windows.Forms.Button()
        Me.btnPostazione2 = New System.Windows.Forms.Button()
        Me.btnPostazione1 = New System.Windows.Forms.Button()
        Me.btnAttivaPagamento = New System.Windows.Forms.Button()
        Me.btnTurno1 = New System.Windows.Forms.Button()
        Me.dgArticoliOrdinati = New System.Windows.Forms.DataGridView()
        Me.id_sys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Variante = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QntRichiesta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_rep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RepartoFiscale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuGiorno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Turno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataComanda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantitaSelezionate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HasVariante = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.stato_comanda = New System.Windows.Forms.DataGridViewImageColumn()
        Me.id_for = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Posto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTurno2 = New System.Windows.Forms.Button()
        Me.pnlTastiera = New System.Windows.Forms.Panel()
        Me.lblCodiceLotteria = New System.Windows.Forms.Label()
        Me.btnQuatitaMeno = New System.Windows.Forms.Button()
        Me.btnQuantitàPiù = New System.Windows.Forms.Button()
        Me.btnTastieraShow = New System.Windows.Forms.Button()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btn09 = New System.Windows.Forms.Button()
        Me.btn08 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btn07 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnRowUp = New System.Windows.Forms.Button()
        Me.btnRowDown = New System.Windows.Forms.Button()
        Me.btn06 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btn05 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnPercentuale = New System.Windows.Forms.Button()
        Me.btnPer = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnPunto = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnTurno4 = New System.Windows.Forms.Button()
        Me.lblUltimoScontrino = New System.Windows.Forms.Label()
        Me.btnTurno3 = New System.Windows.Forms.Button()
        Me.btnTurno6 = New System.Windows.Forms.Button()
        Me.btnTurno5 = New System.Windows.Forms.Button()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.pnlCategorie = New RalnoRex.PanelButton()
        Me.cmbTipoPagamento = New System.Windows.Forms.ComboBox()
        Me.btnCatUp = New System.Windows.Forms.Button()
        Me.btnCatDown = New System.Windows.Forms.Button()
        Me.dgCategorie = New System.Windows.Forms.DataGridView()
        Me.id_cat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_sca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_sca2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New RalnoRex.PanelButton()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.btnMaggiorazione = New System.Windows.Forms.Button()
        Me.btnSconto = New System.Windows.Forms.Button()
        Me.btnStampaScontrino = New System.Windows.Forms.Button()
        Me.btnPagamenti = New System.Windows.Forms.Button()
        Me.btnVariantiPiu = New System.Windows.Forms.Button()
        Me.btnPageAvanti = New System.Windows.Forms.Button()
        Me.btnVariantiMeno = New System.Windows.Forms.Button()
        Me.btnPageDietro = New System.Windows.Forms.Button()
        Me.btnStampaFattura = New System.Windows.Forms.Button()
        Me.btnVoucherDigitale = New System.Windows.Forms.Button()
        Me.btnVariantiNote = New System.Windows.Forms.Button()
        Me.btnFidelityCard = New System.Windows.Forms.Button()
        Me.btnMezzaPorzione = New System.Windows.Forms.Button()
        Me.btnRistampaReparti = New System.Windows.Forms.Button()
        Me.btnListino = New System.Windows.Forms.Button()
        Me.btnStampaTraining = New System.Windows.Forms.Button()
        Me.btnNotaLibera = New System.Windows.Forms.Button()
        Me.btnStampaPreconto = New System.Windows.Forms.Button()
        Me.btnInviaComanda = New System.Windows.Forms.Button()
        Me.btnDivisioneConti = New System.Windows.Forms.Button()
        Me.btnRicercaArticoli = New System.Windows.Forms.Button()
        Me.btnMovimenti = New System.Windows.Forms.Button()
        Me.btnApriCassetto = New System.Windows.Forms.Button()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.lblCercar = New System.Windows.Forms.Label()
        Me.mnuPreconto.SuspendLayout()
        Me.mnuGrid.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.mnuGridOrder.SuspendLayout()
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConto.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        CType(Me.picInfoLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSottoconti.SuspendLayout()
        CType(Me.dgArticoliOrdinati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTastiera.SuspendLayout()
        Me.pnlCategorie.SuspendLayout()
        CType(Me.dgCategorie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPreconto
        '
        Me.mnuPreconto.BackColor = System.Drawing.Color.White
        Me.mnuPreconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuPreconto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPreconto.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuPreconto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrecontoAnnulla, Me.mnuPrecontoChiudi})
        Me.mnuPreconto.Name = "mnuGrid"
        Me.mnuPreconto.Size = New System.Drawing.Size(179, 64)
        '
        'mnuPrecontoAnnulla
        '
        Me.mnuPrecontoAnnulla.Image = CType(resources.GetObject("mnuPrecontoAnnulla.Image"), System.Drawing.Image)
        Me.mnuPrecontoAnnulla.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrecontoAnnulla.Name = "mnuPrecontoAnnulla"
        Me.mnuPrecontoAnnulla.Size = New System.Drawing.Size(178, 30)
        Me.mnuPrecontoAnnulla.Text = "&Annulla Preconto"
        '
        'mnuPrecontoChiudi
        '
        Me.mnuPrecontoChiudi.Image = CType(resources.GetObject("mnuPrecontoChiudi.Image"), System.Drawing.Image)
        Me.mnuPrecontoChiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuPrecontoChiudi.Name = "mnuPrecontoChiudi"
        Me.mnuPrecontoChiudi.Size = New System.Drawing.Size(178, 30)
        Me.mnuPrecontoChiudi.Text = "&Chiudi Menù"
        '
        'mnuGrid
        '
        Me.mnuGrid.BackColor = System.Drawing.Color.White
        Me.mnuGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuGrid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGrid.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImpostaSfondo, Me.mnuImpostaImmagine, Me.mnuPosizionaPreferiti, Me.mnuPosizionaArticoli, Me.mnuAnnullaImmagine, Me.mnuSep1, Me.mnuNuovoArticolo, Me.mnuGestioneArticolo, Me.mnuModificaArticolo, Me.mnuMenuGiorno, Me.mnuInfoArticolo, Me.mnuSep2, Me.mnuAbilitaArticolo, Me.mnuDisabilitaArticolo, Me.mnuSep3, Me.mnuAbilitaOrdineCliente, Me.mnuDisabilitaOrdineCliente, Me.ToolStripSeparator1, Me.mnuChiudiMenu})
        Me.mnuGrid.Name = "mnuGrid"
        Me.mnuGrid.Size = New System.Drawing.Size(213, 478)
        '
        'mnuImpostaSfondo
        '
        Me.mnuImpostaSfondo.Image = CType(resources.GetObject("mnuImpostaSfondo.Image"), System.Drawing.Image)
        Me.mnuImpostaSfondo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuImpostaSfondo.Name = "mnuImpostaSfondo"
        Me.mnuImpostaSfondo.Size = New System.Drawing.Size(212, 30)
        Me.mnuImpostaSfondo.Text = "Imposta &Sfondo"
        '
        'mnuImpostaImmagine
        '
        Me.mnuImpostaImmagine.Image = CType(resources.GetObject("mnuImpostaImmagine.Image"), System.Drawing.Image)
        Me.mnuImpostaImmagine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuImpostaImmagine.Name = "mnuImpostaImmagine"
        Me.mnuImpostaImmagine.Size = New System.Drawing.Size(212, 30)
        Me.mnuImpostaImmagine.Text = "Imposta &Immagine"
        '
        'mnuPosizionaPreferiti
        '
        Me.mnuPosizionaPreferiti.Image = CType(resources.GetObject("mnuPosizionaPreferiti.Image"), System.Drawing.Image)
        Me.mnuPosizionaPreferiti.Name = "mnuPosizionaPreferiti"
        Me.mnuPosizionaPreferiti.Size = New System.Drawing.Size(212, 30)
        Me.mnuPosizionaPreferiti.Text = "Posiziona &Preferiti"
        '
        'mnuPosizionaArticoli
        '
        Me.mnuPosizionaArticoli.Image = CType(resources.GetObject("mnuPosizionaArticoli.Image"), System.Drawing.Image)
        Me.mnuPosizionaArticoli.Name = "mnuPosizionaArticoli"
        Me.mnuPosizionaArticoli.Size = New System.Drawing.Size(212, 30)
        Me.mnuPosizionaArticoli.Text = "Posiziona &Articoli"
        '
        'mnuAnnullaImmagine
        '
        Me.mnuAnnullaImmagine.Image = CType(resources.GetObject("mnuAnnullaImmagine.Image"), System.Drawing.Image)
        Me.mnuAnnullaImmagine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuAnnullaImmagine.Name = "mnuAnnullaImmagine"
        Me.mnuAnnullaImmagine.Size = New System.Drawing.Size(212, 30)
        Me.mnuAnnullaImmagine.Text = "&Annulla Grafica"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(209, 6)
        '
        'mnuNuovoArticolo
        '
        Me.mnuNuovoArticolo.Image = CType(resources.GetObject("mnuNuovoArticolo.Image"), System.Drawing.Image)
        Me.mnuNuovoArticolo.Name = "mnuNuovoArticolo"
        Me.mnuNuovoArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuNuovoArticolo.Text = "&Nuovo Articolo"
        '
        'mnuGestioneArticolo
        '
        Me.mnuGestioneArticolo.Image = CType(resources.GetObject("mnuGestioneArticolo.Image"), System.Drawing.Image)
        Me.mnuGestioneArticolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuGestioneArticolo.Name = "mnuGestioneArticolo"
        Me.mnuGestioneArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuGestioneArticolo.Text = "&Gestione Articolo"
        '
        'mnuModificaArticolo
        '
        Me.mnuModificaArticolo.Image = CType(resources.GetObject("mnuModificaArticolo.Image"), System.Drawing.Image)
        Me.mnuModificaArticolo.Name = "mnuModificaArticolo"
        Me.mnuModificaArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuModificaArticolo.Text = "&Modifica Articolo"
        '
        'mnuMenuGiorno
        '
        Me.mnuMenuGiorno.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSincronizza, Me.mnuMenuGiornoStampa, Me.mnuMenuGiornoNewsletter})
        Me.mnuMenuGiorno.Image = CType(resources.GetObject("mnuMenuGiorno.Image"), System.Drawing.Image)
        Me.mnuMenuGiorno.Name = "mnuMenuGiorno"
        Me.mnuMenuGiorno.Size = New System.Drawing.Size(212, 30)
        Me.mnuMenuGiorno.Text = "Menù del &Giorno"
        '
        'mnuSincronizza
        '
        Me.mnuSincronizza.Image = CType(resources.GetObject("mnuSincronizza.Image"), System.Drawing.Image)
        Me.mnuSincronizza.Name = "mnuSincronizza"
        Me.mnuSincronizza.Size = New System.Drawing.Size(174, 30)
        Me.mnuSincronizza.Text = "&Sincronizza"
        '
        'mnuMenuGiornoStampa
        '
        Me.mnuMenuGiornoStampa.Image = CType(resources.GetObject("mnuMenuGiornoStampa.Image"), System.Drawing.Image)
        Me.mnuMenuGiornoStampa.Name = "mnuMenuGiornoStampa"
        Me.mnuMenuGiornoStampa.Size = New System.Drawing.Size(174, 30)
        Me.mnuMenuGiornoStampa.Text = "&Stampa"
        '
        'mnuMenuGiornoNewsletter
        '
        Me.mnuMenuGiornoNewsletter.Image = CType(resources.GetObject("mnuMenuGiornoNewsletter.Image"), System.Drawing.Image)
        Me.mnuMenuGiornoNewsletter.Name = "mnuMenuGiornoNewsletter"
        Me.mnuMenuGiornoNewsletter.Size = New System.Drawing.Size(174, 30)
        Me.mnuMenuGiornoNewsletter.Text = "&Invia Newsletter"
        '
        'mnuInfoArticolo
        '
        Me.mnuInfoArticolo.Image = CType(resources.GetObject("mnuInfoArticolo.Image"), System.Drawing.Image)
        Me.mnuInfoArticolo.Name = "mnuInfoArticolo"
        Me.mnuInfoArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuInfoArticolo.Text = "&Info Articolo"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(209, 6)
        '
        'mnuAbilitaArticolo
        '
        Me.mnuAbilitaArticolo.Image = CType(resources.GetObject("mnuAbilitaArticolo.Image"), System.Drawing.Image)
        Me.mnuAbilitaArticolo.Name = "mnuAbilitaArticolo"
        Me.mnuAbilitaArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuAbilitaArticolo.Text = "&Abilita Articolo"
        '
        'mnuDisabilitaArticolo
        '
        Me.mnuDisabilitaArticolo.Image = CType(resources.GetObject("mnuDisabilitaArticolo.Image"), System.Drawing.Image)
        Me.mnuDisabilitaArticolo.Name = "mnuDisabilitaArticolo"
        Me.mnuDisabilitaArticolo.Size = New System.Drawing.Size(212, 30)
        Me.mnuDisabilitaArticolo.Text = "&Disabita Articolo"
        '
        'mnuSep3
        '
        Me.mnuSep3.Name = "mnuSep3"
        Me.mnuSep3.Size = New System.Drawing.Size(209, 6)
        '
        'mnuAbilitaOrdineCliente
        '
        Me.mnuAbilitaOrdineCliente.Image = CType(resources.GetObject("mnuAbilitaOrdineCliente.Image"), System.Drawing.Image)
        Me.mnuAbilitaOrdineCliente.Name = "mnuAbilitaOrdineCliente"
        Me.mnuAbilitaOrdineCliente.Size = New System.Drawing.Size(212, 30)
        Me.mnuAbilitaOrdineCliente.Text = "&Abilita Ordine Cliente"
        '
        'mnuDisabilitaOrdineCliente
        '
        Me.mnuDisabilitaOrdineCliente.Image = CType(resources.GetObject("mnuDisabilitaOrdineCliente.Image"), System.Drawing.Image)
        Me.mnuDisabilitaOrdineCliente.Name = "mnuDisabilitaOrdineCliente"
        Me.mnuDisabilitaOrdineCliente.Size = New System.Drawing.Size(212, 30)
        Me.mnuDisabilitaOrdineCliente.Text = "&Disabita Ordine Cliente"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'mnuChiudiMenu
        '
        Me.mnuChiudiMenu.Image = CType(resources.GetObject("mnuChiudiMenu.Image"), System.Drawing.Image)
        Me.mnuChiudiMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuChiudiMenu.Name = "mnuChiudiMenu"
        Me.mnuChiudiMenu.Size = New System.Drawing.Size(212, 30)
        Me.mnuChiudiMenu.Text = "&Chiudi menù"
        '
        'cSerialPortBarcode
        '
        Me.cSerialPortBarcode.PortName = "COM2"
        Me.cSerialPortBarcode.ReadBufferSize = 8192
        '
        'lblTotaleIncassato
        '
        Me.lblTotaleIncassato.BackColor = System.Drawing.Color.Black
        Me.lblTotaleIncassato.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotaleIncassato.ForeColor = System.Drawing.Color.Black
        Me.lblTotaleIncassato.Location = New System.Drawing.Point(60, 20)
        Me.lblTotaleIncassato.Name = "lblTotaleIncassato"
        Me.lblTotaleIncassato.Size = New System.Drawing.Size(160, 20)
        Me.lblTotaleIncassato.TabIndex = 5
        Me.lblTotaleIncassato.Text = "0,00"
        Me.lblTotaleIncassato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblUtente)
        Me.pnlTop.Controls.Add(Me.btnTavoli)
        Me.pnlTop.Controls.Add(Me.btnViewOrder)
        Me.pnlTop.Controls.Add(Me.btnNuovaCassa)
        Me.pnlTop.Controls.Add(Me.lblTavolo)
        Me.pnlTop.Controls.Add(Me.btnAnnullaComanda)
        Me.pnlTop.Controls.Add(Me.btnUltimaScontrino)
        Me.pnlTop.Controls.Add(Me.btnChiudiUp)
        Me.pnlTop.Controls.Add(Me.lblTotaleIncassato)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(5)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 40)
        Me.pnlTop.TabIndex = 4
        '
        'lblUtente
        '
        Me.lblUtente.BackColor = System.Drawing.Color.Transparent
        Me.lblUtente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtente.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblUtente.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUtente.ForeColor = System.Drawing.Color.Black
        Me.lblUtente.Location = New System.Drawing.Point(431, 0)
        Me.lblUtente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUtente.Name = "lblUtente"
        Me.lblUtente.Size = New System.Drawing.Size(293, 40)
        Me.lblUtente.TabIndex = 43
        Me.lblUtente.Text = "Utente"
        Me.lblUtente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTavoli
        '
        Me.btnTavoli.BackColor = System.Drawing.Color.Transparent
        Me.btnTavoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTavoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTavoli.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTavoli.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnTavoli.FlatAppearance.BorderSize = 0
        Me.btnTavoli.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnTavoli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnTavoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTavoli.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTavoli.Image = CType(resources.GetObject("btnTavoli.Image"), System.Drawing.Image)
        Me.btnTavoli.Location = New System.Drawing.Point(724, 0)
        Me.btnTavoli.Name = "btnTavoli"
        Me.btnTavoli.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnTavoli.Size = New System.Drawing.Size(50, 40)
        Me.btnTavoli.TabIndex = 42
        Me.btnTavoli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTavoli.UseVisualStyleBackColor = False
        '
        'btnViewOrder
        '
        Me.btnViewOrder.BackColor = System.Drawing.Color.Transparent
        Me.btnViewOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewOrder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnViewOrder.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnViewOrder.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnViewOrder.FlatAppearance.BorderSize = 0
        Me.btnViewOrder.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnViewOrder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnViewOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewOrder.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewOrder.Image = CType(resources.GetObject("btnViewOrder.Image"), System.Drawing.Image)
        Me.btnViewOrder.Location = New System.Drawing.Point(774, 0)
        Me.btnViewOrder.Name = "btnViewOrder"
        Me.btnViewOrder.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnViewOrder.Size = New System.Drawing.Size(50, 40)
        Me.btnViewOrder.TabIndex = 40
        Me.btnViewOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnViewOrder.UseVisualStyleBackColor = False
        '
        'btnNuovaCassa
        '
        Me.btnNuovaCassa.BackColor = System.Drawing.Color.Transparent
        Me.btnNuovaCassa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnNuovaCassa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNuovaCassa.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNuovaCassa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnNuovaCassa.FlatAppearance.BorderSize = 0
        Me.btnNuovaCassa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnNuovaCassa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnNuovaCassa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuovaCassa.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuovaCassa.Image = CType(resources.GetObject("btnNuovaCassa.Image"), System.Drawing.Image)
        Me.btnNuovaCassa.Location = New System.Drawing.Point(824, 0)
        Me.btnNuovaCassa.Name = "btnNuovaCassa"
        Me.btnNuovaCassa.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnNuovaCassa.Size = New System.Drawing.Size(50, 40)
        Me.btnNuovaCassa.TabIndex = 38
        Me.btnNuovaCassa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNuovaCassa.UseVisualStyleBackColor = False
        '
        'lblTavolo
        '
        Me.lblTavolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTavolo.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTavolo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTavolo.ForeColor = System.Drawing.Color.Black
        Me.lblTavolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTavolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTavolo.Name = "lblTavolo"
        Me.lblTavolo.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblTavolo.Size = New System.Drawing.Size(586, 40)
        Me.lblTavolo.TabIndex = 33
        Me.lblTavolo.Text = "CASSA"
        Me.lblTavolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAnnullaComanda
        '
        Me.btnAnnullaComanda.BackColor = System.Drawing.Color.Transparent
        Me.btnAnnullaComanda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAnnullaComanda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAnnullaComanda.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAnnullaComanda.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnAnnullaComanda.FlatAppearance.BorderSize = 0
        Me.btnAnnullaComanda.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnAnnullaComanda.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnAnnullaComanda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnnullaComanda.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnullaComanda.Image = CType(resources.GetObject("btnAnnullaComanda.Image"), System.Drawing.Image)
        Me.btnAnnullaComanda.Location = New System.Drawing.Point(874, 0)
        Me.btnAnnullaComanda.Name = "btnAnnullaComanda"
        Me.btnAnnullaComanda.Size = New System.Drawing.Size(50, 40)
        Me.btnAnnullaComanda.TabIndex = 34
        Me.btnAnnullaComanda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnnullaComanda.UseVisualStyleBackColor = False
        '
        'btnUltimaScontrino
        '
        Me.btnUltimaScontrino.BackColor = System.Drawing.Color.Transparent
        Me.btnUltimaScontrino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUltimaScontrino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUltimaScontrino.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUltimaScontrino.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnUltimaScontrino.FlatAppearance.BorderSize = 0
        Me.btnUltimaScontrino.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnUltimaScontrino.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnUltimaScontrino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUltimaScontrino.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimaScontrino.Image = CType(resources.GetObject("btnUltimaScontrino.Image"), System.Drawing.Image)
        Me.btnUltimaScontrino.Location = New System.Drawing.Point(924, 0)
        Me.btnUltimaScontrino.Name = "btnUltimaScontrino"
        Me.btnUltimaScontrino.Size = New System.Drawing.Size(50, 40)
        Me.btnUltimaScontrino.TabIndex = 35
        Me.btnUltimaScontrino.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUltimaScontrino.UseVisualStyleBackColor = False
        '
        'btnChiudiUp
        '
        Me.btnChiudiUp.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudiUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudiUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudiUp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudiUp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudiUp.FlatAppearance.BorderSize = 0
        Me.btnChiudiUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnChiudiUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnChiudiUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudiUp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudiUp.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudiUp.Location = New System.Drawing.Point(974, 0)
        Me.btnChiudiUp.Name = "btnChiudiUp"
        Me.btnChiudiUp.Size = New System.Drawing.Size(50, 40)
        Me.btnChiudiUp.TabIndex = 26
        Me.btnChiudiUp.TabStop = False
        Me.btnChiudiUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudiUp.UseVisualStyleBackColor = False
        '
        'tTimerFirstOpen
        '
        Me.tTimerFirstOpen.Enabled = True
        Me.tTimerFirstOpen.Interval = 500
        '
        'mnuGridOrder
        '
        Me.mnuGridOrder.BackColor = System.Drawing.Color.White
        Me.mnuGridOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mnuGridOrder.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuGridOrder.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.mnuGridOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSpostaArticoli, Me.mnuEliminaArticoli, Me.btnInviraTurnoSingolo, Me.mnuCambiaTurno, Me.mnuChiusiMenu2})
        Me.mnuGridOrder.Name = "mnuGrid"
        Me.mnuGridOrder.Size = New System.Drawing.Size(194, 154)
        '
        'mnuSpostaArticoli
        '
        Me.mnuSpostaArticoli.Image = CType(resources.GetObject("mnuSpostaArticoli.Image"), System.Drawing.Image)
        Me.mnuSpostaArticoli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuSpostaArticoli.Name = "mnuSpostaArticoli"
        Me.mnuSpostaArticoli.Size = New System.Drawing.Size(193, 30)
        Me.mnuSpostaArticoli.Text = "&Sposta Articoli"
        '
        'mnuEliminaArticoli
        '
        Me.mnuEliminaArticoli.Image = CType(resources.GetObject("mnuEliminaArticoli.Image"), System.Drawing.Image)
        Me.mnuEliminaArticoli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEliminaArticoli.Name = "mnuEliminaArticoli"
        Me.mnuEliminaArticoli.Size = New System.Drawing.Size(193, 30)
        Me.mnuEliminaArticoli.Text = "&Elimina Articoli"
        '
        'btnInviraTurnoSingolo
        '
        Me.btnInviraTurnoSingolo.Image = CType(resources.GetObject("btnInviraTurnoSingolo.Image"), System.Drawing.Image)
        Me.btnInviraTurnoSingolo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnInviraTurnoSingolo.Name = "btnInviraTurnoSingolo"
        Me.btnInviraTurnoSingolo.Size = New System.Drawing.Size(193, 30)
        Me.btnInviraTurnoSingolo.Text = "&Invia Turno Singolo"
        '
        'mnuCambiaTurno
        '
        Me.mnuCambiaTurno.Enabled = False
        Me.mnuCambiaTurno.Image = CType(resources.GetObject("mnuCambiaTurno.Image"), System.Drawing.Image)
        Me.mnuCambiaTurno.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuCambiaTurno.Name = "mnuCambiaTurno"
        Me.mnuCambiaTurno.Size = New System.Drawing.Size(193, 30)
        Me.mnuCambiaTurno.Text = "&Cambia Turno"
        '
        'mnuChiusiMenu2
        '
        Me.mnuChiusiMenu2.Image = CType(resources.GetObject("mnuChiusiMenu2.Image"), System.Drawing.Image)
        Me.mnuChiusiMenu2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuChiusiMenu2.Name = "mnuChiusiMenu2"
        Me.mnuChiusiMenu2.Size = New System.Drawing.Size(193, 30)
        Me.mnuChiusiMenu2.Text = "&Chiudi Menù"
        '
        'flpVarianti
        '
        Me.flpVarianti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpVarianti.Location = New System.Drawing.Point(292, 628)
        Me.flpVarianti.Name = "flpVarianti"
        Me.flpVarianti.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.flpVarianti.Size = New System.Drawing.Size(485, 36)
        Me.flpVarianti.TabIndex = 25
        Me.flpVarianti.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 18
        '
        'dgArticoli
        '
        Me.dgArticoli.AllowUserToAddRows = False
        Me.dgArticoli.AllowUserToDeleteRows = False
        Me.dgArticoli.AllowUserToResizeColumns = False
        Me.dgArticoli.AllowUserToResizeRows = False
        Me.dgArticoli.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgArticoli.BackgroundColor = System.Drawing.Color.White
        Me.dgArticoli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgArticoli.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgArticoli.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgArticoli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgArticoli.ColumnHeadersVisible = False
        Me.dgArticoli.ContextMenuStrip = Me.mnuGrid
        Me.dgArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgArticoli.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgArticoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgArticoli.GridColor = System.Drawing.Color.Gainsboro
        Me.dgArticoli.Location = New System.Drawing.Point(292, 40)
        Me.dgArticoli.Margin = New System.Windows.Forms.Padding(0)
        Me.dgArticoli.MultiSelect = False
        Me.dgArticoli.Name = "dgArticoli"
        Me.dgArticoli.ReadOnly = True
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgArticoli.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgArticoli.RowHeadersVisible = False
        Me.dgArticoli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgArticoli.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgArticoli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgArticoli.ShowCellErrors = False
        Me.dgArticoli.ShowCellToolTips = False
        Me.dgArticoli.ShowEditingIcon = False
        Me.dgArticoli.ShowRowErrors = False
        Me.dgArticoli.Size = New System.Drawing.Size(485, 624)
        Me.dgArticoli.TabIndex = 2
        '
        'tTimerInfo
        '
        Me.tTimerInfo.Enabled = True
        Me.tTimerInfo.Interval = 1000
        '
        'pnlConto
        '
        Me.pnlConto.Controls.Add(Me.lblPezzi)
        Me.pnlConto.Controls.Add(Me.pnlInfo)
        Me.pnlConto.Controls.Add(Me.pnlSottoconti)
        Me.pnlConto.Controls.Add(Me.btnAttivaPagamento)
        Me.pnlConto.Controls.Add(Me.btnTurno1)
        Me.pnlConto.Controls.Add(Me.dgArticoliOrdinati)
        Me.pnlConto.Controls.Add(Me.btnTurno2)
        Me.pnlConto.Controls.Add(Me.pnlTastiera)
        Me.pnlConto.Controls.Add(Me.btnTurno4)
        Me.pnlConto.Controls.Add(Me.lblUltimoScontrino)
        Me.pnlConto.Controls.Add(Me.btnTurno3)
        Me.pnlConto.Controls.Add(Me.btnTurno6)
        Me.pnlConto.Controls.Add(Me.btnTurno5)
        Me.pnlConto.Controls.Add(Me.lblTotale)
        Me.pnlConto.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlConto.Location = New System.Drawing.Point(0, 40)
        Me.pnlConto.Name = "pnlConto"
        Me.pnlConto.Size = New System.Drawing.Size(292, 624)
        Me.pnlConto.TabIndex = 0
        '
        'lblPezzi
        '
        Me.lblPezzi.AutoSize = True
        Me.lblPezzi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblPezzi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPezzi.ForeColor = System.Drawing.Color.White
        Me.lblPezzi.Location = New System.Drawing.Point(6, 11)
        Me.lblPezzi.Name = "lblPezzi"
        Me.lblPezzi.Padding = New System.Windows.Forms.Padding(2)
        Me.lblPezzi.Size = New System.Drawing.Size(45, 18)
        Me.lblPezzi.TabIndex = 35
        Me.lblPezzi.Text = "Pz: 1"
        Me.lblPezzi.Visible = False
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlInfo.BackColor = System.Drawing.Color.White
        Me.pnlInfo.Controls.Add(Me.picInfoLogo)
        Me.pnlInfo.Controls.Add(Me.lblInfoText)
        Me.pnlInfo.Controls.Add(Me.lblInfoOra)
        Me.pnlInfo.Controls.Add(Me.lblInfoData)
        Me.pnlInfo.Location = New System.Drawing.Point(25, 127)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(242, 173)
        Me.pnlInfo.TabIndex = 34
        Me.pnlInfo.Visible = False
        '
        'picInfoLogo
        '
        Me.picInfoLogo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picInfoLogo.Image = My.Resources.Resources.icon_ralverix
        Me.picInfoLogo.Location = New System.Drawing.Point(91, 123)
        Me.picInfoLogo.Name = "picInfoLogo"
        Me.picInfoLogo.Size = New System.Drawing.Size(53, 50)
        Me.picInfoLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picInfoLogo.TabIndex = 3
        Me.picInfoLogo.TabStop = False
        '
        'lblInfoText
        '
        Me.lblInfoText.Font = New System.Drawing.Font("Tahoma", 12.75!)
        Me.lblInfoText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblInfoText.Location = New System.Drawing.Point(3, 81)
        Me.lblInfoText.Name = "lblInfoText"
        Me.lblInfoText.Size = New System.Drawing.Size(236, 30)
        Me.lblInfoText.TabIndex = 2
        Me.lblInfoText.Text = "Seleziona i tuoi prodotti"
        Me.lblInfoText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfoOra
        '
        Me.lblInfoOra.Font = New System.Drawing.Font("Tahoma", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoOra.ForeColor = System.Drawing.Color.Black
        Me.lblInfoOra.Location = New System.Drawing.Point(3, 31)
        Me.lblInfoOra.Name = "lblInfoOra"
        Me.lblInfoOra.Size = New System.Drawing.Size(236, 40)
        Me.lblInfoOra.TabIndex = 1
        Me.lblInfoOra.Text = "10:01"
        Me.lblInfoOra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfoData
        '
        Me.lblInfoData.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblInfoData.ForeColor = System.Drawing.Color.Black
        Me.lblInfoData.Location = New System.Drawing.Point(3, 2)
        Me.lblInfoData.Name = "lblInfoData"
        Me.lblInfoData.Size = New System.Drawing.Size(236, 30)
        Me.lblInfoData.TabIndex = 0
        Me.lblInfoData.Text = "23/10/24"
        Me.lblInfoData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSottoconti
        '
        Me.pnlSottoconti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSottoconti.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione6)
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione5)
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione4)
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione3)
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione2)
        Me.pnlSottoconti.Controls.Add(Me.btnPostazione1)
        Me.pnlSottoconti.Location = New System.Drawing.Point(0, 328)
        Me.pnlSottoconti.Name = "pnlSottoconti"
        Me.pnlSottoconti.Size = New System.Drawing.Size(292, 37)
        Me.pnlSottoconti.TabIndex = 33
        Me.pnlSottoconti.Visible = False
        '
        'btnPostazione6
        '
        Me.btnPostazione6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione6.BackColor = System.Drawing.Color.Beige
        Me.btnPostazione6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione6.FlatAppearance.BorderSize = 0
        Me.btnPostazione6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione6.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione6.Location = New System.Drawing.Point(245, 7)
        Me.btnPostazione6.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione6.Name = "btnPostazione6"
        Me.btnPostazione6.Size = New System.Drawing.Size(42, 30)
        Me.btnPostazione6.TabIndex = 31
        Me.btnPostazione6.Text = "6P"
        Me.btnPostazione6.UseVisualStyleBackColor = False
        '
        'btnPostazione5
        '
        Me.btnPostazione5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione5.BackColor = System.Drawing.Color.Beige
        Me.btnPostazione5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione5.FlatAppearance.BorderSize = 0
        Me.btnPostazione5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione5.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione5.Location = New System.Drawing.Point(197, 7)
        Me.btnPostazione5.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione5.Name = "btnPostazione5"
        Me.btnPostazione5.Size = New System.Drawing.Size(42, 30)
        Me.btnPostazione5.TabIndex = 31
        Me.btnPostazione5.Text = "5P"
        Me.btnPostazione5.UseVisualStyleBackColor = False
        '
        'btnPostazione4
        '
        Me.btnPostazione4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione4.BackColor = System.Drawing.Color.Beige
        Me.btnPostazione4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione4.FlatAppearance.BorderSize = 0
        Me.btnPostazione4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione4.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione4.Location = New System.Drawing.Point(149, 7)
        Me.btnPostazione4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione4.Name = "btnPostazione4"
        Me.btnPostazione4.Size = New System.Drawing.Size(42, 30)
        Me.btnPostazione4.TabIndex = 31
        Me.btnPostazione4.Text = "4P"
        Me.btnPostazione4.UseVisualStyleBackColor = False
        '
        'btnPostazione3
        '
        Me.btnPostazione3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione3.BackColor = System.Drawing.Color.Beige
        Me.btnPostazione3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione3.FlatAppearance.BorderSize = 0
        Me.btnPostazione3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione3.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione3.Location = New System.Drawing.Point(101, 7)
        Me.btnPostazione3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione3.Name = "btnPostazione3"
        Me.btnPostazione3.Size = New System.Drawing.Size(42, 30)
        Me.btnPostazione3.TabIndex = 31
        Me.btnPostazione3.Text = "3P"
        Me.btnPostazione3.UseVisualStyleBackColor = False
        '
        'btnPostazione2
        '
        Me.btnPostazione2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione2.BackColor = System.Drawing.Color.Beige
        Me.btnPostazione2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione2.FlatAppearance.BorderSize = 0
        Me.btnPostazione2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione2.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione2.Location = New System.Drawing.Point(53, 7)
        Me.btnPostazione2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione2.Name = "btnPostazione2"
        Me.btnPostazione2.Size = New System.Drawing.Size(42, 30)
        Me.btnPostazione2.TabIndex = 31
        Me.btnPostazione2.Text = "2P"
        Me.btnPostazione2.UseVisualStyleBackColor = False
        '
        'btnPostazione1
        '
        Me.btnPostazione1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPostazione1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnPostazione1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostazione1.FlatAppearance.BorderSize = 0
        Me.btnPostazione1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostazione1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostazione1.ForeColor = System.Drawing.Color.Black
        Me.btnPostazione1.Location = New System.Drawing.Point(4, 7)
        Me.btnPostazione1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPostazione1.Name = "btnPostazione1"
        Me.btnPostazione1.Size = New System.Drawing.Size(43, 30)
        Me.btnPostazione1.TabIndex = 31
        Me.btnPostazione1.Text = "1P"
        Me.btnPostazione1.UseVisualStyleBackColor = False
        '
        'btnAttivaPagamento
        '
        Me.btnAttivaPagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAttivaPagamento.BackgroundImage = CType(resources.GetObject("btnAttivaPagamento.BackgroundImage"), System.Drawing.Image)
        Me.btnAttivaPagamento.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAttivaPagamento.FlatAppearance.BorderSize = 0
        Me.btnAttivaPagamento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAttivaPagamento.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttivaPagamento.ForeColor = System.Drawing.Color.Black
        Me.btnAttivaPagamento.Location = New System.Drawing.Point(240, 2)
        Me.btnAttivaPagamento.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAttivaPagamento.Name = "btnAttivaPagamento"
        Me.btnAttivaPagamento.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.btnAttivaPagamento.Size = New System.Drawing.Size(51, 40)
        Me.btnAttivaPagamento.TabIndex = 26
        Me.btnAttivaPagamento.UseVisualStyleBackColor = False
        '
        'btnTurno1
        '
        Me.btnTurno1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnTurno1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno1.FlatAppearance.BorderSize = 0
        Me.btnTurno1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTurno1.ForeColor = System.Drawing.Color.Black
        Me.btnTurno1.Location = New System.Drawing.Point(5, 62)
        Me.btnTurno1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno1.Name = "btnTurno1"
        Me.btnTurno1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnTurno1.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno1.TabIndex = 30
        Me.btnTurno1.Text = "1T"
        Me.btnTurno1.UseVisualStyleBackColor = False
        '
        'dgArticoliOrdinati
        '
        Me.dgArticoliOrdinati.AllowUserToAddRows = False
        Me.dgArticoliOrdinati.AllowUserToDeleteRows = False
        Me.dgArticoliOrdinati.AllowUserToResizeColumns = False
        Me.dgArticoliOrdinati.AllowUserToResizeRows = False
        Me.dgArticoliOrdinati.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgArticoliOrdinati.BackgroundColor = System.Drawing.Color.White
        Me.dgArticoliOrdinati.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgArticoliOrdinati.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgArticoliOrdinati.ColumnHeadersVisible = False
        Me.dgArticoliOrdinati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sys, Me.id_art, Me.Quantita, Me.Articolo, Me.Prezzo, Me.Importo, Me.Variante, Me.Note, Me.QntRichiesta, Me.id_rep, Me.RepartoFiscale, Me.MenuGiorno, Me.Turno, Me.DataComanda, Me.QuantitaSelezionate, Me.HasVariante, Me.stato_comanda, Me.id_for, Me.Posto})
        Me.dgArticoliOrdinati.ContextMenuStrip = Me.mnuGridOrder
        Me.dgArticoliOrdinati.GridColor = System.Drawing.Color.Gainsboro
        Me.dgArticoliOrdinati.Location = New System.Drawing.Point(0, 92)
        Me.dgArticoliOrdinati.Margin = New System.Windows.Forms.Padding(0)
        Me.dgArticoliOrdinati.MultiSelect = False
        Me.dgArticoliOrdinati.Name = "dgArticoliOrdinati"
        Me.dgArticoliOrdinati.ReadOnly = True
        Me.dgArticoliOrdinati.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgArticoliOrdinati.RowHeadersVisible = False
        Me.dgArticoliOrdinati.RowHeadersWidth = 22
        Me.dgArticoliOrdinati.RowTemplate.Height = 32
        Me.dgArticoliOrdinati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgArticoliOrdinati.ShowCellErrors = False
        Me.dgArticoliOrdinati.ShowCellToolTips = False
        Me.dgArticoliOrdinati.ShowEditingIcon = False
        Me.dgArticoliOrdinati.ShowRowErrors = False
        Me.dgArticoliOrdinati.Size = New System.Drawing.Size(292, 273)
        Me.dgArticoliOrdinati.TabIndex = 19
        '
        'id_sys
        '
        Me.id_sys.HeaderText = "id_sys"
        Me.id_sys.Name = "id_sys"
        Me.id_sys.ReadOnly = True
        Me.id_sys.Visible = False
        Me.id_sys.Width = 40
        '
        'id_art
        '
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.id_art.DefaultCellStyle = DataGridViewCellStyle3
        Me.id_art.HeaderText = "id_art"
        Me.id_art.Name = "id_art"
        Me.id_art.ReadOnly = True
        Me.id_art.Visible = False
        Me.id_art.Width = 40
        '
        'Quantita
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Quantita.DefaultCellStyle = DataGridViewCellStyle4
        Me.Quantita.FillWeight = 32.1334!
        Me.Quantita.HeaderText = "Quantita"
        Me.Quantita.Name = "Quantita"
        Me.Quantita.ReadOnly = True
        Me.Quantita.Width = 30
        '
        'Articolo
        '
        Me.Articolo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Articolo.DefaultCellStyle = DataGridViewCellStyle5
        Me.Articolo.FillWeight = 203.7067!
        Me.Articolo.HeaderText = "Articolo"
        Me.Articolo.Name = "Articolo"
        Me.Articolo.ReadOnly = True
        '
        'Prezzo
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Prezzo.DefaultCellStyle = DataGridViewCellStyle6
        Me.Prezzo.HeaderText = "Prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.ReadOnly = True
        Me.Prezzo.Visible = False
        Me.Prezzo.Width = 40
        '
        'Importo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(78, Byte), Integer))
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Importo.DefaultCellStyle = DataGridViewCellStyle7
        Me.Importo.FillWeight = 69.8211!
        Me.Importo.HeaderText = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.ReadOnly = True
        Me.Importo.Width = 55
        '
        'Variante
        '
        Me.Variante.HeaderText = "Variante"
        Me.Variante.Name = "Variante"
        Me.Variante.ReadOnly = True
        Me.Variante.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Variante.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Variante.Visible = False
        '
        'Note
        '
        Me.Note.HeaderText = "Note"
        Me.Note.Name = "Note"
        Me.Note.ReadOnly = True
        Me.Note.Visible = False
        '
        'QntRichiesta
        '
        DataGridViewCellStyle8.NullValue = "0"
        Me.QntRichiesta.DefaultCellStyle = DataGridViewCellStyle8
        Me.QntRichiesta.HeaderText = "QntRichiesta"
        Me.QntRichiesta.Name = "QntRichiesta"
        Me.QntRichiesta.ReadOnly = True
        Me.QntRichiesta.Visible = False
        Me.QntRichiesta.Width = 50
        '
        'id_rep
        '
        DataGridViewCellStyle9.NullValue = "0"
        Me.id_rep.DefaultCellStyle = DataGridViewCellStyle9
        Me.id_rep.HeaderText = "id_rep"
        Me.id_rep.Name = "id_rep"
        Me.id_rep.ReadOnly = True
        Me.id_rep.Visible = False
        Me.id_rep.Width = 49
        '
        'RepartoFiscale
        '
        DataGridViewCellStyle10.NullValue = "1"
        Me.RepartoFiscale.DefaultCellStyle = DataGridViewCellStyle10
        Me.RepartoFiscale.HeaderText = "RepartoFiscale"
        Me.RepartoFiscale.Name = "RepartoFiscale"
        Me.RepartoFiscale.ReadOnly = True
        Me.RepartoFiscale.Visible = False
        '
        'MenuGiorno
        '
        DataGridViewCellStyle11.NullValue = "0"
        Me.MenuGiorno.DefaultCellStyle = DataGridViewCellStyle11
        Me.MenuGiorno.HeaderText = "MenuGiorno"
        Me.MenuGiorno.Name = "MenuGiorno"
        Me.MenuGiorno.ReadOnly = True
        Me.MenuGiorno.Visible = False
        '
        'Turno
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.Turno.DefaultCellStyle = DataGridViewCellStyle12
        Me.Turno.HeaderText = "T"
        Me.Turno.Name = "Turno"
        Me.Turno.ReadOnly = True
        Me.Turno.Width = 28
        '
        'DataComanda
        '
        Me.DataComanda.HeaderText = "DataComanda"
        Me.DataComanda.Name = "DataComanda"
        Me.DataComanda.ReadOnly = True
        Me.DataComanda.Visible = False
        '
        'QuantitaSelezionate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantitaSelezionate.DefaultCellStyle = DataGridViewCellStyle13
        Me.QuantitaSelezionate.HeaderText = ""
        Me.QuantitaSelezionate.Name = "QuantitaSelezionate"
        Me.QuantitaSelezionate.ReadOnly = True
        Me.QuantitaSelezionate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QuantitaSelezionate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantitaSelezionate.Width = 25
        '
        'HasVariante
        '
        Me.HasVariante.HeaderText = "HasVariante"
        Me.HasVariante.Name = "HasVariante"
        Me.HasVariante.ReadOnly = True
        Me.HasVariante.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HasVariante.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.HasVariante.Visible = False
        Me.HasVariante.Width = 50
        '
        'stato_comanda
        '
        Me.stato_comanda.HeaderText = ""
        Me.stato_comanda.Image = CType(resources.GetObject("stato_comanda.Image"), System.Drawing.Image)
        Me.stato_comanda.Name = "stato_comanda"
        Me.stato_comanda.ReadOnly = True
        Me.stato_comanda.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.stato_comanda.Width = 16
        '
        'id_for
        '
        Me.id_for.HeaderText = "id_for"
        Me.id_for.Name = "id_for"
        Me.id_for.ReadOnly = True
        Me.id_for.Visible = False
        Me.id_for.Width = 40
        '
        'Posto
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Posto.DefaultCellStyle = DataGridViewCellStyle14
        Me.Posto.HeaderText = "P"
        Me.Posto.Name = "Posto"
        Me.Posto.ReadOnly = True
        Me.Posto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Posto.Visible = False
        Me.Posto.Width = 30
        '
        'btnTurno2
        '
        Me.btnTurno2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno2.BackColor = System.Drawing.Color.White
        Me.btnTurno2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno2.FlatAppearance.BorderSize = 0
        Me.btnTurno2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTurno2.ForeColor = System.Drawing.Color.Black
        Me.btnTurno2.Location = New System.Drawing.Point(53, 62)
        Me.btnTurno2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno2.Name = "btnTurno2"
        Me.btnTurno2.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno2.TabIndex = 30
        Me.btnTurno2.Text = "2T"
        Me.btnTurno2.UseVisualStyleBackColor = False
        '
        'pnlTastiera
        '
        Me.pnlTastiera.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTastiera.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlTastiera.Controls.Add(Me.lblCodiceLotteria)
        Me.pnlTastiera.Controls.Add(Me.btnQuatitaMeno)
        Me.pnlTastiera.Controls.Add(Me.btnQuantitàPiù)
        Me.pnlTastiera.Controls.Add(Me.btnTastieraShow)
        Me.pnlTastiera.Controls.Add(Me.txtDisplay)
        Me.pnlTastiera.Controls.Add(Me.Button11)
        Me.pnlTastiera.Controls.Add(Me.Button10)
        Me.pnlTastiera.Controls.Add(Me.btnCancel)
        Me.pnlTastiera.Controls.Add(Me.btn09)
        Me.pnlTastiera.Controls.Add(Me.btn08)
        Me.pnlTastiera.Controls.Add(Me.Button9)
        Me.pnlTastiera.Controls.Add(Me.btn07)
        Me.pnlTastiera.Controls.Add(Me.Button8)
        Me.pnlTastiera.Controls.Add(Me.btnRowUp)
        Me.pnlTastiera.Controls.Add(Me.btnRowDown)
        Me.pnlTastiera.Controls.Add(Me.btn06)
        Me.pnlTastiera.Controls.Add(Me.Button7)
        Me.pnlTastiera.Controls.Add(Me.btn05)
        Me.pnlTastiera.Controls.Add(Me.Button6)
        Me.pnlTastiera.Controls.Add(Me.btn04)
        Me.pnlTastiera.Controls.Add(Me.Button5)
        Me.pnlTastiera.Controls.Add(Me.btnOk)
        Me.pnlTastiera.Controls.Add(Me.Button4)
        Me.pnlTastiera.Controls.Add(Me.btnPercentuale)
        Me.pnlTastiera.Controls.Add(Me.btnPer)
        Me.pnlTastiera.Controls.Add(Me.Button3)
        Me.pnlTastiera.Controls.Add(Me.btnPunto)
        Me.pnlTastiera.Controls.Add(Me.Button2)
        Me.pnlTastiera.Controls.Add(Me.btn03)
        Me.pnlTastiera.Controls.Add(Me.Button1)
        Me.pnlTastiera.Controls.Add(Me.btn02)
        Me.pnlTastiera.Controls.Add(Me.btn01)
        Me.pnlTastiera.Controls.Add(Me.btn0)
        Me.pnlTastiera.Location = New System.Drawing.Point(0, 365)
        Me.pnlTastiera.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTastiera.Name = "pnlTastiera"
        Me.pnlTastiera.Size = New System.Drawing.Size(291, 260)
        Me.pnlTastiera.TabIndex = 27
        '
        'lblCodiceLotteria
        '
        Me.lblCodiceLotteria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCodiceLotteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblCodiceLotteria.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCodiceLotteria.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceLotteria.ForeColor = System.Drawing.Color.White
        Me.lblCodiceLotteria.Location = New System.Drawing.Point(0, 0)
        Me.lblCodiceLotteria.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCodiceLotteria.Name = "lblCodiceLotteria"
        Me.lblCodiceLotteria.Size = New System.Drawing.Size(291, 23)
        Me.lblCodiceLotteria.TabIndex = 32
        Me.lblCodiceLotteria.Text = "LOTTERIA DEGLI SCONTRINI"
        Me.lblCodiceLotteria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnQuatitaMeno
        '
        Me.btnQuatitaMeno.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnQuatitaMeno.BackgroundImage = CType(resources.GetObject("btnQuatitaMeno.BackgroundImage"), System.Drawing.Image)
        Me.btnQuatitaMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnQuatitaMeno.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnQuatitaMeno.FlatAppearance.BorderSize = 0
        Me.btnQuatitaMeno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuatitaMeno.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuatitaMeno.ForeColor = System.Drawing.Color.Black
        Me.btnQuatitaMeno.Location = New System.Drawing.Point(37, 22)
        Me.btnQuatitaMeno.Margin = New System.Windows.Forms.Padding(0)
        Me.btnQuatitaMeno.Name = "btnQuatitaMeno"
        Me.btnQuatitaMeno.Size = New System.Drawing.Size(36, 38)
        Me.btnQuatitaMeno.TabIndex = 22
        Me.btnQuatitaMeno.UseVisualStyleBackColor = False
        '
        'btnQuantitàPiù
        '
        Me.btnQuantitàPiù.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnQuantitàPiù.BackgroundImage = CType(resources.GetObject("btnQuantitàPiù.BackgroundImage"), System.Drawing.Image)
        Me.btnQuantitàPiù.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnQuantitàPiù.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnQuantitàPiù.FlatAppearance.BorderSize = 0
        Me.btnQuantitàPiù.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuantitàPiù.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuantitàPiù.ForeColor = System.Drawing.Color.Black
        Me.btnQuantitàPiù.Location = New System.Drawing.Point(1, 23)
        Me.btnQuantitàPiù.Margin = New System.Windows.Forms.Padding(0)
        Me.btnQuantitàPiù.Name = "btnQuantitàPiù"
        Me.btnQuantitàPiù.Size = New System.Drawing.Size(36, 37)
        Me.btnQuantitàPiù.TabIndex = 22
        Me.btnQuantitàPiù.UseVisualStyleBackColor = False
        '
        'btnTastieraShow
        '
        Me.btnTastieraShow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTastieraShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTastieraShow.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnTastieraShow.FlatAppearance.BorderSize = 0
        Me.btnTastieraShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTastieraShow.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTastieraShow.ForeColor = System.Drawing.Color.Black
        Me.btnTastieraShow.Image = CType(resources.GetObject("btnTastieraShow.Image"), System.Drawing.Image)
        Me.btnTastieraShow.Location = New System.Drawing.Point(73, 24)
        Me.btnTastieraShow.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTastieraShow.Name = "btnTastieraShow"
        Me.btnTastieraShow.Size = New System.Drawing.Size(35, 35)
        Me.btnTastieraShow.TabIndex = 30
        Me.btnTastieraShow.UseVisualStyleBackColor = False
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisplay.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtDisplay.Location = New System.Drawing.Point(32, 23)
        Me.txtDisplay.MaxLength = 8
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.Size = New System.Drawing.Size(188, 36)
        Me.txtDisplay.TabIndex = 31
        Me.txtDisplay.Text = "0,00"
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(950, 200)
        Me.Button11.Margin = New System.Windows.Forms.Padding(0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 60)
        Me.Button11.TabIndex = 30
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(881, 200)
        Me.Button10.Margin = New System.Windows.Forms.Padding(0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 60)
        Me.Button10.TabIndex = 19
        Me.Button10.Text = "9"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(220, 23)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 36)
        Me.btnCancel.TabIndex = 30
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.White
        Me.btn09.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn09.FlatAppearance.BorderSize = 0
        Me.btn09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn09.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn09.Location = New System.Drawing.Point(147, 60)
        Me.btn09.Margin = New System.Windows.Forms.Padding(0)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(72, 50)
        Me.btn09.TabIndex = 19
        Me.btn09.Text = "9"
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.White
        Me.btn08.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn08.FlatAppearance.BorderSize = 0
        Me.btn08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn08.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn08.Location = New System.Drawing.Point(74, 60)
        Me.btn08.Margin = New System.Windows.Forms.Padding(0)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(72, 50)
        Me.btn08.TabIndex = 18
        Me.btn08.Text = "8"
        Me.btn08.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(881, 265)
        Me.Button9.Margin = New System.Windows.Forms.Padding(0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 60)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "6"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.Color.White
        Me.btn07.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btn07.FlatAppearance.BorderSize = 0
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn07.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn07.Location = New System.Drawing.Point(1, 60)
        Me.btn07.Margin = New System.Windows.Forms.Padding(0)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(72, 50)
        Me.btn07.TabIndex = 17
        Me.btn07.Text = "7"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(811, 265)
        Me.Button8.Margin = New System.Windows.Forms.Padding(0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 60)
        Me.Button8.TabIndex = 21
        Me.Button8.Text = "5"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'btnRowUp
        '
        Me.btnRowUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnRowUp.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnRowUp.FlatAppearance.BorderSize = 0
        Me.btnRowUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRowUp.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowUp.ForeColor = System.Drawing.Color.Black
        Me.btnRowUp.Image = CType(resources.GetObject("btnRowUp.Image"), System.Drawing.Image)
        Me.btnRowUp.Location = New System.Drawing.Point(220, 60)
        Me.btnRowUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRowUp.Name = "btnRowUp"
        Me.btnRowUp.Size = New System.Drawing.Size(70, 50)
        Me.btnRowUp.TabIndex = 22
        Me.btnRowUp.UseVisualStyleBackColor = False
        '
        'btnRowDown
        '
        Me.btnRowDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRowDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnRowDown.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnRowDown.FlatAppearance.BorderSize = 0
        Me.btnRowDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRowDown.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRowDown.ForeColor = System.Drawing.Color.Black
        Me.btnRowDown.Image = CType(resources.GetObject("btnRowDown.Image"), System.Drawing.Image)
        Me.btnRowDown.Location = New System.Drawing.Point(220, 111)
        Me.btnRowDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRowDown.Name = "btnRowDown"
        Me.btnRowDown.Size = New System.Drawing.Size(70, 50)
        Me.btnRowDown.TabIndex = 22
        Me.btnRowDown.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.Color.White
        Me.btn06.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn06.FlatAppearance.BorderSize = 0
        Me.btn06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn06.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn06.Location = New System.Drawing.Point(147, 111)
        Me.btn06.Margin = New System.Windows.Forms.Padding(0)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(72, 50)
        Me.btn06.TabIndex = 22
        Me.btn06.Text = "6"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(741, 265)
        Me.Button7.Margin = New System.Windows.Forms.Padding(0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 60)
        Me.Button7.TabIndex = 20
        Me.Button7.Text = "4"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.White
        Me.btn05.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn05.FlatAppearance.BorderSize = 0
        Me.btn05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn05.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn05.Location = New System.Drawing.Point(74, 111)
        Me.btn05.Margin = New System.Windows.Forms.Padding(0)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(72, 50)
        Me.btn05.TabIndex = 21
        Me.btn05.Text = "5"
        Me.btn05.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(951, 394)
        Me.Button6.Margin = New System.Windows.Forms.Padding(0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 60)
        Me.Button6.TabIndex = 29
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.White
        Me.btn04.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn04.FlatAppearance.BorderSize = 0
        Me.btn04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn04.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn04.Location = New System.Drawing.Point(1, 111)
        Me.btn04.Margin = New System.Windows.Forms.Padding(0)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(72, 50)
        Me.btn04.TabIndex = 20
        Me.btn04.Text = "4"
        Me.btn04.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button5.Location = New System.Drawing.Point(950, 329)
        Me.Button5.Margin = New System.Windows.Forms.Padding(0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 60)
        Me.Button5.TabIndex = 28
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.LightSeaGreen
        Me.btnOk.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnOk.FlatAppearance.BorderSize = 0
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(146, 213)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(74, 46)
        Me.btnOk.TabIndex = 29
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(881, 394)
        Me.Button4.Margin = New System.Windows.Forms.Padding(0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 60)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "."
        Me.Button4.UseVisualStyleBackColor = False
        '
        'btnPercentuale
        '
        Me.btnPercentuale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPercentuale.BackColor = System.Drawing.Color.White
        Me.btnPercentuale.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnPercentuale.FlatAppearance.BorderSize = 0
        Me.btnPercentuale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPercentuale.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPercentuale.ForeColor = System.Drawing.Color.Black
        Me.btnPercentuale.Location = New System.Drawing.Point(220, 213)
        Me.btnPercentuale.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPercentuale.Name = "btnPercentuale"
        Me.btnPercentuale.Size = New System.Drawing.Size(70, 46)
        Me.btnPercentuale.TabIndex = 28
        Me.btnPercentuale.Text = "%"
        Me.btnPercentuale.UseVisualStyleBackColor = False
        '
        'btnPer
        '
        Me.btnPer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPer.BackColor = System.Drawing.Color.White
        Me.btnPer.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnPer.FlatAppearance.BorderSize = 0
        Me.btnPer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPer.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPer.ForeColor = System.Drawing.Color.Black
        Me.btnPer.Location = New System.Drawing.Point(220, 162)
        Me.btnPer.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPer.Name = "btnPer"
        Me.btnPer.Size = New System.Drawing.Size(70, 50)
        Me.btnPer.TabIndex = 28
        Me.btnPer.Text = "X"
        Me.btnPer.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(881, 329)
        Me.Button3.Margin = New System.Windows.Forms.Padding(0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 60)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btnPunto
        '
        Me.btnPunto.BackColor = System.Drawing.Color.White
        Me.btnPunto.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnPunto.FlatAppearance.BorderSize = 0
        Me.btnPunto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPunto.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnPunto.Location = New System.Drawing.Point(74, 213)
        Me.btnPunto.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.Size = New System.Drawing.Size(72, 46)
        Me.btnPunto.TabIndex = 27
        Me.btnPunto.Text = "."
        Me.btnPunto.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(811, 329)
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 60)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.White
        Me.btn03.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn03.FlatAppearance.BorderSize = 0
        Me.btn03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn03.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn03.Location = New System.Drawing.Point(147, 162)
        Me.btn03.Margin = New System.Windows.Forms.Padding(0)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(72, 50)
        Me.btn03.TabIndex = 25
        Me.btn03.Text = "3"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(741, 329)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 60)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.White
        Me.btn02.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn02.FlatAppearance.BorderSize = 0
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn02.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn02.Location = New System.Drawing.Point(74, 162)
        Me.btn02.Margin = New System.Windows.Forms.Padding(0)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(72, 50)
        Me.btn02.TabIndex = 24
        Me.btn02.Text = "2"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.White
        Me.btn01.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn01.FlatAppearance.BorderSize = 0
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn01.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn01.Location = New System.Drawing.Point(1, 162)
        Me.btn01.Margin = New System.Windows.Forms.Padding(0)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(72, 50)
        Me.btn01.TabIndex = 23
        Me.btn01.Text = "1"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btn0.FlatAppearance.BorderSize = 0
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btn0.Location = New System.Drawing.Point(1, 213)
        Me.btn0.Margin = New System.Windows.Forms.Padding(0)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(72, 46)
        Me.btn0.TabIndex = 26
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btnTurno4
        '
        Me.btnTurno4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno4.BackColor = System.Drawing.Color.White
        Me.btnTurno4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno4.FlatAppearance.BorderSize = 0
        Me.btnTurno4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTurno4.ForeColor = System.Drawing.Color.Black
        Me.btnTurno4.Location = New System.Drawing.Point(149, 62)
        Me.btnTurno4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno4.Name = "btnTurno4"
        Me.btnTurno4.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno4.TabIndex = 30
        Me.btnTurno4.Text = "4T"
        Me.btnTurno4.UseVisualStyleBackColor = False
        '
        'lblUltimoScontrino
        '
        Me.lblUltimoScontrino.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblUltimoScontrino.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblUltimoScontrino.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltimoScontrino.ForeColor = System.Drawing.Color.White
        Me.lblUltimoScontrino.Location = New System.Drawing.Point(1, 41)
        Me.lblUltimoScontrino.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUltimoScontrino.Name = "lblUltimoScontrino"
        Me.lblUltimoScontrino.Size = New System.Drawing.Size(291, 15)
        Me.lblUltimoScontrino.TabIndex = 30
        Me.lblUltimoScontrino.Text = "Ultimo documento..."
        Me.lblUltimoScontrino.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTurno3
        '
        Me.btnTurno3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno3.BackColor = System.Drawing.Color.White
        Me.btnTurno3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno3.FlatAppearance.BorderSize = 0
        Me.btnTurno3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTurno3.ForeColor = System.Drawing.Color.Black
        Me.btnTurno3.Location = New System.Drawing.Point(101, 62)
        Me.btnTurno3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno3.Name = "btnTurno3"
        Me.btnTurno3.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno3.TabIndex = 30
        Me.btnTurno3.Text = "3T"
        Me.btnTurno3.UseVisualStyleBackColor = False
        '
        'btnTurno6
        '
        Me.btnTurno6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno6.BackColor = System.Drawing.Color.White
        Me.btnTurno6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno6.FlatAppearance.BorderSize = 0
        Me.btnTurno6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTurno6.ForeColor = System.Drawing.Color.Black
        Me.btnTurno6.Location = New System.Drawing.Point(245, 62)
        Me.btnTurno6.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno6.Name = "btnTurno6"
        Me.btnTurno6.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno6.TabIndex = 30
        Me.btnTurno6.Text = "6T"
        Me.btnTurno6.UseVisualStyleBackColor = False
        '
        'btnTurno5
        '
        Me.btnTurno5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTurno5.BackColor = System.Drawing.Color.White
        Me.btnTurno5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTurno5.FlatAppearance.BorderSize = 0
        Me.btnTurno5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTurno5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnTurno5.ForeColor = System.Drawing.Color.Black
        Me.btnTurno5.Location = New System.Drawing.Point(197, 62)
        Me.btnTurno5.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurno5.Name = "btnTurno5"
        Me.btnTurno5.Size = New System.Drawing.Size(42, 30)
        Me.btnTurno5.TabIndex = 30
        Me.btnTurno5.Text = "5T"
        Me.btnTurno5.UseVisualStyleBackColor = False
        '
        'lblTotale
        '
        Me.lblTotale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTotale.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.ForeColor = System.Drawing.Color.White
        Me.lblTotale.Location = New System.Drawing.Point(0, 0)
        Me.lblTotale.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Padding = New System.Windows.Forms.Padding(8, 2, 0, 0)
        Me.lblTotale.Size = New System.Drawing.Size(292, 92)
        Me.lblTotale.TabIndex = 23
        Me.lblTotale.Text = "0,00"
        Me.lblTotale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlCategorie
        '
        Me.pnlCategorie.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlCategorie.Controls.Add(Me.cmbTipoPagamento)
        Me.pnlCategorie.Controls.Add(Me.btnCatUp)
        Me.pnlCategorie.Controls.Add(Me.btnCatDown)
        Me.pnlCategorie.Controls.Add(Me.dgCategorie)
        Me.pnlCategorie.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCategorie.Location = New System.Drawing.Point(777, 40)
        Me.pnlCategorie.Name = "pnlCategorie"
        Me.pnlCategorie.Size = New System.Drawing.Size(247, 624)
        Me.pnlCategorie.TabIndex = 1
        '
        'cmbTipoPagamento
        '
        Me.cmbTipoPagamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoPagamento.BackColor = System.Drawing.Color.White
        Me.cmbTipoPagamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbTipoPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPagamento.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPagamento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmbTipoPagamento.FormattingEnabled = True
        Me.cmbTipoPagamento.Location = New System.Drawing.Point(73, 595)
        Me.cmbTipoPagamento.Name = "cmbTipoPagamento"
        Me.cmbTipoPagamento.Size = New System.Drawing.Size(100, 24)
        Me.cmbTipoPagamento.TabIndex = 22
        '
        'btnCatUp
        '
        Me.btnCatUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCatUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCatUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCatUp.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnCatUp.FlatAppearance.BorderSize = 0
        Me.btnCatUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatUp.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCatUp.ForeColor = System.Drawing.Color.Black
        Me.btnCatUp.Image = CType(resources.GetObject("btnCatUp.Image"), System.Drawing.Image)
        Me.btnCatUp.Location = New System.Drawing.Point(175, 588)
        Me.btnCatUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCatUp.Name = "btnCatUp"
        Me.btnCatUp.Size = New System.Drawing.Size(72, 37)
        Me.btnCatUp.TabIndex = 22
        Me.btnCatUp.UseVisualStyleBackColor = False
        '
        'btnCatDown
        '
        Me.btnCatDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCatDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCatDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCatDown.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.btnCatDown.FlatAppearance.BorderSize = 0
        Me.btnCatDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCatDown.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCatDown.ForeColor = System.Drawing.Color.Black
        Me.btnCatDown.Image = CType(resources.GetObject("btnCatDown.Image"), System.Drawing.Image)
        Me.btnCatDown.Location = New System.Drawing.Point(0, 588)
        Me.btnCatDown.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCatDown.Name = "btnCatDown"
        Me.btnCatDown.Size = New System.Drawing.Size(72, 36)
        Me.btnCatDown.TabIndex = 22
        Me.btnCatDown.UseVisualStyleBackColor = False
        '
        'dgCategorie
        '
        Me.dgCategorie.AllowUserToAddRows = False
        Me.dgCategorie.AllowUserToDeleteRows = False
        Me.dgCategorie.AllowUserToResizeColumns = False
        Me.dgCategorie.AllowUserToResizeRows = False
        Me.dgCategorie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCategorie.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dgCategorie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgCategorie.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgCategorie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCategorie.ColumnHeadersVisible = False
        Me.dgCategorie.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_cat, Me.id_sca, Me.Descrizione, Me.id_sca2, Me.Descrizione2})
        Me.dgCategorie.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCategorie.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgCategorie.GridColor = System.Drawing.Color.Gainsboro
        Me.dgCategorie.Location = New System.Drawing.Point(0, 0)
        Me.dgCategorie.Margin = New System.Windows.Forms.Padding(0)
        Me.dgCategorie.MultiSelect = False
        Me.dgCategorie.Name = "dgCategorie"
        Me.dgCategorie.ReadOnly = True
        Me.dgCategorie.RowHeadersVisible = False
        Me.dgCategorie.RowHeadersWidth = 100
        Me.dgCategorie.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgCategorie.RowTemplate.Height = 32
        Me.dgCategorie.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgCategorie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCategorie.ShowCellErrors = False
        Me.dgCategorie.ShowCellToolTips = False
        Me.dgCategorie.ShowEditingIcon = False
        Me.dgCategorie.ShowRowErrors = False
        Me.dgCategorie.Size = New System.Drawing.Size(247, 587)
        Me.dgCategorie.TabIndex = 1
        '
        'id_cat
        '
        Me.id_cat.HeaderText = "id_cat"
        Me.id_cat.Name = "id_cat"
        Me.id_cat.ReadOnly = True
        Me.id_cat.Visible = False
        '
        'id_sca
        '
        Me.id_sca.HeaderText = "id_sca"
        Me.id_sca.Name = "id_sca"
        Me.id_sca.ReadOnly = True
        Me.id_sca.Visible = False
        '
        'Descrizione
        '
        Me.Descrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Descrizione.DefaultCellStyle = DataGridViewCellStyle16
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        '
        'id_sca2
        '
        Me.id_sca2.HeaderText = "id_sca2"
        Me.id_sca2.Name = "id_sca2"
        Me.id_sca2.ReadOnly = True
        Me.id_sca2.Visible = False
        '
        'Descrizione2
        '
        Me.Descrizione2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Descrizione2.DefaultCellStyle = DataGridViewCellStyle17
        Me.Descrizione2.HeaderText = "Descrizione2"
        Me.Descrizione2.Name = "Descrizione2"
        Me.Descrizione2.ReadOnly = True
        Me.Descrizione2.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.txtBarcode)
        Me.pnlBottom.Controls.Add(Me.btnMaggiorazione)
        Me.pnlBottom.Controls.Add(Me.btnSconto)
        Me.pnlBottom.Controls.Add(Me.btnStampaScontrino)
        Me.pnlBottom.Controls.Add(Me.btnPagamenti)
        Me.pnlBottom.Controls.Add(Me.btnVariantiPiu)
        Me.pnlBottom.Controls.Add(Me.btnPageAvanti)
        Me.pnlBottom.Controls.Add(Me.btnVariantiMeno)
        Me.pnlBottom.Controls.Add(Me.btnPageDietro)
        Me.pnlBottom.Controls.Add(Me.btnStampaFattura)
        Me.pnlBottom.Controls.Add(Me.btnVoucherDigitale)
        Me.pnlBottom.Controls.Add(Me.btnVariantiNote)
        Me.pnlBottom.Controls.Add(Me.btnFidelityCard)
        Me.pnlBottom.Controls.Add(Me.btnMezzaPorzione)
        Me.pnlBottom.Controls.Add(Me.btnRistampaReparti)
        Me.pnlBottom.Controls.Add(Me.btnListino)
        Me.pnlBottom.Controls.Add(Me.btnStampaTraining)
        Me.pnlBottom.Controls.Add(Me.btnNotaLibera)
        Me.pnlBottom.Controls.Add(Me.btnStampaPreconto)
        Me.pnlBottom.Controls.Add(Me.btnInviaComanda)
        Me.pnlBottom.Controls.Add(Me.btnDivisioneConti)
        Me.pnlBottom.Controls.Add(Me.btnRicercaArticoli)
        Me.pnlBottom.Controls.Add(Me.btnMovimenti)
        Me.pnlBottom.Controls.Add(Me.btnApriCassetto)
        Me.pnlBottom.Controls.Add(Me.lblPage)
        Me.pnlBottom.Controls.Add(Me.lblCercar)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 664)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1024, 104)
        Me.pnlBottom.TabIndex = 24
        '
        'txtBarcode
        '
        Me.txtBarcode.AcceptsReturn = True
        Me.txtBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBarcode.CausesValidation = False
        Me.txtBarcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtBarcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.txtBarcode.Location = New System.Drawing.Point(881, 20)
        Me.txtBarcode.MaxLength = 0
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(140, 18)
        Me.txtBarcode.TabIndex = 21
        Me.txtBarcode.Text = "ATTESA BARCODE..."
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMaggiorazione
        '
        Me.btnMaggiorazione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMaggiorazione.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnMaggiorazione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMaggiorazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMaggiorazione.FlatAppearance.BorderSize = 0
        Me.btnMaggiorazione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMaggiorazione.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnMaggiorazione.ForeColor = System.Drawing.Color.White
        Me.btnMaggiorazione.Location = New System.Drawing.Point(6, 7)
        Me.btnMaggiorazione.Name = "btnMaggiorazione"
        Me.btnMaggiorazione.Size = New System.Drawing.Size(94, 42)
        Me.btnMaggiorazione.TabIndex = 1
        Me.btnMaggiorazione.Tag = "fxMaggiorazione"
        Me.btnMaggiorazione.Text = "MAG SERVIZIO"
        Me.btnMaggiorazione.UseVisualStyleBackColor = False
        '
        'btnSconto
        '
        Me.btnSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSconto.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnSconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSconto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSconto.FlatAppearance.BorderSize = 0
        Me.btnSconto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSconto.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSconto.ForeColor = System.Drawing.Color.White
        Me.btnSconto.Location = New System.Drawing.Point(6, 55)
        Me.btnSconto.Name = "btnSconto"
        Me.btnSconto.Size = New System.Drawing.Size(94, 44)
        Me.btnSconto.TabIndex = 2
        Me.btnSconto.Tag = "fxSconto"
        Me.btnSconto.Text = "SCONTO"
        Me.btnSconto.UseVisualStyleBackColor = False
        '
        'btnStampaScontrino
        '
        Me.btnStampaScontrino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStampaScontrino.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStampaScontrino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaScontrino.CausesValidation = False
        Me.btnStampaScontrino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaScontrino.FlatAppearance.BorderSize = 0
        Me.btnStampaScontrino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaScontrino.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaScontrino.ForeColor = System.Drawing.Color.White
        Me.btnStampaScontrino.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStampaScontrino.Location = New System.Drawing.Point(538, 55)
        Me.btnStampaScontrino.Name = "btnStampaScontrino"
        Me.btnStampaScontrino.Size = New System.Drawing.Size(112, 44)
        Me.btnStampaScontrino.TabIndex = 8
        Me.btnStampaScontrino.Tag = "fxStampaScontrino"
        Me.btnStampaScontrino.Text = "SCONTRINO"
        Me.btnStampaScontrino.UseVisualStyleBackColor = False
        '
        'btnPagamenti
        '
        Me.btnPagamenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPagamenti.BackColor = System.Drawing.Color.LightSeaGreen
        Me.btnPagamenti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPagamenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagamenti.FlatAppearance.BorderSize = 0
        Me.btnPagamenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPagamenti.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnPagamenti.ForeColor = System.Drawing.Color.White
        Me.btnPagamenti.Location = New System.Drawing.Point(538, 6)
        Me.btnPagamenti.Name = "btnPagamenti"
        Me.btnPagamenti.Size = New System.Drawing.Size(112, 44)
        Me.btnPagamenti.TabIndex = 13
        Me.btnPagamenti.Tag = "fxPagamenti"
        Me.btnPagamenti.Text = "PAGAMENTI"
        Me.btnPagamenti.UseVisualStyleBackColor = False
        '
        'btnVariantiPiu
        '
        Me.btnVariantiPiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVariantiPiu.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnVariantiPiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVariantiPiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVariantiPiu.FlatAppearance.BorderSize = 0
        Me.btnVariantiPiu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVariantiPiu.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnVariantiPiu.ForeColor = System.Drawing.Color.White
        Me.btnVariantiPiu.Location = New System.Drawing.Point(104, 6)
        Me.btnVariantiPiu.Name = "btnVariantiPiu"
        Me.btnVariantiPiu.Size = New System.Drawing.Size(102, 43)
        Me.btnVariantiPiu.TabIndex = 3
        Me.btnVariantiPiu.Tag = "fxVariantePiu"
        Me.btnVariantiPiu.Text = "VARIANTE +"
        Me.btnVariantiPiu.UseVisualStyleBackColor = False
        '
        'btnPageAvanti
        '
        Me.btnPageAvanti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPageAvanti.BackColor = System.Drawing.Color.White
        Me.btnPageAvanti.BackgroundImage = CType(resources.GetObject("btnPageAvanti.BackgroundImage"), System.Drawing.Image)
        Me.btnPageAvanti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPageAvanti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPageAvanti.FlatAppearance.BorderSize = 0
        Me.btnPageAvanti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPageAvanti.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPageAvanti.Location = New System.Drawing.Point(727, 56)
        Me.btnPageAvanti.Name = "btnPageAvanti"
        Me.btnPageAvanti.Size = New System.Drawing.Size(40, 40)
        Me.btnPageAvanti.TabIndex = 20
        Me.btnPageAvanti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPageAvanti.UseVisualStyleBackColor = False
        '
        'btnVariantiMeno
        '
        Me.btnVariantiMeno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVariantiMeno.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnVariantiMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVariantiMeno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVariantiMeno.FlatAppearance.BorderSize = 0
        Me.btnVariantiMeno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVariantiMeno.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnVariantiMeno.ForeColor = System.Drawing.Color.White
        Me.btnVariantiMeno.Location = New System.Drawing.Point(104, 55)
        Me.btnVariantiMeno.Name = "btnVariantiMeno"
        Me.btnVariantiMeno.Size = New System.Drawing.Size(102, 44)
        Me.btnVariantiMeno.TabIndex = 4
        Me.btnVariantiMeno.Tag = "fxVarianteMeno"
        Me.btnVariantiMeno.Text = "VARIANTE -"
        Me.btnVariantiMeno.UseVisualStyleBackColor = False
        '
        'btnPageDietro
        '
        Me.btnPageDietro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPageDietro.BackColor = System.Drawing.Color.White
        Me.btnPageDietro.BackgroundImage = CType(resources.GetObject("btnPageDietro.BackgroundImage"), System.Drawing.Image)
        Me.btnPageDietro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPageDietro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPageDietro.FlatAppearance.BorderSize = 0
        Me.btnPageDietro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPageDietro.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPageDietro.Location = New System.Drawing.Point(658, 57)
        Me.btnPageDietro.Name = "btnPageDietro"
        Me.btnPageDietro.Size = New System.Drawing.Size(40, 40)
        Me.btnPageDietro.TabIndex = 18
        Me.btnPageDietro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPageDietro.UseVisualStyleBackColor = False
        '
        'btnStampaFattura
        '
        Me.btnStampaFattura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStampaFattura.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStampaFattura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnStampaFattura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaFattura.FlatAppearance.BorderSize = 0
        Me.btnStampaFattura.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaFattura.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaFattura.ForeColor = System.Drawing.Color.White
        Me.btnStampaFattura.Location = New System.Drawing.Point(422, 55)
        Me.btnStampaFattura.Name = "btnStampaFattura"
        Me.btnStampaFattura.Size = New System.Drawing.Size(112, 44)
        Me.btnStampaFattura.TabIndex = 14
        Me.btnStampaFattura.Tag = "fxStampaFattura"
        Me.btnStampaFattura.Text = "FATTURA"
        Me.btnStampaFattura.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStampaFattura.UseVisualStyleBackColor = False
        '
        'btnVoucherDigitale
        '
        Me.btnVoucherDigitale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVoucherDigitale.BackColor = System.Drawing.Color.White
        Me.btnVoucherDigitale.BackgroundImage = CType(resources.GetObject("btnVoucherDigitale.BackgroundImage"), System.Drawing.Image)
        Me.btnVoucherDigitale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVoucherDigitale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVoucherDigitale.FlatAppearance.BorderSize = 0
        Me.btnVoucherDigitale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoucherDigitale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoucherDigitale.ForeColor = System.Drawing.Color.Black
        Me.btnVoucherDigitale.Location = New System.Drawing.Point(825, 6)
        Me.btnVoucherDigitale.Margin = New System.Windows.Forms.Padding(0)
        Me.btnVoucherDigitale.Name = "btnVoucherDigitale"
        Me.btnVoucherDigitale.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.btnVoucherDigitale.Size = New System.Drawing.Size(45, 44)
        Me.btnVoucherDigitale.TabIndex = 16
        Me.btnVoucherDigitale.UseVisualStyleBackColor = False
        '
        'btnVariantiNote
        '
        Me.btnVariantiNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVariantiNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnVariantiNote.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVariantiNote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVariantiNote.FlatAppearance.BorderSize = 0
        Me.btnVariantiNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVariantiNote.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnVariantiNote.ForeColor = System.Drawing.Color.White
        Me.btnVariantiNote.Location = New System.Drawing.Point(210, 6)
        Me.btnVariantiNote.Name = "btnVariantiNote"
        Me.btnVariantiNote.Size = New System.Drawing.Size(55, 43)
        Me.btnVariantiNote.TabIndex = 5
        Me.btnVariantiNote.Tag = "fxVarianteNote"
        Me.btnVariantiNote.Text = "NOTE"
        Me.btnVariantiNote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVariantiNote.UseVisualStyleBackColor = False
        '
        'btnFidelityCard
        '
        Me.btnFidelityCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFidelityCard.BackColor = System.Drawing.Color.White
        Me.btnFidelityCard.BackgroundImage = CType(resources.GetObject("btnFidelityCard.BackgroundImage"), System.Drawing.Image)
        Me.btnFidelityCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFidelityCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFidelityCard.FlatAppearance.BorderSize = 0
        Me.btnFidelityCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFidelityCard.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFidelityCard.ForeColor = System.Drawing.Color.Black
        Me.btnFidelityCard.Location = New System.Drawing.Point(825, 56)
        Me.btnFidelityCard.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFidelityCard.Name = "btnFidelityCard"
        Me.btnFidelityCard.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.btnFidelityCard.Size = New System.Drawing.Size(45, 43)
        Me.btnFidelityCard.TabIndex = 16
        Me.btnFidelityCard.UseVisualStyleBackColor = False
        '
        'btnMezzaPorzione
        '
        Me.btnMezzaPorzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMezzaPorzione.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnMezzaPorzione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMezzaPorzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMezzaPorzione.FlatAppearance.BorderSize = 0
        Me.btnMezzaPorzione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMezzaPorzione.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnMezzaPorzione.ForeColor = System.Drawing.Color.White
        Me.btnMezzaPorzione.Location = New System.Drawing.Point(271, 6)
        Me.btnMezzaPorzione.Name = "btnMezzaPorzione"
        Me.btnMezzaPorzione.Size = New System.Drawing.Size(41, 44)
        Me.btnMezzaPorzione.TabIndex = 5
        Me.btnMezzaPorzione.Tag = "fxMezzaPorzione"
        Me.btnMezzaPorzione.Text = "1/2"
        Me.btnMezzaPorzione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMezzaPorzione.UseVisualStyleBackColor = False
        '
        'btnRistampaReparti
        '
        Me.btnRistampaReparti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRistampaReparti.BackColor = System.Drawing.Color.White
        Me.btnRistampaReparti.BackgroundImage = CType(resources.GetObject("btnRistampaReparti.BackgroundImage"), System.Drawing.Image)
        Me.btnRistampaReparti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRistampaReparti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRistampaReparti.FlatAppearance.BorderSize = 0
        Me.btnRistampaReparti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRistampaReparti.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRistampaReparti.ForeColor = System.Drawing.Color.Black
        Me.btnRistampaReparti.Location = New System.Drawing.Point(876, 56)
        Me.btnRistampaReparti.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRistampaReparti.Name = "btnRistampaReparti"
        Me.btnRistampaReparti.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.btnRistampaReparti.Size = New System.Drawing.Size(45, 43)
        Me.btnRistampaReparti.TabIndex = 16
        Me.btnRistampaReparti.UseVisualStyleBackColor = False
        '
        'btnListino
        '
        Me.btnListino.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnListino.BackColor = System.Drawing.Color.White
        Me.btnListino.BackgroundImage = CType(resources.GetObject("btnListino.BackgroundImage"), System.Drawing.Image)
        Me.btnListino.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnListino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnListino.FlatAppearance.BorderSize = 0
        Me.btnListino.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnListino.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnListino.Location = New System.Drawing.Point(926, 56)
        Me.btnListino.Margin = New System.Windows.Forms.Padding(0)
        Me.btnListino.Name = "btnListino"
        Me.btnListino.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.btnListino.Size = New System.Drawing.Size(45, 43)
        Me.btnListino.TabIndex = 23
        Me.btnListino.Text = "1"
        Me.btnListino.UseVisualStyleBackColor = False
        '
        'btnStampaTraining
        '
        Me.btnStampaTraining.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStampaTraining.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaTraining.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaTraining.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaTraining.FlatAppearance.BorderSize = 0
        Me.btnStampaTraining.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaTraining.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaTraining.ForeColor = System.Drawing.Color.White
        Me.btnStampaTraining.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStampaTraining.Location = New System.Drawing.Point(210, 55)
        Me.btnStampaTraining.Name = "btnStampaTraining"
        Me.btnStampaTraining.Size = New System.Drawing.Size(102, 44)
        Me.btnStampaTraining.TabIndex = 6
        Me.btnStampaTraining.Tag = "fxStampaTraining"
        Me.btnStampaTraining.Text = "TRAINING"
        Me.btnStampaTraining.UseVisualStyleBackColor = False
        '
        'btnNotaLibera
        '
        Me.btnNotaLibera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNotaLibera.BackColor = System.Drawing.Color.White
        Me.btnNotaLibera.BackgroundImage = CType(resources.GetObject("btnNotaLibera.BackgroundImage"), System.Drawing.Image)
        Me.btnNotaLibera.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNotaLibera.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNotaLibera.FlatAppearance.BorderSize = 0
        Me.btnNotaLibera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNotaLibera.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotaLibera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNotaLibera.Location = New System.Drawing.Point(774, 55)
        Me.btnNotaLibera.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNotaLibera.Name = "btnNotaLibera"
        Me.btnNotaLibera.Size = New System.Drawing.Size(45, 44)
        Me.btnNotaLibera.TabIndex = 23
        Me.btnNotaLibera.UseVisualStyleBackColor = False
        '
        'btnStampaPreconto
        '
        Me.btnStampaPreconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStampaPreconto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnStampaPreconto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaPreconto.ContextMenuStrip = Me.mnuPreconto
        Me.btnStampaPreconto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaPreconto.FlatAppearance.BorderSize = 0
        Me.btnStampaPreconto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaPreconto.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaPreconto.ForeColor = System.Drawing.Color.White
        Me.btnStampaPreconto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStampaPreconto.Location = New System.Drawing.Point(316, 55)
        Me.btnStampaPreconto.Name = "btnStampaPreconto"
        Me.btnStampaPreconto.Size = New System.Drawing.Size(102, 44)
        Me.btnStampaPreconto.TabIndex = 10
        Me.btnStampaPreconto.Tag = "fxPreconto"
        Me.btnStampaPreconto.Text = "PRECONTO"
        Me.btnStampaPreconto.UseVisualStyleBackColor = False
        '
        'btnInviaComanda
        '
        Me.btnInviaComanda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInviaComanda.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnInviaComanda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInviaComanda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInviaComanda.FlatAppearance.BorderSize = 0
        Me.btnInviaComanda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInviaComanda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInviaComanda.ForeColor = System.Drawing.Color.White
        Me.btnInviaComanda.Location = New System.Drawing.Point(709, 6)
        Me.btnInviaComanda.Name = "btnInviaComanda"
        Me.btnInviaComanda.Size = New System.Drawing.Size(110, 43)
        Me.btnInviaComanda.TabIndex = 17
        Me.btnInviaComanda.Tag = "fxInviaComanda"
        Me.btnInviaComanda.Text = "INVIA"
        Me.btnInviaComanda.UseVisualStyleBackColor = False
        '
        'btnDivisioneConti
        '
        Me.btnDivisioneConti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDivisioneConti.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnDivisioneConti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDivisioneConti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDivisioneConti.FlatAppearance.BorderSize = 0
        Me.btnDivisioneConti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDivisioneConti.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDivisioneConti.ForeColor = System.Drawing.Color.White
        Me.btnDivisioneConti.Location = New System.Drawing.Point(422, 6)
        Me.btnDivisioneConti.Margin = New System.Windows.Forms.Padding(0)
        Me.btnDivisioneConti.Name = "btnDivisioneConti"
        Me.btnDivisioneConti.Size = New System.Drawing.Size(112, 44)
        Me.btnDivisioneConti.TabIndex = 11
        Me.btnDivisioneConti.Tag = "fxDivisioneConti"
        Me.btnDivisioneConti.Text = "DIVIDI CONTO"
        Me.btnDivisioneConti.UseVisualStyleBackColor = False
        '
        'btnRicercaArticoli
        '
        Me.btnRicercaArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicercaArticoli.BackColor = System.Drawing.Color.White
        Me.btnRicercaArticoli.BackgroundImage = CType(resources.GetObject("btnRicercaArticoli.BackgroundImage"), System.Drawing.Image)
        Me.btnRicercaArticoli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRicercaArticoli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRicercaArticoli.FlatAppearance.BorderSize = 0
        Me.btnRicercaArticoli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRicercaArticoli.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRicercaArticoli.Location = New System.Drawing.Point(976, 56)
        Me.btnRicercaArticoli.Name = "btnRicercaArticoli"
        Me.btnRicercaArticoli.Size = New System.Drawing.Size(45, 43)
        Me.btnRicercaArticoli.TabIndex = 0
        Me.btnRicercaArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRicercaArticoli.UseVisualStyleBackColor = False
        '
        'btnMovimenti
        '
        Me.btnMovimenti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMovimenti.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnMovimenti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMovimenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMovimenti.FlatAppearance.BorderSize = 0
        Me.btnMovimenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovimenti.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnMovimenti.ForeColor = System.Drawing.Color.White
        Me.btnMovimenti.Location = New System.Drawing.Point(316, 6)
        Me.btnMovimenti.Name = "btnMovimenti"
        Me.btnMovimenti.Size = New System.Drawing.Size(102, 44)
        Me.btnMovimenti.TabIndex = 9
        Me.btnMovimenti.Tag = "fxMovimenti"
        Me.btnMovimenti.Text = "MOVIMENTI"
        Me.btnMovimenti.UseVisualStyleBackColor = False
        '
        'btnApriCassetto
        '
        Me.btnApriCassetto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApriCassetto.BackColor = System.Drawing.Color.White
        Me.btnApriCassetto.BackgroundImage = CType(resources.GetObject("btnApriCassetto.BackgroundImage"), System.Drawing.Image)
        Me.btnApriCassetto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnApriCassetto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApriCassetto.FlatAppearance.BorderSize = 0
        Me.btnApriCassetto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApriCassetto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApriCassetto.Location = New System.Drawing.Point(658, 6)
        Me.btnApriCassetto.Name = "btnApriCassetto"
        Me.btnApriCassetto.Size = New System.Drawing.Size(45, 43)
        Me.btnApriCassetto.TabIndex = 15
        Me.btnApriCassetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnApriCassetto.UseVisualStyleBackColor = False
        '
        'lblPage
        '
        Me.lblPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPage.BackColor = System.Drawing.Color.White
        Me.lblPage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPage.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblPage.Location = New System.Drawing.Point(664, 55)
        Me.lblPage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(105, 44)
        Me.lblPage.TabIndex = 19
        Me.lblPage.Text = "1/1"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCercar
        '
        Me.lblCercar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCercar.BackColor = System.Drawing.Color.White
        Me.lblCercar.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblCercar.ForeColor = System.Drawing.Color.Black
        Me.lblCercar.Location = New System.Drawing.Point(876, 6)
        Me.lblCercar.Name = "lblCercar"
        Me.lblCercar.Size = New System.Drawing.Size(145, 44)
        Me.lblCercar.TabIndex = 24
        Me.lblCercar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCassa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.flpVarianti)
        Me.Controls.Add(Me.dgArticoli)
        Me.Controls.Add(Me.pnlConto)
        Me.Controls.Add(Me.pnlCategorie)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "frmCassa"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuPreconto.ResumeLayout(False)
        Me.mnuGrid.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.mnuGridOrder.ResumeLayout(False)
        CType(Me.dgArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConto.ResumeLayout(False)
        Me.pnlConto.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        CType(Me.picInfoLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSottoconti.ResumeLayout(False)
        CType(Me.dgArticoliOrdinati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTastiera.ResumeLayout(False)
        Me.pnlTastiera.PerformLayout()
        Me.pnlCategorie.ResumeLayout(False)
        CType(Me.dgCategorie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
