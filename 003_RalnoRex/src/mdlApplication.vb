Imports System.Data.SqlClient
Imports System.Configuration
Imports Newtonsoft.Json

Partial Module mdlApplication

    ' Chiavi delle funzioni e delle maschere che getAutorizzazioneUtente controlla (tabella Utenti_Autorizzazioni).
    Public Const m_Key_Frm_Carico As String = "FRM-CAR"
    Public Const m_Key_Frm_Clienti As String = "FRM-CLI"
    Public Const m_Key_Frm_Fornitori As String = "FRM-FOR"
    Public Const m_Key_Frm_GestioneSospesi As String = "FRM-SOS"
    Public Const m_Key_Frm_Prodotti As String = "FRM-PRO"
    Public Const m_Key_Fun_AperturaCassetto As String = "FUN-APC"
    Public Const m_Key_Fun_BloccaPreconti As String = "FUN-BPR"
    Public Const m_Key_Fun_CambioListinoCassa As String = "FUN-CLC"
    Public Const m_Key_Fun_CassettoAutomatico As String = "FUN-CAU"
    Public Const m_Key_Fun_DivisioneConti As String = "FUN-DIV"
    Public Const m_Key_Fun_EliminaDocumenti As String = "FUN-ELD"
    Public Const m_Key_Fun_ModificaPrezzoArticoli As String = "FUN-MPA"
    Public Const m_Key_Fun_NascondiIncassiGiornalieri As String = "FUN-NIG"
    Public Const m_Key_Fun_Preconto As String = "FUN-PRE"
    Public Const m_Key_Fun_RicaricaFidelityCard As String = "FUN-RFC"
    Public Const m_Key_Fun_Ricevuta As String = "FUN-RIC"
    Public Const m_Key_Fun_ScaricaZero As String = "FUN-SCZ"
    Public Const m_Key_Fun_Scontrino As String = "FUN-SCO"
    Public Const m_Key_Fun_Ticket As String = "FUN-TIC"
    Public Const m_Key_Fun_VisualizzaTraining As String = "FUN-VTR"

    ' Moduli abilitati dalla licenza (es. "NFD-FULL"); vuoto finché il server RalveRix non ne concede.
    Public m_LicenseRalveRix As String = String.Empty

    ' Versione pubblicata sul sito RalveRix.
    Public Class XMLVersionWeb
        Public Versione As String = String.Empty
        Public Descrizione As String = String.Empty
    End Class

    ' Esito del salvataggio di un documento di cassa.
    Public Structure oDocumento
        Public tId_Documento As Long
        Public tNumeroDocumento As Long
        Public tRientroID As Long
        Public tRientroCodice As String
        Public tRientroImporto As Decimal
    End Structure

    ''' <summary>
    ''' True when the logged-in user may use the function sKey: an administrator (tipo A) always
    ''' when bolAdmin, any other user only with a row in Utenti_Autorizzazioni. With bolMessage a
    ''' refusal is shown.
    ''' </summary>
    Public Function getAutorizzazioneUtente(sKey As String, Optional bolMessage As Boolean = False, Optional bolAdmin As Boolean = False) As Boolean
        If bolAdmin And m_Login_Type = "A" Then Return True

        Dim bolResult As Boolean = False
        Try
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM Utenti_Autorizzazioni WHERE id_usr=@id_usr AND Funzione=@Funzione", connDB)
                cmd.Parameters.AddWithValue("@id_usr", m_Login_Id)
                cmd.Parameters.AddWithValue("@Funzione", sKey)
                bolResult = CInt(cmd.ExecuteScalar()) > 0
            End Using
        Catch ex As Exception
            bolResult = False
        End Try

        If Not bolResult And bolMessage Then
            MsgBoxExt("Attenzione, utente non autorizzato a questa funzione!", True, True, False, Nothing, "")
        End If
        Return bolResult
    End Function

    ''' <summary>The user name (Utenti.Utente) of the user id.</summary>
    Public Function getUserUtente(id As Long) As String
        Dim sUtente As String = String.Empty
        getRecord("Utenti", "id_sys", id, "Utente", sUtente)
        Return sUtente
    End Function

    ''' <summary>Asks for the supervisor password (m_Password_Deafult) on the numeric keypad.</summary>
    Public Function getFormPassword() As Boolean
        frmTastieraNumerica.m_Title = "PASSWORD"
        frmTastieraNumerica.m_Decimal = 0
        frmTastieraNumerica.m_Value = 0
        Dim bolResult As Boolean = False
        If frmTastieraNumerica.ShowDialog() = DialogResult.OK Then
            bolResult = (frmTastieraNumerica.txtDisplay.Text = m_Password_Deafult)
        End If
        frmTastieraNumerica.Dispose()
        If Not bolResult Then MsgBoxExt("Attenzione, password non valida!", True, True, False, Nothing, "")
        Return bolResult
    End Function

    ''' <summary>The demo version blocks saving; it is on when m_DemoVersion is set.</summary>
    Public Function getVersioneDimostrativa() As Boolean
        If m_DemoVersion Then
            MsgBoxExt("Attenzione, funzione non disponibile nella versione dimostrativa!", True, True, False, Nothing, "")
        End If
        Return m_DemoVersion
    End Function

    ''' <summary>The delivery service's barcode address, from the configuration (appSettings RalverixDeliveryGetBarcode); the shop key goes after it.</summary>
    Public m_RalverixDeliveryGetBarcode As String = ConfigurationManager.AppSettings("RalverixDeliveryGetBarcode") & String.Empty

    ''' <summary>The RalveRix server address, from the configuration (appSettings RalveRixServer).</summary>
    Private Function getServerRalveRix() As String
        Return ConfigurationManager.AppSettings("RalveRixServer") & String.Empty
    End Function

    ''' <summary>
    ''' The version published on the RalveRix server (XML with Versione and Descrizione). With no
    ''' server or no answer the running version is returned: no update.
    ''' </summary>
    Public Function getVersionApplicationWeb() As XMLVersionWeb
        Dim oVersion As New XMLVersionWeb With {.Versione = Application.ProductVersion}
        Try
            If getServerRalveRix() = String.Empty Then Return oVersion
            Using wc As New Net.WebClient
                Dim xDoc As New Xml.XmlDocument
                xDoc.LoadXml(wc.DownloadString(getServerRalveRix().TrimEnd("/"c) & "/version.xml"))
                oVersion.Versione = xDoc.SelectSingleNode("//Versione").InnerText
                oVersion.Descrizione = xDoc.SelectSingleNode("//Descrizione").InnerText
            End Using
        Catch ex As Exception
        End Try
        Return oVersion
    End Function

    ''' <summary>
    ''' Asks the RalveRix licence server to renew this company's licence (RequestingLicense with
    ''' the data of Attività); True only when it answers Success.
    ''' </summary>
    Public Function UpdateRalveRixRenewal() As Boolean
        Try
            Dim oRequest As New RequestingLicense
            oRequest.PartitaIva = getAttivitaPartitaIva()
            oRequest.RagioneSociale = getNomeAttivita(False)
            oRequest.Piattaforma = "RalveRix"
            Using wc As New Net.WebClient
                wc.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
                Dim sResponse As String = wc.UploadString(getServerRalveRix().TrimEnd("/"c) & "/license/renewal", JsonConvert.SerializeObject(oRequest))
                Dim oResponse As ResponseGetLicense = JsonConvert.DeserializeObject(Of ResponseGetLicense)(sResponse)
                If oResponse.Success Then m_LicenseRalveRix = oResponse.licenseKey
                Return oResponse.Success
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>Writes one attendance event (E entry, U exit) in Utenti_Presenze_Log.</summary>
    Public Sub AddOperatoreLog(nIdOperatore As Long, sTipo As String, dData As Date, tOra As Date, sNote As String, nStato As Integer)
        Using cmd As New SqlCommand("INSERT INTO Utenti_Presenze_Log (id_usr, Tipo, Data, Ora, Note, Stato) VALUES (@id_usr, @Tipo, @Data, @Ora, @Note, @Stato)", connDB)
            cmd.Parameters.AddWithValue("@id_usr", nIdOperatore)
            cmd.Parameters.AddWithValue("@Tipo", sTipo)
            cmd.Parameters.AddWithValue("@Data", dData)
            cmd.Parameters.AddWithValue("@Ora", tOra.ToString("HH:mm:ss"))
            cmd.Parameters.AddWithValue("@Note", sNote)
            cmd.Parameters.AddWithValue("@Stato", nStato)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Module
