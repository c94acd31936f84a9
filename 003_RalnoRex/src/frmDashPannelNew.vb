''' <summary>
''' Main panel after login: the menu groups (ucDashboardMenu) across the top and, below, the tiles
''' (ucDashboardButton) of the selected group. A tile opens its screen the way that screen's own
''' callers open it; LOGOUT closes the panel and hands back to the login.
''' </summary>
Public Class frmDashPannelNew

    ''' <summary>
    ''' Menu group, tile code (the ucDashboardButton Tag that picks the icon) and caption. A code
    ''' is listed once ApriModulo routes it, that is once its screen is in the build.
    ''' </summary>
    Private ReadOnly m_Moduli As String(,) = {
        {"HOME", "MOD-PER", "Personale"},
        {"HOME", "MOD-PRO", "Produzione"},
        {"HOME", "MOD-MAR", "Marketing"},
        {"HOME", "MOD-AIN", "RalveRix AI"},
        {"PRODOTTI", "MNU-SIN", "Sincronizza"},
        {"FORNITORI", "FOR-ORD", "Ordini Fornitori"},
        {"MAGAZZINO", "MAG-PRO", "Produzione"},
        {"IMPOSTAZIONI", "POS-IMP", "Impostazioni"},
        {"MAGAZZINO", "MAG-CAR", "Carico Magazzino"},
        {"MAGAZZINO", "MAG-SCA", "Scarico Magazzino"},
        {"MAGAZZINO", "MOD-MAG", "Magazzino"},
        {"MAGAZZINO", "ART-CAR", "Carico Immediato"},
        {"FORNITORI", "FOR-MOV", "Movimenti Fornitori"},
        {"CONTABILITA", "MOD-CON", "Contabilità"},
        {"CONTABILITA", "CON-PRI", "Prima Nota"},
        {"REPORT", "MOD-INC", "Incassi"},
        {"REPORT", "REP-COR", "Corrispettivi"},
        {"REPORT", "MOD-ORD", "Ordini"},
        {"REPORT", "REP-VEN", "Vendite"},
        {"REPORT", "REP-RIC", "Ricavi"},
        {"REPORT", "REP-FOR", "Fornitori"},
        {"REPORT", "REP-ANA", "Analisi"},
        {"CONTABILITA", "CON-BIL", "Bilancio"},
        {"CONTABILITA", "CON-ANC", "Analisi Conti"},
        {"REPORT", "REP-ART", "Articoli"},
        {"REPORT", "REP-INV", "Inventario"},
        {"REPORT", "SCO-MIN", "Scorte"},
        {"REPORT", "REP-CLI", "Clienti"},
        {"REPORT", "REP-MAN", "Mance"},
        {"CONTABILITA", "MOD-FTE", "Fatture Elettroniche"},
        {"HOME", "MOD-TAV", "Tavoli"},
        {"HOME", "MOD-PRE", "Prenotazioni"},
        {"HOME", "MOD-ASP", "Asporto"},
        {"PRODOTTI", "DIS-GIO", "Disponibilità"},
        {"PRODOTTI", "MNU-STA", "Stampanti"},
        {"IMPOSTAZIONI", "TAB-STA", "Stampanti"},
        {"CONTABILITA", "CON-SRI", "Stampanti RT"},
        {"HOME", "MOD-CAS", "Cassa"},
        {"HOME", "MOD-CLI", "Clienti"},
        {"PRODOTTI", "MOD-CAT", "Categorie"},
        {"FORNITORI", "MOD-FOR", "Fornitori"},
        {"IMPOSTAZIONI", "TAB-CAU", "Causali"},
        {"PRODOTTI", "MOD-ART", "Articoli"},
        {"HOME", "CLI-FAT", "Fatture"},
        {"HOME", "CLI-DEB", "Note di Debito"},
        {"HOME", "CLI-CRE", "Note di Credito"},
        {"FORNITORI", "FOR-FAT", "Fatture Acquisto"},
        {"HOME", "CLI-PRE", "Preventivi"},
        {"HOME", "CLI-CAT", "Categorie Clienti"},
        {"IMPOSTAZIONI", "TAB-CAS", "Articoli Cassa"}}

    Private Sub frmDashPannelNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shows the name set by getLoginUtente in the login form.
        lblUtente.Text = m_Login_Name
        ' Clearing first leaves pnlMenu with only ucDashboardMenu controls, which SelezionaMenu's
        ' For Each relies on.
        pnlMenu.Controls.Clear()
        For i As Integer = 0 To m_Moduli.GetUpperBound(0)
            ' One menu item per group, in order of first appearance: HOME, PRODOTTI, FORNITORI,
            ' MAGAZZINO, IMPOSTAZIONI, CONTABILITA, REPORT. ContainsKey works because each item's
            ' Name is the group set below.
            If pnlMenu.Controls.ContainsKey(m_Moduli(i, 0)) Then Continue For
            Dim oMenu As New ucDashboardMenu
            oMenu.Name = m_Moduli(i, 0)
            oMenu.item_id = m_Moduli(i, 0)
            oMenu.item_name = m_Moduli(i, 0)
            AddHandler oMenu.Click, AddressOf Menu_Click
            pnlMenu.Controls.Add(oMenu)
        Next
        ' Opens on the group of the first table row, HOME.
        If pnlMenu.Controls.Count > 0 Then SelezionaMenu(m_Moduli(0, 0))
    End Sub

    Private Sub Menu_Click(sender As Object, e As EventArgs)
        SelezionaMenu(CType(sender, ucDashboardMenu).item_id)
    End Sub

    ''' <summary>
    ''' Marks the group's menu item and shows its tiles.
    ''' </summary>
    Private Sub SelezionaMenu(sGruppo As String)
        For Each oMenu As ucDashboardMenu In pnlMenu.Controls
            ' Exactly the item whose item_id equals sGruppo is marked. All others are unmarked.
            oMenu.item_selected = (oMenu.item_id = sGruppo)
        Next
        ' Disposing a control also removes it from pnlTiles. Taking index 0 until the panel is
        ' empty therefore releases every old tile rather than only detaching it.
        While pnlTiles.Controls.Count > 0
            pnlTiles.Controls(0).Dispose()
        End While
        ' Tiles follow table order within the group. For example, HOME lists MOD-PER first, if
        ' enabled, then MOD-PRO, MOD-MAR, MOD-AIN, MOD-TAV and so on.
        For i As Integer = 0 To m_Moduli.GetUpperBound(0)
            If m_Moduli(i, 0) <> sGruppo OrElse Not ModuloAbilitato(m_Moduli(i, 1)) Then Continue For
            Dim oTile As New ucDashboardButton
            oTile.CardID = m_Moduli(i, 1)
            oTile.CardName = m_Moduli(i, 2)
            ' Tag carries the code read by Tile_Click, as well as picking the icon.
            oTile.Tag = m_Moduli(i, 1)
            AddHandler oTile.Click, AddressOf Tile_Click
            pnlTiles.Controls.Add(oTile)
        Next
    End Sub

    ''' <summary>
    ''' A module sold on its own shows its tile only with its key, the one Main asks before it
    ''' starts that module on its own.
    ''' </summary>
    Private Function ModuloAbilitato(sCodice As String) As Boolean
        Select Case sCodice
            Case "MOD-PER"
                ' Or evaluates both settings. Either one equal to "MODPRESENZE", compared in upper
                ' case, enables the tile.
                Return My.Settings.Hotel5StelleCode.ToUpper = "MODPRESENZE" Or My.Settings.KeyModuloPresenze.ToUpper = "MODPRESENZE"
        End Select
        ' Every other code is always enabled.
        Return True
    End Function

    Private Sub Tile_Click(sender As Object, e As EventArgs)
        ' The code stored in Tag at tile creation decides which screen opens.
        ApriModulo(CType(sender, ucDashboardButton).Tag)
    End Sub

    ''' <summary>
    ''' Opens the screen of a tile code, modal over the panel, as the screen's callers do.
    ''' </summary>
    Private Sub ApriModulo(sCodice As String)
        ' Several codes share one screen. For example, MOD-PRO and MAG-PRO both open
        ' frmProduzione, and a code not listed here does nothing.
        Select Case sCodice
            Case "MOD-PER"
                frmDashTimbratura.ShowDialog()
                ' Disposing the default instance after ShowDialog makes the next opening build a
                ' new form.
                frmDashTimbratura.Dispose()
            Case "MOD-PRO", "MAG-PRO"
                frmProduzione.ShowDialog()
                frmProduzione.Dispose()
            Case "MNU-SIN"
                frmExportRalveRix.ShowDialog()
                frmExportRalveRix.Dispose()
            Case "FOR-ORD"
                frmFornitoriOrdini.ShowDialog()
                frmFornitoriOrdini.Dispose()
            Case "POS-IMP"
                frmOpzioni.ShowDialog()
                frmOpzioni.Dispose()
            Case "MOD-MAR"
                frmMarketingQrCode.ShowDialog()
                frmMarketingQrCode.Dispose()
            Case "MOD-AIN"
                frmAI.ShowDialog()
                frmAI.Dispose()
            Case "MAG-CAR", "MAG-SCA", "MOD-MAG", "FOR-MOV"
                ' Without the carico authorization, nothing opens.
                If Not getAutorizzazioneUtente(m_Key_Frm_Carico, True, True) Then Exit Sub
                Dim frm As New frmArticoliCaricoScarico
                ' Only MAG-SCA opens in unload mode "S". MAG-CAR, MOD-MAG and FOR-MOV all open in
                ' load mode "C".
                frm.m_TIPO = If(sCodice = "MAG-SCA", "S", "C")
                frm.ShowDialog()
                frm.Dispose()
            Case "MOD-CON", "CON-PRI"
                frmContabilitaPrimaNota.ShowDialog()
                frmContabilitaPrimaNota.Dispose()
            Case "ART-CAR"
                ' Throwaway text boxes receive the id and description of the chosen article. A
                ' cancelled choice opens nothing.
                Dim txtId As New TextBox, txtArticolo As New TextBox
                If SceltaArticoloMagazzino(Me, txtId, txtArticolo, "") Then
                    ' Val turns the chosen id text into a number, for example "42" into 42.
                    frmArticoliCaricoImmediato.m_IdArticolo = Val(txtId.Text)
                    frmArticoliCaricoImmediato.ShowDialog()
                    frmArticoliCaricoImmediato.Dispose()
                End If
            Case "MOD-INC", "REP-COR"
                frmReportIncassiGiornalieri.ShowDialog()
                frmReportIncassiGiornalieri.Dispose()
            Case "MOD-ORD"
                frmProduzioneRepOrdini.ShowDialog()
                frmProduzioneRepOrdini.Dispose()
            Case "REP-VEN", "REP-RIC", "REP-FOR", "REP-ANA", "CON-BIL", "CON-ANC"
                frmReportControlloGestione.ShowDialog()
                frmReportControlloGestione.Dispose()
            Case "REP-ART", "REP-INV", "SCO-MIN"
                frmReportArticoli.ShowDialog()
                frmReportArticoli.Dispose()
            Case "REP-CLI"
                frmReportClienti.ShowDialog()
                frmReportClienti.Dispose()
            Case "REP-MAN"
                frmReportMance.ShowDialog()
                frmReportMance.Dispose()
            Case "MOD-FTE"
                frmReportFatturePA.ShowDialog()
                frmReportFatturePA.Dispose()
            Case "MOD-TAV"
                ' This screen, like the invoice and quote screens, uses a new instance rather than
                ' the default one.
                Dim frm As New frmGestioneTavoli
                frm.ShowDialog()
                frm.Dispose()
            Case "MOD-PRE"
                Dim frm As New frmPrenotazioni
                frm.ShowDialog()
                frm.Dispose()
            Case "MOD-ASP"
                frmGestioneAsporto.ShowDialog()
                frmGestioneAsporto.Dispose()
            Case "DIS-GIO"
                frmArticoliDisponibilita.ShowDialog()
                frmArticoliDisponibilita.Dispose()
            Case "MNU-STA", "TAB-STA", "CON-SRI"
                frmStampanti.ShowDialog()
                frmStampanti.Dispose()
            Case "MOD-CAS"
                ' The selected table is reset to 0 before Cassa is opened from the panel.
                m_ID_Tavolo_Selezionato = 0
                frmCassa.ShowDialog()
                frmCassa.Dispose()
            Case "MOD-CLI", "MOD-FOR", "MOD-CAT", "TAB-CAU"
                ' MOD-CLI and MOD-FOR each need their own authorization. MOD-CAT and TAB-CAU open
                ' without one.
                If sCodice = "MOD-CLI" AndAlso Not getAutorizzazioneUtente(m_Key_Frm_Clienti, True, True) Then Exit Sub
                If sCodice = "MOD-FOR" AndAlso Not getAutorizzazioneUtente(m_Key_Frm_Fornitori, True, True) Then Exit Sub
                ' Mid is 1-based, so characters from position 5 onward are taken. For example,
                ' "MOD-CLI" becomes "TAB_CLI" and "TAB-CAU" becomes "TAB_CAU".
                frmRicercaForm.m_key = "TAB_" & Mid(sCodice, 5)
                frmRicercaForm.ShowDialog()
                frmRicercaForm.Dispose()
            Case "MOD-ART"
                If Not getAutorizzazioneUtente(m_Key_Frm_Prodotti, True, True) Then Exit Sub
                frmArticoli.ShowDialog()
                frmArticoli.Dispose()
            Case "CLI-FAT", "CLI-DEB", "CLI-CRE"
                Dim frm As New frmClientiFatturaManuale
                ' CLI-DEB gives "D", CLI-CRE gives "N", and CLI-FAT falls through to "F".
                frm.m_Tipo = If(sCodice = "CLI-DEB", "D", If(sCodice = "CLI-CRE", "N", "F"))
                frm.ShowDialog()
                frm.Dispose()
            Case "FOR-FAT"
                Dim frm As New frmFornitoriFatturaManuale
                frm.m_Tipo = "F"
                frm.ShowDialog()
                frm.Dispose()
            Case "CLI-PRE"
                Dim frm As New frmClientiPreventivi
                frm.ShowDialog()
                frm.Dispose()
            Case "CLI-CAT"
                frmClientiCategorie.ShowDialog()
                frmClientiCategorie.Dispose()
            Case "TAB-CAS"
                ' The search key is set explicitly, and it is the same one the Mid rule would give
                ' for this code.
                frmRicercaForm.m_key = "TAB_CAS"
                frmRicercaForm.ShowDialog()
                frmRicercaForm.Dispose()
        End Select
    End Sub

    Private Sub btnLogout_Click(sender As Object, e As EventArgs) Handles btnLogout.Click
        ' Closing ends the ShowDialog in frmDashLogin.btnOK_Click, which disposes this panel and
        ' shows the login again.
        Me.Close()
    End Sub
End Class
