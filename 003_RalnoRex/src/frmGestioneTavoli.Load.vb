''' <summary>
''' The tables screen: the room buttons across the top, the tables of the chosen room laid out on
''' its grid (Sale.numero_colonne x numero_righe, each table at PosX/PosY) with the picture of its
''' state, and the table commands. A click on a table opens the till on it; in m_SelectMode (a
''' caller picks a table) it returns the table instead.
''' </summary>
Partial Public Class frmGestioneTavoli

    ''' <summary>
    ''' The rooms read once when the screen loads, ordered by Id_sys: row i is the room of room
    ''' button i, and CompilaSala finds a room here by its Id_sys.
    ''' </summary>
    Private m_Sale As DataTable
    ''' <summary>
    ''' Counts the timer's ticks; tTimer_Tick redraws the tables on every twentieth.
    ''' </summary>
    Private m_TickCount As Integer = 0

    ''' <summary>
    ''' Array index i matches row i of m_Sale, so at most nine rooms get a button.
    ''' </summary>
    Private Function getBottoniSala() As Button()
        Return {btnSala1, btnSala2, btnSala3, btnSala4, btnSala5, btnSala6, btnSala7, btnSala8, btnSala9}
    End Function

    Private Sub frmGestioneTavoli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The state pictures are loaded only when the free-table picture is not set yet, so a
        ' later opening of the screen reuses them.
        If icon_table_libero Is Nothing Then getImpostazioneIconeTavoli(-1, True)
        m_Sale = getDataTable("SELECT * FROM Sale ORDER BY Id_sys", "Table", Nothing, True)
        Dim aBottoni() As Button = getBottoniSala()
        For i As Integer = 0 To aBottoni.Length - 1
            ' With 3 rooms, buttons 1 to 3 show and 4 to 9 are hidden with no Tag, which
            ' btnSala_Click checks before acting.
            aBottoni(i).Visible = i < m_Sale.Rows.Count
            If i < m_Sale.Rows.Count Then
                aBottoni(i).Text = m_Sale.Rows(i)("Nome").ToString.ToUpper
                ' The room id on the button is what btnSala_Click passes to CompilaSala and what
                ' CompilaSala compares to colour the chosen room.
                aBottoni(i).Tag = CLng(m_Sale.Rows(i)("Id_sys"))
            End If
        Next
        ' With no rooms, no grid is drawn and the timer never starts, so neither the clock nor the
        ' tables are refreshed.
        If m_Sale.Rows.Count = 0 Then Exit Sub
        ' A caller that already chose a room (the booking screen) opens on it, else the first.
        Dim nSala As Long = If(m_SalaID_Select > 0, m_SalaID_Select, CLng(m_Sale.Rows(0)("Id_sys")))
        CompilaSala(nSala)
        ' The clock is set at once instead of waiting for the first tick.
        lblTime.Text = TimeOfDay.ToString("HH:mm")
        tTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows a room: its button marked, its grid and its tables.
    ''' </summary>
    Public Sub CompilaSala(nIdSala As Long)
        Dim oSala() As DataRow = m_Sale.Select("Id_sys=" & nIdSala)
        ' An unknown room id leaves the screen and the room state as they were.
        If oSala.Length = 0 Then Exit Sub
        ' These fields are shared: AggiornaTavoli reads the room id, and ApriCassa passes the name
        ' and takeaway flag to the till.
        m_SalaID_Select = nIdSala
        m_SalaNome_Select = oSala(0)("Nome").ToString
        ' AndAlso stops before CBool, so a null asporto counts as not takeaway.
        m_SalaAsporto_Select = oSala(0)("asporto") IsNot DBNull.Value AndAlso CBool(oSala(0)("asporto"))
        ' Val gives 0 for a null or non-numeric value, and Math.Max raises it to 1, so the grid
        ' has at least one cell. For example, "" becomes 1 and "4" stays 4.
        m_Sala_Col = Math.Max(1, CLng(Val(oSala(0)("numero_colonne").ToString)))
        m_Sala_Row = Math.Max(1, CLng(Val(oSala(0)("numero_righe").ToString)))
        For Each btn As Button In getBottoniSala()
            btn.BackColor = If(btn.Tag IsNot Nothing AndAlso CLng(btn.Tag) = nIdSala, Color.FromArgb(90, 130, 200), Color.FromArgb(213, 224, 246))
            btn.ForeColor = If(btn.Tag IsNot Nothing AndAlso CLng(btn.Tag) = nIdSala, Color.White, Color.Black)
        Next
        ' Switching rooms drops the selected table, so the commands need a new table click.
        m_Select_TavoloID = 0
        ' Layout is paused while the grid is rebuilt and resumed at the end, so the panel is not
        ' laid out once per added button.
        tlpTavoli.SuspendLayout()
        ' Disposing a child also removes it from the panel, so index 0 always holds the next
        ' remaining control until none is left.
        While tlpTavoli.Controls.Count > 0
            tlpTavoli.Controls(0).Dispose()
        End While
        tlpTavoli.ColumnStyles.Clear()
        tlpTavoli.RowStyles.Clear()
        tlpTavoli.ColumnCount = CInt(m_Sala_Col)
        tlpTavoli.RowCount = CInt(m_Sala_Row)
        For c As Integer = 1 To CInt(m_Sala_Col)
            ' Every column gets an equal share. For example, 4 columns give 25% each.
            tlpTavoli.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0! / m_Sala_Col))
        Next
        For r As Integer = 1 To CInt(m_Sala_Row)
            tlpTavoli.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0! / m_Sala_Row))
        Next
        ' Tables with Visibile = 0 are left out, and a null Visibile counts as visible. The id_sys
        ' order keeps the fallback placement stable between redraws.
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Tavoli WHERE Id_Sal=@p0 AND (Visibile IS NULL OR Visibile=1) ORDER BY id_sys", nIdSala)
        ' Counts every table, placed or not, so a fallback cell index also counts the tables
        ' before it that have their own place.
        Dim nCella As Integer = 0
        For Each oRow As DataRow In dt.Rows
            ' The "tav_" + id name lets AggiornaTavoli find the button again, and the Tag gives
            ' the click handlers the table id. The font never drops below 7.
            Dim btn As New Button With {.Name = "tav_" & oRow("id_sys").ToString, .Tag = CLng(oRow("id_sys")), .Dock = DockStyle.Fill,
                .FlatStyle = FlatStyle.Flat, .BackColor = Color.Transparent, .Cursor = Cursors.Hand, .TextImageRelation = TextImageRelation.ImageAboveText,
                .Font = New Font("Segoe UI", Math.Max(7, icon_font_table_size), FontStyle.Bold), .ContextMenuStrip = mnuGrid}
            btn.FlatAppearance.BorderSize = 0
            AddHandler btn.Click, AddressOf Tavolo_Click
            AddHandler btn.MouseDown, AddressOf Tavolo_MouseDown
            ' A table without a place goes in the next free cell.
            Dim nCol As Integer = CInt(Val(oRow("PosX").ToString)), nRiga As Integer = CInt(Val(oRow("PosY").ToString))
            ' PosX and PosY are zero-based. A null or out-of-grid position falls back to cell
            ' nCella read row by row. For example, in 3 columns by 2 rows, nCella 4 gives column 1
            ' and row 1, and nCella 6 gives column 0 and row Min(1, 2) = 1, so overflow tables go
            ' into the last row.
            If oRow("PosX") Is DBNull.Value Or oRow("PosY") Is DBNull.Value Or nCol >= m_Sala_Col Or nRiga >= m_Sala_Row Then
                nCol = CInt(nCella Mod m_Sala_Col) : nRiga = CInt(Math.Min(m_Sala_Row - 1, nCella \ m_Sala_Col))
            End If
            nCella += 1
            tlpTavoli.Controls.Add(btn, nCol, nRiga)
            ' The picture and caption come from the same row the button was built from.
            DisegnaTavolo(btn, oRow)
        Next
        tlpTavoli.ResumeLayout()
    End Sub

    ''' <summary>
    ''' A table's picture and caption for its state: name, covers and amount when open.
    ''' </summary>
    Private Sub DisegnaTavolo(btn As Button, oRow As DataRow)
        ' An empty state counts as free (L), and the upper-casing makes a lowercase letter pick
        ' the same picture.
        Dim sStato As String = If(oRow("Stato").ToString = String.Empty, "L", oRow("Stato").ToString.ToUpper)
        Select Case sStato
            Case "L" : btn.Image = icon_table_libero
            Case "P" : btn.Image = icon_table_prenotato
            Case "I" : btn.Image = icon_table_in_corso
            Case "O" : btn.Image = icon_table_occupato
            Case "C" : btn.Image = icon_table_richiesta_conto
            Case "F" : btn.Image = icon_table_fine_pasto
            Case "S" : btn.Image = icon_table_stampato_preconto
            Case "T" : btn.Image = icon_table_turno_in_corso
            ' Any letter not listed above, including U for a joined table, gets the join picture.
            Case Else : btn.Image = icon_table_unione
        End Select
        ' The caption is the table name, or its code when the name is empty.
        Dim sTesto As String = If(oRow("nome").ToString = String.Empty, oRow("Codice").ToString, oRow("nome").ToString).ToUpper
        ' Covers are shown only for a table that is not free and has more than zero of them.
        If sStato <> "L" And Val(oRow("coperti_totali").ToString) > 0 Then sTesto &= vbNewLine & "COPERTI " & oRow("coperti_totali").ToString
        ' The comma is turned into a dot because Val reads only a dot as the decimal point. For
        ' example, "12,50" gives 12.5, which is not zero, so the amount is shown.
        If sStato <> "L" And Val(oRow("Importo").ToString.Replace(",", ".")) <> 0 Then sTesto &= vbNewLine & FormatCurrency(CDec(oRow("Importo")), 2)
        ' The booking name and time are added in any state, free tables included.
        If oRow("prenotazione_nome").ToString <> String.Empty Then sTesto &= vbNewLine & oRow("prenotazione_nome").ToString.ToUpper & " " & oRow("prenotazione_ora").ToString
        ' The finished caption replaces the old one, so a redraw through AggiornaTavoli refreshes
        ' it in place.
        btn.Text = sTesto
        ' The state letter is kept on the button itself.
        btn.AccessibleDescription = sStato
    End Sub

    ''' <summary>
    ''' Redraws the states of the room's tables from the database.
    ''' </summary>
    Public Sub AggiornaTavoli()
        ' Nothing is drawn until CompilaSala has chosen a room.
        If m_SalaID_Select = 0 Then Exit Sub
        ' This query has no Visibile filter. Hidden tables have no button, so the Find below skips
        ' them.
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Tavoli WHERE Id_Sal=@p0", m_SalaID_Select)
        For Each oRow As DataRow In dt.Rows
            ' Only direct children of the grid panel are searched.
            Dim aTrovati() As Control = tlpTavoli.Controls.Find("tav_" & oRow("id_sys").ToString, False)
            If aTrovati.Length > 0 Then DisegnaTavolo(CType(aTrovati(0), Button), oRow)
        Next
        ' The selected table's state is refreshed too, because mnuGrid_Opening and Tavolo_Click
        ' decide from it.
        If m_Select_TavoloID > 0 Then m_Select_TavoloStato = getStatoTavolo(m_Select_TavoloID)
    End Sub

    Private Sub SelezionaTavolo(nIdTavolo As Long)
        ' The id is stored before the lookup, so a table with no row keeps this id together with
        ' the previous code, state and amount.
        m_Select_TavoloID = nIdTavolo
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If dt.Rows.Count = 0 Then Exit Sub
        m_Select_TavoloCodice = dt.Rows(0)("Codice").ToString
        m_Select_TavoloStato = getStatoTavolo(nIdTavolo)
        m_Select_TavoloTotale = CDec(Val(dt.Rows(0)("Importo").ToString))
    End Sub

    Private Sub Tavolo_MouseDown(sender As Object, e As MouseEventArgs)
        ' The right button selects the table its menu is opened on.
        If e.Button = MouseButtons.Right Then SelezionaTavolo(CLng(CType(sender, Control).Tag))
    End Sub

    Private Sub Tavolo_Click(sender As Object, e As EventArgs)
        ' While m_Design is set, table clicks do nothing.
        If m_Design Then Exit Sub
        Dim nIdTavolo As Long = CLng(CType(sender, Control).Tag)
        ' A join in progress takes the clicked table onto the one chosen first.
        If m_Select_TavoloUnione > 0 Then
            ' The table chosen first receives the orders, and the clicked one is the table joined
            ' onto it.
            UnisciTavolo(m_Select_TavoloUnione, nIdTavolo)
            Exit Sub
        End If
        SelezionaTavolo(nIdTavolo)
        ' In select mode, DialogResult OK ends the dialog with the m_Select_ fields filled for the
        ' caller, and no till is opened.
        If m_SelectMode Then
            DialogResult = DialogResult.OK
            Exit Sub
        End If
        ' A joined table (U) is selected but never opens the till.
        If m_Select_TavoloStato = "U" Then
            MsgBoxExt("Attenzione, il tavolo selezionato non è utilizzabile!", False, False, False, Nothing, "")
            Exit Sub
        End If
        ApriCassa()
    End Sub

    ''' <summary>
    ''' Opens the till on the selected table, then redraws the room.
    ''' </summary>
    Private Sub ApriCassa()
        If m_Select_TavoloID = 0 Then Exit Sub
        ' The selected table is also copied to m_ID_Tavolo_Selezionato before the till opens.
        m_ID_Tavolo_Selezionato = m_Select_TavoloID
        Dim frm As New frmCassa
        frm.m_Tavolo = CInt(m_Select_TavoloID)
        frm.m_TavoloDescrizione = getNomeTavolo(m_Select_TavoloID)
        frm.m_TavoloStato = m_Select_TavoloStato
        frm.m_SalaAsporto = m_SalaAsporto_Select
        frm.m_SalaDescrizione = m_SalaNome_Select
        frm.ShowDialog()
        frm.Dispose()
        ' The till is modal, so this redraw runs after it closes and shows what changed there.
        AggiornaTavoli()
    End Sub

    ''' <summary>
    ''' Joins a table onto another: its open orders move to the first and it stays joined (U)
    ''' until the first is freed.
    ''' </summary>
    Private Sub UnisciTavolo(nIdTavolo As Long, nIdUnito As Long)
        ' Join mode ends on this click whatever happens next, so clicking the same table again
        ' cancels the join.
        m_Select_TavoloUnione = 0
        lblCmdInfo.Text = String.Empty
        If nIdUnito = nIdTavolo Then Exit Sub
        ' Only open orders (state A) move from the joined table to the target.
        Dim cmd As New SqlClient.SqlCommand("UPDATE Tavoli_Ordini SET id_tav=@tav WHERE id_tav=@unito AND Stato='A'", connDB)
        cmd.Parameters.AddWithValue("@tav", nIdTavolo)
        cmd.Parameters.AddWithValue("@unito", nIdUnito)
        cmd.ExecuteNonQuery()
        If getStatoTavolo(nIdTavolo) = "L" Then setStatoTavolo(nIdTavolo, "I")
        ' The target's id is passed as text in the last argument, with the U state on the joined
        ' table.
        setStatoTavolo(nIdUnito, "U", False, False, 0, False, "", 0, 0, CStr(nIdTavolo))
        AggiornaTavoli()
    End Sub

    Private Sub btnSala_Click(sender As Object, e As EventArgs) Handles btnSala1.Click, btnSala2.Click, btnSala3.Click, btnSala4.Click, btnSala5.Click, btnSala6.Click, btnSala7.Click, btnSala8.Click, btnSala9.Click
        If CType(sender, Button).Tag IsNot Nothing Then CompilaSala(CLng(CType(sender, Button).Tag))
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        ' Cancel tells a caller in select mode that no table was chosen.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        lblTime.Text = TimeOfDay.ToString("HH:mm")
        ' The states are read again every 5 seconds, for the orders other tills and handhelds send.
        m_TickCount += 1
        ' Mod 20 makes every twentieth tick a refresh. The counter itself is never reset.
        If m_TickCount Mod 20 = 0 Then AggiornaTavoli()
    End Sub

    Private Function ControllaSelezione() As Boolean
        If m_Select_TavoloID = 0 Then
            MsgBoxExt("Attenzione, selezionare un tavolo!", False, False, False, Nothing, "")
            Return False
        End If
        Return True
    End Function

    Private Sub mnuGrid_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles mnuGrid.Opening
        ' Free means a table is selected and its state is L.
        Dim bolLibero As Boolean = m_Select_TavoloID > 0 AndAlso m_Select_TavoloStato = "L"
        ' Occupying is allowed on a free table or a booked one (P).
        mnuOccupaTavolo.Enabled = bolLibero Or m_Select_TavoloStato = "P"
        mnuPrenotaTavolo.Enabled = bolLibero
        ' Freeing and moving need a selected table that is not free.
        mnuLiberaTavolo.Enabled = m_Select_TavoloID > 0 And Not bolLibero
        mnuSpostaTavolo.Enabled = m_Select_TavoloID > 0 And Not bolLibero
        mnuVisualizzaConti.Enabled = True
        ' The 5 Stelle items show only when a 5 Stelle code is set.
        mnuInviaHotel5Stelle.Visible = My.Settings.Hotel5StelleCode <> String.Empty
        mnuSepHotel5Stelle.Visible = mnuInviaHotel5Stelle.Visible
    End Sub

    ''' <summary>
    ''' Sends the table's bill to the hotel (5 Stelle) through the till's client for it.
    ''' </summary>
    Private Sub mnuInviaHotel5Stelle_Click(sender As Object, e As EventArgs) Handles mnuInviaHotel5Stelle.Click
        If ControllaSelezione() Then CinqueStelleSendComanda("5STELLE", Nothing)
    End Sub

    Private Sub mnuApriCassa_Click(sender As Object, e As EventArgs) Handles mnuApriCassa.Click
        If ControllaSelezione() Then ApriCassa()
    End Sub

    Private Sub btnLiberaTavolo_Click(sender As Object, e As EventArgs) Handles btnLiberaTavolo.Click, mnuLiberaTavolo.Click
        If Not ControllaSelezione() Then Exit Sub
        ' The table is freed only when the confirmation returns OK.
        If MsgBoxExt("Vuoi liberare il " & getNomeTavolo(m_Select_TavoloID) & "?", False, False, False, Nothing, "") <> DialogResult.OK Then Exit Sub
        ' Its open orders are closed, the tables joined to it are freed with it, and its booking
        ' is cleared.
        Dim cmd As New SqlClient.SqlCommand("UPDATE Tavoli_Ordini SET Stato='D' WHERE id_tav=@tav AND Stato='A';" &
            " UPDATE Tavoli SET prenotazione_nome=NULL, Prenotazione_Telefono=NULL, Prenotazione_email=NULL, prenotazione_data=NULL, prenotazione_ora=NULL, prenotazione_tipo=NULL WHERE id_sys=@tav", connDB)
        ' The one @tav parameter serves both statements of the batch.
        cmd.Parameters.AddWithValue("@tav", m_Select_TavoloID)
        cmd.ExecuteNonQuery()
        ' The table is set to L only after its orders have been closed.
        setStatoTavolo(m_Select_TavoloID, "L")
        WriteLogUtente(m_Login_Id, Now, CStr(m_Select_TavoloID), "Libera tavolo " & getNomeTavolo(m_Select_TavoloID), "LIB-TAV")
        AggiornaTavoli()
    End Sub

    Private Sub btnUnisciTavolo_Click(sender As Object, e As EventArgs) Handles btnUnisciTavolo.Click, mnuUnisciTavolo.Click
        If Not ControllaSelezione() Then Exit Sub
        ' Join mode is armed here, and the next table click in Tavolo_Click finishes it through
        ' UnisciTavolo.
        m_Select_TavoloUnione = m_Select_TavoloID
        lblCmdInfo.Text = "SELEZIONA IL TAVOLO DA UNIRE AL " & getNomeTavolo(m_Select_TavoloID).ToUpper
    End Sub

    Private Sub mnuSpostaTavolo_Click(sender As Object, e As EventArgs) Handles mnuSpostaTavolo.Click
        ' The move form gets the selected table as its first table, and the room is redrawn after
        ' it closes.
        Dim frm As New frmSpostaTavolo With {.m_id_tavolo_1 = m_Select_TavoloID}
        frm.ShowDialog()
        frm.Dispose()
        AggiornaTavoli()
    End Sub

    Private Sub btnPrenotaTavolo_Click(sender As Object, e As EventArgs) Handles btnPrenotaTavolo.Click, mnuPrenotaTavolo.Click
        ' The booking form opens on the selected table, and the room is redrawn after it closes.
        Dim frm As New frmPrenotazioni With {.m_id_tav = m_Select_TavoloID}
        frm.ShowDialog()
        frm.Dispose()
        AggiornaTavoli()
    End Sub

    Private Sub btnInfoTavolo_Click(sender As Object, e As EventArgs) Handles btnInfoTavolo.Click, mnuInfoTavolo.Click
        If Not ControllaSelezione() Then Exit Sub
        Dim sStato As String = String.Empty
        ' The state text is filled in through the ByRef argument.
        getStatoTavoloAdv(m_Select_TavoloID, sStato)
        Dim dt As DataTable = getDataTableParametri("SELECT OraApertura, coperti_totali, Importo FROM Tavoli WHERE id_sys=@p0", m_Select_TavoloID)
        Dim sInfo As String = getNomeTavolo(m_Select_TavoloID).ToUpper & " " & sStato
        ' The amount goes through the same comma-to-dot step as the table captions before Val
        ' reads it.
        If dt.Rows.Count > 0 Then sInfo &= vbNewLine & "APERTO ALLE " & dt.Rows(0)("OraApertura").ToString & vbNewLine & "COPERTI " & Val(dt.Rows(0)("coperti_totali").ToString) & vbNewLine & "TOTALE " & FormatCurrency(Val(dt.Rows(0)("Importo").ToString.Replace(",", ".")), 2)
        Dim sPrenotazione As String = getDatiPrenotazione(m_Select_TavoloID)
        If sPrenotazione <> String.Empty Then sInfo &= vbNewLine & vbNewLine & sPrenotazione
        MsgBoxExt(sInfo, True, True, False, Nothing, "")
    End Sub

    Private Sub btnContiAperti_Click(sender As Object, e As EventArgs) Handles btnContiAperti.Click, mnuVisualizzaConti.Click
        ' An open account is any table whose state is set and is neither L nor U.
        Dim dt As DataTable = getDataTable("SELECT id_sys, Importo FROM Tavoli WHERE Stato IS NOT NULL AND Stato<>'L' AND Stato<>'U' ORDER BY id_sys", "Table", Nothing, True)
        Dim sConti As String = String.Empty
        For Each oRow As DataRow In dt.Rows
            sConti &= getNomeTavolo(CLng(oRow("id_sys"))).ToUpper & "  " & FormatCurrency(Val(oRow("Importo").ToString.Replace(",", ".")), 2) & vbNewLine
        Next
        MsgBoxExt(If(sConti = String.Empty, "Nessun conto aperto.", sConti), True, True, False, Nothing, "")
    End Sub

    Private Sub btnApriCassetto_Click(sender As Object, e As EventArgs) Handles btnApriCassetto.Click
        ' UCase makes the register name match in any case, and an unknown name opens no drawer.
        Select Case UCase(m_RegCassaName)
            Case "CUSTOM", "XON/XOFF" : CUSTOMApriCassetto(cSerialPort)
            Case "EPSON ETHERNET" : Call New clsRegEpsonPos(1).CashOpen()
            Case "CUSTOM ETHERNET" : Call New clsRegCustomPos(1).CashOpen()
            Case "RCH ETHERNET" : Call New clsRegRCH(1).CashOpen()
            Case "XON/XOFF ETHERNET" : Call New clsRegXonXoff(1).CashOpen()
            ' Both Micrelec names use the same register class.
            Case "MICRELEC ETHERNET", "MICRELEC ETHERNET 2.0" : Call New clsRegMicrelec(1, 0).CashOpen()
            Case "DITRON WINECR" : Call New clsDitronWinEcr().CashOpen()
        End Select
    End Sub

    Private Sub mnuPushUtente_Click(sender As Object, e As EventArgs) Handles mnuPushUtente.Click
        frmUtentiPush.ShowDialog()
        frmUtentiPush.Dispose()
    End Sub

    Private Sub mnuImpostazioniTavolo_Click(sender As Object, e As EventArgs) Handles mnuImpostazioniTavolo.Click
        If Not ControllaSelezione() Then Exit Sub
        frmTastieraNumerica.m_Title = "COPERTI " & getNomeTavolo(m_Select_TavoloID).ToUpper
        frmTastieraNumerica.m_Decimal = 0
        ' The covers are saved only when the keypad closes with OK.
        If frmTastieraNumerica.ShowDialog() = DialogResult.OK Then
            Dim cmd As New SqlClient.SqlCommand("UPDATE Tavoli SET Coperti=@coperti WHERE id_sys=@tav", connDB)
            ' CInt rounds the keypad value to a whole number of covers.
            cmd.Parameters.AddWithValue("@coperti", CInt(frmTastieraNumerica.m_Value))
            cmd.Parameters.AddWithValue("@tav", m_Select_TavoloID)
            cmd.ExecuteNonQuery()
        End If
        frmTastieraNumerica.Dispose()
    End Sub

    ''' <summary>
    ''' The takeaway orders of a caller's phone number (the call notice's balloon).
    ''' </summary>
    Private Sub getAsportoByTelefono(sTelefono As String)
        Dim frm As New frmGestioneAsporto
        frm.m_Telefono = sTelefono
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The tables booked for today get their booking when its time is within the hour; the room
    ''' is then redrawn.
    ''' </summary>
    Private Sub getPrenotazioni()
        ' Today's bookings that have a table and whose Stato is 0, 1 or null.
        Dim cmd As New SqlClient.SqlCommand("SELECT id_sys, Ora FROM Prenotazioni WHERE Data=@oggi AND id_tav>0 AND (Stato=0 OR Stato=1 OR Stato IS NULL)", connDB)
        cmd.Parameters.AddWithValue("@oggi", Today)
        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        For Each oRow As DataRow In dt.Rows
            Dim dOra As Date
            ' The booking time must be now or later and at most one hour ahead. For example, at
            ' 19:30 a booking at 20:15 (45 minutes) is applied, while 20:45 (75 minutes) and 19:00
            ' (past) are not.
            If Date.TryParse(oRow("Ora").ToString, dOra) AndAlso dOra.TimeOfDay - TimeOfDay.TimeOfDay <= TimeSpan.FromHours(1) AndAlso dOra.TimeOfDay >= TimeOfDay.TimeOfDay Then
                ' The booking's own id is passed, not the table's.
                setPrenotazioneTavolo(CLng(oRow("id_sys")))
            End If
        Next
        AggiornaTavoli()
    End Sub

    ''' <summary>
    ''' The orders sent from the customers' phones (open orders in state M) waiting to be taken.
    ''' </summary>
    Private Sub picMobileClient_Click(sender As Object, e As EventArgs) Handles lblCountMobile.Click
        ' Only orders in state M are listed, oldest id first.
        Dim dt As DataTable = getDataTable("SELECT id_tav, Ora FROM Tavoli_Ordini WHERE Stato='M' ORDER BY id_sys", "Table", Nothing, True)
        Dim sOrdini As String = String.Empty
        For Each oRow As DataRow In dt.Rows
            ' Val turns a null table id into 0.
            sOrdini &= getNomeTavolo(CLng(Val(oRow("id_tav").ToString))).ToUpper & "  " & oRow("Ora").ToString & vbNewLine
        Next
        MsgBoxExt(If(sOrdini = String.Empty, "Nessun ordine mobile.", sOrdini), True, True, False, Nothing, "")
    End Sub

    ''' <summary>
    ''' Prints again the QR code a table's guests pay the bill with from their phone: it carries
    ''' the business's VAT number, the table id and code.
    ''' </summary>
    Private Sub StampaQrCodeTavoloRistampa(sStampante As String, nIdTavolo As Long, sCodice As String)
        Dim objPrint As New clsPrint80mm
        objPrint.m_printer_name = sStampante
        objPrint.PrintIntestazioneAzienda(1, 9, False, 0, False, False, True)
        objPrint.PrintRow(" ", 0, 10)
        objPrint.PrintRow(getNomeTavolo(nIdTavolo).ToUpper, 1, 12, True)
        objPrint.PrintRow("PAGA IL CONTO DAL TUO TELEFONO", 1, 9)
        ' The QR text is the VAT number, the table id and the table code, separated by pipes.
        objPrint.PrintQRCode(m_Attivita_Piva & "|" & nIdTavolo & "|" & sCodice)
        objPrint.PrintRow(" ", 0, 10)
        ' The page is printed only when the printer reports an empty status.
        If getStatusPrint(objPrint.m_printer_name) = String.Empty Then objPrint.Print(1)
    End Sub

End Class
