Partial Class frmOpzioni
    Inherits System.Windows.Forms.Form

    ''' <summary>The start screens that Main tells apart (FormAvvio), in cmbAvvio's order.</summary>
    Private ReadOnly m_FormAvvio() As Integer = {0, 3, 6, 11, 12, 13}

    ''' <summary>
    ''' Each value control and the My.Settings value it shows. A combo shows choice n for the value
    ''' n, or the value itself where the setting is text or its choices are numbers.
    ''' </summary>
    Private Function getImpostazioni() As Dictionary(Of Control, String)
        ' A new map on each call. Showing and saving both walk it, so a new setting needs only one
        ' entry here. Each name must exist in My.Settings, whose indexer throws on an unknown
        ' name.
        Return New Dictionary(Of Control, String) From {
            {cmbLinguaSoftware, "LinguaSoftware"}, {cmbCassa, "CassaID"}, {cmbMulticassa, "Multicassa"},
            {txtLogoutUtenteSecondi, "LogoutUtenteSecondi"}, {cmbLogoutAutomatico, "LogOutAutomatico"},
            {cmbNColonne, "NColonne"}, {cmbDimensioneFont, "nFontSizeGrid"}, {chkGrassetto, "Grassetto"},
            {txtMaggiorazione, "ScontrinoMaggiorazione"}, {cmbMaggiorazioneFineScontrino, "ScontrinoMaggiorazioneAutomatico"},
            {cmbControllaQuantitaMagazzino, "ControllaQuantitaMagazzino"}, {cmbFatturaAcquistoCaricaMagazzino, "FattureAcquistoCaricoMagazzino"},
            {cmbGestioneCompletaCassa, "GestioneCompletaCassa"}, {cmbPrelieviCassa, "PrelieviCassa"},
            {cmbGestioneScontrini, "GestioneScontrini"}, {cmbGestioneRicevute, "GestioneRicevute"}, {cmbGestioneTicket, "GestioneTicket"},
            {cmbListinoCassa, "ListinoCassa"}, {cmbCassaVisualizzaPrezzi, "CassaVisualizzaPrezzi"}, {cmbDisponibilitaCassa, "CassaDisponibilita"},
            {cmbFotoCassa, "CassaFoto"}, {cmbVisualizzaCategorie, "CassaVistaCategorie"}, {cmbPosizioneContoCassa, "CassaPosizioneConto"},
            {cmbVistaCassa, "VistaCassa"}, {txtPercentualeMezzePorzioni, "PercentualiMezzePorzioni"},
            {cmbDocumentiOrdinaArticoli, "DocumentiOrdinaArticoli"}, {chkCassaDoppioClick, "CassaDoppioClick"},
            {cmbTastieraVarie, "TastieraVarie"}, {cmbContabilitaUtentiCassieri, "ContabilitaUtentiCassieri"},
            {cmbDuplicaArticolo, "DuplicaArticolo"}, {cmbLettoreBarcodeSeriale, "LettoreBarcodeSeriale"},
            {cmbStampaPreconto, "StampaPreconto"}, {cmbStampantePre, "StampantePreconto"}, {cmbStampaFattura, "StampaFattura"},
            {cmbStampanteFatt, "StampanteFattura"}, {cmbGestionePreconti, "GestionePreconti"},
            {cmbStampaVariazioniDaCassa, "StampaVariazioniCassa"}, {cmbStampaScontrinoNeiReparti, "StampaScontrinoNeiReparti"},
            {cmbStampaSospesiClienti, "StampaSospesiClienti"}, {cmbStampaFatturaCortesia, "StampaFatturaCortesia"},
            {cmbPrecontoPrezziZero, "StampaPrecontoPrezziZero"}, {cmbStampaProgressivo, "StampaProgressivo"},
            {cmbAsportoStampaPreconto, "AsportoStampaPreconto"}, {txtNotePreconto, "NotePreconto"}, {txtPrintBarodeIp, "PrintIpRestiBarcode"},
            {cmbRichiediCoperto, "RichiediCoperto"}, {cmbFidelityTipo, "FidelityCardTipo"}, {txtFidelityPunti, "FidelityCardPunti"},
            {txtFidelityCashBack, "FidelityCardCashBack"}, {txtCodeHotel5Stelle, "Hotel5StelleCode"}, {txtCodePresenze, "KeyModuloPresenze"},
            {txtCassaFiltroCategorie, "CassaCategoria"}}
    End Function

    Private Function PerIndice(oImpostazione As KeyValuePair(Of Control, String)) As Boolean
        Dim cmb As ComboBox = TryCast(oImpostazione.Key, ComboBox)
        ' Index mode applies only to a combo whose setting is not text and whose first item is not
        ' a number. For example, an Integer setting 1 with items "NO","SI" selects "SI", while
        ' items "1","2","3" are matched by text. Items(0) needs the combo to hold at least one
        ' item.
        Return cmb IsNot Nothing AndAlso Not TypeOf My.Settings(oImpostazione.Value) Is String AndAlso Not IsNumeric(cmb.Items(0))
    End Function

    ''' <summary>
    ''' The printers the pre-bill and invoice settings may name: the default one, the installed ones
    ''' and, for the pre-bill, the department printers that getDriverStampante resolves.
    ''' </summary>
    Private Sub CompilaStampanti()
        For Each cmb As ComboBox In {cmbStampantePre, cmbStampanteFatt}
            ' Index 0 of both printer lists is always the default printer, ahead of the installed
            ' ones.
            cmb.Items.Add("Stampante Predefinita")
            For Each sNome As String In Printing.PrinterSettings.InstalledPrinters
                cmb.Items.Add(sNome)
            Next
        Next
        ' Department printers from the Stampanti table go only into the pre-bill list.
        For Each r As DataRow In getDataTable("SELECT reparto FROM Stampanti ORDER BY reparto", "Table", Nothing, True).Rows
            cmbStampantePre.Items.Add(r("reparto").ToString)
        Next
    End Sub

    ''' <summary>Shows the current settings in the controls.</summary>
    Private Sub MostraImpostazioni()
        For Each oImpostazione In getImpostazioni()
            Dim oValore As Object = My.Settings(oImpostazione.Value)
            If TypeOf oImpostazione.Key Is CheckBox Then
                CType(oImpostazione.Key, CheckBox).Checked = CBool(oValore)
            ElseIf PerIndice(oImpostazione) Then
                Dim cmb As ComboBox = oImpostazione.Key
                ' A value beyond the list selects nothing: for example, 5 with three items gives
                ' -1.
                cmb.SelectedIndex = If(CInt(oValore) < cmb.Items.Count, CInt(oValore), -1)
            Else
                ' A text setting, or a combo with numeric items, shows the value as text. On a
                ' drop-down list, setting Text selects the item with that text, if there is one.
                oImpostazione.Key.Text = oValore.ToString
            End If
        Next
        ' IndexOf turns the stored start code into its position, so 6 selects entry 2. A code not
        ' in the table gives -1, so nothing is selected.
        cmbAvvio.SelectedIndex = Array.IndexOf(m_FormAvvio, My.Settings.FormAvvio)
        ' Only a stored "1" shows choice 1; any other value shows choice 0.
        cmbRepartoNonFiscale.SelectedIndex = If(Val(My.Settings.RepartoNonFiscale) = 1, 1, 0)
        pnlBack2.BackColor = My.Settings.BackColor2
        lblFore2.ForeColor = My.Settings.ForeColor2
    End Sub

    ''' <summary>
    ''' Writes the controls' values into the settings and saves them. A list with nothing chosen,
    ''' or a number box that holds no number, keeps the setting as it was.
    ''' </summary>
    Private Sub SalvaImpostazioni()
        For Each oImpostazione In getImpostazioni()
            Dim cmb As ComboBox = TryCast(oImpostazione.Key, ComboBox)
            Dim oValore As Object = oImpostazione.Key.Text
            ' A list-only combo with nothing selected is skipped, so its setting keeps its old
            ' value. Editable combos go on with their typed text.
            If cmb IsNot Nothing AndAlso cmb.DropDownStyle = ComboBoxStyle.DropDownList AndAlso cmb.SelectedIndex < 0 Then Continue For
            If TypeOf oImpostazione.Key Is CheckBox Then
                oValore = CType(oImpostazione.Key, CheckBox).Checked
            ElseIf PerIndice(oImpostazione) Then
                ' Index mode saves the position, which ChangeType then converts to the setting's
                ' own type.
                oValore = cmb.SelectedIndex
            ElseIf Not TypeOf My.Settings(oImpostazione.Value) Is String AndAlso Not IsNumeric(oValore) Then
                ' Number text that does not parse is skipped: "abc" for a numeric setting keeps
                ' the old value.
                Continue For
            End If
            ' Converts to the type the setting already holds, using the current culture. For
            ' example, the text "30" becomes the Integer 30 when the setting is an Integer.
            My.Settings(oImpostazione.Value) = Convert.ChangeType(oValore, My.Settings(oImpostazione.Value).GetType)
        Next
        ' Maps the position back to its start code: entry 2 saves 6.
        If cmbAvvio.SelectedIndex >= 0 Then My.Settings.FormAvvio = m_FormAvvio(cmbAvvio.SelectedIndex)
        ' Written only when the choice differs from what is shown for the stored value, and then
        ' as "0" or "1". A stored value other than "1" shows 0, and it is kept if 0 is still
        ' selected.
        If cmbRepartoNonFiscale.SelectedIndex <> If(Val(My.Settings.RepartoNonFiscale) = 1, 1, 0) Then My.Settings.RepartoNonFiscale = CStr(cmbRepartoNonFiscale.SelectedIndex)
        My.Settings.BackColor2 = pnlBack2.BackColor
        My.Settings.ForeColor2 = lblFore2.ForeColor
        ' Persists all the settings changed above in one save.
        My.Settings.Save()
    End Sub

End Class
