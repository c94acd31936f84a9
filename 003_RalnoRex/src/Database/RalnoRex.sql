-- RalnoRex database schema (SQL Server, T-SQL): the tables and columns that the program's statements use,
-- in their plainest working form. Every table has an id_sys IDENTITY key (clsSqlDB reads max(id_sys) after
-- each insert). Types follow how the code writes and reads each column; a column that the code compares or
-- sums but not every insert writes has the default the code expects (0, or '' for a state). Run it once on a new,
-- empty database.

CREATE TABLE Articoli (
    id_sys                   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    allergeni                nvarchar(255) NULL,
    Annata                   int NULL,
    Articolo                 nvarchar(255) NULL,
    barcode                  nvarchar(255) NULL,
    Cantina                  nvarchar(255) NULL,
    Categoria                nvarchar(255) NULL,
    CellBackColor            int NULL DEFAULT 0,
    CellforeColor            int NULL DEFAULT 0,
    Codice                   nvarchar(255) NULL,
    CodiceFornitore          nvarchar(255) NULL,
    ControllaPrezzoZero      bit NULL,
    DataModifica             datetime NULL,
    descrizione              nvarchar(max) NULL,
    Disponibilita            decimal(18,4) NULL,
    disponibilitaGiornaliera decimal(18,4) NULL,
    GestioneMagazzino        int NULL,
    GuidArticolo             nvarchar(64) NULL,
    GuidCloud                nvarchar(64) NULL,
    id_cat                   int NULL DEFAULT 0,
    id_for                   int NULL DEFAULT 0,
    id_sca                   int NULL DEFAULT 0,
    iva                      decimal(18,4) NULL,
    ivaA                     int NULL,
    Listino1                 decimal(18,4) NULL,
    Listino2                 decimal(18,4) NULL,
    listino3                 decimal(18,4) NULL,
    Listino4                 decimal(18,4) NULL,
    Listino5                 decimal(18,4) NULL,
    MenuGiorno               int NULL DEFAULT 0,
    MenuGiornoPrezzoFisso    decimal(18,4) NULL,
    Note                     nvarchar(max) NULL,
    Peso                     decimal(18,4) NULL,
    posizione                int NULL,
    Preferiti                int NULL,
    PreferitiTipo            int NULL,
    PrezzoA                  decimal(18,4) NULL DEFAULT 0,
    ProgressivoEdicola       nvarchar(255) NULL,
    QntScortaMinima          decimal(18,4) NULL,
    Regione                  nvarchar(255) NULL,
    reparto_fiscale          int NULL,
    richiedi_quantita        decimal(18,4) NULL,
    Sincronizza              int NULL,
    StampanteReparto         int NULL,
    StampanteReparto2        int NULL,
    StampanteReparto3        int NULL,
    TakeAway                 int NULL,
    Tara                     decimal(18,4) NULL,
    TempoProduzione          int NULL,
    TipoScadenza             int NULL,
    Um                       nvarchar(255) NULL,
    ValoriNutrizionali       nvarchar(255) NULL,
    visibile                 bit NULL,
    visibile_cliente         bit NULL,
    YouCanEatCount           int NULL,
    YouCanEatCountPranzo     int NULL
);

CREATE TABLE Articoli_Barcode (
    id_sys   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barcode  nvarchar(255) NULL,
    id_art   int NULL DEFAULT 0,
    Quantita decimal(18,4) NULL DEFAULT 0
);

CREATE TABLE Articoli_Foto (
    id_sys   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_art   int NULL,
    img_foto varbinary(max) NULL
);

CREATE TABLE Articoli_Legami_Scarico (
    id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Cassa          bit NULL,
    CodiceArticolo nvarchar(255) NULL,
    Descrizione    nvarchar(max) NULL,
    id_art         int NULL,
    id_rif         int NULL,
    Prezzo         decimal(18,4) NULL,
    Prezzo_Meno    decimal(18,4) NULL,
    Quantita       decimal(18,4) NULL,
    Um             nvarchar(255) NULL
);

