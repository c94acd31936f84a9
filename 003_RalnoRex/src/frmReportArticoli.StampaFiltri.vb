' Handles the print, export and filter controls of an article sales report form, and builds the
' SQL text for a per-line sales listing. Filter changes (room, users, hours, register, shift,
' zero-quantity option) rerun the report through InitCompila or Compila. The PDF button picks
' column widths to suit the grouping chosen in cmbDataVendita. getSQLTabellareSolvovex reads the
' same filter controls and the Tag values set by the selection handlers, so those Tags must hold
' either nothing or comma-separated ids. Double-clicking a row opens the article editor for that
' row's id_art.
Partial Public Class frmReportArticoli
    Inherits System.Windows.Forms.Form

    Private Sub btnStampaPDF_Click(sender As Object, e As EventArgs) Handles btnStampaPDF.Click
        ' The width arrays vary in length with the grouping: 11 values for index 3, 9 for index 0
        ' and 7 for the other groupings, where fewer columns are shown.
        If cmbDataVendita.SelectedIndex = 3 Then
            'DATA, CODICE RALVERIX, CODICE SOLVOVEX, ARTICOLO, TAVOLO, CATEGORIA, APERTURA, CHIUSURA, QTA, PREZZO MEDIO
            StampaGrid(dgDati, Me.Text, "Data dal " & Me.dtData1.Text & " al " & Me.dtData2.Text & " - Categoria:" & Me.cmbCategorie.Text, New Single() {8, 25, 25, 4, 8, 8, 8, 8, 8, 8, 8}, True, True, True, 0, False, False, True)
        Else
            If cmbDataVendita.SelectedIndex = 0 Then
                'DATA, CODICE RALVERIX, CODICE SOLVOVEX, ARTICOLO, TAVOLO, APERTURA, CHIUSURA, QTA, PREZZO MEDIO
                StampaGrid(dgDati, Me.Text, "Data dal " & Me.dtData1.Text & " al " & Me.dtData2.Text & " - Categoria:" & Me.cmbCategorie.Text, New Single() {25, 4, 8, 8, 8, 8, 8, 8, 8}, True, True, True, 0, False, False, True)
            Else
                'SE RAGGRUPPATO BASATO SU ART_ID ESCLUDO COD_SOLVOVEX, TAVOLO, APERTURA, CHIUSURA
                StampaGrid(dgDati, Me.Text, "Data dal " & Me.dtData1.Text & " al " & Me.dtData2.Text & " - Categoria:" & Me.cmbCategorie.Text, New Single() {25, 4, 8, 8, 8, 8, 8}, True, True, True, 0, False, False, True)
            End If
        End If
    End Sub

    Private Sub btnStampa80mm_Click(sender As Object, e As EventArgs) Handles btnStampa80mm.Click
        pStampaReportEscPos()
    End Sub

    Private Sub btnEsporta_Click(sender As Object, e As EventArgs) Handles btnEsporta.Click
        ' Slashes are stripped from the date texts so the file name holds no path separators, e.g.
        ' dd/MM/yyyy becomes ddMMyyyy.
        ExportGridToExcel(Me, dgDati, "stat_articoli_" & Replace(dtData1.Text, "/", "") & "_" & Replace(dtData2.Text, "/", ""), True, True)
    End Sub

    Private Sub DgDati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        Dim lngCod As Integer = 0
        ' A double-click on the header row (RowIndex -1) or a missing id_art column raises an
        ' error that is skipped, leaving lngCod at 0 so no form opens.
        On Error Resume Next
        lngCod = Val(dgDati.Item("id_art", e.RowIndex).Value)

        If lngCod > 0 Then
            Dim oForm As New frmArticoli
            ' The article id is passed through the editor's text box before it is shown modally,
            ' and the form is disposed once the dialog closes.
            oForm.txtID.Text = lngCod
            oForm.ShowDialog()
            oForm.Dispose()
        End If

    End Sub

    Private Sub BtnRicercaSala_Click(sender As Object, e As EventArgs) Handles btnRicercaSala.Click, txtSala.Click
        ' A throwaway text box receives the chosen room id, which is stored in txtSala.Tag while
        ' Text shows the room name; on cancel both are cleared, and the report is refreshed in
        ' either case.
        Dim oText As New System.Windows.Forms.TextBox
        Dim risp As Boolean = SceltaSala(Me, oText, txtSala)

        If risp Then
            txtSala.Tag = Val(oText.Text)
            txtSala.Text = getSalaName(Val(oText.Text))
        Else
            txtSala.Tag = String.Empty
            txtSala.Text = String.Empty
        End If

        Me.Compila(False)
    End Sub

    Private Sub btnRicercaUtente_Click(sender As Object, e As EventArgs) Handles btnRicercaUtente.Click, txtUtenti.Click
        Dim oText As New System.Windows.Forms.TextBox
        Dim oLabel As New System.Windows.Forms.TextBox

        ' oText receives the user ids and oLabel their display text; the Tag is later placed
        ' directly inside an IN (...) clause, and the report is refreshed only when a choice is
        ' confirmed.
        Dim risp As Boolean = SceltaUtenti(Me, oText, oLabel, False)
        If risp Then
            txtUtenti.Tag = oText.Text
            txtUtenti.Text = oLabel.Text
            Me.InitCompila()
        End If
    End Sub

    Private Sub txtOraDal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtOraDal.Validating
        ' The report is rebuilt only if validation of the time field was not cancelled.
        If Not e.Cancel Then InitCompila()
    End Sub

    Private Sub txtOraAl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtOraAl.Validating
        If Not e.Cancel Then InitCompila()
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    Private Function getSQLTabellareSolvovex(Optional ByVal sTurno As String = "", Optional ByVal bolSoloPagamentiSospesi As Boolean = False, Optional ByVal bolEscludiDivisioneConti As Boolean = True) As String
        Dim risp As String = String.Empty
        Dim sCapLocale As String = m_Attivita_Cap
        Dim sNomeLocale As String = "LOC-" & m_Attivita_Cap
        ' Round-tripping through a short date string drops the time of day, so the range compares
        ' whole days.
        Dim data1 As Date = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        Dim data2 As Date = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        ' Cap and Locale are constant columns built from m_Attivita_Cap, with single quotes
        ' doubled for the SQL literal; the RIGHT OUTER JOIN keeps document lines that have no
        ' matching article, whose Categoria then comes back null.
        risp = "SELECT '" & Replace(sCapLocale, "'", "''") & "' AS Cap, '" & Replace(sNomeLocale, "'", "''") & "' AS Locale, Documenti.Data, Categorie.Descrizione AS Categoria, Documenti_Item.id_art AS CodiceRalveRix, '-' AS CodiceSolvovex, " & _
            " Documenti_Item.Articolo, Tavoli.Codice AS Tavolo, Documenti.Ora AS Apertura, '-' AS Chiusura, Documenti_Item.Quantita, Documenti_Item.Prezzo" & _
            " FROM Categorie INNER JOIN Articoli On Categorie.Id_sys = Articoli.Id_sca RIGHT OUTER JOIN Documenti " & _
            " INNER JOIN Documenti_Item ON Documenti.id_sys = Documenti_Item.id_rif ON Articoli.Id_sys = Documenti_Item.id_art LEFT JOIN Tavoli ON Documenti.id_tav=Tavoli.id_sys" & _
            " WHERE (Not Documenti_Item.Articolo Like '%doc. fisc.%')"

        ' Index 0 excludes variants, meaning lines whose id_art is not greater than zero.
        If cmbVarianti.SelectedIndex = 0 Then 'ESCLUDO LE VARIANTI
            risp = risp & " AND Documenti_Item.id_art>0"
        End If

        If cmbImportiMaggiorizero.SelectedIndex = 1 Then 'SCARTA I PREZZI UNITARI = ZERO
            risp = risp & " AND Documenti_Item.Importo>0"
        End If

        If cmbChiusuraFiscale.SelectedIndex = 0 Then
            ' Invariant yyyyMMdd formatting keeps the literal independent of the machine's
            ' culture, and BETWEEN includes both end days; index 0 filters on the document date,
            ' any other choice on the register closing date.
            risp = risp & " AND Documenti.Data BETWEEN '" & data1.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & data2.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        Else
            risp = risp & " AND Documenti.ChiusuraCassaData BETWEEN '" & data1.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & data2.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        End If

        risp = risp & " AND Documenti.tipoDocumento<>'FAC'"
        risp = risp & " AND Documenti.tipoDocumento<>'ODA'"

        If bolEscludiDivisioneConti Then
            risp = risp & " AND Documenti.tipoDocumento<>'DIV'"
        End If

        ' Lines from TIC documents are included only when bolTraining is set.
        If Not bolTraining Then risp = risp & " AND Documenti.tipoDocumento<>'TIC'"

        ' Index 0 means every category; entries whose text starts with a space filter on id_sca,
        ' the others on id_cat.
        If cmbCategorie.SelectedIndex > 0 Then
            If cmbCategorie.Text.StartsWith(" ") Then
                risp = risp & " AND Articoli.id_sca='" & Val(cmbCategorie.SelectedValue.ToString) & "'"
            Else
                risp = risp & " AND Articoli.id_cat='" & Val(cmbCategorie.SelectedValue.ToString) & "'"
            End If
        End If

        If txtArticoli.Tag <> String.Empty Then
            risp = risp + " AND Articoli.Id_sys IN (" & txtArticoli.Tag & ")"
        End If

        If txtUtenti.Tag <> String.Empty Then
            risp = risp + " AND Documenti.Id_usr IN (" & txtUtenti.Tag & ")"
        End If

        ' Shift P keeps times strictly between 07:00 and 17:00, and shift C keeps times before
        ' 05:00 (dots replaced by colons first) or after 17:00, so a time of 06:30, or exactly
        ' 17:00, falls in neither shift.
        If sTurno = "P" Then
            risp = risp + " AND (Documenti.Ora > '07:00:00') AND (Documenti.Ora < '17:00:00')"
        End If
        If sTurno = "C" Then
            risp = risp + " AND (CAST(REPLACE(Documenti.Ora,'.',':') AS DATETIME)<'05:00:00' OR Documenti.Ora>'17:00:00')"
        End If

        risp = risp & " ORDER BY Documenti.id_sys DESC"

        Return risp
    End Function

    Private Sub cmbCassa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCassa.SelectedIndexChanged
        ' The Focused check limits the refresh to changes made while the list has focus, so
        ' programmatic changes to the selection do not rebuild the report.
        If cmbCassa.Focused Then
            InitCompila()
        End If
    End Sub

    Private Sub cmbTurni_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTurni.SelectedIndexChanged
        If cmbTurni.Focused Then
            InitCompila()
        End If
    End Sub

    Private Sub cmbScarichiZero_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbScarichiZero.SelectedIndexChanged
        If cmbScarichiZero.Focused Then
            'SE SELEZIONO SCARICHI CON QUANTITA' DIVERSO DA ZERO ALLORA METTO "ESCLUDI GLI IMPORTI MINORI O UGUALI A ZERO" ("NON" SELEZIONATO) E METTO "ESCLUDI VARIANTI" (NO)
            If cmbScarichiZero.SelectedIndex = 1 Then
                cmbImportiMaggiorizero.SelectedIndex = 0
                cmbVarianti.SelectedIndex = 1
            End If
            InitCompila()
        End If
    End Sub

    Private Sub btnFoodCost_Click(sender As Object, e As EventArgs) Handles btnFoodCost.Click
        ' The default form instance is shown modally and then disposed, so the next click works
        ' with a fresh instance.
        frmReportFoodCost.ShowDialog()
        frmReportFoodCost.Dispose()
    End Sub

End Class
