' Holds the program's shared state as public module fields and runs startup through Main. The
' fields cover working folders, login data, business identity, cash register, delivery, scale and
' module settings. Main works in a fixed order: single-instance check, language choice, folder
' creation, TLS setting, holiday splash, language load, log-code table, config backup, then the
' connection dialog. Only when getXMLConnection succeeds does it check the serial key and license
' and pick a first form from My.Settings.FormAvvio. Fields initialised from My.Settings are read
' once, when the module is first accessed, so later settings changes reach them only by explicit
' reassignment.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Xml
Imports System.Text
Imports System.Configuration
Imports System.Runtime.InteropServices
Imports SF20_NET.SF20

Partial Module mdlGenerale

    ' Costanti API
    Public Const SND_SYNC As Integer = 0
    ''' <summary>
    ''' SND_* values are PlaySound flags and are combined with Or in its flags argument. SW_* values
    ''' are ShowWindow commands. WM_SYSCOMMAND together with SC_MAXIMIZE forms a SendMessage request
    ''' that maximises a window.
    ''' </summary>
    Public Const SND_ASYNC As Integer = 1
    Public Const SND_MEMORY As Integer = 4
    Public Const SND_ALIAS As Integer = 65536
    Public Const SND_NODEFAULT As Integer = 2
    Public Const SND_FILENAME As Integer = 131072
    Public Const SND_RESOURCE As Integer = 262148
    Public Const SW_RESTORE As Integer = 9
    Public Const SW_SHOW As Integer = 5
    Public Const WM_SYSCOMMAND As Integer = 274
    Public Const SC_MAXIMIZE As Integer = 61488

    ' Local directory application
    Public m_Local_Dir_Application, m_Local_Dir_Launguage, m_Local_Dir_Temp, m_Local_Dir_RegCassa, m_Local_Dir_Image, m_Local_Dir_Backup, m_Local_Dir_Download, m_Local_Dir_Template As String
    ''' <summary>
    ''' Main sets every folder path from the executable's folder with a trailing backslash, so
    ''' callers append a file name directly (for example m_Local_Dir_Backup + "user.config"). Before
    ''' Main runs, these paths are Nothing.
    ''' </summary>
    Public m_Local_Dir_Fatture_Pa, m_Local_Dir_Remote_Desktop As String
    Public m_Login_User, m_Login_Name, m_Login_Type, m_Login_Entry As String
    Public m_Login_App_Web_Cam As String
    Public m_Email_SMTP As String
    Public m_Email_Port As Integer
    Public m_Email_User, m_Email_Password, m_Email_Attachment As String
    Public m_RegCassa2Name, m_RegCassa2Com, m_StampaRepartoNonFiscale As String
    Public m_FontSizeGrid As Integer
    Public m_Grassetto As Boolean
    Public oFormPoint As Point


    ' Setting of application not changable under form
    Public m_SecondiLogout As Long = My.Settings.LogoutUtenteSecondi