CREATE TABLE Articoli_Listini (
    id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GiornoIndex nvarchar(255) NULL,
    Planning    nvarchar(max) NULL,
    Tipo        nvarchar(255) NULL
);

CREATE TABLE Articoli_Menu_Giorno (
    id_sys int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_art int NULL,
    Id_rif int NULL DEFAULT 0
);

CREATE TABLE Articoli_Traduzioni (
    id_sys   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_art   int NULL,
    Lingua   nvarchar(255) NULL,
    Articolo nvarchar(255) NULL
);

CREATE TABLE [Attività] (
    id_sys                     int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Banca                      nvarchar(255) NULL,
    Cap                        nvarchar(255) NULL,
    CapitaleSociale            nvarchar(255) NULL,
    Citta                      nvarchar(255) NULL,
    CodFiscale                 nvarchar(255) NULL,
    CodiceDestinatario         nvarchar(255) NULL,
    CostoFoodPercentuale       decimal(18,4) NULL,
    CostoGiornalieroFisso      decimal(18,4) NULL,
    CostoOrarioFisso           decimal(18,4) NULL,
    Email                      nvarchar(255) NULL,
    EsigibilitaIva             nvarchar(255) NULL,
    Fax                        nvarchar(255) NULL,
    Iban                       nvarchar(255) NULL,
    Indirizzo                  nvarchar(255) NULL,
    intestatario               nvarchar(255) NULL,
    IntestazioneStampa         nvarchar(max) NULL,
    KeyCodiceAttivita          nvarchar(255) NULL,
    KeyWaiterless              nvarchar(255) NULL,
    KeyWS                      nvarchar(255) NULL,
    Logo                       varbinary(max) NULL,
    nazione                    nvarchar(255) NULL,
    PartitaIva                 nvarchar(255) NULL,
    Pec                        nvarchar(255) NULL,
    Provincia                  nvarchar(255) NULL,
    Ragione                    nvarchar(255) NULL,
    RegistroFatture            nvarchar(255) NULL,
    RegistroImprese            nvarchar(255) NULL,
    ReportEmail                int NULL,
    RiferimentoAmministrazione nvarchar(255) NULL,
    SmtpPassword               nvarchar(255) NULL,
    SmtpPort                   int NULL,
    SmtpServer                 nvarchar(255) NULL,
    SmtpSSL                    int NULL,
    SmtpUserName               nvarchar(255) NULL,
    Tabacchi_Update            int NULL,
    Telefono                   nvarchar(255) NULL,
    Web                        nvarchar(255) NULL
);

CREATE TABLE Categorie (
    id_sys               int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    back_color           int NULL,
    centro_costo         nvarchar(255) NULL,
    Descrizione          nvarchar(max) NULL,
    ecr                  int NULL,
    fine_turno           int NULL,
    fore_color           int NULL,
    gestione_magazzino   int NULL,
    GuidCloud            nvarchar(64) NULL,
    id_rep               int NULL,
    id_rif               int NULL DEFAULT 0,
    monitor_comande      int NULL,
    posizione            int NULL,
    qr_code              int NULL,
    visibile             bit NULL,
    YouCanEatCount       int NULL,
    YouCanEatCountPranzo int NULL
);

CREATE TABLE Categorie_Varianti (
    id_sys       int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    codice       nvarchar(255) NULL,
    descrizione  nvarchar(max) NULL,
    id_art       int NULL,
    id_cat       int NULL DEFAULT 0,
    id_dis       int NULL DEFAULT 0,
    posizione    int NULL,
    prezzo       decimal(18,4) NULL DEFAULT 0,
    prezzo_con   decimal(18,4) NULL,
    prezzo_meno  decimal(18,4) NULL,
    prezzo_senza decimal(18,4) NULL,
    Quantita     decimal(18,4) NULL,
    tipo         nvarchar(255) NULL
);

CREATE TABLE Causali (
    Id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Codice      nvarchar(255) NULL,
    Descrizione nvarchar(max) NULL,
    Posizione   int NULL,
    Stato       nvarchar(255) NULL,
    Tipo        nvarchar(255) NULL
);

