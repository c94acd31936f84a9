Imports System.Reflection

''' <summary>
''' For tries only, never in a product build: starts RalnoRex behind its licence gates. It runs,
''' through the program's own code, the steps Main takes around them (folders, language, audit
''' codes, connection profile from Connections.xml beside this program) and then what Main does
''' after the gates: the start screen of My.Settings.FormAvvio, else the PIN login.
''' Usage: mono RalnoRex.Launcher.exe
''' </summary>
Module Launcher
    Private ReadOnly Programma As Assembly = GetType(RalnoRex.frmDashLogin).Assembly
    Private Const Membri As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static

    Private Function Chiama(sNome As String, ParamArray args() As Object) As Object
        Dim oModulo As Type = Programma.GetType("RalnoRex.mdlGenerale", True)
        Return oModulo.GetMethods(Membri).First(Function(m) m.Name = sNome AndAlso m.GetParameters.Length = args.Length).Invoke(Nothing, args)
    End Function

    Private Sub Imposta(sNome As String, sCartella As String)
        Dim sPercorso As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sCartella) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sPercorso)
        Programma.GetType("RalnoRex.mdlGenerale", True).GetField(sNome, Membri).SetValue(Nothing, sPercorso)
    End Sub

    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Imposta("m_Local_Dir_Application", "")
        Imposta("m_Local_Dir_Launguage", "Launguage")
        Imposta("m_Local_Dir_Temp", "Temp")
        Imposta("m_Local_Dir_RegCassa", "Reg")
        Imposta("m_Local_Dir_Image", "Image")
        Imposta("m_Local_Dir_Backup", "Backup")
        Imposta("m_Local_Dir_Template", "Template")
        Imposta("m_Local_Dir_Download", "Download")
        Imposta("m_Local_Dir_Remote_Desktop", "RemoteDesktop")
        Imposta("m_Local_Dir_Fatture_Pa", "Fatture_Elettroniche")

        ' Main's language step: LinguaSoftware, "SY" for the system's culture, IT when empty.
        Dim sLingua As String = Impostazione("LinguaSoftware").ToString.ToUpper
        If sLingua = "SY" Then sLingua = Mid(Globalization.CultureInfo.CurrentCulture.ToString, 1, 2).ToUpper
        If sLingua = String.Empty Then sLingua = "IT"
        Programma.GetType("RalnoRex.mdlGenerale", True).GetField("m_Language_System", Membri).SetValue(Nothing, sLingua)
        Programma.GetType("RalnoRex.mdlLanguage", True).GetMethod("LoadLanguage", Membri).Invoke(Nothing, Nothing)
        Chiama("setLogUtenti")
        Chiama("getImpostazioneIconeTavoli", -1, True)
        If Not CBool(Chiama("getXMLConnection", True)) Then Exit Sub

        ' Here Main passes getSerialKeyOK and getActiveLicense; then the start modes.
        Dim nAvvio As Integer = CInt(Impostazione("FormAvvio"))
        Dim bolPresenze As Boolean = Impostazione("Hotel5StelleCode").ToString.ToUpper = "MODPRESENZE" Or Impostazione("KeyModuloPresenze").ToString.ToUpper = "MODPRESENZE"
        Select Case nAvvio
            Case 6
                Mostra(New RalnoRex.frmMonitorComande)
            Case 11
                Mostra(New RalnoRex.frmCassaDigitalDisplay)
            Case 12
                Mostra(New RalnoRex.frmDashTariffa)
            Case 13
                Chiama("OpenConnection", True, False)
                Mostra(New RalnoRex.frmCashVNECommand With {.m_ControlBox = True})
            Case Else
                If (nAvvio = 3 Or nAvvio = 9) And bolPresenze Then
                    Mostra(New RalnoRex.frmDashTimbratura)
                Else
                    Mostra(New RalnoRex.frmDashLogin)
                End If
        End Select
    End Sub

    ''' <summary>A value of the program's own settings (My.Settings).</summary>
    Private Function Impostazione(sNome As String) As Object
        Dim oSettings As Object = Programma.GetType("RalnoRex.My.MySettings", True).GetProperty("Default", Membri).GetValue(Nothing)
        Return oSettings.GetType.GetProperty(sNome).GetValue(oSettings)
    End Function

    Private Sub Mostra(frm As Form)
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Module
