Imports System.Data.SqlClient

Partial Public Class frmReportArticoli

    Private Sub frmReportArticoli_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dt As DataTable = getDataTable("SELECT id_sys, Descrizione, id_rif FROM Categorie ORDER BY Descrizione", "Table", Nothing, True)
        Dim dtCombo As New DataTable
        dtCombo.Columns.Add("id_sys", GetType(Long))
        dtCombo.Columns.Add("Descrizione", GetType(String))
        ' The "TUTTE" row is always index 0, and Compila adds a category filter only when the
        ' index is above 0.
        dtCombo.Rows.Add(0, "TUTTE")
        ' A sub-category follows its category, its text starting with spaces (the filter tells them apart).
        For Each r As DataRow In dt.Select("id_rif IS NULL OR id_rif=0")
            dtCombo.Rows.Add(r("id_sys"), r("Descrizione").ToString)
            ' Only the children of top-level categories are listed, so a category nested deeper
            ' never appears in the box.
            For Each s As DataRow In dt.Select("id_rif=" & CLng(r("id_sys")))
                ' The three leading spaces are what Compila checks with StartsWith(" ") to filter
                ' on id_sca instead of id_cat.
                dtCombo.Rows.Add(s("id_sys"), "   " & s("Descrizione").ToString)
            Next
        Next
        cmbCategorie.DisplayMember = "Descrizione"
        cmbCategorie.ValueMember = "id_sys"
        ' Binding fires SelectedIndexChanged, but Filtri_SelectedIndexChanged refreshes only for a
        ' focused control, so loading triggers no query.
        cmbCategorie.DataSource = dtCombo
        For Each cmb As ComboBox In {cmbDataVendita, cmbChiusuraFiscale, cmbVarianti, cmbImportiMaggiorizero, cmbOrdinamento, cmbCassa, cmbTurni, cmbScarichiZero}
            ' Each of these boxes needs at least one item, or setting index 0 throws.
            cmb.SelectedIndex = 0
        Next
        dtData1.Value = Today
        dtData2.Value = Today
    End Sub

    Private Sub frmReportArticoli_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A Static local keeps its value between calls on this instance, so the form is formatted
        ' only on its first activation.
        Static wf_bolActivated As Boolean
        If wf_bolActivated = False Then
            uiFormatForm(Me, True, False)
            wf_bolActivated = True
        End If
    End Sub

    Private Sub frmReportArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
        ' F5 rebuilds the report, but only once bolFirstOpen has been set.
        If e.KeyCode = Keys.F5 Then InitCompila()
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        ' The timer disables itself, so it fires once. Every refresh request before this tick is
        ' ignored by InitCompila.
        tTimer.Enabled = False
        bolFirstOpen = True
        InitCompila()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Close()
    End Sub

    Private Sub btnRicercaArticoli_Click(sender As Object, e As EventArgs) Handles btnRicercaArticoli.Click, txtArticoli.Click
        Dim oId As New TextBox, oText As New TextBox
        If SceltaArticolo(Me, oId, oText, "", False, False, False, False) Then
            ' An empty id gives Val 0, so the tag becomes "0", which FiltroElenco discards, and no
            ' article filter is added.
            txtArticoli.Tag = Val(oId.Text).ToString
            txtArticoli.Text = oText.Text
        Else
            txtArticoli.Tag = String.Empty
            txtArticoli.Text = String.Empty
        End If
        InitCompila()
    End Sub

    Private Sub Filtri_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategorie.SelectedIndexChanged, cmbChiusuraFiscale.SelectedIndexChanged, cmbDataVendita.SelectedIndexChanged, cmbImportiMaggiorizero.SelectedIndexChanged, cmbVarianti.SelectedIndexChanged
        ' Index changes made in code leave the control unfocused and cause no refresh.
        If CType(sender, Control).Focused Then InitCompila()
    End Sub

    Private Sub Date_KeyDown(sender As Object, e As KeyEventArgs) Handles dtData1.KeyDown, dtData2.KeyDown, txtArticoli.KeyDown, txtSala.KeyDown, txtUtenti.KeyDown
        If e.KeyCode = Keys.Enter Then InitCompila()
        ' Delete clears a picked filter.
        If e.KeyCode = Keys.Delete AndAlso TypeOf sender Is TextBox Then
            CType(sender, TextBox).Tag = String.Empty
            CType(sender, TextBox).Text = String.Empty
            InitCompila()
        End If
    End Sub

    Private Sub Date_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating, dtData2.Validating
        InitCompila()
    End Sub

    Private Sub lblTitolo_Click(sender As Object, e As EventArgs) Handles lblTitolo.Click, picLogo.Click
        InitCompila()
    End Sub

    ''' <summary>Rebuilds the report once the form has opened.</summary>
    Private Sub InitCompila()
        If bolFirstOpen Then Compila(True)
    End Sub

    ''' <summary>
    ''' The sold lines of the filtered documents, summed per article (Categoria), per day and
    ''' article (Data Vendita), per document line (Documento, Tabellare) or per barcode (Ean), with
    ''' the quantities of lunch, aperitif and dinner, cost, takings and stock.
    ''' </summary>
    Private Sub Compila(ByVal bolCursore As Boolean)
        ' BtnRicercaSala calls Compila(False), which keeps the current cursor, yet the end of
        ' Compila still resets the cursor to Default.
        If bolCursore Then Cursor = Cursors.WaitCursor
        ' The LEFT JOINs keep sold lines whose article or category no longer exists, with null
        ' article and category columns.
        Dim sSQL As String = "SELECT Documenti.id_sys AS id_doc, Documenti.Data, Documenti.Ora, Documenti_Item.id_art, Documenti_Item.Articolo, Documenti_Item.Quantita, Documenti_Item.Importo," _
            & " Articoli.Barcode, Articoli.UM, Articoli.PrezzoA, Articoli.Disponibilita, Categorie.Descrizione AS Categoria" _
            & " FROM Documenti INNER JOIN Documenti_Item ON Documenti.id_sys=Documenti_Item.id_rif" _
            & " LEFT JOIN Articoli ON Documenti_Item.id_art=Articoli.id_sys LEFT JOIN Categorie ON Articoli.id_cat=Categorie.id_sys" _
            & " WHERE Documenti.tipoDocumento NOT IN ('FAC','ODA','ODL','DIV','PRE','VER','DEL')"
        Dim aValori As New List(Of Object)
        ' Index 1 filters on the fiscal closing date and any other index on the document date.
        ' BETWEEN includes both end days.
        sSQL &= If(cmbChiusuraFiscale.SelectedIndex = 1, " AND Documenti.ChiusuraCassaData", " AND Documenti.Data") & " BETWEEN @p0 AND @p1"
        ' The parameters are added in list order, so @p0 and @p1 must stay the first two values.
        aValori.Add(dtData1.Value.Date) : aValori.Add(dtData2.Value.Date)
        If Not bolTraining Then sSQL &= " AND Documenti.tipoDocumento<>'TIC'"
        If cmbVarianti.SelectedIndex = 0 Then sSQL &= " AND Documenti_Item.id_art>0"
        If cmbImportiMaggiorizero.SelectedIndex = 1 Then sSQL &= " AND Documenti_Item.Importo>0"
        If cmbScarichiZero.SelectedIndex = 1 Then sSQL &= " AND Documenti_Item.Importo=0 AND Documenti_Item.Quantita<>0"
        ' The register id is the combo index itself, so index 2 filters on id_cassa=2.
        If cmbCassa.SelectedIndex > 0 Then sSQL &= " AND Documenti.id_cassa=" & cmbCassa.SelectedIndex
        If cmbCategorie.SelectedIndex > 0 Then
            sSQL &= If(cmbCategorie.Text.StartsWith(" "), " AND Articoli.id_sca=", " AND Articoli.id_cat=") & CLng(cmbCategorie.SelectedValue)
        End If
        sSQL &= FiltroElenco(txtArticoli, "Documenti_Item.id_art") & FiltroElenco(txtUtenti, "Documenti.id_usr")
        ' The tag may be Nothing, and the If() turns that into an empty string, which Val reads as
        ' 0 (no room filter).
        If Val(If(txtSala.Tag, "").ToString) > 0 Then sSQL &= " AND Documenti.id_tav IN (SELECT id_sys FROM Tavoli WHERE Id_Sal=" & CLng(Val(txtSala.Tag.ToString)) & ")"

        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL, cn)
            For i As Integer = 0 To aValori.Count - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, aValori(i))
            Next
            ' Fill opens and closes the connection itself.
            da.Fill(dt)
        End Using

        ' Blank hour boxes give -1 and 1440, so every row passes. "12:30" gives 750 minutes.
        Dim nOraDal As Integer = OraMaschera(txtOraDal.Text, -1), nOraAl As Integer = OraMaschera(txtOraAl.Text, 24 * 60)
        Dim righe As New Dictionary(Of String, Object())
        For Each r As DataRow In dt.Rows
            ' A row whose time cannot be read counts as minute 0 and passes only when the start
            ' bound is blank or 00:00.
            Dim nMinuti As Integer = OraMaschera(r("Ora").ToString, 0)
            ' Both bounds are inclusive.
            If nMinuti < nOraDal Or nMinuti > nOraAl Then Continue For
            Dim sChiave As String
            Select Case cmbDataVendita.SelectedIndex
                Case 1 : sChiave = CDate(r("Data")).ToShortDateString & "|" & r("id_art").ToString & "|" & r("Articolo").ToString
                ' righe.Count grows with every new key, so each document line gets its own key and
                ' nothing is merged.
                Case 2, 3 : sChiave = r("id_doc").ToString & "|" & righe.Count
                Case 4 : sChiave = r("Barcode").ToString & "|" & r("id_art").ToString
                Case Else : sChiave = r("Categoria").ToString & "|" & r("id_art").ToString & "|" & r("Articolo").ToString
            End Select
            Dim v As Object() = Nothing
            ' The first row of a key fixes the purchase price, the stock and (outside index 0) the
            ' date for that group.
            If Not righe.TryGetValue(sChiave, v) Then
                ' id_art, Ean, Data, Categoria, Descrizione, UM, PrezzoA, PrezzoV, Pranzo, Aperitivo, Cena, Totale, ImportoA, ImportoV, Stock
                v = {r("id_art"), r("Barcode").ToString, If(cmbDataVendita.SelectedIndex = 0, "", CDate(r("Data")).ToShortDateString), r("Categoria").ToString, r("Articolo").ToString, r("UM").ToString,
                     If(IsDBNull(r("PrezzoA")), 0D, CDec(r("PrezzoA"))), 0D, 0D, 0D, 0D, 0D, 0D, 0D, If(IsDBNull(r("Disponibilita")), 0D, CDec(r("Disponibilita")))}
                righe.Add(sChiave, v)
            End If
            ' A null quantity counts as 0.
            Dim nQta As Decimal = If(IsDBNull(r("Quantita")), 0D, CDec(r("Quantita")))
            ' The hour picks the shift slot. With m_OraFinePranzo "15", 15:40 counts as lunch,
            ' 16:10 as aperitif, and 19:00 or 03:00 as dinner, because hours before 7 fall to
            ' dinner.
            Dim nOra As Integer = nMinuti \ 60
            ' Lunch runs from 7 to the end of lunch (m_OraFinePranzo), the aperitif until 19, dinner after.
            v(If(nOra >= 7 And nOra <= Val(m_OraFinePranzo), 8, If(nOra > Val(m_OraFinePranzo) And nOra < 19, 9, 10))) += nQta
            v(11) += nQta
            ' Cost is quantity times purchase price: 3 × 2.50 = 7.50.
            v(12) += nQta * CDec(v(6))
            v(13) += If(IsDBNull(r("Importo")), 0D, CDec(r("Importo")))
        Next

        Dim elenco As List(Of Object()) = righe.Values.ToList
        If cmbOrdinamento.SelectedIndex = 1 Then
            ' Index 1 sorts by description and any other index by total quantity, descending.
            elenco = elenco.OrderBy(Function(v) v(4).ToString).ToList
        Else
            elenco = elenco.OrderByDescending(Function(v) CDec(v(11))).ToList
        End If
        dgDati.Rows.Clear()
        Dim nTotaleA, nTotaleV, nTotaleQta As Decimal
        For Each v As Object() In elenco
            ' The average selling price is takings over quantity to two decimals (10.00 / 3 gives
            ' 3.33). Zero quantity gives 0 and avoids a division by zero.
            v(7) = If(CDec(v(11)) = 0, 0D, Math.Round(CDec(v(13)) / CDec(v(11)), 2))
            ' The array is added as cells in column order, so the grid must keep exactly these 15
            ' columns in this order.
            dgDati.Rows.Add(v)
            nTotaleQta += CDec(v(11)) : nTotaleA += CDec(v(12)) : nTotaleV += CDec(v(13))
        Next
        ' The total row carries id_art 0, which the 80 mm print keys on and which the double-click
        ' handler ignores.
        dgDati.Rows.Add(0, "", "", "", "TOTALE", "", Nothing, Nothing, Nothing, Nothing, Nothing, nTotaleQta, nTotaleA, nTotaleV, Nothing)
        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
        dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor
        dgDati.Columns("Data").Visible = cmbDataVendita.SelectedIndex <> 0
        ' The barcode column shows only for the barcode grouping (index 4).
        dgDati.Columns("Ean").Visible = cmbDataVendita.SelectedIndex = 4
        dgDati.ClearSelection()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>" AND field IN (ids)" for the comma-separated ids picked in the text box.</summary>
    Private Shared Function FiltroElenco(ByVal txt As TextBox, ByVal sCampo As String) As String
        ' The ids are normalised through Val and CLng, so only whole numbers reach the SQL. For
        ' example, "5,abc,0,7" gives "IN (5,7)".
        Dim ids As IEnumerable(Of String) = If(txt.Tag, "").ToString.Split(","c).Where(Function(s) Val(s) > 0).Select(Function(s) CLng(Val(s)).ToString)
        ' With no positive id, the filter is empty.
        If Not ids.Any Then Return String.Empty
        Return " AND " & sCampo & " IN (" & String.Join(",", ids) & ")"
    End Function

    ''' <summary>Minutes from midnight of "hh:mm" (or "hh.mm"), nDefault when there is no time.</summary>
    Private Shared Function OraMaschera(ByVal sOra As String, ByVal nDefault As Integer) As Integer
        ' A dot is treated as a colon and any seconds part is ignored, so "12.30" and "12:30:45"
        ' both give 750. The hours are not range-checked, so "25:00" gives 1500.
        Dim a() As String = sOra.Replace(".", ":").Split(":"c)
        If a.Length < 2 OrElse Not IsNumeric(a(0)) OrElse Not IsNumeric(a(1)) Then Return nDefault
        Return CInt(a(0)) * 60 + CInt(a(1))
    End Function

    ''' <summary>The report on the pre-bill printer: ESC/POS when it is a network printer, else the Windows driver.</summary>
    Private Sub pStampaReportEscPos()
        Dim oPrint As New clsPrint80mm
        oPrint.PrintIntestazioneAzienda(1, 9)
        oPrint.PrintRow(lblTitolo.Text.ToUpper, 1, 10, True)
        oPrint.PrintRow(dtData1.Text & " - " & dtData2.Text, 1, 9)
        oPrint.PrintRow("", 0, 9)
        For Each r As DataGridViewRow In dgDati.Rows
            If r.IsNewRow Then Continue For
            ' "Stampa Solo Totali" prints the total line alone.
            If cmbTurni.SelectedIndex = 0 And Val(If(r.Cells("id_art").Value, 0).ToString) <> 0 Then Continue For
            oPrint.PrintRowVendita(CDec(Val(If(r.Cells("Quantita").Value, 0).ToString)), If(r.Cells("Descrizione").Value, "").ToString, CDec(Val(If(r.Cells("Prezzo").Value, 0).ToString)), CDec(If(r.Cells("ImportoV").Value, 0D)), 0, 9, False, True, 20, 0)
        Next
        ' The setting gives either an address with an optional ":port" or a printer name.
        Dim sDriver As String = getDriverStampante(My.Settings.StampantePreconto)
        Try
            ' Only the part before the first colon is tested as an IP address to choose the
            ' network ESC/POS path.
            If Net.IPAddress.TryParse(sDriver.Split(":"c)(0), Nothing) Then
                oPrint.m_esc_pos_ip = sDriver
                ' Printing stops with a message when the status request fails.
                If Not oPrint.escposSendGetStatus Then
                    MsgBoxExt("Stampante non raggiungibile: " & sDriver)
                    Exit Sub
                End If
                oPrint.PrintEscPos(1, True)
            Else
                ' An empty driver keeps the printer name that clsPrint80mm already holds.
                If sDriver <> String.Empty Then oPrint.m_printer_name = sDriver
                oPrint.Print(1)
            End If
        Catch ex As Exception
            ' Any error from either path is shown as a message instead of being passed up.
            MsgBoxExt(ex.Message)
        End Try
    End Sub

End Class