CREATE TABLE Causali_Contabili (
    id_sys   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Causale  nvarchar(255) NULL,
    codice   nvarchar(255) NULL,
    Registro nvarchar(255) NULL,
    Tipo     nvarchar(255) NULL
);

CREATE TABLE Causali_Contabili_Conti (
    id_sys    int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_cau    int NULL DEFAULT 0,
    id_con    int NULL,
    Movimento nvarchar(255) NULL,
    Ordine    int NULL
);

CREATE TABLE Clienti (
    id_sys               int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BlackList            int NULL,
    cap                  nvarchar(255) NULL,
    Citta                nvarchar(255) NULL,
    CodFiscale           nvarchar(255) NULL,
    CodiceUfficio        nvarchar(255) NULL,
    Cognome              nvarchar(255) NULL,
    DataNascita          datetime NULL,
    Delivery             int NULL,
    Disattivato          int NULL,
    Email                nvarchar(255) NULL,
    GuidCloud            nvarchar(64) NULL,
    id_cat               int NULL,
    id_con               int NULL,
    id_rif               int NULL,
    id_sco               int NULL,
    indirizzo            nvarchar(255) NULL,
    Listino              decimal(18,4) NULL,
    Nazione              nvarchar(255) NULL,
    Newsletter           int NULL,
    Nome                 nvarchar(255) NULL,
    Note                 nvarchar(max) NULL,
    NTessera             nvarchar(255) NULL,
    PartitaIva           nvarchar(255) NULL,
    Password             nvarchar(255) NULL,
    Prefisso             nvarchar(255) NULL,
    Provincia            nvarchar(255) NULL,
    Riferimento          nvarchar(255) NULL,
    ScadenzaFidelityCard datetime NULL,
    Sconto               decimal(18,4) NULL,
    tag                  nvarchar(255) NULL,
    Telefono             nvarchar(255) NULL,
    Telefono2            nvarchar(255) NULL,
    TipoFidelityCard     int NULL
);

CREATE TABLE Clienti_Movimenti (
    id_sys        int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Data          datetime NULL,
    GuidMovimento nvarchar(64) NULL,
    id_cli        int NULL DEFAULT 0,
    Importo       decimal(18,4) NULL,
    Minuti        decimal(18,4) NULL DEFAULT 0,
    punti         decimal(18,4) NULL DEFAULT 0,
    tipo          nvarchar(255) NULL
);

CREATE TABLE Conti_Economici (
    id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Codice      nvarchar(255) NULL,
    Descrizione nvarchar(max) NULL,
    Tipo        nvarchar(255) NULL
);

CREATE TABLE Documenti (
    id_sys                     int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Acconto                    decimal(18,4) NULL,
    Aliquota                   decimal(18,4) NULL,
    asporto                    bit NULL,
    autofattura                int NULL,
    Banca                      nvarchar(255) NULL,
    Canale                     nvarchar(255) NULL,
    ChiusuraCassa              int NULL DEFAULT 0,
    ChiusuraCassaData          datetime NULL,
    ChiusuraTurno              int NULL DEFAULT 0,
    CIG                        nvarchar(255) NULL,
    Coperti                    int NULL,
    Corrispettivo              decimal(18,4) NULL,
    CUP                        nvarchar(255) NULL,
    Data                       datetime NULL,
    data_consegna              datetime NULL,
    DataPagamento              datetime NULL,
    DataRegistrazione          datetime NULL,
    GuidCloud                  nvarchar(64) NULL,
    GuidRicevutaFiscale        nvarchar(64) NULL,
    id_cassa                   int NULL DEFAULT 0,
    id_cat                     int NULL,
    id_cli                     int NULL DEFAULT 0,
    id_con                     int NULL,
    id_ddt                     int NULL DEFAULT 0,
    id_for                     int NULL DEFAULT 0,
    id_poi                     nvarchar(255) NULL,
    id_pre                     int NULL DEFAULT 0,
    id_tav                     int NULL DEFAULT 0,
    id_usr                     int NULL DEFAULT 0,
    IdCausale                  nvarchar(255) NULL,
    IdCentroCosto              int NULL,
    Imponibile                 decimal(18,4) NULL,
    Iva                        decimal(18,4) NULL,
    IvaArticoli                bit NULL,
    MC_Guid                    nvarchar(64) NULL,
    natura_iva                 nvarchar(255) NULL,
    Nazione                    nvarchar(255) NULL,
    nome_ordine                nvarchar(255) NULL,
    Note                       nvarchar(max) NULL,
    NotePagamento              nvarchar(max) NULL,
    Numero                     int NULL DEFAULT 0,
    Ora                        nvarchar(8) NULL,
    Pagato                     bit NULL DEFAULT 1,
    Protocollo                 int NULL,
    Registro                   nvarchar(255) NULL,
    RiferimentoAmministrazione nvarchar(255) NULL,
    Sconto                     decimal(18,4) NULL DEFAULT 0,
    sdi_data                   datetime NULL,
    sdi_stato                  nvarchar(255) NULL,
    sdi_uuid                   nvarchar(64) NULL,
    Signed                     nvarchar(255) NULL,
    SplitPayment               bit NULL,
    Stato_Ordine               nvarchar(255) NULL,
    tipo_consegna              nvarchar(255) NULL,
    tipoDocumento              nvarchar(255) NULL,
    TipoFatturazione           int NULL,
    tipoPagamento              int NULL,
    Totale                     decimal(18,4) NULL,
    Vettore                    nvarchar(255) NULL
);

