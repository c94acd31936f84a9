Option Strict On
Option Explicit On

Namespace My

    ' The settings that the program reads through My.Settings, with their defaults. User-scoped
    ' settings are saved per user by My.Settings.Save().
    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property AsportoStampaPreconto() As Integer
            Get
                Return CType(Me("AsportoStampaPreconto"), Integer)
            End Get
            Set(value As Integer)
                Me("AsportoStampaPreconto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("White")>
        Public Property BackColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("BackColor2"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("BackColor2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CassaCategoria() As String
            Get
                Return CType(Me("CassaCategoria"), String)
            End Get
            Set(value As String)
                Me("CassaCategoria") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CassaCredenziali() As String
            Get
                Return CType(Me("CassaCredenziali"), String)
            End Get
            Set(value As String)
                Me("CassaCredenziali") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CassaCredenziali2() As String
            Get
                Return CType(Me("CassaCredenziali2"), String)
            End Get
            Set(value As String)
                Me("CassaCredenziali2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaDisponibilita() As Integer
            Get
                Return CType(Me("CassaDisponibilita"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaDisponibilita") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property CassaDoppioClick() As Boolean
            Get
                Return CType(Me("CassaDoppioClick"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CassaDoppioClick") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaFoto() As Integer
            Get
                Return CType(Me("CassaFoto"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaFoto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("40")>
        Public Property CassaGridHeight() As Integer
            Get
                Return CType(Me("CassaGridHeight"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaGridHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property CassaID() As Integer
            Get
                Return CType(Me("CassaID"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaPosizioneConto() As Integer
            Get
                Return CType(Me("CassaPosizioneConto"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaPosizioneConto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaRestoIntelligente() As Integer
            Get
                Return CType(Me("CassaRestoIntelligente"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaRestoIntelligente") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaSetDisplay() As Integer
            Get
                Return CType(Me("CassaSetDisplay"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaSetDisplay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaSottoconti() As Integer
            Get
                Return CType(Me("CassaSottoconti"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaSottoconti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property CassaTastieraNumerica() As Boolean
            Get
                Return CType(Me("CassaTastieraNumerica"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CassaTastieraNumerica") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaVistaCategorie() As Integer
            Get
                Return CType(Me("CassaVistaCategorie"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaVistaCategorie") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property CassaVisualizzaPrezzi() As Integer
            Get
                Return CType(Me("CassaVisualizzaPrezzi"), Integer)
            End Get
            Set(value As Integer)
                Me("CassaVisualizzaPrezzi") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9600")>
        Public Property ComBaundRate() As String
            Get
                Return CType(Me("ComBaundRate"), String)
            End Get
            Set(value As String)
                Me("ComBaundRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9600")>
        Public Property ComBaundRate2() As String
            Get
                Return CType(Me("ComBaundRate2"), String)
            End Get
            Set(value As String)
                Me("ComBaundRate2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("COM1")>
        Public Property ComCassa() As String
            Get
                Return CType(Me("ComCassa"), String)
            End Get
            Set(value As String)
                Me("ComCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ComCassa2() As String
            Get
                Return CType(Me("ComCassa2"), String)
            End Get
            Set(value As String)
                Me("ComCassa2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ContabilitaUtentiCassieri() As Integer
            Get
                Return CType(Me("ContabilitaUtentiCassieri"), Integer)
            End Get
            Set(value As Integer)
                Me("ContabilitaUtentiCassieri") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ControllaQuantitaMagazzino() As Integer
            Get
                Return CType(Me("ControllaQuantitaMagazzino"), Integer)
            End Get
            Set(value As Integer)
                Me("ControllaQuantitaMagazzino") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DocumentiOrdinaArticoli() As Integer
            Get
                Return CType(Me("DocumentiOrdinaArticoli"), Integer)
            End Get
            Set(value As Integer)
                Me("DocumentiOrdinaArticoli") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property DuplicaArticolo() As Integer
            Get
                Return CType(Me("DuplicaArticolo"), Integer)
            End Get
            Set(value As Integer)
                Me("DuplicaArticolo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FattureAcquistoCaricoMagazzino() As Integer
            Get
                Return CType(Me("FattureAcquistoCaricoMagazzino"), Integer)
            End Get
            Set(value As Integer)
                Me("FattureAcquistoCaricoMagazzino") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FidelityCardCashBack() As Decimal
            Get
                Return CType(Me("FidelityCardCashBack"), Decimal)
            End Get
            Set(value As Decimal)
                Me("FidelityCardCashBack") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property FidelityCardPunti() As Decimal
            Get
                Return CType(Me("FidelityCardPunti"), Decimal)
            End Get
            Set(value As Decimal)
                Me("FidelityCardPunti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FidelityCardTipo() As Integer
            Get
                Return CType(Me("FidelityCardTipo"), Integer)
            End Get
            Set(value As Integer)
                Me("FidelityCardTipo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FidelityScontoAPagare() As Long
            Get
                Return CType(Me("FidelityScontoAPagare"), Long)
            End Get
            Set(value As Long)
                Me("FidelityScontoAPagare") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")>
        Public Property ForeColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForeColor2"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("ForeColor2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property FormAvvio() As Integer
            Get
                Return CType(Me("FormAvvio"), Integer)
            End Get
            Set(value As Integer)
                Me("FormAvvio") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property GestioneCompletaCassa() As Integer
            Get
                Return CType(Me("GestioneCompletaCassa"), Integer)
            End Get
            Set(value As Integer)
                Me("GestioneCompletaCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property GestionePreconti() As Integer
            Get
                Return CType(Me("GestionePreconti"), Integer)
            End Get
            Set(value As Integer)
                Me("GestionePreconti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property GestioneRicevute() As Integer
            Get
                Return CType(Me("GestioneRicevute"), Integer)
            End Get
            Set(value As Integer)
                Me("GestioneRicevute") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property GestioneScontrini() As Integer
            Get
                Return CType(Me("GestioneScontrini"), Integer)
            End Get
            Set(value As Integer)
                Me("GestioneScontrini") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property GestioneTicket() As Integer
            Get
                Return CType(Me("GestioneTicket"), Integer)
            End Get
            Set(value As Integer)
                Me("GestioneTicket") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property GloryLevel() As String
            Get
                Return CType(Me("GloryLevel"), String)
            End Get
            Set(value As String)
                Me("GloryLevel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Grassetto() As Boolean
            Get
                Return CType(Me("Grassetto"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Grassetto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Hotel5StelleCode() As String
            Get
                Return CType(Me("Hotel5StelleCode"), String)
            End Get
            Set(value As String)
                Me("Hotel5StelleCode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property IDDocumento() As Long
            Get
                Return CType(Me("IDDocumento"), Long)
            End Get
            Set(value As Long)
                Me("IDDocumento") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property KeyLicense() As String
            Get
                Return CType(Me("KeyLicense"), String)
            End Get
            Set(value As String)
                Me("KeyLicense") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property KeyModuloPresenze() As String
            Get
                Return CType(Me("KeyModuloPresenze"), String)
            End Get
            Set(value As String)
                Me("KeyModuloPresenze") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property KeyTelefonCall() As String
            Get
                Return CType(Me("KeyTelefonCall"), String)
            End Get
            Set(value As String)
                Me("KeyTelefonCall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property KitchenMonitorCardHeight() As Integer
            Get
                Return CType(Me("KitchenMonitorCardHeight"), Integer)
            End Get
            Set(value As Integer)
                Me("KitchenMonitorCardHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property KitchenMonitorCardWidth() As Integer
            Get
                Return CType(Me("KitchenMonitorCardWidth"), Integer)
            End Get
            Set(value As Integer)
                Me("KitchenMonitorCardWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property KitchenMonitorFilter() As String
            Get
                Return CType(Me("KitchenMonitorFilter"), String)
            End Get
            Set(value As String)
                Me("KitchenMonitorFilter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("12")>
        Public Property KitchenMonitorFontStat() As Integer
            Get
                Return CType(Me("KitchenMonitorFontStat"), Integer)
            End Get
            Set(value As Integer)
                Me("KitchenMonitorFontStat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property LettoreBarcodeSeriale() As Integer
            Get
                Return CType(Me("LettoreBarcodeSeriale"), Integer)
            End Get
            Set(value As Integer)
                Me("LettoreBarcodeSeriale") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("IT")>
        Public Property LinguaSoftware() As String
            Get
                Return CType(Me("LinguaSoftware"), String)
            End Get
            Set(value As String)
                Me("LinguaSoftware") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ListinoCassa() As Integer
            Get
                Return CType(Me("ListinoCassa"), Integer)
            End Get
            Set(value As Integer)
                Me("ListinoCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property LogOutAutomatico() As Integer
            Get
                Return CType(Me("LogOutAutomatico"), Integer)
            End Get
            Set(value As Integer)
                Me("LogOutAutomatico") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property LogoutUtenteSecondi() As Long
            Get
                Return CType(Me("LogoutUtenteSecondi"), Long)
            End Get
            Set(value As Long)
                Me("LogoutUtenteSecondi") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MSQLDB() As String
            Get
                Return CType(Me("MSQLDB"), String)
            End Get
            Set(value As String)
                Me("MSQLDB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MSQLPassword() As String
            Get
                Return CType(Me("MSQLPassword"), String)
            End Get
            Set(value As String)
                Me("MSQLPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MSQLServer() As String
            Get
                Return CType(Me("MSQLServer"), String)
            End Get
            Set(value As String)
                Me("MSQLServer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MSQLUser() As String
            Get
                Return CType(Me("MSQLUser"), String)
            End Get
            Set(value As String)
                Me("MSQLUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Multicassa() As Integer
            Get
                Return CType(Me("Multicassa"), Integer)
            End Get
            Set(value As Integer)
                Me("Multicassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property NColonne() As Integer
            Get
                Return CType(Me("NColonne"), Integer)
            End Get
            Set(value As Integer)
                Me("NColonne") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("12")>
        Public Property nFontSizeGrid() As Integer
            Get
                Return CType(Me("nFontSizeGrid"), Integer)
            End Get
            Set(value As Integer)
                Me("nFontSizeGrid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property NotePreconto() As String
            Get
                Return CType(Me("NotePreconto"), String)
            End Get
            Set(value As String)
                Me("NotePreconto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PagamentiIpCustom() As String
            Get
                Return CType(Me("PagamentiIpCustom"), String)
            End Get
            Set(value As String)
                Me("PagamentiIpCustom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("50")>
        Public Property PercentualiMezzePorzioni() As Integer
            Get
                Return CType(Me("PercentualiMezzePorzioni"), Integer)
            End Get
            Set(value As Integer)
                Me("PercentualiMezzePorzioni") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property PrelieviCassa() As Integer
            Get
                Return CType(Me("PrelieviCassa"), Integer)
            End Get
            Set(value As Integer)
                Me("PrelieviCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PrintIpRestiBarcode() As String
            Get
                Return CType(Me("PrintIpRestiBarcode"), String)
            End Get
            Set(value As String)
                Me("PrintIpRestiBarcode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("NESSUNO")>
        Public Property RegistratoreCassa() As String
            Get
                Return CType(Me("RegistratoreCassa"), String)
            End Get
            Set(value As String)
                Me("RegistratoreCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("NESSUNO")>
        Public Property RegistratoreCassa2() As String
            Get
                Return CType(Me("RegistratoreCassa2"), String)
            End Get
            Set(value As String)
                Me("RegistratoreCassa2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Remote_Password() As String
            Get
                Return CType(Me("Remote_Password"), String)
            End Get
            Set(value As String)
                Me("Remote_Password") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("203.0.113.10,1793")>
        Public Property Remote_Server() As String
            Get
                Return CType(Me("Remote_Server"), String)
            End Get
            Set(value As String)
                Me("Remote_Server") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Remote_User() As String
            Get
                Return CType(Me("Remote_User"), String)
            End Get
            Set(value As String)
                Me("Remote_User") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property RepartoNonFiscale() As String
            Get
                Return CType(Me("RepartoNonFiscale"), String)
            End Get
            Set(value As String)
                Me("RepartoNonFiscale") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property RichiediCoperto() As Integer
            Get
                Return CType(Me("RichiediCoperto"), Integer)
            End Get
            Set(value As Integer)
                Me("RichiediCoperto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ScontrinoMaggiorazione() As Decimal
            Get
                Return CType(Me("ScontrinoMaggiorazione"), Decimal)
            End Get
            Set(value As Decimal)
                Me("ScontrinoMaggiorazione") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property ScontrinoMaggiorazioneAutomatico() As Integer
            Get
                Return CType(Me("ScontrinoMaggiorazioneAutomatico"), Integer)
            End Get
            Set(value As Integer)
                Me("ScontrinoMaggiorazioneAutomatico") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Driver Windows PDF")>
        Public Property StampaFattura() As String
            Get
                Return CType(Me("StampaFattura"), String)
            End Get
            Set(value As String)
                Me("StampaFattura") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaFatturaCortesia() As Integer
            Get
                Return CType(Me("StampaFatturaCortesia"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaFatturaCortesia") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Stampante Predefinita")>
        Public Property StampanteFattura() As String
            Get
                Return CType(Me("StampanteFattura"), String)
            End Get
            Set(value As String)
                Me("StampanteFattura") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Stampante Predefinita")>
        Public Property StampantePreconto() As String
            Get
                Return CType(Me("StampantePreconto"), String)
            End Get
            Set(value As String)
                Me("StampantePreconto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Driver Windows 80mm")>
        Public Property StampaPreconto() As String
            Get
                Return CType(Me("StampaPreconto"), String)
            End Get
            Set(value As String)
                Me("StampaPreconto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaPrecontoPrezziZero() As Integer
            Get
                Return CType(Me("StampaPrecontoPrezziZero"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaPrecontoPrezziZero") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaProgressivo() As Integer
            Get
                Return CType(Me("StampaProgressivo"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaProgressivo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaScontrinoNeiReparti() As Integer
            Get
                Return CType(Me("StampaScontrinoNeiReparti"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaScontrinoNeiReparti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaSospesiClienti() As Integer
            Get
                Return CType(Me("StampaSospesiClienti"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaSospesiClienti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property StampaVariazioniCassa() As Integer
            Get
                Return CType(Me("StampaVariazioniCassa"), Integer)
            End Get
            Set(value As Integer)
                Me("StampaVariazioniCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property swActiveCount() As Integer
            Get
                Return CType(Me("swActiveCount"), Integer)
            End Get
            Set(value As Integer)
                Me("swActiveCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0001-01-01")>
        Public Property swActiveData() As Date
            Get
                Return CType(Me("swActiveData"), Date)
            End Get
            Set(value As Date)
                Me("swActiveData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property swActiveLicense() As Boolean
            Get
                Return CType(Me("swActiveLicense"), Boolean)
            End Get
            Set(value As Boolean)
                Me("swActiveLicense") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property TastieraVarie() As Integer
            Get
                Return CType(Me("TastieraVarie"), Integer)
            End Get
            Set(value As Integer)
                Me("TastieraVarie") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9")>
        Public Property TavoliCopertiFontSize() As Integer
            Get
                Return CType(Me("TavoliCopertiFontSize"), Integer)
            End Get
            Set(value As Integer)
                Me("TavoliCopertiFontSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property TavoliIconStyle() As Integer
            Get
                Return CType(Me("TavoliIconStyle"), Integer)
            End Get
            Set(value As Integer)
                Me("TavoliIconStyle") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("12")>
        Public Property TavoliNumeroFontSize() As Integer
            Get
                Return CType(Me("TavoliNumeroFontSize"), Integer)
            End Get
            Set(value As Integer)
                Me("TavoliNumeroFontSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property TavoliTextAlign() As Integer
            Get
                Return CType(Me("TavoliTextAlign"), Integer)
            End Get
            Set(value As Integer)
                Me("TavoliTextAlign") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UrlAI() As String
            Get
                Return CType(Me("UrlAI"), String)
            End Get
            Set(value As String)
                Me("UrlAI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UrlWhatsApp() As String
            Get
                Return CType(Me("UrlWhatsApp"), String)
            End Get
            Set(value As String)
                Me("UrlWhatsApp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UrlTelefonCall() As String
            Get
                Return CType(Me("UrlTelefonCall"), String)
            End Get
            Set(value As String)
                Me("UrlTelefonCall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property VistaCassa() As Integer
            Get
                Return CType(Me("VistaCassa"), Integer)
            End Get
            Set(value As Integer)
                Me("VistaCassa") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property WAKey3() As String
            Get
                Return CType(Me("WAKey3"), String)
            End Get
            Set(value As String)
                Me("WAKey3") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1/axis2/services/BrueBoxService"), Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>
        Public ReadOnly Property RalnoRex_com_glory_fcc_service_BrueBoxService() As String
            Get
                Return CType(Me("RalnoRex_com_glory_fcc_service_BrueBoxService"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://ec.europa.eu/taxation_customs/vies/services/checkVatService"), Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl)>
        Public ReadOnly Property RalnoRex_ws_partita_iva_checkVatService() As String
            Get
                Return CType(Me("RalnoRex_ws_partita_iva_checkVatService"), String)
            End Get
        End Property
    End Class
End Namespace
