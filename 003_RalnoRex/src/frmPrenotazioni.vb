<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrenotazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' UcDay6 and UcDay7 complete the strip of seven day controls, UcDay1 to UcDay7. CompilaGiorni
    ''' gives each one a date, and UcDay_Click reads that date back.
    ''' </summary>
    Friend WithEvents UcDay6 As ucDay
    Friend WithEvents UcDay7 As ucDay
    Friend WithEvents picSend As System.Windows.Forms.PictureBox
    Friend WithEvents picSendNotify As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFiltroPranzoCena As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFiltroSala As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' tTimer_Tick rewrites this label with the current time as HH:mm.
    ''' </summary>
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents btnDaAccettare As System.Windows.Forms.Button
    ''' <summary>
    ''' This grid lists all of the day's bookings in time order, lunch and dinner together.
    ''' btnCalendario_Click shows or hides it on top of the two service grids.
    ''' </summary>
    Friend WithEvents dgOrariAll As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' getImmagineStato takes the image of this picture box for bookings whose Stato is 2.
    ''' </summary>
    Friend WithEvents picArrivati As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The lunch and dinner column fields have matching names apart from the Pranzo and Cena
    ''' prefix. Keep both sets in step when adding or renaming a column.
    ''' </summary>
    Friend WithEvents PranzoID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Compila fills each service grid by position with nine values in this order: ID, Tavolo,
    ''' Ospiti, Ora, Nome, Operatore, Note, Card, Stato. Other code depends on these indexes: the
    ''' double-click handler reads cell 0, StampaServizio reads cells 1, 2, 3, 4 and 6, and the
    ''' calendar row copies cells 7 and 8.
    ''' </summary>
    Friend WithEvents PranzoTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents PranzoStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CenaID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CenaStato As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Compila adds fourteen values per dgOrariAll row, matching these fourteen columns in order.
    ''' calInfo and calSend get the blank picNothing, calCard and calStat copy the service row's
    ''' images, and KeyOra gets the hour part of Ora.
    ''' </summary>
    Friend WithEvents calID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CalTelefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calInfo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents calCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents calStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents KeyOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calSend As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents lblMeteo As System.Windows.Forms.Label

    ''' <summary>
    ''' One validator serves every booking dialog this form opens. EditPrenotazione clears it and
    ''' registers the new dialog's fields each time, and FormClosed disposes it.
    ''' </summary>
    Private clsControllaCampi As New clsValidateDati
    Private mFilterStato As Integer = 0
    ''' <summary>
    ''' Lunch and dinner covers are counted separately, and both counts start at zero.
    ''' </summary>
    Private nCopertiPranzo As Integer = 0
    Private nCopertiCena As Integer = 0
    ''' <summary>
    ''' One 1x1 bitmap is created per form instance; unlike Nothing, it is a real Image.
    ''' </summary>
    Private picNothing As Bitmap = New Bitmap(1, 1)
    Private bolThreadImport As Boolean = True
    ''' <summary>
    ''' Compila splits bookings into services by this hour. For example, "14:30" gives hour 14,
    ''' which is below 15, so it is lunch. "15:00" and later count as dinner.
    ''' </summary>
    Private nOraInizioCena As Integer = 15
    ''' <summary>The table the tables screen hands on: a new booking opens on it.</summary>
    Public m_id_tav As Long = 0

    ''' <summary>
    ''' InitializeComponent creates and assigns every control field. Code added to this constructor
    ''' must come after it, or the WithEvents fields are still Nothing and their Handles clauses are
    ''' not yet wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose passes disposing as True. The check also covers components
        ' staying Nothing when no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whether or not disposing is True, so the form's handle and
        ' child controls are released even when the container is skipped.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Activated fires on every activation. The Static flag belongs to this form instance, so the
    ''' formatting and the automatic new-booking dialog run only the first time.
    ''' </summary>
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bolFirst As Boolean = False
        If Not bolFirst Then
            uiFormatForm(Me, True, False)
            bolFirst = True
            ' When the tables screen has set m_id_tav before showing the form, a new-booking
            ' dialog opens at once. Its table combo is preselected with that table.
            If m_id_tav > 0 Then EditPrenotazione(0)
        End If
    End Sub

    ''' <summary>
    ''' Opens on today: the week strip, the filters (state, room) and the day's bookings.
    ''' </summary>
    Private Sub frmPrenotazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0, TUTTE, means no state filter. Compila turns index n into Stato n-1, so DA
        ' CONFERMARE selects Stato 0 and NO SHOW selects Stato 4. This matches the booking
        ' dialog's state list.
        cmbFiltroStato.Items.AddRange({"TUTTE", "DA CONFERMARE", "CONFERMATE", "ARRIVATI", "ANNULLATE", "NO SHOW"})
        cmbFiltroStato.SelectedIndex = 0
        ' The UNION ALL puts a row with Id_sys 0 named TUTTE before the real rooms. Compila treats
        ' a value of 0 as "all rooms".
        cmbFiltroZona.DataSource = getDataTable("SELECT 0 AS Id_sys, 'TUTTE' AS Nome UNION ALL SELECT Id_sys, Nome FROM Sale", "Table", Nothing, True)
        cmbFiltroZona.DisplayMember = "Nome"
        cmbFiltroZona.ValueMember = "Id_sys"
        lblConnection.Text = MSQL_Name
        dtFiltroData.Value = Today
        ' The week strip and the grids are both built from the date just set. CompilaGiorni runs
        ' only here, so the strip stays anchored to the opening day.
        CompilaGiorni()
        Compila()
        tTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' The strip starts at the filter date and counts forward. If the filter date is the 10th, the
    ''' seven controls show the 10th through the 16th.
    ''' </summary>
    Private Sub CompilaGiorni()
        Dim aGiorni() As ucDay = {UcDay1, UcDay2, UcDay3, UcDay4, UcDay5, UcDay6, UcDay7}
        For i As Integer = 0 To aGiorni.Length - 1
            aGiorni(i).Data = dtFiltroData.Value.Date.AddDays(i)
        Next
    End Sub

    ''' <summary>
    ''' The bookings of the chosen day, in the filter's state and room: before nOraInizioCena they
    ''' are lunch, from it on dinner; the covers of each service are counted.
    ''' </summary>
    Private Sub Compila()
        ' The LEFT JOINs keep bookings with no table or no user. Their Tavolo and Utente come back
        ' as DBNull, which ToString turns into empty text.
        Dim sSQL As String = "SELECT Prenotazioni.*, Tavoli.nome AS Tavolo, Utenti.Utente FROM Prenotazioni LEFT JOIN Tavoli ON Prenotazioni.id_tav=Tavoli.id_sys" &
            " LEFT JOIN Utenti ON Prenotazioni.id_usr=Utenti.id_sys WHERE Prenotazioni.Data=@data"
        ' The state filter maps the combo index to Stato as index minus one, because index 0 is
        ' TUTTE.
        If cmbFiltroStato.SelectedIndex > 0 Then sSQL &= " AND Prenotazioni.Stato=" & (cmbFiltroStato.SelectedIndex - 1)
        ' Filtering on Tavoli.Id_Sal also drops bookings with no table, since their joined room is
        ' null.
        If cmbFiltroZona.SelectedValue IsNot Nothing AndAlso Val(cmbFiltroZona.SelectedValue.ToString) > 0 Then sSQL &= " AND Tavoli.Id_Sal=" & CLng(cmbFiltroZona.SelectedValue)
        Dim cmd As New SqlClient.SqlCommand(sSQL & " ORDER BY Prenotazioni.Ora", connDB)
        ' Only the date part is passed, so bookings are matched on the calendar day whatever time
        ' the picker holds.
        cmd.Parameters.AddWithValue("@data", dtFiltroData.Value.Date)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        ' The grids and both cover counts are reset before refilling, so repeated calls from
        ' filters, F5 or saves never add up twice.
        dgDatiPranzo.Rows.Clear()
        dgDatiCena.Rows.Clear()
        dgOrariAll.Rows.Clear()
        nCopertiPranzo = 0
        nCopertiCena = 0
        For Each oRow As DataRow In dt.Rows
            ' The service comes from the text before the first colon of Ora. "19:30" gives 19,
            ' which is dinner. An empty Ora gives Val("") = 0, which is lunch.
            Dim bolCena As Boolean = Val(Split(oRow("Ora").ToString, ":")(0)) >= nOraInizioCena
            Dim dg As DataGridView = If(bolCena, dgDatiCena, dgDatiPranzo)
            ' A booking with no TokenCard gets the 1x1 picNothing instead of the card icon, so
            ' every image cell holds a real Image.
            dg.Rows.Add(oRow("id_sys"), oRow("Tavolo").ToString, Val(oRow("Ospiti").ToString), oRow("Ora").ToString, oRow("Nome").ToString.ToUpper,
                        oRow("Utente").ToString, oRow("Note").ToString, If(oRow("TokenCard").ToString = String.Empty, picNothing, picCreditCard.Image), getImmagineStato(CInt(Val(oRow("Stato").ToString))))
            ' The row just added is the last one of dg. Its card and state images in cells 7 and 8
            ' are copied into the calendar row, so both grids show the same icons.
            dgOrariAll.Rows.Add(oRow("id_sys"), oRow("id_cli"), oRow("Ora").ToString, Val(oRow("Ospiti").ToString), oRow("Nome").ToString.ToUpper, oRow("Telefono").ToString, oRow("Note").ToString,
                                oRow("Utente").ToString, oRow("Tavolo").ToString, picNothing, dg.Rows(dg.RowCount - 1).Cells(7).Value, dg.Rows(dg.RowCount - 1).Cells(8).Value, Split(oRow("Ora").ToString, ":")(0), picNothing)
            ' Ospiti goes through Val, so a non-numeric value counts as 0 covers rather than
            ' failing.
            If bolCena Then nCopertiCena += CInt(Val(oRow("Ospiti").ToString)) Else nCopertiPranzo += CInt(Val(oRow("Ospiti").ToString))
        Next
        lblPranzo.Text = "PRANZO - COPERTI " & nCopertiPranzo
        lblCena.Text = "CENA - COPERTI " & nCopertiCena
    End Sub

    ''' <summary>
    ''' Stato 1 to 4 each map to their own picture. Stato 0, or any other value, gets the
    ''' verification image. The If falls back to picNothing when the chosen picture box has no
    ''' image.
    ''' </summary>
    Private Function getImmagineStato(nStato As Integer) As Image
        Dim oImmagine As Image
        Select Case nStato
            Case 1 : oImmagine = picConferma.Image
            Case 2 : oImmagine = picArrivati.Image
            Case 3 : oImmagine = picAnnullata.Image
            Case 4 : oImmagine = picNoShow.Image
            Case Else : oImmagine = picVerifica.Image
        End Select
        Return If(oImmagine, picNothing)
    End Function

    ''' <summary>
    ''' A booking's card (new when nId is 0): date, time, guests, name, phone, e-mail, table, state
    ''' and notes. Saving puts it on its table when it is for today.
    ''' </summary>
    Private Function EditPrenotazione(nId As Long) As Boolean
        ' With nId 0 no row matches, so r is Nothing and every field below takes its new-booking
        ' default.
        Dim dt As DataTable = getDataTable("SELECT * FROM Prenotazioni WHERE id_sys=" & nId, "Table", Nothing, True)
        Dim r As DataRow = If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
        ' The dialog is built in code each time. Using disposes it, with all its controls, once
        ' the booking is saved.
        Using frm As New Form With {.Text = "Prenotazione", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(380, 380)}
            ' A new booking defaults to the filter date, 20:00 and 2 guests. An existing one loads
            ' its stored values.
            Dim dtData As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Value = If(r Is Nothing, dtFiltroData.Value.Date, CDate(r("Data")))}
            Dim txtOra As New TextBox With {.Text = If(r Is Nothing, "20:00", r("Ora").ToString)}
            Dim txtOspiti As New TextBox With {.Text = If(r Is Nothing, "2", r("Ospiti").ToString)}
            Dim txtNome As New TextBox With {.Text = If(r Is Nothing, "", r("Nome").ToString)}
            Dim txtTelefono As New TextBox With {.Text = If(r Is Nothing, "", r("Telefono").ToString)}
            Dim txtEmail As New TextBox With {.Text = If(r Is Nothing, "", r("Email").ToString)}
            Dim cmbTavolo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Dim cmbStato As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Dim txtNote As New TextBox With {.Text = If(r Is Nothing, "", r("Note").ToString)}
            ' The nine fields and the nine labels pair up by index. Each row sits 34 pixels below
            ' the last, so the ninth field is at y 282, above the buttons at 325.
            Dim aCampi() As Control = {dtData, txtOra, txtOspiti, txtNome, txtTelefono, txtEmail, cmbTavolo, cmbStato, txtNote}
            Dim aEtichette() As String = {"DATA", "ORA", "OSPITI", "NOME", "TELEFONO", "EMAIL", "TAVOLO", "STATO", "NOTE"}
            For i As Integer = 0 To aCampi.Length - 1
                frm.Controls.Add(New Label With {.Text = aEtichette(i), .Location = New Point(10, 14 + i * 34), .AutoSize = True})
                aCampi(i).Location = New Point(110, 10 + i * 34)
                aCampi(i).Width = 250
                frm.Controls.Add(aCampi(i))
            Next
            ' The tables are loaded before SelectedValue is set below, since a selection can only
            ' match items already in the combo.
            CompilaTavoli(cmbTavolo, 0, False, True)
            If r IsNot Nothing AndAlso Val(r("id_tav").ToString) > 0 Then cmbTavolo.SelectedValue = r("id_tav").ToString
            ' The table handed on by the tables screen is used only for a new booking. An existing
            ' booking keeps the table stored on it.
            If r Is Nothing And m_id_tav > 0 Then cmbTavolo.SelectedValue = CStr(m_id_tav)
            cmbStato.Items.AddRange({"DA CONFERMARE", "CONFERMATA", "ARRIVATI", "ANNULLATA", "NO SHOW"})
            ' This list has no TUTTE entry, so its index equals Stato directly. New bookings start
            ' at index 1, CONFERMATA.
            cmbStato.SelectedIndex = If(r Is Nothing, 1, CInt(Val(r("Stato").ToString)))
            Dim btnSalva As New Button With {.Text = "SALVA", .DialogResult = DialogResult.OK, .Location = New Point(110, 325), .Size = New Size(120, 40)}
            Dim btnAnnulla As New Button With {.Text = "ANNULLA", .DialogResult = DialogResult.Cancel, .Location = New Point(240, 325), .Size = New Size(120, 40)}
            frm.Controls.AddRange({btnSalva, btnAnnulla})
            frm.AcceptButton = btnSalva
            frm.CancelButton = btnAnnulla
            ' Clearing first drops the errors left by a previous dialog before this one's name and
            ' guest fields are registered.
            clsControllaCampi.clearError()
            clsControllaCampi.addControl(txtNome, "Nome", clsValidateDati.tipoControlli.testo)
            clsControllaCampi.addControl(txtOspiti, "Ospiti", clsValidateDati.tipoControlli.numerico)
            ' Saving closes the dialog with OK. If validation fails, the same dialog is shown
            ' again with the typed values still in place. Cancel returns False without saving or
            ' reloading the grids.
            Do
                If frm.ShowDialog(Me) <> DialogResult.OK Then Return False
                If clsControllaCampi.controllaDati() AndAlso IsDate(txtOra.Text) Then Exit Do
                MsgBoxExt("Attenzione, controllare i campi: " & clsControllaCampi.getError(), False, False, False, Nothing, "")
            Loop
            Dim sqlDB As New clsSqlDB
            sqlDB.sqlConnection = connDB
            sqlDB.sqlTable = "Prenotazioni"
            sqlDB.sqlSetField("Data", CStr(dtData.Value.Date), clsSqlDB.sqlTipoDati.Testo)
            ' The time is normalized through CDate, so "8:30" is stored as "08:30". This keeps
            ' Compila's hour split and its ORDER BY Ora consistent.
            sqlDB.sqlSetField("Ora", CDate(txtOra.Text).ToString("HH:mm"), clsSqlDB.sqlTipoDati.Testo)
            sqlDB.sqlSetField("Ospiti", Val(txtOspiti.Text), clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("Nome", txtNome.Text, clsSqlDB.sqlTipoDati.Testo)
            sqlDB.sqlSetField("Telefono", txtTelefono.Text, clsSqlDB.sqlTipoDati.Testo)
            sqlDB.sqlSetField("Email", txtEmail.Text, clsSqlDB.sqlTipoDati.Testo)
            ' With no table selected, SelectedValue is Nothing and the booking is stored with
            ' id_tav 0.
            sqlDB.sqlSetField("id_tav", Val(If(cmbTavolo.SelectedValue, "0").ToString), clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("Stato", cmbStato.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
            sqlDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
            ' The operator is written only on insert, so editing a booking keeps the user who
            ' created it. After the insert nId takes the new id, which the table step below needs.
            If nId = 0 Then
                sqlDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
                sqlDB.sqlInsert(False)
                nId = sqlDB.sqlID
            Else
                sqlDB.sqlSetWhere("id_sys", nId, clsSqlDB.sqlTipoDati.Numerico)
                sqlDB.sqlUpdate(False)
            End If
            ' Only today's bookings in state 0 to 2 (to confirm, confirmed, arrived) are placed on
            ' their table. Cancelled and no-show bookings are not.
            If dtData.Value.Date = Today And cmbStato.SelectedIndex <= 2 Then setPrenotazioneTavolo(nId)
        End Using
        ' The grids are reloaded only after a save. A cancelled dialog has already returned above.
        Compila()
        Return True
    End Function

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        EditPrenotazione(0)
    End Sub

    ''' <summary>
    ''' All three grids hold the booking id in cell 0. Header clicks have RowIndex -1 and are
    ''' ignored.
    ''' </summary>
    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDatiPranzo.CellDoubleClick, dgDatiCena.CellDoubleClick, dgOrariAll.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        EditPrenotazione(CLng(CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value))
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnDateDown_Click(sender As Object, e As EventArgs) Handles btnDateDown.Click
        ' Changing the date raises ValueChanged, which reloads the grids. Both arrow buttons rely
        ' on that event.
        dtFiltroData.Value = dtFiltroData.Value.AddDays(-1)
    End Sub

    Private Sub btnDateUp_Click(sender As Object, e As EventArgs) Handles btnDateUp.Click
        dtFiltroData.Value = dtFiltroData.Value.AddDays(1)
    End Sub

    Private Sub UcDay_Click(sender As Object, e As EventArgs) Handles UcDay1.Click, UcDay2.Click, UcDay3.Click, UcDay4.Click, UcDay5.Click, UcDay6.Click, UcDay7.Click
        ' Picking a day in the strip only moves the filter date. The strip itself stays on its
        ' original seven days.
        dtFiltroData.Value = CType(sender, ucDay).Data
    End Sub

    Private Sub dtFiltroData_ValueChanged(sender As Object, e As EventArgs) Handles dtFiltroData.ValueChanged
        ' The IsHandleCreated guards skip reloads raised while InitializeComponent sets the
        ' control values.
        If Not IsHandleCreated Then Exit Sub
        Compila()
    End Sub

    Private Sub cmbFiltro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFiltroStato.SelectedIndexChanged, cmbFiltroZona.SelectedIndexChanged
        If Not IsHandleCreated Then Exit Sub
        Compila()
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        lblTime.Text = TimeOfDay.ToString("HH:mm")
    End Sub

    Private Sub frmPrenotazioni_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 reloads with the current filters. Escape closes the form the same way btnChiudi does.
        If e.KeyCode = Keys.F5 Then Compila()
        If e.KeyCode = Keys.Escape Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmPrenotazioni_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The two services share the width.
        If dgDatiCena Is Nothing Then Exit Sub
        ' Resize can fire before the grids exist, which is what the Nothing check covers. Each
        ' grid gets half the width less 10 pixels: at a width of 1000, lunch is 490 wide and
        ' dinner starts at 505 with width 490.
        Dim nMeta As Integer = ClientSize.Width \ 2
        dgDatiPranzo.Width = nMeta - 10
        dgDatiCena.Left = nMeta + 5
        dgDatiCena.Width = nMeta - 10
        lblCena.Left = nMeta + 5
    End Sub

    ''' <summary>
    ''' Prints a service's list (lunch or dinner) of the day as a PDF sheet.
    ''' </summary>
    Private Sub StampaServizio(dg As DataGridView, sServizio As String)
        Dim dt As New DataTable
        ' The printed sheet has its own five columns. They are filled from grid cells 3, 1, 2, 4
        ' and 6, so the time comes first.
        For Each sColonna As String In {"ORA", "TAVOLO", "OSPITI", "NOME", "NOTE"}
            dt.Columns.Add(sColonna)
        Next
        For Each oRow As DataGridViewRow In dg.Rows
            dt.Rows.Add(oRow.Cells(3).Value, oRow.Cells(1).Value, oRow.Cells(2).Value, oRow.Cells(4).Value, oRow.Cells(6).Value)
        Next
        ' The title names the service and the filter date, not the current day.
        StampaFoglioPrenotazioni(dt, "PRENOTAZIONI " & sServizio & " " & dtFiltroData.Value.ToShortDateString)
    End Sub

    ''' <summary>
    ''' Two buttons print the lunch list.
    ''' </summary>
    Private Sub btnStampaPranzo_Click(sender As Object, e As EventArgs) Handles btnStampaPranzo.Click, btnStampa1.Click
        StampaServizio(dgDatiPranzo, "PRANZO")
    End Sub

    ''' <summary>The day's calendar: all its bookings by time in one list, in place of lunch and dinner.</summary>
    Private Sub btnCalendario_Click(sender As Object, e As EventArgs) Handles btnCalendario.Click
        ' Each click flips visibility. BringToFront keeps the calendar above the service grids
        ' whenever it is visible.
        dgOrariAll.Visible = Not dgOrariAll.Visible
        dgOrariAll.BringToFront()
    End Sub

    Private Sub btnEsporta_Click(sender As Object, e As EventArgs) Handles btnEsportaPranzo.Click, btnEsportaCena.Click
        ' One handler serves both export buttons. The sender picks the grid and the file name,
        ' which ends in the filter date as yyyyMMdd.
        Dim bolCena As Boolean = sender Is btnEsportaCena
        ExportGridToExcel(Me, If(bolCena, dgDatiCena, dgDatiPranzo), "prenotazioni-" & If(bolCena, "cena-", "pranzo-") & dtFiltroData.Value.ToString("yyyyMMdd"), True, True)
    End Sub

    Private Sub frmPrenotazioni_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The validator and the clock go with the form.
        tTimer.Enabled = False
        clsControllaCampi.Dispose()
        clsControllaCampi = Nothing
    End Sub

    ''' <summary>
    ''' Two buttons print the dinner list, the same way the lunch buttons do.
    ''' </summary>
    Private Sub btnStampaCena_Click(sender As Object, e As EventArgs) Handles btnStampaCena.Click, btnStampa2.Click
        StampaServizio(dgDatiCena, "CENA")
    End Sub

End Class