CREATE TABLE Documenti_Chiusure (
    id_sys            int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CT_Bancomat       decimal(18,4) NULL,
    CT_BuoniPasto     decimal(18,4) NULL,
    CT_CarteDiCredito decimal(18,4) NULL,
    CT_Contanti       decimal(18,4) NULL,
    CT_Dichiarato     decimal(18,4) NULL,
    CT_Numero         int NULL,
    CT_Sbilancio      decimal(18,4) NULL,
    Data              datetime NULL,
    id_usr            int NULL,
    Tipo              nvarchar(255) NULL
);

CREATE TABLE Documenti_Item (
    id_sys          int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Articolo        nvarchar(255) NULL,
    CodiceFornitore nvarchar(255) NULL,
    CodiceListino   int NULL,
    data_produzione datetime NULL,
    GuidCloud       nvarchar(64) NULL,
    GuidReparto     nvarchar(64) NULL,
    id_art          int NULL,
    id_doc          int NULL DEFAULT 0,
    id_iva          int NULL DEFAULT 0,
    id_poi          nvarchar(255) NULL,
    id_rep          int NULL,
    id_rif          int NULL DEFAULT 0,
    imponibile      decimal(18,4) NULL,
    importo         decimal(18,4) NULL,
    iva             decimal(18,4) NULL,
    Note            nvarchar(max) NULL,
    prezzo          decimal(18,4) NULL,
    PrezzoListino   decimal(18,4) NULL,
    progressivo     nvarchar(255) NULL,
    Quantita        decimal(18,4) NULL,
    QuantitaSpedita decimal(18,4) NULL DEFAULT 0,
    Sconto          decimal(18,4) NULL,
    TipoSconto1     nvarchar(255) NULL,
    TipoSconto2     nvarchar(255) NULL,
    UM              nvarchar(255) NULL,
    Variante        bit NULL
);

CREATE TABLE Documenti_Pagamenti (
    id_sys              int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CodicePagamento     nvarchar(255) NULL,
    GuidCloud           nvarchar(64) NULL,
    id_doc              int NULL DEFAULT 0,
    id_poi              nvarchar(255) NULL,
    Importo             decimal(18,4) NULL,
    Ticket              bit NULL,
    TicketCodiceRientro nvarchar(255) NULL,
    TicketQnt           decimal(18,4) NULL
);

CREATE TABLE Fornitori (
    id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Cap            nvarchar(255) NULL,
    Citta          nvarchar(255) NULL,
    CodFiscale     nvarchar(255) NULL,
    CodiceUfficio  nvarchar(255) NULL,
    Email          nvarchar(255) NULL,
    Indirizzo      nvarchar(255) NULL,
    Note           nvarchar(max) NULL,
    PartitaIva     nvarchar(255) NULL,
    Provincia      nvarchar(255) NULL,
    RagioneSociale nvarchar(255) NULL,
    Telefono       nvarchar(255) NULL
);

