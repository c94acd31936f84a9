Imports System.Drawing.Printing
Imports System.Printing
Imports System.Threading
Imports lm
''' <summary>
''' Form di gestione della stampa di reparto e della stampa fiscale
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStampanti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts False for each new instance of the form.
    ''' </summary>
    Dim m_modified As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls. It creates every field
    ''' below, and assigning a WithEvents field is what attaches its Handles methods, so until then
    ''' the fields are Nothing and no handler is wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' may already be finalized, so the container is released only on an explicit Dispose.
        ' components stays Nothing when the designer created no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and comes last, so the window handle and child controls
        ' are released even when the container was skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCassaSetting1 As System.Windows.Forms.Button
    Friend WithEvents btnCassaSetting2 As System.Windows.Forms.Button
    Friend WithEvents txtNomeUtente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeUtente2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAzzeraCoda As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCassaSetDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblDigitalDisplay As System.Windows.Forms.Label
    Friend WithEvents cmbDigitalDisplay As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The id_sys column holds the Stampanti key, and 0 marks a row not yet in the database:
    ''' btnNuovo adds rows with 0, btnElimina then only removes the grid row, and btnSalva picks
    ''' INSERT for 0 and UPDATE for any positive id.
    ''' </summary>
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reparto As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Combo-box columns raise the grid's DataError event for any cell value missing from their
    ''' Items list, so those lists must be filled before rows are loaded.
    ''' </summary>
    Friend WithEvents PortaCom As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Stampante As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Bound by CompilaStampanti to a table of every department plus a first row (0, blank), so the
    ''' cell value is the id_sys of another department and 0 means no control printer.
    ''' </summary>
    Friend WithEvents StampanteControllo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents FontSize As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Value 0 or 1 shown as NO or SI; the integers match the Integer ValueMember, and a value of
    ''' another type would end in DataError.
    ''' </summary>
    Friend WithEvents StampaRiepilogativa As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Note As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Holds a network printer address, possibly with ":port"; on save it replaces the Stampante
    ''' value in the stampante database column.
    ''' </summary>
    Friend WithEvents Ip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbFiskaly As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three boxes are loaded from and written back to the shared fs_client_* values, not to
    ''' My.Settings.
    ''' </summary>
    Friend WithEvents txtFsApiSecret As System.Windows.Forms.TextBox
    Friend WithEvents txtFsApiKey As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFsApiSystemId As System.Windows.Forms.TextBox

