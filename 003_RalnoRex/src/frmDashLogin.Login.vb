Imports System.Data.SqlClient
Imports System.Threading
Imports System.Xml

Partial Public Class frmDashLogin

    ' PIN digitato sul tastierino (lblPin ne mostra un asterisco per cifra).
    Private m_Pin As String = String.Empty

    ''' <summary>
    ''' Opens the database connection before the title query below needs it, and stores the
    ''' background path in m_sfondo_app_new, which btnBackground_Click later uses as the copy
    ''' destination.
    ''' </summary>
    Private Sub frmDashLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OpenConnection(True, True)
        lblTitolo.Text = getNomeAttivita(False).ToUpper
        ' The date shown is My.Settings.swActiveData, the same setting that tTimerLicense_Tick
        ' compares with Today.
        lblDataAssistenza.Text = My.Settings.swActiveData.ToShortDateString
        lblDate.Text = Now.ToString("dddd dd MMMM yyyy HH:mm")
        lblUpdate.Visible = False
        lblPin.Text = String.Empty

        m_sfondo_app_new = m_Local_Dir_Image & "sfondo_login.jpg"
        If IO.File.Exists(m_sfondo_app_new) Then Me.BackgroundImage = Image.FromFile(m_sfondo_app_new)
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' Rewrites the clock with the same format Load uses. The minute precision means a tick
        ' only changes the text once a minute.
        lblDate.Text = Now.ToString("dddd dd MMMM yyyy HH:mm")
    End Sub

#Region "Tastierino PIN"

    Private Sub btnKey_Click(sender As Object, e As EventArgs) Handles btnKey0.Click, btnKey1.Click, btnKey2.Click, btnKey3.Click, btnKey4.Click, btnKey5.Click, btnKey6.Click, btnKey7.Click, btnKey8.Click, btnKey9.Click
        ' The digit is read from the button name: "btnKey7".Substring(6) gives "7", because
        ' "btnKey" is six characters long. A button renamed without keeping that prefix length
        ' would add the wrong text to the PIN.
        AddCifra(CType(sender, Control).Name.Substring(6))
    End Sub

    Private Sub AddCifra(sCifra As String)
        ' The PIN only ever grows here. Only btnCancel_Click and btnOK_Click reset it.
        m_Pin &= sCifra
        ' One asterisk per character typed, so m_Pin "1234" shows as "****" and the digits never
        ' appear on screen.
        lblPin.Text = New String("*"c, m_Pin.Length)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        m_Pin = String.Empty
        lblPin.Text = String.Empty
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The lookup runs on the PIN exactly as typed. An empty PIN is rejected inside
        ' getLoginUtente without a query.
        Dim bolLogin As Boolean = getLoginUtente(m_Pin)
        ' The PIN and its mask are cleared before the outcome is checked. A failed attempt
        ' therefore starts the next one from nothing.
        m_Pin = String.Empty
        lblPin.Text = String.Empty
        If Not bolLogin Then
            MsgBoxExt("Attenzione, codice utente non valido!", True, True, False, Color.FromArgb(&HC0, 0, 0), "")
            Exit Sub
        End If
        ' The main panel; its LOGOUT hands back to this screen.
        Me.Hide()
        ' The panel is the VB default instance and the call blocks until LOGOUT closes it.
        ' Disposing it afterwards makes the next login get a fresh default instance, built with
        ' the new user's name and tiles.
        frmDashPannelNew.ShowDialog()
        frmDashPannelNew.Dispose()
        Me.Show()
        ' Shown again, the window comes back at its designer size under Mono: maximised as at its start.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>Digits, Enter, Backspace and Esc of a keyboard or a badge reader work as the keypad.</summary>
    Private Sub frmDashLogin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Letters are accepted as well as digits, so an alphanumeric badge code typed by a reader
        ' still reaches m_Pin.
        If Char.IsLetterOrDigit(e.KeyChar) Then
            AddCifra(e.KeyChar)
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter runs the same path as the OK button, including the clearing of the PIN.
            btnOK_Click(btnOK, EventArgs.Empty)
        ElseIf e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = ChrW(Keys.Escape) Then
            btnCancel_Click(btnCancel, EventArgs.Empty)
        Else
            ' Other keys leave e.Handled False and are processed normally.
            Exit Sub
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Looks the PIN up in Utenti (password, or badge Rfid). On a match it sets the m_Login_*
    ''' globals and writes the LOG-USR row of Utenti_Log; returns False when no user matches.
    ''' </summary>
    Private Function getLoginUtente(sPin As String) As Boolean
        If sPin = String.Empty Then Return False
        Dim dt As New DataTable
        ' The PIN matches either the password column or a non-empty Rfid column, with one
        ' parameter used in both places.
        Using cmd As New SqlCommand("SELECT * FROM Utenti WHERE password=@pin OR (Rfid=@pin AND Rfid<>'')", connDB)
            cmd.Parameters.AddWithValue("@pin", sPin)
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        ' No matching row leaves every m_Login_* global untouched and writes no log row.
        If dt.Rows.Count = 0 Then Return False

        ' When several users match, the first row the query returns is used.
        Dim oRow As DataRow = dt.Rows(0)
        m_Login_Id = CLng(oRow("id_sys"))
        m_Login_User = oRow("Utente").ToString
        m_Login_Name = (oRow("nome").ToString & " " & oRow("cognome").ToString).Trim
        ' A user with neither first name nor surname is shown by user name. For example, nome ""
        ' and cognome "" trim to "", so m_Login_Name becomes Utente.
        If m_Login_Name = String.Empty Then m_Login_Name = m_Login_User
        m_Login_Type = oRow("tipo").ToString
        m_Login_RFID = oRow("Rfid").ToString
        ' Utenti keeps one discount limit, a percentage.
        m_Login_ScontoMax = CDec(Val(oRow("ScontoMax").ToString))
        m_Login_ScontoMaxPercentuale = m_Login_ScontoMax
        m_Login_App_Web_Cam = oRow("AppWebCam").ToString
        ' The entry time is stored as text in the current culture's format.
        m_Login_Entry = Now.ToString
        ' The id returned by WriteLogUtente is kept in m_Login_Log_Id. The message is the
        ' oLogUtenti text for "LOG-USR" followed by the user name.
        m_Login_Log_Id = WriteLogUtente(m_Login_Id, Now, 0, oLogUtenti("LOG-USR") & " " & m_Login_User, "LOG-USR", 0, String.Empty, String.Empty, String.Empty, 0, 0, 0, 0)
        Return True
    End Function

#End Region

#Region "Pulsanti laterali e timer"

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnSpegniPc_Click(sender As Object, e As EventArgs) Handles btnSpegniPc.Click
        ' Anything other than OK in the confirmation leaves the PC and the form as they are.
        If MsgBoxExt("Vuoi spegnere il computer?", False, False, False, Nothing, "") <> DialogResult.OK Then Exit Sub
        Try
            ' The arguments depend on the platform: "/s /t 0" on Windows NT, "-h now" elsewhere,
            ' both meaning an immediate shutdown.
            Process.Start("shutdown", If(Environment.OSVersion.Platform = PlatformID.Win32NT, "/s /t 0", "-h now"))
        Catch ex As Exception
            MsgBoxExt(ex.Message, True, True, False, Nothing, "")
        End Try
        ' The form closes after the attempt whether or not starting shutdown threw.
        Me.Close()
    End Sub

    ''' <summary>The chosen picture becomes the login background (Image\sfondo_login.jpg).</summary>
    Private Sub btnBackground_Click(sender As Object, e As EventArgs) Handles btnBackground.Click
        Using ofd As New OpenFileDialog With {.Filter = "Immagini|*.jpg;*.jpeg;*.png;*.bmp"}
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Image.FromFile keeps its file locked until the image is disposed. The current
            ' background must be released before File.Copy overwrites that same file.
            If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
            Me.BackgroundImage = Nothing
            ' Copying with overwrite puts the picture at the fixed path that Load reads on the
            ' next start.
            IO.File.Copy(ofd.FileName, m_sfondo_app_new, True)
            Me.BackgroundImage = Image.FromFile(m_sfondo_app_new)
        End Using
    End Sub

    ''' <summary>The profiles of Connections.xml as ucConnection tiles; the chosen one becomes connDB.</summary>
    Private Sub btnConnessioni_Click(sender As Object, e As EventArgs) Handles btnConnessioni.Click
        Dim oXml As New XmlDocument
        Try
            ' Any load failure, whether a missing file or malformed XML, ends in the same message.
            oXml.Load(m_Local_Dir_Application & "Connections.xml")
        Catch ex As Exception
            MsgBoxExt("Attenzione, nessun profilo di connessione in Connections.xml!", True, True, False, Nothing, "")
            Exit Sub
        End Try
        Dim sScelta As String = String.Empty
        Using frm As New Form With {.Text = "Connessioni", .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(640, 400)}
            Dim fl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            frm.Controls.Add(fl)
            ' "//Connection" finds Connection elements at any depth of the file. Each one becomes
            ' a tile carrying its Name and Server attributes.
            For Each oProfilo As XmlElement In oXml.SelectNodes("//Connection")
                Dim uc As New ucConnection
                uc.CardName = oProfilo.GetAttribute("Name")
                uc.CardIp = oProfilo.GetAttribute("Server")
                ' The handler captures sScelta and frm. Selecting a tile stores its name and
                ' closes the dialog, which ends ShowDialog below.
                AddHandler uc.CardSelect, Sub(s, a)
                                              sScelta = CType(s, ucConnection).CardName
                                              frm.Close()
                                          End Sub
                fl.Controls.Add(uc)
            Next
            frm.ShowDialog(Me)
        End Using
        ' Closing the dialog without choosing a tile leaves sScelta empty, and nothing changes.
        If sScelta = String.Empty Then Exit Sub
        Dim oConn As SqlConnection = getConnectionRemoteOrder(sScelta)
        ' Only a connection that came back open is accepted. Otherwise the current profile stays.
        If oConn.State <> ConnectionState.Open Then Exit Sub
        ' The test connection is closed and only its connection string is kept. The name and
        ' string are stored before OpenConnection runs again as in Load, and the title is then
        ' reloaded.
        oConn.Close()
        MSQL_Name = sScelta
        m_ConnectionString = oConn.ConnectionString
        OpenConnection(True, True)
        lblTitolo.Text = getNomeAttivita(False).ToUpper
    End Sub

    Private Sub btnUpdateSoftware_Click(sender As Object, e As EventArgs) Handles btnUpdateSoftware.Click, lblUpdate.Click
        Dim nform As New frmWebFileDownloader
        ' bolUpdate is set on the background thread by getWebLastVersion. Until that finishes it
        ' keeps whatever value it already had.
        nform.m_AutoDownload = bolUpdate
        nform.ShowDialog(Me)
        nform.Dispose()
    End Sub

    ''' <summary>Starts the remote-assistance program kept in the RemoteDesktop folder.</summary>
    Private Sub btnRemoteCall_Click(sender As Object, e As EventArgs) Handles btnRemoteCall.Click
        ' A missing folder is treated like a folder with no .exe files, so both cases show the
        ' same message.
        Dim sFiles() As String = If(IO.Directory.Exists(m_Local_Dir_Remote_Desktop), IO.Directory.GetFiles(m_Local_Dir_Remote_Desktop, "*.exe"), New String() {})
        If sFiles.Length = 0 Then
            MsgBoxExt("Attenzione, programma di assistenza remota non presente in " & m_Local_Dir_Remote_Desktop, True, True, False, Nothing, "")
            Exit Sub
        End If
        ' Starts the first path that GetFiles returns. Other .exe files in the folder are ignored.
        Process.Start(sFiles(0))
    End Sub

    ''' <summary>The update check runs once, on a thread, at the first tick.</summary>
    Private Sub tTimerUpdateVersion_Tick(sender As Object, e As EventArgs) Handles tTimerUpdateVersion.Tick
        ' The timer is disabled before the thread starts, so later ticks never start a second
        ' check.
        tTimerUpdateVersion.Enabled = False
        ' A background thread does not keep the process alive when the application exits.
        thrUpdateVersion = New Thread(AddressOf getWebLastVersion) With {.IsBackground = True}
        thrUpdateVersion.Start()
    End Sub

    Private Sub getWebLastVersion()
        oVersionWeb = getVersionApplicationWeb()
        ' The result is kept in bolUpdate for btnUpdateSoftware_Click.
        bolUpdate = oVersionWeb.Versione > Application.ProductVersion
        ' The label belongs to the UI thread, so the change is posted with BeginInvoke rather than
        ' made from this worker thread.
        If bolUpdate Then Me.BeginInvoke(New MethodInvoker(Sub()
                                                               lblUpdate.Text = "Aggiornamento disponibile: " & oVersionWeb.Versione
                                                               lblUpdate.Visible = True
                                                           End Sub))
    End Sub

    ''' <summary>Every five minutes: once the yearly activation has expired, the activation screen.</summary>
    Private Sub tTimerLicense_Tick(sender As Object, e As EventArgs) Handles tTimerLicense.Tick
        ' The comparison is strict, so on the swActiveData day itself nothing happens. The check
        ' starts from the following day.
        If Today > My.Settings.swActiveData Then
            ' The timer is stopped while getActiveLicense runs, so further ticks do not open the
            ' check again.
            tTimerLicense.Enabled = False
            ' End terminates the whole application immediately when activation does not succeed.
            If Not getActiveLicense() Then End
            ' The timer is turned back on, so the date is checked again at the next interval.
            tTimerLicense.Enabled = True
        End If
    End Sub

#End Region

End Class