CREATE TABLE Magazzino_Articoli (
    id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    data           datetime NULL,
    Descrizione    nvarchar(max) NULL,
    destinatario   nvarchar(255) NULL,
    id_art         int NULL,
    id_art_db      int NULL,
    Id_rif         int NULL,
    id_riga_ordine int NULL DEFAULT 0,
    Note           nvarchar(max) NULL,
    prezzoA        decimal(18,4) NULL,
    prezzoV        decimal(18,4) NULL,
    progressivo    nvarchar(255) NULL,
    quantita       decimal(18,4) NULL,
    Reso           bit NULL,
    Scadenza       datetime NULL,
    tab_rif        nvarchar(255) NULL,
    Tipo           nvarchar(255) NULL,
    TipoMovimento  nvarchar(255) NULL
);

CREATE TABLE Magazzino_Documenti (
    id_sys                 int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    data                   datetime NULL,
    fattura                int NULL,
    id_des                 int NULL,
    Imponibile             decimal(18,4) NULL,
    indirizzo_destinazione nvarchar(255) NULL,
    Iva                    decimal(18,4) NULL,
    Note                   nvarchar(max) NULL,
    numero                 int NULL,
    riferimento            nvarchar(255) NULL,
    riferimento_data       datetime NULL,
    tipo                   nvarchar(255) NULL,
    Totale                 decimal(18,4) NULL
);

CREATE TABLE Messaggi_Predefiniti (
    id_sys    int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Messaggio nvarchar(max) NULL
);

CREATE TABLE Movimenti_Contabili (
    id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Apertura       int NULL,
    Avere          decimal(18,4) NULL,
    Cod_Causale    nvarchar(255) NULL,
    Conto          nvarchar(255) NULL,
    Conto_Tipo     nvarchar(255) NULL,
    Dare           decimal(18,4) NULL,
    Desc_Causale   nvarchar(255) NULL,
    Descrizione    nvarchar(max) NULL,
    Doc_Anno       int NULL,
    Doc_Data       datetime NULL,
    Doc_Numero     int NULL,
    Doc_Protocollo nvarchar(255) NULL,
    Id_Cliente     int NULL,
    Id_Fornitore   int NULL,
    Id_Utente      int NULL,
    Iva_Numero_Reg nvarchar(255) NULL,
    Iva_Tipo_Reg   nvarchar(255) NULL,
    Ordine         nvarchar(255) NULL,
    RagioneSociale nvarchar(255) NULL,
    Reg_Anno       int NULL,
    Reg_Data       datetime NULL,
    Reg_Guid       nvarchar(64) NULL,
    Reg_Numero     int NULL
);

CREATE TABLE Palmari (
    id_sys       int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_usr_login int NULL,
    Note         nvarchar(max) NULL,
    Palmare      nvarchar(255) NULL,
    Stato        nvarchar(255) NULL
);

CREATE TABLE Prenotazioni (
    id_sys    int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TokenCard nvarchar(255) NULL
);

CREATE TABLE Preventivi (
    id_sys            int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Acconto           decimal(18,4) NULL,
    Data              datetime NULL,
    id_cli            int NULL,
    ModalitaPagamento nvarchar(255) NULL,
    Numero            int NULL,
    Oggetto           nvarchar(255) NULL,
    sconto            decimal(18,4) NULL,
    Stato             nvarchar(255) NULL,
    Totale            decimal(18,4) NULL
);

CREATE TABLE Preventivi_Item (
    id_sys    int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_art    int NULL,
    id_pre    int NULL,
    Posizione nvarchar(255) NULL,
    Quantita  decimal(18,4) NULL DEFAULT 0
);

CREATE TABLE Progressivi (
    id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    data        datetime NULL,
    id_cat      int NULL,
    Progressivo int NULL,
    stato       nvarchar(255) NULL
);

CREATE TABLE Reparti_Iva (
    id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Codice      nvarchar(255) NULL,
    Descrizione nvarchar(max) NULL,
    Iva         decimal(18,4) NULL
);