#Region "Caricamento"
    ''' <summary>
    ''' Fiscal register models: the names the program compares m_RegCassaName with.
    ''' </summary>
    Private ReadOnly m_Modelli() As String = {"NESSUNO", "CUSTOM", "CUSTOM ETHERNET", "DATAPROCESS", "DITRON WINECR", "EPSON ETHERNET",
                                              "MICRELEC", "MICRELEC ETHERNET", "MICRELEC ETHERNET 2.0", "RCH ETHERNET", "XON/XOFF", "XON/XOFF ETHERNET"}

    Private Sub frmStampanti_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A Static local keeps its value between calls, so uiFormatForm runs only on the first
        ' Activated of the instance and not each time the form regains focus.
        Static bolFirstOpen As Boolean = False
        If Not bolFirstOpen Then uiFormatForm(Me, True, False)
        bolFirstOpen = True
    End Sub

    Private Sub frmStampanti_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With an empty MSQL_Name the label keeps its designer text.
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name

        ' The lists are filled before SelectedItem is set below, because setting an item that is
        ' not in the list leaves the combo unselected; setting it also raises
        ' SelectedIndexChanged, which enables or disables the baud-rate boxes.
        cmbRegistratoreCassa.Items.AddRange(m_Modelli)
        cmbRegistratoreCassa2.Items.AddRange(m_Modelli)
        ' The COM combos get their text through Text rather than SelectedItem, so a saved port
        ' that is not present now, or an IP:PORT for a network model, still shows.
        cmbCOM.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        cmbCOM2.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        cmbCassaSetDisplay.Items.AddRange({"NO", "SI"})

        ' ToUpper lets a saved name in any case match the uppercase entries of m_Modelli.
        cmbRegistratoreCassa.SelectedItem = My.Settings.RegistratoreCassa.ToUpper
        cmbCOM.Text = My.Settings.ComCassa
        txtComBaund.Text = My.Settings.ComBaundRate
        txtNomeUtente.Text = My.Settings.CassaCredenziali
        cmbRegistratoreCassa2.SelectedItem = My.Settings.RegistratoreCassa2.ToUpper
        cmbCOM2.Text = My.Settings.ComCassa2
        txtComBaund2.Text = My.Settings.ComBaundRate2
        txtNomeUtente2.Text = My.Settings.CassaCredenziali2
        ' Any stored value other than 1 shows NO.
        cmbCassaSetDisplay.SelectedIndex = If(My.Settings.CassaSetDisplay = 1, 1, 0)
        txtFsApiKey.Text = fs_client_apiKey
        txtFsApiSecret.Text = fs_client_apiSecret
        txtFsApiSystemId.Text = fs_client_systemId

        CompilaStampanti()
        CompilaMessaggi()
    End Sub

    ''' <summary>
    ''' Department printers (Stampanti). The combo columns get their lists before the rows, and a
    ''' saved value missing from a list (a printer no longer installed) is added to it. A
    ''' "stampante" that is an IP address is a network receipt printer: it shows in the Ip column.
    ''' </summary>
    Private Sub CompilaStampanti()
        ' One read serves both the control-printer list and the grid rows, ordered by department
        ' name.
        Dim dtStampanti As DataTable = getDataTable("SELECT * FROM Stampanti ORDER BY reparto", "Table", Nothing, True)

        PortaCom.Items.Clear()
        ' The blank first entry lets a row have no COM port or printer without the grid raising
        ' DataError.
        PortaCom.Items.Add(String.Empty)
        PortaCom.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        Stampante.Items.Clear()
        Stampante.Items.Add(String.Empty)
        ' InstalledPrinters yields the names of the printers installed in Windows on this machine.
        For Each sNome As String In PrinterSettings.InstalledPrinters
            Stampante.Items.Add(sNome)
        Next
        Dim dtControllo As New DataTable
        dtControllo.Columns.Add("id_sys", GetType(Integer))
        dtControllo.Columns.Add("reparto", GetType(String))
        dtControllo.Rows.Add(0, String.Empty)
        ' Every department is listed, including the row's own, so the list does not depend on
        ' which row is edited.
        For Each r As DataRow In dtStampanti.Rows
            dtControllo.Rows.Add(r("id_sys"), r("reparto").ToString)
        Next
        StampanteControllo.DataSource = dtControllo
        StampanteControllo.ValueMember = "id_sys"
        StampanteControllo.DisplayMember = "reparto"
        Dim dtRiepilogo As New DataTable
        dtRiepilogo.Columns.Add("valore", GetType(Integer))
        dtRiepilogo.Columns.Add("testo", GetType(String))
        dtRiepilogo.Rows.Add(0, "NO")
        dtRiepilogo.Rows.Add(1, "SI")
        StampaRiepilogativa.DataSource = dtRiepilogo
        StampaRiepilogativa.ValueMember = "valore"
        StampaRiepilogativa.DisplayMember = "testo"

        ' Clearing first keeps the reloads after save and delete from adding the rows twice.
        dgStampanti.Rows.Clear()
        For Each r As DataRow In dtStampanti.Rows
            Dim sCom As String = r("com").ToString
            Dim sStampante As String = r("stampante").ToString
            Dim sIp As String = String.Empty
            If getIpIsValid(sStampante.Split(":"c)(0)) Then sIp = sStampante : sStampante = String.Empty
            ' Adding the saved value to the list, such as a printer removed from Windows since it
            ' was saved, keeps the cell showing it instead of raising DataError.
            If Not PortaCom.Items.Contains(sCom) Then PortaCom.Items.Add(sCom)
            If Not Stampante.Items.Contains(sStampante) Then Stampante.Items.Add(sStampante)
            ' Val of a null or non-numeric value gives 0, so a missing IdStampanteControllo
            ' becomes "none".
            Dim nControllo As Integer = CInt(Val(r("IdStampanteControllo").ToString))
            If dtControllo.Select("id_sys=" & nControllo).Length = 0 Then nControllo = 0
            ' The values must follow the grid's column order: id_sys, Reparto, PortaCom,
            ' Stampante, StampanteControllo, FontSize, StampaRiepilogativa, Note, Ip; any nonzero
            ' StampaRiepilogativa, e.g. 2, is shown as 1 (SI).
            dgStampanti.Rows.Add(r("id_sys"), r("reparto").ToString, sCom, sStampante, nControllo, r("fontsize").ToString,
                                 If(Val(r("StampaRiepilogativa").ToString) = 0, 0, 1), r("Note").ToString, sIp)
        Next
        dtStampanti.Dispose()
        ' A freshly loaded grid counts as unchanged, so btnChiudi does not ask for confirmation
        ' right after loading or saving.
        m_modified = False
    End Sub

    ''' <summary>
    ''' Predefined messages with their department, and the department list of the message editor.
    ''' </summary>
    Private Sub CompilaMessaggi()
        ' The department combo gets its own table, so the messages editor lists the same
        ' departments as the grid after each reload.
        cmbReparto.DataSource = getDataTable("SELECT id_sys, reparto FROM Stampanti ORDER BY reparto", "Table", Nothing, True)
        cmbReparto.DisplayMember = "reparto"
        cmbReparto.ValueMember = "id_sys"

        ' The LEFT JOIN keeps messages whose department no longer exists; their reparto then shows
        ' blank.
        Dim dtMessaggi As DataTable = getDataTable("SELECT Messaggi_Predefiniti.id_sys, Messaggi_Predefiniti.Messaggio, Messaggi_Predefiniti.id_rep, Stampanti.reparto" &
                                                   " FROM Messaggi_Predefiniti LEFT JOIN Stampanti ON Stampanti.id_sys = Messaggi_Predefiniti.id_rep" &
                                                   " ORDER BY Messaggi_Predefiniti.Messaggio", "Table", Nothing, True)
        dgMessaggi.Rows.Clear()
        For Each r As DataRow In dtMessaggi.Rows
            dgMessaggi.Rows.Add(r("id_sys"), r("Messaggio").ToString, r("id_rep").ToString, r("reparto").ToString)
        Next
        dtMessaggi.Dispose()
        ' Clearing txtId_mes makes the next btnSalvaMessaggi an INSERT, since Val of an empty text
        ' is 0.
        txtId_mes.Text = String.Empty
        txtMessaggio.Text = String.Empty
    End Sub
#End Region

#Region "Stampanti di reparto"
    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        ' The FontSize default "10" is the same one btnSalva uses when the cell is empty.
        Dim nRiga As Integer = dgStampanti.Rows.Add(0, String.Empty, String.Empty, String.Empty, 0, "10", 0, String.Empty, String.Empty)
        dgStampanti.CurrentCell = dgStampanti.Rows(nRiga).Cells("Reparto")
        ' BeginEdit(True) opens the Reparto cell with its text selected, so typing starts the
        ' department name at once.
        dgStampanti.BeginEdit(True)
        m_modified = True
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        If dgStampanti.CurrentRow Is Nothing Then Exit Sub
        Dim nId As Integer = CInt(Val(dgStampanti.CurrentRow.Cells("id_sys").Value.ToString))
        If nId = 0 Then
            ' An unsaved row exists only in the grid, so removing it is enough and no reload
            ' follows.
            dgStampanti.Rows.Remove(dgStampanti.CurrentRow)
        ElseIf recordDelete(Nothing, "Stampanti", "id_sys", nId.ToString) Then
            CompilaStampanti()
            ' Messages are reloaded too, because their department names and the department combo
            ' both come from Stampanti.
            CompilaMessaggi()
        End If
    End Sub

    ''' <summary>
    ''' Saves the department printers and the fiscal register settings. A row with an Ip saves the
    ''' Ip as its printer; a row with no department name is skipped.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' Ending the edit commits the cell being typed in; without it its last value would not be
        ' read below.
        dgStampanti.EndEdit()
        Using cn As New SqlClient.SqlConnection(m_ConnectionString)
            cn.Open()
            For Each r As DataGridViewRow In dgStampanti.Rows
                ' Trim of Nothing gives an empty string in Visual Basic, so rows without a
                ' department, including a blank new row, are skipped and never saved.
                If Trim(r.Cells("Reparto").Value) = String.Empty Then Continue For
                ' If(value, 0) turns an empty id cell into 0, which sends the row to INSERT.
                Dim nId As Integer = CInt(Val(If(r.Cells("id_sys").Value, 0).ToString))
                Dim sSQL As String = "INSERT INTO Stampanti (reparto, com, stampante, IdStampanteControllo, fontsize, StampaRiepilogativa, Note, numero)" &
                                     " VALUES (@reparto, @com, @stampante, @controllo, @fontsize, @riepilogo, @note, (SELECT COUNT(*) + 1 FROM Stampanti))"
                If nId > 0 Then sSQL = "UPDATE Stampanti SET reparto=@reparto, com=@com, stampante=@stampante, IdStampanteControllo=@controllo," &
                                       " fontsize=@fontsize, StampaRiepilogativa=@riepilogo, Note=@note WHERE id_sys=@id"
                Using cmd As New SqlClient.SqlCommand(sSQL, cn)
                    Dim sIp As String = Trim(r.Cells("Ip").Value)
                    cmd.Parameters.AddWithValue("@reparto", Trim(r.Cells("Reparto").Value).ToUpper)
                    cmd.Parameters.AddWithValue("@com", If(r.Cells("PortaCom").Value, String.Empty).ToString)
                    ' A non-empty Ip wins over the Windows printer name, which is how
                    ' CompilaStampanti later recognizes the row as a network printer.
                    cmd.Parameters.AddWithValue("@stampante", If(sIp <> String.Empty, sIp, If(r.Cells("Stampante").Value, String.Empty).ToString))
                    cmd.Parameters.AddWithValue("@controllo", CInt(Val(If(r.Cells("StampanteControllo").Value, 0).ToString)))
                    cmd.Parameters.AddWithValue("@fontsize", If(r.Cells("FontSize").Value, "10").ToString)
                    cmd.Parameters.AddWithValue("@riepilogo", CInt(Val(If(r.Cells("StampaRiepilogativa").Value, 0).ToString)))
                    cmd.Parameters.AddWithValue("@note", If(r.Cells("Note").Value, String.Empty).ToString)
                    ' @id is added for both statements; the INSERT simply does not reference it.
                    cmd.Parameters.AddWithValue("@id", nId)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using

        ' A combo with nothing selected saves an empty model name.
        My.Settings.RegistratoreCassa = If(cmbRegistratoreCassa.SelectedItem, String.Empty).ToString
        My.Settings.ComCassa = cmbCOM.Text
        My.Settings.ComBaundRate = txtComBaund.Text
        My.Settings.CassaCredenziali = txtNomeUtente.Text
        My.Settings.RegistratoreCassa2 = If(cmbRegistratoreCassa2.SelectedItem, String.Empty).ToString
        My.Settings.ComCassa2 = cmbCOM2.Text
        My.Settings.ComBaundRate2 = txtComBaund2.Text
        My.Settings.CassaCredenziali2 = txtNomeUtente2.Text
        ' Math.Max turns an unselected index of -1 into 0 (NO).
        My.Settings.CassaSetDisplay = Math.Max(0, cmbCassaSetDisplay.SelectedIndex)
        My.Settings.Save()
        ' ImpostaRegistratori copies the screen values into the shared m_Reg* settings, so they
        ' are in use without reopening the program.
        ImpostaRegistratori()
        fs_client_apiKey = txtFsApiKey.Text
        fs_client_apiSecret = txtFsApiSecret.Text
        fs_client_systemId = txtFsApiSystemId.Text

        ' Reloading picks up the ids the database gave to new rows, so a second save updates them
        ' instead of inserting them again.
        CompilaStampanti()
        CompilaMessaggi()
        MsgAlert("Salvataggio eseguito", "info", False, False)
    End Sub

    ''' <summary>
    ''' Prints a test slip on the selected department printer: ESC/POS to its Ip, raw to its COM
    ''' port (closed by tTimer once the port has sent it), else through its Windows driver.
    ''' </summary>
    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        If dgStampanti.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataGridViewRow = dgStampanti.CurrentRow
        Dim oPrint As New clsPrint80mm
        ' The slip is built once in oPrint and then sent through whichever channel the row
        ' defines.
        oPrint.PrintRow("PROVA DI STAMPA", 1, 14, True)
        oPrint.PrintRow("REPARTO: " & If(r.Cells("Reparto").Value, String.Empty).ToString.ToUpper, 0, 10, False)
        oPrint.PrintRow(Today & "  " & TimeOfDay, 0, 10, False)
        Try
            Dim sIp As String = Trim(r.Cells("Ip").Value)
            Dim sCom As String = If(r.Cells("PortaCom").Value, String.Empty).ToString
            If sIp <> String.Empty Then
                oPrint.m_esc_pos_ip = sIp
                ' The printer status is checked first, so an unreachable address shows a message
                ' instead of sending the slip.
                If Not oPrint.escposSendGetStatus Then
                    MsgBoxExt("Stampante non raggiungibile: " & sIp)
                    Exit Sub
                End If
                oPrint.PrintEscPos(1, True)
            ElseIf sCom <> String.Empty Then
                ' PortName cannot be changed while the port is open, so a port left open by an
                ' earlier test that tTimer has not closed yet is closed here.
                If SerialPortPrint.IsOpen Then SerialPortPrint.Close()
                SerialPortPrint.PortName = sCom
                SerialPortPrint.Open()
                Dim dati As Byte() = oPrint.getEscPos(1, True)
                ' Write can return before the port has sent all bytes, so the port is closed later
                ' by tTimer_Tick rather than here.
                SerialPortPrint.Write(dati, 0, dati.Length)
                tTimer.Start()
            Else
                oPrint.m_printer_name = If(r.Cells("Stampante").Value, String.Empty).ToString
                ' getStatusPrint returns an empty text when the printer can print; any other text
                ' is shown and nothing is printed.
                Dim sStato As String = getStatusPrint(oPrint.m_printer_name)
                If sStato <> String.Empty Then
                    MsgBoxExt(sStato)
                    Exit Sub
                End If
                oPrint.Print(1)
            End If
        Catch ex As Exception
            MsgBoxExt(ex.Message)
        End Try
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' Stopping first makes the tick run only once per test print.
        tTimer.Stop()
        If SerialPortPrint.IsOpen Then SerialPortPrint.Close()
    End Sub

    ''' <summary>Opens the Windows print queue of the selected printer.</summary>
    Private Sub btnSpoolStampa_Click(sender As Object, e As EventArgs) Handles btnSpoolStampa.Click
        If dgStampanti.CurrentRow Is Nothing Then Exit Sub
        Try
            ' The printer name is quoted so names with spaces reach printui as a single /n
            ' argument.
            Process.Start("rundll32.exe", "printui.dll,PrintUIEntry /o /n """ & If(dgStampanti.CurrentRow.Cells("Stampante").Value, String.Empty).ToString & """")
        Catch ex As Exception
            MsgBoxExt(ex.Message)
        End Try
    End Sub

    ''' <summary>Restarts the Windows print spooler service (it needs administrator rights).</summary>
    Private Sub btnRiavviaSpooler_Click(sender As Object, e As EventArgs) Handles btnRiavviaSpooler.Click
        Try
            ' cmd "&" runs the start after the stop, and WaitForExit holds the message until both
            ' commands have ended.
            Process.Start("cmd.exe", "/c net stop spooler & net start spooler").WaitForExit()
            MsgAlert("Spooler di stampa riavviato", "info", False, False)
        Catch ex As Exception
            MsgBoxExt(ex.Message)
        End Try
    End Sub

    Private Sub dgStampanti_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgStampanti.CellValidating
        ' FormattedValue is checked before the cell commits, and Cancel keeps the user in the cell
        ' until a number is typed.
        If dgStampanti.Columns(e.ColumnIndex).Name = "FontSize" AndAlso Not IsNumeric(e.FormattedValue) Then
            MsgAlert("Dimensione carattere non valida", "warning", False, False)
            e.Cancel = True
        End If
    End Sub

    Private Sub dgStampanti_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgStampanti.CellValueChanged
        m_modified = True
    End Sub

    Private Sub dgStampanti_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgStampanti.DataError
        ' Suppresses the grid's default error dialog for cell values it cannot show.
        e.ThrowException = False
    End Sub