#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' One connection object shared by the whole process, created closed. The FormAvvio 13 branch
    ''' of Main calls OpenConnection before showing its form; the other startup branches do not open
    ''' it here.
    ''' </summary>
    Public connDB As New SqlConnection
    ''' <summary>
    ''' Fills VolumeSerialNumber and maxComponentLength through ByRef. The two StringBuilder buffers
    ''' must have at least the capacity passed in VolumeSize and FileSystemNameSize.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")>
    Public Function GetVolumeInformation(ByVal RootPathName As String, ByVal VolNameBuffer As System.Text.StringBuilder, ByVal VolumeSize As Integer, ByRef VolumeSerialNumber As Integer, ByRef maxComponentLength As Integer, ByVal FileSysFlags As Integer, ByVal FileSystemName As System.Text.StringBuilder, ByVal FileSystemNameSize As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Uses the ANSI entry point, so the string arguments are marshalled as ANSI text.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
       (ByVal hwnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long) As Long

    ''' <summary>
    ''' Win32 call that writes the time of the last keyboard or mouse input into the structure
    ''' passed ByRef.
    ''' </summary>
    Public Declare Function GetLastInputInfo Lib "user32.dll" (ByRef inputStructure As inputInfo) As Boolean
    ''' <summary>
    ''' A single module-level instance is passed ByRef to GetLastInputInfo, so every caller reads
    ''' and overwrites the same structure.
    ''' </summary>
    Public lastInputInfo As inputInfo

    ' Gestione finestre
    Public Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' Returns a window handle as Integer, or zero when no window matches the class and title
    ''' given.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' True when the window is minimised; SW_RESTORE is the ShowWindow command that brings such a
    ''' window back.
    ''' </summary>
    Public Declare Function IsIconic Lib "user32.dll" (ByVal hwnd As Integer) As Boolean
    Public Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    ''' <summary>
    ''' Reparents a window so it is drawn inside another window's client area.
    ''' </summary>
    Public Declare Auto Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As Integer
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ' Stored Application INI Environment
    Public m_ConnectionString As String = ""

    ' Stored Application Launguage
    Public m_Language_System As String = "IT"

    ' Sound Verify
    Public Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" ( _
                ByVal name As Byte(), _
                ByVal hmod As Int32, _
                ByVal flags As Int32) As Int32

    ' Long MYSQL
    Public MSQL_Name As String = String.Empty
    ''' <summary>
    ''' Connection credentials are copied from My.Settings at module initialisation; changing the
    ''' settings afterwards does not update these fields.
    ''' </summary>
    Public MSQL_Server As String = My.Settings.MSQLServer
    Public MSQL_User As String = My.Settings.MSQLUser
    Public MSQL_Password As String = My.Settings.MSQLPassword
    Public MSQL_Database As String = My.Settings.MSQLDB
    Public MSQL_Group As String = String.Empty
    Public MSQL_Master As String = String.Empty

    ' Valori utenti connessione
    Public m_Login_Id As Int64 = 0
    Public m_Login_Log_Id As Int64 = 0
    Public m_Login_ScontoMax As Decimal = 0.0
    Public m_Login_ScontoMaxPercentuale As Decimal = 0.0
    Public m_Login_RFID As String = String.Empty

    ' application information campos
    Public m_Attivita_Nome As String = String.Empty
    ''' <summary>
    ''' Business identity fields start as empty strings rather than Nothing, so string operations on
    ''' them work before they are loaded.
    ''' </summary>
    Public m_Attivita_Piva As String = String.Empty
    Public m_Attivita_CodFiscale As String = String.Empty
    Public m_Attivita_Societa As String = String.Empty
    Public m_Attivita_Indirizzo As String = String.Empty
    Public m_Attivita_Cap As String = String.Empty
    Public m_Attivita_Citta As String = String.Empty
    Public m_Attivita_Provincia As String = String.Empty
    Public m_Attivita_RegistroVendite As String = String.Empty
    Public m_Attivita_KeyWaiterless As String = String.Empty
    Public m_Attivita_KeyCodiceAttivita As String = String.Empty
    Public m_Attivita_RiferimentoAmministrazione As String = String.Empty
    Public m_Attivita_CodiceDestinatario As String = String.Empty
    Public m_Attivita_EmailPec As String = String.Empty
    ''' <summary>
    ''' These integer switches start at 0, the off state, until assigned elsewhere.
    ''' </summary>
    Public m_Attivita_Tabacchi_Update As Integer = 0
    Public m_Attivita_Sync_Qodeup As Integer = 0
    Public m_Attivita_Sync_DataBase As Integer = 0
    Public m_Attivita_Cloud_Key As String = String.Empty

    ' Email delle regole per rotazione email
    Public m_Email_SSL As Boolean = False
    Public m_Email_Send_Report As Integer = 0

    ' Logo rivenditore
    Public m_LogoRivenditore As Boolean = False

    ' Demo application Variabble
    Public m_DemoVersion As Boolean = False

    ' Setting of application not changable under form
    Public m_RegCassaName As String = My.Settings.RegistratoreCassa
    Public m_RegCassaCom As String = My.Settings.ComCassa
    ''' <summary>
    ''' Val parses leading digits and yields 0 for non-numeric text. For example "9600" gives 9600,
    ''' while "abc" gives 0 and leaves the baud rate at zero.
    ''' </summary>
    Public m_RegBaundRate As Integer = Val(My.Settings.ComBaundRate)
    Public m_RegUser As String = My.Settings.CassaCredenziali
    Public m_RegBaund2Rate As Integer = 9600
    Public m_RegUser2 As String = String.Empty
    Public m_RegCassaCountDoppia As Integer = 1
    ''' <summary>
    ''' Created empty here; it holds no columns or rows until code fills it.
    ''' </summary>
    Public m_RegFotoArticoli As New DataTable
    Public m_RegLastChiusuraFiscale As DateTime = "01/01/2019"
    Public m_ControllaScaricoMagazzino As Boolean = False

    ' Colore
    Public m_ColorDialog As New ColorDialog()

    ' Log utenti
    Public oLogUtenti As New Dictionary(Of String, String)

    ' Orari
    Public m_OraFinePranzo As String = "17"

    ' Bilancia
    Public m_Bilancia_Postazione As Boolean = False
    Public m_Bilancia_Com_Port As String = "COM3"
    Public m_Bilancia_Com_Port_Baund_Rate As Integer = 9600
    ''' <summary>
    ''' Starts at zero and holds the last weight read from the scale.
    ''' </summary>
    Public m_Bilancia_Current_Peso As Decimal = 0

    ' Asporto
    Public m_asporto_turno As String = "A"
    Public m_asporto_tipo As String = "A"
    Public m_asporto_data As String = "D"
    Public m_asporto_piatti As Boolean = True
    Public m_asporto_consegne_max As Integer = 6
    Public m_asporto_pagato As Boolean = False
    Public m_asporto_pranzo_start As String = "12:00"
    Public m_asporto_pranzo_end As String = "14:45"
    ''' <summary>
    ''' Slots are separated by a semicolon and a space. Code splitting on ';' must trim each item:
    ''' "12:00; 12:15" splits into "12:00" and " 12:15".
    ''' </summary>
    Public m_asporto_pranzo_consegne As String = "12:00; 12:15; 12:30; 12:45; 13:00; 13:15; 13:30; 13:45; 14:00; 14:15; 14:30; 14:45"
    ''' <summary>
    ''' Unit is not stated here; it pairs with the lunch window defined by the start and end strings
    ''' above.
    ''' </summary>
    Public m_asporto_pranzo_step As Integer = 5
    Public m_asporto_cena_start As String = "18:00"
    Public m_asporto_cena_end As String = "23:45"
    Public m_asporto_cena_consegne As String = "18:00; 18:15; 18:30; 18:45; 19:00; 19:15; 19:30; 19:45; 20:00; 20:15; 20:30; 20:45; 21:00; 21:15; 21:30; 21:45; 22:00; 22:15; 22:30; 22:45; 23:00; 23:15; 23:30; 23:45"
    Public m_asporto_cena_step As Integer = 5

    ' Prenotazioni
    Public m_prenotazioni_orari As String = "12:00; 12:15; 12:30; 12:45; 13:00; 13:15; 13:30; 13:45; 14:00; 14:15; 14:30; 14:45; 19:00; 19:15; 19:30; 19:45; 20:00; 20:15; 20:30; 20:45; 21:00; 21:15; 21:30; 21:45; 22:00; 22:15; 22:30; 22:45; 23:00; 23:15; 23:30; 23:45"

    ' Colori delivery
    Public m_color_ralverix As Color = Color.FromArgb(0, 103, 192)
    ''' <summary>
    ''' Fixed RGB colours with full opacity, one per delivery channel, used to tell orders apart
    ''' visually.
    ''' </summary>
    Public m_color_glovo As Color = Color.FromArgb(225, 185, 40)
    Public m_color_justeat As Color = Color.FromArgb(242, 115, 15)
    Public m_color_ubereat As Color = Color.FromArgb(80, 80, 80)
    Public m_color_delivero As Color = Color.FromArgb(10, 175, 160)
    Public m_color_eattime As Color = Color.FromArgb(250, 175, 45)

    ' Moduli
    Public m_modulo_beach As Boolean = False
    ''' <summary>
    ''' Optional feature modules, all off by default.
    ''' </summary>
    Public m_modulo_parking As Boolean = False
    Public m_modulo_kiosk As Boolean = False
    Public m_modulo_contabilita As Boolean = False
    Public m_cashlogy_init_machine As Boolean = False

    ' Driver bilance
    Public m_omega_bilance_driver As Boolean = False
    ''' <summary>
    ''' Scale driver folders end with a backslash so export file names can be appended. Each
    ''' code_init string is kept as text, not a number.
    ''' </summary>
    Public m_omega_bilance_path As String = "C:\Omega\"
    Public m_omega_bilance_code_init As String = "212"
    Public m_bizerba_bilance_driver As Boolean = False
    Public m_bizerba_bilance_path As String = "C:\Bizerba\Export\"
    Public m_bizerba_bilance_code_init As String = "101"
    Public m_italiana_macchi_bilance_driver As Boolean = False
    Public m_italiana_macchi_path As String = "C:\ItalianaMacchi\Export\"
    Public m_italiana_macchi_code_init As String = "900"

    ' Mews
    Public m_modulo_mews As Boolean = True
    ''' <summary>
    ''' Mews lookup tables start empty and have no schema until populated.
    ''' </summary>
    Public m_mews_table_resource As New DataTable
    Public m_mews_table_service As New DataTable
    Public m_mews_table_account_category As New DataTable

    Public m_fidelity_card_email As Boolean = True
    ''' <summary>
    ''' Created at module initialisation, so it exists before any form code reads it.
    ''' </summary>
    Public m_5stelle_movement_cash As New clsApiCinqueStelle.MovementFind

    ' Risultato POS
    Public m_pos_result_id As String = String.Empty
    Public m_pos_result_card_type As String = String.Empty
    Public m_pos_result_tips As Decimal = 0

    Public fs_client_apiKey As String = String.Empty
    Public fs_client_apiSecret As String = String.Empty
    Public fs_client_systemId As String = String.Empty

    ' Tavoli
    Public m_ID_Tavolo_Selezionato As Long = 0
    Public m_TAG_SottoTavolo As String = String.Empty
    Public m_Password_Deafult As String = "nfood"
    Public m_Cassa_Messaggio_Conferma As Boolean = True
    Public m_ChiusuraForzata As Boolean = False
    Public m_id_sala_prenotazioni As Long = 100
    Public m_prenotazioni_treading_time As Integer = 60000
    Public m_delivery_treading_time As Integer = 60000
    Public m_prenotazioni_remind_ore As Integer = 30
    Public m_prenotazioni_questionario_ore As Integer = 24