CREATE TABLE Sale (
    Id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    asporto        bit NULL,
    bilancia       bit NULL,
    centro_costo   nvarchar(255) NULL,
    codice         nvarchar(255) NULL,
    icona          int NULL,
    Nome           nvarchar(255) NULL,
    note           nvarchar(max) NULL,
    numero_colonne int NULL,
    numero_righe   int NULL,
    numero_tavoli  int NULL,
    listino        int NULL
);

CREATE TABLE Sale_Stampe_Reparti (
    id_sys     int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_rep     int NULL,
    id_rep_new int NULL,
    id_sal     int NULL
);

CREATE TABLE Scadenziario (
    id_sys        int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    data          datetime NULL,
    id_rif        int NULL,
    Importo       decimal(18,4) NULL,
    ImportoPagato decimal(18,4) NULL,
    Note          nvarchar(max) NULL,
    Pagato        bit NULL,
    rata          nvarchar(255) NULL,
    Tab_rif       nvarchar(255) NULL
);

CREATE TABLE Stampanti (
    id_sys               int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    com                  nvarchar(255) NULL,
    fontsize             nvarchar(255) NULL,
    GuidCloud            int NULL,
    IdStampanteControllo int NULL,
    Note                 nvarchar(max) NULL,
    numero               int NULL,
    reparto              nvarchar(255) NULL,
    stampante            nvarchar(255) NULL,
    StampaPreconto       bit NULL,
    StampaRiepilogativa  int NULL
);

CREATE TABLE Tavoli (
    id_sys                 int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Asporto                bit NULL DEFAULT 0,
    Codice                 nvarchar(255) NULL,
    Coperti                int NULL DEFAULT 0,
    coperti_min            int NULL,
    coperti_totali         int NULL DEFAULT 0,
    id_icon                int NULL,
    Id_Sal                 int NULL DEFAULT 0,
    nome                   nvarchar(255) NULL,
    note                   nvarchar(max) NULL,
    password               nvarchar(255) NULL,
    PosX                   int NULL,
    PosY                   int NULL,
    prenotazione_cap       nvarchar(255) NULL,
    prenotazione_citta     nvarchar(255) NULL,
    prenotazione_data      datetime NULL,
    Prenotazione_email     nvarchar(255) NULL,
    prenotazione_indirizzo nvarchar(255) NULL,
    prenotazione_nome      nvarchar(255) NULL,
    prenotazione_ora       nvarchar(8) NULL,
    prenotazione_provincia nvarchar(255) NULL,
    Prenotazione_Telefono  nvarchar(255) NULL,
    prenotazione_tipo      nvarchar(255) NULL DEFAULT '',
    Stato                  nvarchar(255) NULL,
    tag_nominativo         nvarchar(255) NULL,
    Visibile               bit NULL
);

CREATE TABLE Tavoli_Ordini (
    id_sys                  int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ClientGuid              nvarchar(64) NULL,
    Data                    datetime NULL,
    Data_Asporto            datetime NULL,
    FidelityCard            nvarchar(255) NULL,
    GuidCloud               nvarchar(64) NULL,
    id_asp                  int NULL,
    id_cam                  int NULL,
    id_tav                  int NULL,
    Note                    nvarchar(max) NULL,
    Ora                     nvarchar(8) NULL,
    progressivo_giornaliero int NULL DEFAULT 0,
    Stato                   nvarchar(255) NULL DEFAULT '',
    Tag_Sottotavolo         nvarchar(255) NULL,
    tipo_asporto            nvarchar(255) NULL
);

CREATE TABLE Tavoli_Ordini_Articoli (
    id_sys            int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Articolo          nvarchar(255) NULL,
    DataComanda       datetime NULL,
    DataComandaPronta datetime NULL,
    id_art            int NULL,
    id_for            int NULL,
    id_ord            int NULL,
    id_rep            int NULL,
    id_rep_2          int NULL,
    id_rep_3          int NULL,
    importo           decimal(18,4) NULL,
    MenuGiorno        int NULL,
    Note              nvarchar(max) NULL,
    NoteMonitor       nvarchar(max) NULL,
    Pagato            int NULL DEFAULT 0,
    Posizione         int NULL,
    Posto             int NULL,
    prezzo            decimal(18,4) NULL,
    Quantita          decimal(18,4) NULL,
    QuantitaScarico   decimal(18,4) NULL,
    Stampa            int NULL,
    StatoComanda      nvarchar(255) NULL DEFAULT '',
    Turno             int NULL DEFAULT 0,
    Variante          bit NULL
);