#End Region

#Region "Messaggi predefiniti"
    Private Sub btnSalvaMessaggi_Click(sender As Object, e As EventArgs) Handles btnSalvaMessaggi.Click
        ' A blank message is ignored, so no empty text is stored.
        If Trim(txtMessaggio.Text) = String.Empty Then Exit Sub
        Dim sSQL As String = "INSERT INTO Messaggi_Predefiniti (Messaggio, id_rep) VALUES (@messaggio, @id_rep)"
        ' A positive id in txtId_mes means an existing message, which is updated instead of added.
        If Val(txtId_mes.Text) > 0 Then sSQL = "UPDATE Messaggi_Predefiniti SET Messaggio=@messaggio, id_rep=@id_rep WHERE id_sys=@id"
        Using cn As New SqlClient.SqlConnection(m_ConnectionString), cmd As New SqlClient.SqlCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@messaggio", Trim(txtMessaggio.Text))
            ' With no department selected, SelectedValue is Nothing and id_rep is saved as 0.
            cmd.Parameters.AddWithValue("@id_rep", CInt(Val(If(cmbReparto.SelectedValue, 0).ToString)))
            cmd.Parameters.AddWithValue("@id", CInt(Val(txtId_mes.Text)))
            ' The connection opens after the parameters are set; the Using block closes and
            ' disposes both connection and command.
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        CompilaMessaggi()
    End Sub

    Private Sub btnEliminaMessaggi_Click(sender As Object, e As EventArgs) Handles btnEliminaMessaggi.Click
        If dgMessaggi.CurrentRow Is Nothing Then Exit Sub
        ' The list is reloaded only when recordDelete returns True.
        If recordDelete(Nothing, "Messaggi_Predefiniti", "id_sys", dgMessaggi.CurrentRow.Cells("id_mes").Value.ToString) Then CompilaMessaggi()
    End Sub