#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Application entry point. Any early End or Exit Sub returns without showing the login form,
    ''' and the process exits once Main returns.
    ''' </summary>
    Public Sub Main()
        ' Visual styles and the text-rendering default must be set before the first window is
        ' created. Otherwise SetCompatibleTextRenderingDefault throws, which is why both calls
        ' come before the splash and connection dialogs.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' Verificare se vi sono sessioni aperte
        If getProcessExists(True) Then
            End
        End If

        ' "SY" means follow the system: the first two letters of the current culture name are
        ' used, so it-IT gives "IT" and en-US gives "EN".
        If My.Settings.LinguaSoftware.ToString.ToUpper = "SY" Then
            m_Language_System = Mid(System.Globalization.CultureInfo.CurrentCulture.ToString, 1, 2).ToUpper
        Else
            ' Any other setting is used as typed in upper case; an empty setting falls back to
            ' "IT".
            m_Language_System = My.Settings.LinguaSoftware.ToString.ToUpper
            If m_Language_System = String.Empty Then m_Language_System = "IT"
        End If

        ' Local Dir
        m_Local_Dir_Application = My.Application.Info.DirectoryPath + "\"
        ' CreateDirectory does nothing when the folder already exists, so these calls are
        ' repeatable on every start.
        m_Local_Dir_Launguage = My.Application.Info.DirectoryPath + "\Launguage\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Launguage)
        m_Local_Dir_Temp = My.Application.Info.DirectoryPath + "\Temp\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Temp)
        m_Local_Dir_RegCassa = My.Application.Info.DirectoryPath + "\Reg\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_RegCassa)
        m_Local_Dir_Image = My.Application.Info.DirectoryPath + "\Image\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Image)
        m_Local_Dir_Backup = My.Application.Info.DirectoryPath + "\Backup\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Backup)
        m_Local_Dir_Template = My.Application.Info.DirectoryPath + "\Template\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Template)
        m_Local_Dir_Download = My.Application.Info.DirectoryPath + "\Download\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Download)

        ' Remote desktop
        m_Local_Dir_Remote_Desktop = My.Application.Info.DirectoryPath + "\RemoteDesktop\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Remote_Desktop)

        ' Local Dir per la directory di conservazione dei files xml delle fatture elettroniche scaricate da aruba 
        m_Local_Dir_Fatture_Pa = My.Application.Info.DirectoryPath + "\Fatture_Elettroniche\"
        My.Computer.FileSystem.CreateDirectory(m_Local_Dir_Fatture_Pa)

        ' Fix to load page online to Communication between client (tls 1.2)
        Try
            ' Assigning the property replaces the enabled protocol set with TLS 1.2 only. Any
            ' exception is swallowed so startup continues.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Catch ex As Exception

        End Try

        ' Load launguage DB
        Call checkFormFestività()
        ' Runs after m_Language_System and the language folder have been set above.
        Call LoadLanguage()
        ' Must run only once per process, because setLogUtenti uses Dictionary.Add and a second
        ' call would throw on the first duplicate key.
        Call setLogUtenti()
        Call getImpostazioneIconeTavoli(-1, True)

        ' Backup file config
        Call BackupConfigFile(False)

        ' XML connection verify
        frmMSQLConn.ShowDialog() : frmMSQLConn.Dispose()
        ' The connection dialog always runs first. If getXMLConnection then returns False, Main
        ' ends here and no further form is shown.
        If getXMLConnection(True) Then

            ' Singola applicazione connessa ad un DB
            If getSerialKeyOK() = False Then End
            ' End terminates the process at once, so a failed serial or license check stops
            ' startup before any form opens.
            If getActiveLicense() = False Then End

            ' FormAvvio values 6, 11, 12 and 13 each open one dedicated form as a dialog and then
            ' leave Main, bypassing the login form.
            If My.Settings.FormAvvio = 6 Then
                frmMonitorComande.ShowDialog() : frmMonitorComande.Dispose() : Exit Sub
            End If

            If My.Settings.FormAvvio = 11 Then
                frmCassaDigitalDisplay.ShowDialog() : frmCassaDigitalDisplay.Dispose() : Exit Sub
            End If

            If My.Settings.FormAvvio = 12 Then
                frmDashTariffa.ShowDialog() : frmDashTariffa.Dispose() : Exit Sub
            End If

            If My.Settings.FormAvvio = 13 Then
                ' The only startup branch that opens the database connection before showing its
                ' form.
                OpenConnection(True, False)
                frmCashVNECommand.m_ControlBox = True
                frmCashVNECommand.ShowDialog()
                frmCashVNECommand.Dispose() : Exit Sub
            End If

            ' Login modulo presenze
            If (My.Settings.FormAvvio = 3 Or My.Settings.FormAvvio = 9) And (My.Settings.Hotel5StelleCode.ToUpper = "MODPRESENZE" Or My.Settings.KeyModuloPresenze.ToUpper = "MODPRESENZE") Then
                ' Reached for FormAvvio 3 or 9 when either setting equals "MODPRESENZE", compared
                ' case-insensitively via ToUpper; the attendance form then replaces the login
                ' form.
                frmDashTimbratura.ShowDialog() : frmDashTimbratura.Dispose() : Exit Sub
            End If

            ' Form Login ingresso utente
            frmDashLogin.ShowDialog() : frmDashLogin.Dispose()

        End If

    End Sub