CREATE TABLE tavoli_pagamenti (
    id_sys         int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    codice_rientro nvarchar(255) NULL,
    gruppo         nvarchar(255) NULL,
    guid_pagamento nvarchar(64) NULL,
    id_tav         int NULL DEFAULT 0,
    tipo_pagamento nvarchar(255) NULL
);

CREATE TABLE Tipo_Pagamenti (
    id_sys           int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Codice           nvarchar(255) NULL,
    Descrizione      nvarchar(max) NULL,
    Driver           nvarchar(255) NULL,
    DriverMerchantId nvarchar(255) NULL,
    DriverPassword   nvarchar(255) NULL,
    DriverPosIp      nvarchar(255) NULL,
    DriverPosPort    nvarchar(255) NULL,
    DriverTerminalId nvarchar(255) NULL,
    DriverUser       nvarchar(255) NULL,
    Stato            nvarchar(255) NULL,
    Tipo             nvarchar(255) NULL
);

CREATE TABLE Utenti (
    id_sys           int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AppWebCam        nvarchar(255) NULL,
    CodicePalmare    nvarchar(255) NULL,
    cognome          nvarchar(255) NULL,
    Email            nvarchar(255) NULL,
    GestionePresenza int NULL,
    Moduli           nvarchar(255) NULL,
    nome             nvarchar(255) NULL,
    password         nvarchar(255) NULL,
    Rfid             nvarchar(255) NULL,
    ScontoMax        decimal(18,4) NULL,
    Telefono         nvarchar(255) NULL,
    tipo             nvarchar(255) NULL,
    Utente           nvarchar(255) NULL
);

CREATE TABLE Utenti_Log (
    id_sys           int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CodiceOperazione nvarchar(255) NULL,
    Data             datetime NULL,
    id_usr           int NULL,
    Importo          decimal(18,4) NULL,
    Note             nvarchar(max) NULL,
    QuantitaDopo     decimal(18,4) NULL,
    QuantitaPrima    decimal(18,4) NULL,
    RifData          datetime NULL,
    RifDocumento     nvarchar(255) NULL,
    RifNumero        nvarchar(255) NULL,
    Tavolo           nvarchar(255) NULL,
    ValoreDopo       decimal(18,4) NULL,
    ValorePrima      decimal(18,4) NULL,
    Voce             nvarchar(255) NULL
);

CREATE TABLE Utenti_Push (
    id_sys    int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_usr    int NULL,
    log_data  datetime NULL,
    log_usr   int NULL,
    messaggio nvarchar(max) NULL,
    stato     nvarchar(255) NULL
);

-- Functions a user other than an administrator may use (getAutorizzazioneUtente; Funzione = m_Key_Fun_*/m_Key_Frm_*).
CREATE TABLE Utenti_Autorizzazioni (
    id_sys   int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_usr   int NULL DEFAULT 0,
    Funzione nvarchar(50) NULL
);

-- Attendance (frmDashTimbratura): one row from entry to exit, and the log of each stamp.
CREATE TABLE Utenti_Presenze (
    id_sys  int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_usr  int NULL DEFAULT 0,
    Data    datetime NULL,
    Entrata nvarchar(8) NULL,
    Uscita  nvarchar(8) NULL
);

CREATE TABLE Utenti_Presenze_Log (
    id_sys int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_usr int NULL,
    Tipo   nvarchar(1) NULL,
    Data   datetime NULL,
    Ora    nvarchar(8) NULL,
    Note   nvarchar(255) NULL,
    Stato  int NULL
);

