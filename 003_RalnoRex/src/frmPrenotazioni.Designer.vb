Partial Class frmPrenotazioni
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.btnDateDown = New System.Windows.Forms.Button()
        Me.btnDateUp = New System.Windows.Forms.Button()
        Me.btnCalendario = New System.Windows.Forms.Button()
        Me.btnPrenotazioniPlanning = New System.Windows.Forms.Button()
        Me.btnStatistichePrenotazioni = New System.Windows.Forms.Button()
        Me.btnGroup = New System.Windows.Forms.Button()
        Me.btnVoucher = New System.Windows.Forms.Button()
        Me.btnWeb = New System.Windows.Forms.Button()
        Me.btnDaAccettare = New System.Windows.Forms.Button()
        Me.btnStampa1 = New System.Windows.Forms.Button()
        Me.btnStampa2 = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnStampaPranzo = New System.Windows.Forms.Button()
        Me.btnStampaCena = New System.Windows.Forms.Button()
        Me.btnPranzoLock = New System.Windows.Forms.Button()
        Me.btnCenaLock = New System.Windows.Forms.Button()
        Me.btnEsportaPranzo = New System.Windows.Forms.PictureBox()
        Me.btnEsportaCena = New System.Windows.Forms.PictureBox()
        Me.picConferma = New System.Windows.Forms.PictureBox()
        Me.picAnnullata = New System.Windows.Forms.PictureBox()
        Me.picVerifica = New System.Windows.Forms.PictureBox()
        Me.picNoShow = New System.Windows.Forms.PictureBox()
        Me.PicInLista = New System.Windows.Forms.PictureBox()
        Me.picEmail = New System.Windows.Forms.PictureBox()
        Me.picCreditCard = New System.Windows.Forms.PictureBox()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.picSend = New System.Windows.Forms.PictureBox()
        Me.picSendNotify = New System.Windows.Forms.PictureBox()
        Me.picArrivati = New System.Windows.Forms.PictureBox()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.lblPranzo = New System.Windows.Forms.Label()
        Me.lblCena = New System.Windows.Forms.Label()
        Me.lblNotePranzo = New System.Windows.Forms.Label()
        Me.lblNoteCena = New System.Windows.Forms.Label()
        Me.lblPranzoRistoranteEsclusiva = New System.Windows.Forms.Label()
        Me.lblCenaRistoranteEsclusiva = New System.Windows.Forms.Label()
        Me.lblLogImport = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblZona = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblMeteo = New System.Windows.Forms.Label()
        Me.cmbFiltroStato = New System.Windows.Forms.ComboBox()
        Me.cmbFiltroZona = New System.Windows.Forms.ComboBox()
        Me.cmbFiltroSala = New System.Windows.Forms.ComboBox()
        Me.cmbFiltroPranzoCena = New System.Windows.Forms.ComboBox()
        Me.dtFiltroData = New System.Windows.Forms.DateTimePicker()
        Me.txtNotePranzo = New System.Windows.Forms.TextBox()
        Me.txtNoteCena = New System.Windows.Forms.TextBox()
        Me.dgDatiPranzo = New System.Windows.Forms.DataGridView()
        Me.dgDatiCena = New System.Windows.Forms.DataGridView()
        Me.dgOrariAll = New System.Windows.Forms.DataGridView()
        Me.PranzoID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoTavolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoOspiti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoOra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoOperatore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PranzoCard = New System.Windows.Forms.DataGridViewImageColumn()
        Me.PranzoStato = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CenaID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaTavolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaOspiti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaOra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaOperatore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaCard = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CenaStato = New System.Windows.Forms.DataGridViewImageColumn()
        Me.calID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_cli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calOspiti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CalTelefono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calOperatore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calTavolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calInfo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.calCard = New System.Windows.Forms.DataGridViewImageColumn()
        Me.calStato = New System.Windows.Forms.DataGridViewImageColumn()
        Me.KeyOra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.calSend = New System.Windows.Forms.DataGridViewImageColumn()
        Me.UcDay1 = New RalnoRex.ucDay()
        Me.UcDay2 = New RalnoRex.ucDay()
        Me.UcDay3 = New RalnoRex.ucDay()
        Me.UcDay4 = New RalnoRex.ucDay()
        Me.UcDay5 = New RalnoRex.ucDay()
        Me.UcDay6 = New RalnoRex.ucDay()
        Me.UcDay7 = New RalnoRex.ucDay()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Size = New System.Drawing.Size(1024, 190)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.lblTime)
        Me.pnlTop.Controls.Add(Me.lblConnection)
        Me.pnlTop.Controls.Add(Me.lblMeteo)
        Me.pnlTop.Controls.Add(Me.lblLogImport)
        '
        'btnNuovo
        '
        Me.btnNuovo.Location = New System.Drawing.Point(10, 40)
        Me.btnNuovo.Size = New System.Drawing.Size(80, 36)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Text = "NUOVA"
        Me.pnlTop.Controls.Add(Me.btnNuovo)
        '
        'btnDateDown
        '
        Me.btnDateDown.Location = New System.Drawing.Point(94, 40)
        Me.btnDateDown.Size = New System.Drawing.Size(40, 36)
        Me.btnDateDown.Name = "btnDateDown"
        Me.btnDateDown.Text = "<"
        Me.pnlTop.Controls.Add(Me.btnDateDown)
        '
        'btnDateUp
        '
        Me.btnDateUp.Location = New System.Drawing.Point(138, 40)
        Me.btnDateUp.Size = New System.Drawing.Size(40, 36)
        Me.btnDateUp.Name = "btnDateUp"
        Me.btnDateUp.Text = ">"
        Me.pnlTop.Controls.Add(Me.btnDateUp)
        '
        'btnCalendario
        '
        Me.btnCalendario.Location = New System.Drawing.Point(182, 40)
        Me.btnCalendario.Size = New System.Drawing.Size(80, 36)
        Me.btnCalendario.Name = "btnCalendario"
        Me.btnCalendario.Text = "CALENDARIO"
        Me.pnlTop.Controls.Add(Me.btnCalendario)
        '
        'btnPrenotazioniPlanning
        '
        Me.btnPrenotazioniPlanning.Location = New System.Drawing.Point(266, 40)
        Me.btnPrenotazioniPlanning.Size = New System.Drawing.Size(80, 36)
        Me.btnPrenotazioniPlanning.Name = "btnPrenotazioniPlanning"
        Me.btnPrenotazioniPlanning.Text = "PLANNING"
        Me.pnlTop.Controls.Add(Me.btnPrenotazioniPlanning)
        '
        'btnStatistichePrenotazioni
        '
        Me.btnStatistichePrenotazioni.Location = New System.Drawing.Point(350, 40)
        Me.btnStatistichePrenotazioni.Size = New System.Drawing.Size(80, 36)
        Me.btnStatistichePrenotazioni.Name = "btnStatistichePrenotazioni"
        Me.btnStatistichePrenotazioni.Text = "STATISTICHE"
        Me.pnlTop.Controls.Add(Me.btnStatistichePrenotazioni)
        '
        'btnGroup
        '
        Me.btnGroup.Location = New System.Drawing.Point(434, 40)
        Me.btnGroup.Size = New System.Drawing.Size(80, 36)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Text = "GRUPPI"
        Me.pnlTop.Controls.Add(Me.btnGroup)
        '
        'btnVoucher
        '
        Me.btnVoucher.Location = New System.Drawing.Point(518, 40)
        Me.btnVoucher.Size = New System.Drawing.Size(80, 36)
        Me.btnVoucher.Name = "btnVoucher"
        Me.btnVoucher.Text = "VOUCHER"
        Me.pnlTop.Controls.Add(Me.btnVoucher)
        '
        'btnWeb
        '
        Me.btnWeb.Location = New System.Drawing.Point(602, 40)
        Me.btnWeb.Size = New System.Drawing.Size(80, 36)
        Me.btnWeb.Name = "btnWeb"
        Me.btnWeb.Text = "WEB"
        Me.pnlTop.Controls.Add(Me.btnWeb)
        '
        'btnDaAccettare
        '
        Me.btnDaAccettare.Location = New System.Drawing.Point(686, 40)
        Me.btnDaAccettare.Size = New System.Drawing.Size(80, 36)
        Me.btnDaAccettare.Name = "btnDaAccettare"
        Me.btnDaAccettare.Text = "DA ACCETTARE"
        Me.pnlTop.Controls.Add(Me.btnDaAccettare)
        '
        'btnStampa1
        '
        Me.btnStampa1.Location = New System.Drawing.Point(770, 40)
        Me.btnStampa1.Size = New System.Drawing.Size(80, 36)
        Me.btnStampa1.Name = "btnStampa1"
        Me.btnStampa1.Text = "STAMPA"
        Me.pnlTop.Controls.Add(Me.btnStampa1)
        '
        'btnStampa2
        '
        Me.btnStampa2.Location = New System.Drawing.Point(854, 40)
        Me.btnStampa2.Size = New System.Drawing.Size(80, 36)
        Me.btnStampa2.Name = "btnStampa2"
        Me.btnStampa2.Text = "STAMPA 2"
        Me.pnlTop.Controls.Add(Me.btnStampa2)
        '
        'btnChiudi
        '
        Me.btnChiudi.Location = New System.Drawing.Point(938, 40)
        Me.btnChiudi.Size = New System.Drawing.Size(80, 36)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Text = "CHIUDI"
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        '
        'UcDay1
        '
        Me.UcDay1.Location = New System.Drawing.Point(10, 80)
        Me.UcDay1.Size = New System.Drawing.Size(60, 100)
        Me.UcDay1.Name = "UcDay1"
        Me.pnlTop.Controls.Add(Me.UcDay1)
        '
        'UcDay2
        '
        Me.UcDay2.Location = New System.Drawing.Point(74, 80)
        Me.UcDay2.Size = New System.Drawing.Size(60, 100)
        Me.UcDay2.Name = "UcDay2"
        Me.pnlTop.Controls.Add(Me.UcDay2)
        '
        'UcDay3
        '
        Me.UcDay3.Location = New System.Drawing.Point(138, 80)
        Me.UcDay3.Size = New System.Drawing.Size(60, 100)
        Me.UcDay3.Name = "UcDay3"
        Me.pnlTop.Controls.Add(Me.UcDay3)
        '
        'UcDay4
        '
        Me.UcDay4.Location = New System.Drawing.Point(202, 80)
        Me.UcDay4.Size = New System.Drawing.Size(60, 100)
        Me.UcDay4.Name = "UcDay4"
        Me.pnlTop.Controls.Add(Me.UcDay4)
        '
        'UcDay5
        '
        Me.UcDay5.Location = New System.Drawing.Point(266, 80)
        Me.UcDay5.Size = New System.Drawing.Size(60, 100)
        Me.UcDay5.Name = "UcDay5"
        Me.pnlTop.Controls.Add(Me.UcDay5)
        '
        'UcDay6
        '
        Me.UcDay6.Location = New System.Drawing.Point(330, 80)
        Me.UcDay6.Size = New System.Drawing.Size(60, 100)
        Me.UcDay6.Name = "UcDay6"
        Me.pnlTop.Controls.Add(Me.UcDay6)
        '
        'UcDay7
        '
        Me.UcDay7.Location = New System.Drawing.Point(394, 80)
        Me.UcDay7.Size = New System.Drawing.Size(60, 100)
        Me.UcDay7.Name = "UcDay7"
        Me.pnlTop.Controls.Add(Me.UcDay7)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(470, 84)
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.Name = "Label2"
        Me.pnlTop.Controls.Add(Me.Label2)
        '
        'dtFiltroData
        '
        Me.dtFiltroData.Location = New System.Drawing.Point(470, 100)
        Me.dtFiltroData.Size = New System.Drawing.Size(110, 24)
        Me.dtFiltroData.Name = "dtFiltroData"
        Me.dtFiltroData.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.pnlTop.Controls.Add(Me.dtFiltroData)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(585, 84)
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.Name = "Label1"
        Me.pnlTop.Controls.Add(Me.Label1)
        '
        'cmbFiltroStato
        '
        Me.cmbFiltroStato.Location = New System.Drawing.Point(585, 100)
        Me.cmbFiltroStato.Size = New System.Drawing.Size(100, 24)
        Me.cmbFiltroStato.Name = "cmbFiltroStato"
        Me.cmbFiltroStato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlTop.Controls.Add(Me.cmbFiltroStato)
        '
        'lblZona
        '
        Me.lblZona.Location = New System.Drawing.Point(690, 84)
        Me.lblZona.Size = New System.Drawing.Size(50, 16)
        Me.lblZona.Name = "lblZona"
        Me.pnlTop.Controls.Add(Me.lblZona)
        '
        'cmbFiltroZona
        '
        Me.cmbFiltroZona.Location = New System.Drawing.Point(690, 100)
        Me.cmbFiltroZona.Size = New System.Drawing.Size(100, 24)
        Me.cmbFiltroZona.Name = "cmbFiltroZona"
        Me.cmbFiltroZona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlTop.Controls.Add(Me.cmbFiltroZona)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(795, 84)
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.Name = "Label3"
        Me.pnlTop.Controls.Add(Me.Label3)
        '
        'cmbFiltroPranzoCena
        '
        Me.cmbFiltroPranzoCena.Location = New System.Drawing.Point(795, 100)
        Me.cmbFiltroPranzoCena.Size = New System.Drawing.Size(100, 24)
        Me.cmbFiltroPranzoCena.Name = "cmbFiltroPranzoCena"
        Me.cmbFiltroPranzoCena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlTop.Controls.Add(Me.cmbFiltroPranzoCena)
        '
        'cmbFiltroSala
        '
        Me.cmbFiltroSala.Location = New System.Drawing.Point(900, 100)
        Me.cmbFiltroSala.Size = New System.Drawing.Size(100, 24)
        Me.cmbFiltroSala.Name = "cmbFiltroSala"
        Me.cmbFiltroSala.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pnlTop.Controls.Add(Me.cmbFiltroSala)
        Me.Label1.Text = "STATO"
        Me.Label2.Text = "DATA"
        Me.Label3.Text = "SERVIZIO"
        Me.lblZona.Text = "ZONA"
        '
        'lblTitolo
        '
        Me.lblTitolo.Location = New System.Drawing.Point(10, 5)
        Me.lblTitolo.Size = New System.Drawing.Size(400, 30)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Text = "PRENOTAZIONI"
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(900, 5)
        Me.lblTime.Size = New System.Drawing.Size(110, 30)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Text = "00:00"
        '
        'lblConnection
        '
        Me.lblConnection.Location = New System.Drawing.Point(600, 5)
        Me.lblConnection.Size = New System.Drawing.Size(290, 30)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Text = ""
        '
        'lblMeteo
        '
        Me.lblMeteo.Location = New System.Drawing.Point(420, 5)
        Me.lblMeteo.Size = New System.Drawing.Size(170, 30)
        Me.lblMeteo.Name = "lblMeteo"
        Me.lblMeteo.Text = ""
        '
        'lblLogImport
        '
        Me.lblLogImport.Location = New System.Drawing.Point(470, 150)
        Me.lblLogImport.Size = New System.Drawing.Size(450, 18)
        Me.lblLogImport.Name = "lblLogImport"
        Me.lblLogImport.Text = ""
        Me.lblTitolo.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        '
        'lblPranzo
        '
        Me.lblPranzo.Location = New System.Drawing.Point(5, 195)
        Me.lblPranzo.Size = New System.Drawing.Size(200, 22)
        Me.lblPranzo.Name = "lblPranzo"
        Me.lblPranzo.Text = "PRANZO"
        Me.Controls.Add(Me.lblPranzo)
        '
        'lblPranzoRistoranteEsclusiva
        '
        Me.lblPranzoRistoranteEsclusiva.Location = New System.Drawing.Point(210, 195)
        Me.lblPranzoRistoranteEsclusiva.Size = New System.Drawing.Size(200, 22)
        Me.lblPranzoRistoranteEsclusiva.Name = "lblPranzoRistoranteEsclusiva"
        Me.lblPranzoRistoranteEsclusiva.Text = "RISTORANTE IN ESCLUSIVA"
        Me.Controls.Add(Me.lblPranzoRistoranteEsclusiva)
        '
        'lblNotePranzo
        '
        Me.lblNotePranzo.Location = New System.Drawing.Point(5, 560)
        Me.lblNotePranzo.Size = New System.Drawing.Size(100, 18)
        Me.lblNotePranzo.Name = "lblNotePranzo"
        Me.lblNotePranzo.Text = "NOTE PRANZO"
        Me.Controls.Add(Me.lblNotePranzo)
        Me.lblPranzoRistoranteEsclusiva.Visible = False
        '
        'dgDatiPranzo
        '
        Me.dgDatiPranzo.AllowUserToAddRows = False
        Me.dgDatiPranzo.AllowUserToDeleteRows = False
        Me.dgDatiPranzo.ReadOnly = True
        Me.dgDatiPranzo.RowHeadersVisible = False
        Me.dgDatiPranzo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDatiPranzo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PranzoID, Me.PranzoTavolo, Me.PranzoOspiti, Me.PranzoOra, Me.PranzoNome, Me.PranzoOperatore, Me.PranzoNote, Me.PranzoCard, Me.PranzoStato})
        Me.dgDatiPranzo.Location = New System.Drawing.Point(5, 220)
        Me.dgDatiPranzo.Size = New System.Drawing.Size(502, 335)
        Me.dgDatiPranzo.Name = "dgDatiPranzo"
        Me.Controls.Add(Me.dgDatiPranzo)
        '
        'PranzoID
        '
        Me.PranzoID.HeaderText = "ID"
        Me.PranzoID.Name = "PranzoID"
        Me.PranzoID.Visible = False
        '
        'PranzoTavolo
        '
        Me.PranzoTavolo.HeaderText = "TAVOLO"
        Me.PranzoTavolo.Name = "PranzoTavolo"
        Me.PranzoTavolo.Width = 50
        '
        'PranzoOspiti
        '
        Me.PranzoOspiti.HeaderText = "OSPITI"
        Me.PranzoOspiti.Name = "PranzoOspiti"
        Me.PranzoOspiti.Width = 50
        '
        'PranzoOra
        '
        Me.PranzoOra.HeaderText = "ORA"
        Me.PranzoOra.Name = "PranzoOra"
        Me.PranzoOra.Width = 50
        '
        'PranzoNome
        '
        Me.PranzoNome.HeaderText = "NOME"
        Me.PranzoNome.Name = "PranzoNome"
        Me.PranzoNome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PranzoNome.FillWeight = 200
        '
        'PranzoOperatore
        '
        Me.PranzoOperatore.HeaderText = "OPERATORE"
        Me.PranzoOperatore.Name = "PranzoOperatore"
        Me.PranzoOperatore.Width = 70
        '
        'PranzoNote
        '
        Me.PranzoNote.HeaderText = "NOTE"
        Me.PranzoNote.Name = "PranzoNote"
        Me.PranzoNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        'PranzoCard
        '
        Me.PranzoCard.HeaderText = "CARD"
        Me.PranzoCard.Name = "PranzoCard"
        Me.PranzoCard.Width = 40
        '
        'PranzoStato
        '
        Me.PranzoStato.HeaderText = "STATO"
        Me.PranzoStato.Name = "PranzoStato"
        Me.PranzoStato.Width = 40
        '
        'txtNotePranzo
        '
        Me.txtNotePranzo.Location = New System.Drawing.Point(5, 580)
        Me.txtNotePranzo.Size = New System.Drawing.Size(502, 24)
        Me.txtNotePranzo.Name = "txtNotePranzo"
        Me.Controls.Add(Me.txtNotePranzo)
        '
        'btnStampaPranzo
        '
        Me.btnStampaPranzo.Location = New System.Drawing.Point(5, 612)
        Me.btnStampaPranzo.Size = New System.Drawing.Size(100, 36)
        Me.btnStampaPranzo.Name = "btnStampaPranzo"
        Me.btnStampaPranzo.Text = "STAMPA"
        Me.Controls.Add(Me.btnStampaPranzo)
        '
        'btnPranzoLock
        '
        Me.btnPranzoLock.Location = New System.Drawing.Point(110, 612)
        Me.btnPranzoLock.Size = New System.Drawing.Size(100, 36)
        Me.btnPranzoLock.Name = "btnPranzoLock"
        Me.btnPranzoLock.Text = "BLOCCA"
        Me.Controls.Add(Me.btnPranzoLock)
        '
        'btnEsportaPranzo
        '
        Me.btnEsportaPranzo.Location = New System.Drawing.Point(215, 612)
        Me.btnEsportaPranzo.Size = New System.Drawing.Size(36, 36)
        Me.btnEsportaPranzo.Name = "btnEsportaPranzo"
        Me.Controls.Add(Me.btnEsportaPranzo)
        '
        'lblCena
        '
        Me.lblCena.Location = New System.Drawing.Point(517, 195)
        Me.lblCena.Size = New System.Drawing.Size(200, 22)
        Me.lblCena.Name = "lblCena"
        Me.lblCena.Text = "CENA"
        Me.Controls.Add(Me.lblCena)
        '
        'lblCenaRistoranteEsclusiva
        '
        Me.lblCenaRistoranteEsclusiva.Location = New System.Drawing.Point(722, 195)
        Me.lblCenaRistoranteEsclusiva.Size = New System.Drawing.Size(200, 22)
        Me.lblCenaRistoranteEsclusiva.Name = "lblCenaRistoranteEsclusiva"
        Me.lblCenaRistoranteEsclusiva.Text = "RISTORANTE IN ESCLUSIVA"
        Me.Controls.Add(Me.lblCenaRistoranteEsclusiva)
        '
        'lblNoteCena
        '
        Me.lblNoteCena.Location = New System.Drawing.Point(517, 560)
        Me.lblNoteCena.Size = New System.Drawing.Size(100, 18)
        Me.lblNoteCena.Name = "lblNoteCena"
        Me.lblNoteCena.Text = "NOTE CENA"
        Me.Controls.Add(Me.lblNoteCena)
        Me.lblCenaRistoranteEsclusiva.Visible = False
        '
        'dgDatiCena
        '
        Me.dgDatiCena.AllowUserToAddRows = False
        Me.dgDatiCena.AllowUserToDeleteRows = False
        Me.dgDatiCena.ReadOnly = True
        Me.dgDatiCena.RowHeadersVisible = False
        Me.dgDatiCena.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDatiCena.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CenaID, Me.CenaTavolo, Me.CenaOspiti, Me.CenaOra, Me.CenaNome, Me.CenaOperatore, Me.CenaNote, Me.CenaCard, Me.CenaStato})
        Me.dgDatiCena.Location = New System.Drawing.Point(517, 220)
        Me.dgDatiCena.Size = New System.Drawing.Size(502, 335)
        Me.dgDatiCena.Name = "dgDatiCena"
        Me.Controls.Add(Me.dgDatiCena)
        '
        'CenaID
        '
        Me.CenaID.HeaderText = "ID"
        Me.CenaID.Name = "CenaID"
        Me.CenaID.Visible = False
        '
        'CenaTavolo
        '
        Me.CenaTavolo.HeaderText = "TAVOLO"
        Me.CenaTavolo.Name = "CenaTavolo"
        Me.CenaTavolo.Width = 50
        '
        'CenaOspiti
        '
        Me.CenaOspiti.HeaderText = "OSPITI"
        Me.CenaOspiti.Name = "CenaOspiti"
        Me.CenaOspiti.Width = 50
        '
        'CenaOra
        '
        Me.CenaOra.HeaderText = "ORA"
        Me.CenaOra.Name = "CenaOra"
        Me.CenaOra.Width = 50
        '
        'CenaNome
        '
        Me.CenaNome.HeaderText = "NOME"
        Me.CenaNome.Name = "CenaNome"
        Me.CenaNome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CenaNome.FillWeight = 200
        '
        'CenaOperatore
        '
        Me.CenaOperatore.HeaderText = "OPERATORE"
        Me.CenaOperatore.Name = "CenaOperatore"
        Me.CenaOperatore.Width = 70
        '
        'CenaNote
        '
        Me.CenaNote.HeaderText = "NOTE"
        Me.CenaNote.Name = "CenaNote"
        Me.CenaNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        'CenaCard
        '
        Me.CenaCard.HeaderText = "CARD"
        Me.CenaCard.Name = "CenaCard"
        Me.CenaCard.Width = 40
        '
        'CenaStato
        '
        Me.CenaStato.HeaderText = "STATO"
        Me.CenaStato.Name = "CenaStato"
        Me.CenaStato.Width = 40
        '
        'txtNoteCena
        '
        Me.txtNoteCena.Location = New System.Drawing.Point(517, 580)
        Me.txtNoteCena.Size = New System.Drawing.Size(502, 24)
        Me.txtNoteCena.Name = "txtNoteCena"
        Me.Controls.Add(Me.txtNoteCena)
        '
        'btnStampaCena
        '
        Me.btnStampaCena.Location = New System.Drawing.Point(517, 612)
        Me.btnStampaCena.Size = New System.Drawing.Size(100, 36)
        Me.btnStampaCena.Name = "btnStampaCena"
        Me.btnStampaCena.Text = "STAMPA"
        Me.Controls.Add(Me.btnStampaCena)
        '
        'btnCenaLock
        '
        Me.btnCenaLock.Location = New System.Drawing.Point(622, 612)
        Me.btnCenaLock.Size = New System.Drawing.Size(100, 36)
        Me.btnCenaLock.Name = "btnCenaLock"
        Me.btnCenaLock.Text = "BLOCCA"
        Me.Controls.Add(Me.btnCenaLock)
        '
        'btnEsportaCena
        '
        Me.btnEsportaCena.Location = New System.Drawing.Point(727, 612)
        Me.btnEsportaCena.Size = New System.Drawing.Size(36, 36)
        Me.btnEsportaCena.Name = "btnEsportaCena"
        Me.Controls.Add(Me.btnEsportaCena)
        '
        'dgOrariAll
        '
        Me.dgOrariAll.AllowUserToAddRows = False
        Me.dgOrariAll.ReadOnly = True
        Me.dgOrariAll.RowHeadersVisible = False
        Me.dgOrariAll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.calID, Me.id_cli, Me.Ora, Me.calOspiti, Me.calNome, Me.CalTelefono, Me.calNote, Me.calOperatore, Me.calTavolo, Me.calInfo, Me.calCard, Me.calStato, Me.KeyOra, Me.calSend})
        Me.dgOrariAll.Location = New System.Drawing.Point(5, 220)
        Me.dgOrariAll.Size = New System.Drawing.Size(1014, 335)
        Me.dgOrariAll.Name = "dgOrariAll"
        Me.dgOrariAll.Visible = False
        Me.Controls.Add(Me.dgOrariAll)
        '
        'calID
        '
        Me.calID.HeaderText = "ID"
        Me.calID.Visible = False
        Me.calID.Name = "calID"
        '
        'id_cli
        '
        Me.id_cli.HeaderText = "ID_CLI"
        Me.id_cli.Visible = False
        Me.id_cli.Name = "id_cli"
        '
        'Ora
        '
        Me.Ora.HeaderText = "ORA"
        Me.Ora.Name = "Ora"
        Me.Ora.Width = 50
        '
        'calOspiti
        '
        Me.calOspiti.HeaderText = "OSPITI"
        Me.calOspiti.Name = "calOspiti"
        Me.calOspiti.Width = 50
        '
        'calNome
        '
        Me.calNome.HeaderText = "NOME"
        Me.calNome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.calNome.Name = "calNome"
        '
        'CalTelefono
        '
        Me.CalTelefono.HeaderText = "TELEFONO"
        Me.CalTelefono.Name = "CalTelefono"
        Me.CalTelefono.Width = 110
        '
        'calNote
        '
        Me.calNote.HeaderText = "NOTE"
        Me.calNote.Name = "calNote"
        Me.calNote.Width = 200
        '
        'calOperatore
        '
        Me.calOperatore.HeaderText = "OPERATORE"
        Me.calOperatore.Name = "calOperatore"
        Me.calOperatore.Width = 90
        '
        'calTavolo
        '
        Me.calTavolo.HeaderText = "TAVOLO"
        Me.calTavolo.Name = "calTavolo"
        Me.calTavolo.Width = 60
        '
        'calInfo
        '
        Me.calInfo.HeaderText = "INFO"
        Me.calInfo.Name = "calInfo"
        Me.calInfo.Width = 40
        '
        'calCard
        '
        Me.calCard.HeaderText = "CARD"
        Me.calCard.Name = "calCard"
        Me.calCard.Width = 40
        '
        'calStato
        '
        Me.calStato.HeaderText = "STATO"
        Me.calStato.Name = "calStato"
        Me.calStato.Width = 45
        '
        'KeyOra
        '
        Me.KeyOra.HeaderText = "KEYORA"
        Me.KeyOra.Visible = False
        Me.KeyOra.Name = "KeyOra"
        '
        'calSend
        '
        Me.calSend.HeaderText = "INVIO"
        Me.calSend.Name = "calSend"
        Me.calSend.Width = 45
        '
        'picConferma
        '
        Me.picConferma.Size = New System.Drawing.Size(16, 16)
        Me.picConferma.Name = "picConferma"
        Me.picConferma.Visible = False
        Me.Controls.Add(Me.picConferma)
        '
        'picAnnullata
        '
        Me.picAnnullata.Size = New System.Drawing.Size(16, 16)
        Me.picAnnullata.Name = "picAnnullata"
        Me.picAnnullata.Visible = False
        Me.Controls.Add(Me.picAnnullata)
        '
        'picVerifica
        '
        Me.picVerifica.Size = New System.Drawing.Size(16, 16)
        Me.picVerifica.Name = "picVerifica"
        Me.picVerifica.Visible = False
        Me.Controls.Add(Me.picVerifica)
        '
        'picNoShow
        '
        Me.picNoShow.Size = New System.Drawing.Size(16, 16)
        Me.picNoShow.Name = "picNoShow"
        Me.picNoShow.Visible = False
        Me.Controls.Add(Me.picNoShow)
        '
        'PicInLista
        '
        Me.PicInLista.Size = New System.Drawing.Size(16, 16)
        Me.PicInLista.Name = "PicInLista"
        Me.PicInLista.Visible = False
        Me.Controls.Add(Me.PicInLista)
        '
        'picEmail
        '
        Me.picEmail.Size = New System.Drawing.Size(16, 16)
        Me.picEmail.Name = "picEmail"
        Me.picEmail.Visible = False
        Me.Controls.Add(Me.picEmail)
        '
        'picCreditCard
        '
        Me.picCreditCard.Size = New System.Drawing.Size(16, 16)
        Me.picCreditCard.Name = "picCreditCard"
        Me.picCreditCard.Visible = False
        Me.Controls.Add(Me.picCreditCard)
        '
        'picInfo
        '
        Me.picInfo.Size = New System.Drawing.Size(16, 16)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Visible = False
        Me.Controls.Add(Me.picInfo)
        '
        'picSend
        '
        Me.picSend.Size = New System.Drawing.Size(16, 16)
        Me.picSend.Name = "picSend"
        Me.picSend.Visible = False
        Me.Controls.Add(Me.picSend)
        '
        'picSendNotify
        '
        Me.picSendNotify.Size = New System.Drawing.Size(16, 16)
        Me.picSendNotify.Name = "picSendNotify"
        Me.picSendNotify.Visible = False
        Me.Controls.Add(Me.picSendNotify)
        '
        'picArrivati
        '
        Me.picArrivati.Size = New System.Drawing.Size(16, 16)
        Me.picArrivati.Name = "picArrivati"
        Me.picArrivati.Visible = False
        Me.Controls.Add(Me.picArrivati)
        '
        'tTimer
        '
        Me.tTimer.Interval = 1000
        '
        'frmPrenotazioni
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 660)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeyPreview = True
        Me.Name = "frmPrenotazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prenotazioni"
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnNuovo As System.Windows.Forms.Button
    Friend WithEvents btnStampaCena As System.Windows.Forms.Button
    Friend WithEvents dgDatiPranzo As System.Windows.Forms.DataGridView
    Friend WithEvents dtFiltroData As System.Windows.Forms.DateTimePicker
    Friend WithEvents picConferma As System.Windows.Forms.PictureBox
    Friend WithEvents cmbFiltroStato As System.Windows.Forms.ComboBox
    Friend WithEvents lblPranzo As System.Windows.Forms.Label
    Friend WithEvents dgDatiCena As System.Windows.Forms.DataGridView
    Friend WithEvents picAnnullata As System.Windows.Forms.PictureBox
    Friend WithEvents picVerifica As System.Windows.Forms.PictureBox
    Friend WithEvents btnStampaPranzo As System.Windows.Forms.Button
    Friend WithEvents picNoShow As System.Windows.Forms.PictureBox
    Friend WithEvents txtNotePranzo As System.Windows.Forms.TextBox
    Friend WithEvents lblNotePranzo As System.Windows.Forms.Label
    Friend WithEvents txtNoteCena As System.Windows.Forms.TextBox
    Friend WithEvents lblNoteCena As System.Windows.Forms.Label
    Friend WithEvents btnStatistichePrenotazioni As System.Windows.Forms.Button
    Friend WithEvents btnDateUp As System.Windows.Forms.Button
    Friend WithEvents btnDateDown As System.Windows.Forms.Button
    Friend WithEvents PicInLista As System.Windows.Forms.PictureBox
    Friend WithEvents lblPranzoRistoranteEsclusiva As System.Windows.Forms.Label
    Friend WithEvents lblCenaRistoranteEsclusiva As System.Windows.Forms.Label
    Friend WithEvents lblLogImport As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrenotazioniPlanning As System.Windows.Forms.Button
    Friend WithEvents btnPranzoLock As System.Windows.Forms.Button
    Friend WithEvents btnCenaLock As System.Windows.Forms.Button
    Friend WithEvents picEmail As System.Windows.Forms.PictureBox
    Friend WithEvents picCreditCard As System.Windows.Forms.PictureBox
    Friend WithEvents btnCalendario As System.Windows.Forms.Button
    Friend WithEvents btnEsportaPranzo As System.Windows.Forms.PictureBox
    Friend WithEvents btnEsportaCena As System.Windows.Forms.PictureBox
    Friend WithEvents btnVoucher As System.Windows.Forms.Button
    Friend WithEvents btnGroup As System.Windows.Forms.Button
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents lblZona As System.Windows.Forms.Label
    Friend WithEvents cmbFiltroZona As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents btnStampa2 As System.Windows.Forms.Button
    Friend WithEvents btnStampa1 As System.Windows.Forms.Button
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnWeb As System.Windows.Forms.Button
    Friend WithEvents lblCena As System.Windows.Forms.Label
    Friend WithEvents UcDay1 As RalnoRex.ucDay
    Friend WithEvents UcDay2 As RalnoRex.ucDay
    Friend WithEvents UcDay3 As RalnoRex.ucDay
    Friend WithEvents UcDay4 As RalnoRex.ucDay
    Friend WithEvents UcDay5 As RalnoRex.ucDay
End Class