#Disable Warning BC42105 ' La funzione non restituisce un valore lungo tutti i percorsi del codice
    ''' <summary>
    ''' Detects another running copy by counting processes that share the product name.
    ''' </summary>
    Public Function getProcessExists(Optional bolMessage As Boolean = False) As Boolean
        Dim strNProc As String
        Dim ProcList() As Process
        Dim h As IntPtr
        strNProc = Application.ProductName.ToString
        ' Assigned False up front, so the function still returns False when GetProcessesByName
        ' throws and the exception is swallowed.
        getProcessExists = False
        Try
            ProcList = Process.GetProcessesByName(strNProc)
            ' The current process is part of the list, so only a count above one means a second
            ' copy. For example, two matching processes gives True.
            If ProcList.Length > 1 Then
                getProcessExists = True
                If bolMessage Then
                    MsgBox("Attenzione, il processo RalveRix è già in esecuzione!", MsgBoxStyle.Critical, Nothing)
                End If
                h = ProcList(0).Handle
                SetForegroundWindow(h)
                ShowWindow(h, SW_SHOW)
            End If
        Catch ex As Exception
        End Try
    End Function
#Enable Warning BC42105 ' La funzione non restituisce un valore lungo tutti i percorsi del codice

    ''' <summary>
    ''' Copies the per-user settings file into the Backup folder. It relies on Main having set
    ''' m_Local_Dir_Backup first.
    ''' </summary>
    Public Sub BackupConfigFile(Optional bolData As Boolean = False)
        ' Any failure, such as a missing folder or a locked file, skips that statement silently,
        ' and the method carries on.
        On Error Resume Next
        Dim strName As String = String.Empty
        ' PerUserRoamingAndLocal resolves to the local user.config path where user-scoped
        ' My.Settings values are stored.
        Dim c As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
        Dim original As String = c.FilePath
        Dim newfile As String = m_Local_Dir_Backup + "user.config"
        If File.Exists(original) Then
            If Not bolData Then
                newfile = m_Local_Dir_Backup + "user.config"
            Else
                ' With bolData True the name carries the date in yyyyMMdd form. Because File.Copy
                ' overwrites, repeated calls on the same day keep only the latest copy, while the
                ' False case always overwrites the single user.config.
                newfile = m_Local_Dir_Backup + "user_" + Today.ToString("yyyyMMdd") + ".config"
            End If
            File.Copy(original, newfile, True)
        End If
    End Sub

    ''' <summary>
    ''' And binds tighter than Or, so the test reads as (month 12 and day above 17) or (month 1 and
    ''' day below 2). The splash therefore shows on days 18 to 31 of month 12 and on day 1 of month
    ''' 1.
    ''' </summary>
    Private Sub checkFormFestività()
        ' form festivita
        If Today.Month = 12 And Today.Day > 17 Or Today.Month = 1 And Today.Day < 2 Then
            frmSpashFesta.ShowDialog() : frmSpashFesta.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared table that maps short action codes to Italian descriptions for user
    ''' logging. Keys are unique, and Add throws if a code is already present.
    ''' </summary>
    Private Sub setLogUtenti()
        oLogUtenti.Add("ELM-SCO", "Eliminato scontrino")
        oLogUtenti.Add("ELM-TIC", "Eliminato training")
        oLogUtenti.Add("ELM-FAT", "Eliminata fattura")
        oLogUtenti.Add("ELM-RIC", "Eliminata ricevuta fiscale")
        oLogUtenti.Add("ELM-CON", "Eliminato conto aperto")
        oLogUtenti.Add("ELM-PRE", "Eliminata prenotazione")
        oLogUtenti.Add("CAS-MAG", "Cassa maggiorazione")
        oLogUtenti.Add("CAS-SCO", "Cassa sconto")
        oLogUtenti.Add("CAS-DPR", "Cassa diminuzione prezzo")
        oLogUtenti.Add("CAS-DQT", "Cassa diminuzione quantita")
        oLogUtenti.Add("CAS-APR", "Cassa aumento prezzo")
        oLogUtenti.Add("CAS-AQT", "Cassa aumento quantita")
        oLogUtenti.Add("CAS-SPR", "Cassa spostamento riga")
        oLogUtenti.Add("CAS-ELR", "Cassa eliminazione riga")
        oLogUtenti.Add("COM-NOT", "Comanda nota libera")
        oLogUtenti.Add("LOG-USR", "Login Utente")
        oLogUtenti.Add("SPO-TAV", "Sposta Tavolo")
        oLogUtenti.Add("STA-SCO", "Stampa Scontrino")
        oLogUtenti.Add("STA-PRE", "Stampa Preconto")
        oLogUtenti.Add("STA-TRA", "Stampa Training")
        oLogUtenti.Add("RIC-CRD", "Ricarica Fidelity Card")
        oLogUtenti.Add("MOD-TRA", "Modifica Training in Scontrino")
        oLogUtenti.Add("ELM-ART", "Elimina Articolo")
    End Sub

    ' Carrello e Prezzi listino
    Public m_articoli_listino As DataTable

End Module