#End Region

#Region "Registratori di cassa"
    ''' <summary>
    ''' The baud rate is for the serial models only: the network ones take their address in the port
    ''' box as IP:PORT.
    ''' </summary>
    Private Sub cmbRegistratoreCassa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRegistratoreCassa.SelectedIndexChanged, cmbRegistratoreCassa2.SelectedIndexChanged
        ' One handler serves both register combos; sender tells which one changed.
        Dim sModello As String = If(CType(sender, ComboBox).SelectedItem, String.Empty).ToString
        ' For example "CUSTOM" and "XON/XOFF" count as serial, while "EPSON ETHERNET", "DITRON
        ' WINECR" and "NESSUNO" do not, so their baud box is disabled.
        Dim bolSeriale As Boolean = Not sModello.Contains("ETHERNET") AndAlso sModello <> "DITRON WINECR" AndAlso sModello <> "NESSUNO"
        ' The Else branch applies to cmbRegistratoreCassa2, the only other sender.
        If sender Is cmbRegistratoreCassa Then txtComBaund.Enabled = bolSeriale Else txtComBaund2.Enabled = bolSeriale
    End Sub

    ''' <summary>
    ''' The program's register settings (m_Reg*) as the screen shows them, for the tests and for
    ''' the till once saved.
    ''' </summary>
    Private Sub ImpostaRegistratori()
        ' Values come from the screen, not from My.Settings, so the test buttons use changes that
        ' are not saved yet.
        m_RegCassaName = If(cmbRegistratoreCassa.SelectedItem, String.Empty).ToString
        m_RegCassaCom = cmbCOM.Text
        ' Val reads the leading number: an empty box gives 0 and "9600x" gives 9600.
        m_RegBaundRate = Val(txtComBaund.Text)
        m_RegUser = txtNomeUtente.Text
        m_RegCassa2Name = If(cmbRegistratoreCassa2.SelectedItem, String.Empty).ToString
        m_RegCassa2Com = cmbCOM2.Text
        m_RegBaund2Rate = Val(txtComBaund2.Text)
        m_RegUser2 = txtNomeUtente2.Text
    End Sub

    ''' <summary>A non-fiscal test slip on the register.</summary>
    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click, btnTest2.Click
        ImpostaRegistratori()
        ' btnTest2 addresses register 2, btnTest register 1.
        Dim oReg As Object = getRegistratoreCassa(If(sender Is btnTest2, 2, 1))
        ' With no register object the test ends without a message.
        If oReg Is Nothing Then Exit Sub
        ' oReg is typed Object, so these calls are resolved at run time; AndAlso stops at the
        ' first step that returns False, and any failing step shows the unreachable message.
        If oReg.NoFiscalOpen() AndAlso oReg.NoFiscalPrintRow("PROVA DI STAMPA") AndAlso oReg.NoFiscalPrintRow(Today & "  " & TimeOfDay) AndAlso oReg.NoFiscalClose() Then
            MsgAlert("Registratore di cassa collegato", "info", False, False)
        Else
            MsgBoxExt("Registratore di cassa non raggiungibile")
        End If
    End Sub

    ''' <summary>Sets the register's clock to this computer's date and time (e.g. at a time change).</summary>
    Private Sub btnCambioOrario_Click(sender As Object, e As EventArgs) Handles btnCambioOrario.Click, btnCambioOrario2.Click
        ImpostaRegistratori()
        Dim oReg As Object = getRegistratoreCassa(If(sender Is btnCambioOrario2, 2, 1))
        If oReg Is Nothing Then Exit Sub
        ' The date and time are written in the short formats of this computer's culture.
        If oReg.CashChangeData(Today.ToShortDateString & " " & Now.ToShortTimeString) Then
            MsgAlert("Data e ora del registratore impostate", "info", False, False)
        Else
            MsgBoxExt("Registratore di cassa non raggiungibile")
        End If
    End Sub
#End Region

    Private Sub frmStampanti_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through btnChiudi, so it asks the same unsaved-changes question.
        If e.KeyCode = Keys.Escape Then btnChiudi.PerformClick()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' The question appears only after a change; any answer other than OK keeps the form open.
        If m_modified AndAlso MsgBoxExt("Attenzione, vuoi chiudere senza salvare?", False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then Exit Sub
        Me.Close()
    End Sub

End Class