-- Tables and till: a table's amount, opening time, turns sent and RFID tag, kept by
-- setStatoTavolo / setImportoTavolo / setTurnoCountTavolo (mdlGenerale.Pos.vb).
ALTER TABLE Tavoli ADD Importo decimal(18,4) NULL;
ALTER TABLE Tavoli ADD OraApertura nvarchar(8) NULL;
ALTER TABLE Tavoli ADD TurnoCount int NULL;
ALTER TABLE Tavoli ADD RFID nvarchar(255) NULL;

-- Cash machines, outside services, imports.
CREATE TABLE Casse_Automatiche_Livelli (
    id_cassa          int NOT NULL PRIMARY KEY,
    Livelli           nvarchar(max) NULL,
    DataAggiornamento datetime NULL
);

-- Back office: a booking's customer, read by the customer's bookings report.
ALTER TABLE Prenotazioni ADD id_cli int NULL;
-- Category names per language (frmTraduzioneLista).
CREATE TABLE Categorie_Traduzioni (
    id_sys      int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    id_cat      int NULL,
    Lingua      nvarchar(255) NULL,
    Descrizione nvarchar(255) NULL
);
-- Back office: a quote's rows as the quote screen writes them and its printer
-- reads them, and the quote's notes, taxable and VAT.
ALTER TABLE Preventivi ADD Note nvarchar(4000) NULL;
ALTER TABLE Preventivi ADD Imponibile decimal(18,4) NULL;
ALTER TABLE Preventivi ADD Iva decimal(18,4) NULL;
ALTER TABLE Preventivi_Item ADD Codice nvarchar(255) NULL;
ALTER TABLE Preventivi_Item ADD Descrizione nvarchar(255) NULL;
ALTER TABLE Preventivi_Item ADD UM nvarchar(255) NULL;
ALTER TABLE Preventivi_Item ADD PrezzoA decimal(18,4) NULL;
ALTER TABLE Preventivi_Item ADD PrezzoV decimal(18,4) NULL;
ALTER TABLE Preventivi_Item ADD Iva decimal(18,4) NULL;
ALTER TABLE Preventivi_Item ADD Sconto decimal(18,4) NULL;
ALTER TABLE Preventivi_Item ADD Importo decimal(18,4) NULL;

-- Tables, bookings, fiscal register: a booking's day, time, guests, contact, table and
-- state (0 to confirm, 1 confirmed, 2 arrived, 3 cancelled, 4 no show), kept by frmPrenotazioni;
-- the register's answer for a receipt (UpdateEcrResult).
ALTER TABLE Prenotazioni ADD Data datetime NULL;
ALTER TABLE Prenotazioni ADD Ora nvarchar(8) NULL;
ALTER TABLE Prenotazioni ADD Ospiti int NULL;
ALTER TABLE Prenotazioni ADD Nome nvarchar(255) NULL;
ALTER TABLE Prenotazioni ADD Telefono nvarchar(255) NULL;
ALTER TABLE Prenotazioni ADD Email nvarchar(255) NULL;
ALTER TABLE Prenotazioni ADD id_tav int NULL;
ALTER TABLE Prenotazioni ADD id_usr int NULL;
ALTER TABLE Prenotazioni ADD Note nvarchar(1000) NULL;
ALTER TABLE Prenotazioni ADD Stato int NULL;
ALTER TABLE Documenti ADD EcrResult nvarchar(255) NULL;
-- Printers: a predefined message belongs to a department printer (frmStampanti).
ALTER TABLE Messaggi_Predefiniti ADD id_rep int NULL;
-- Printing: the quote PDF's VAT summary reads each row's note (getDataTableIvaFatturaManuale).
ALTER TABLE Preventivi_Item ADD Note nvarchar(255) NULL;
-- Till: the payments of a table kept by the payments window (frmCassaPagamenti: gruppo,
-- codice, quantita, tipo_pagamento, importo, codice_rientro, guid_pagamento).
ALTER TABLE tavoli_pagamenti ADD codice nvarchar(255) NULL;
ALTER TABLE tavoli_pagamenti ADD quantita decimal(18,4) NULL;
ALTER TABLE tavoli_pagamenti ADD importo decimal(18,4) NULL;
