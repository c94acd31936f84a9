Imports System.Data.SqlClient

''' <summary>
''' The till's own routines that its pieces call: categories and article pages, the order grid and
''' its totals, the order of a table, the checks before a receipt, the payments view and the rows
''' it adds (payments, tips, covers, discounts, surcharges).
''' Tile Tag of dgArticoli (split on "|"): 0 article id, 1 name, 2 price, 3 richiedi_quantita,
''' 4 department (id_rep), 5 fiscal department, 6 MenuGiorno type, 7 category, 8 daily-menu flag
''' (MenuGiornoPrezzoFisso above 0), 9 note, 10 vintage, 11 descrizione, 12 availability, 13 visible.
''' </summary>
Partial Public Class frmCassa

#Region "Categorie e articoli"

    ''' <summary>
    ''' One row per visible sub-category under its category (a category without any is a row of
    ''' its own), with the favourites first when some article is marked.
    ''' </summary>
    Private Sub CompilaCategorie()
        dgCategorie.Rows.Clear()
        If Val(getDataTable("SELECT COUNT(*) FROM Articoli WHERE Preferiti=1", "Table", Nothing, False).Rows(0)(0).ToString) > 0 Then
            dgCategorie.Rows.Add(0, 0, "PREFERITI", 0, "")
        End If
        Dim dtCat As DataTable = getDataTable("SELECT id_sys, Descrizione, ISNULL(id_rif,0) AS id_rif FROM Categorie WHERE (visibile IS NULL OR visibile=1) ORDER BY posizione, Descrizione", "Table", Nothing, True)
        For Each oCat As DataRow In dtCat.Select("id_rif=0")
            Dim aSotto() As DataRow = dtCat.Select("id_rif=" & oCat("id_sys").ToString)
            If aSotto.Length = 0 Then dgCategorie.Rows.Add(oCat("id_sys"), 0, oCat("Descrizione").ToString.ToUpper, 0, "")
            For Each oSotto As DataRow In aSotto
                dgCategorie.Rows.Add(oCat("id_sys"), oSotto("id_sys"), oSotto("Descrizione").ToString.ToUpper, oSotto("id_sys"), oCat("Descrizione").ToString.ToUpper)
            Next
        Next
        dgCategorie.ClearSelection()
    End Sub

    ''' <summary>
    ''' Views 3 and 4 list the main categories only; their articles are all those under them.
    ''' </summary>
    Private Sub CompilaCategorieNew()
        dgCategorie.Rows.Clear()
        For Each oCat As DataRow In getDataTable("SELECT id_sys, Descrizione FROM Categorie WHERE ISNULL(id_rif,0)=0 AND (visibile IS NULL OR visibile=1) ORDER BY posizione, Descrizione", "Table", Nothing, True).Rows
            dgCategorie.Rows.Add(oCat("id_sys"), 0, oCat("Descrizione").ToString.ToUpper, 0, "")
        Next
        dgCategorie.ClearSelection()
    End Sub

    ''' <summary>
    ''' Loads the articles of a category (and sub-category), of a search text or the favourites
    ''' ("Preferiti") into m_dtArticoli, each with its sub-category's fine_turno (sending it ends
    ''' the table's turn), and shows the first page, or the current one with bolRefresh.
    ''' </summary>
    Private Sub CompilaPage(nIdCat As Long, nIdSca As Long, sRicerca As String, sTipo As String, bolRefresh As Boolean)
        Dim sSQL As String = "SELECT *, (SELECT fine_turno FROM Categorie WHERE Categorie.id_sys=Articoli.id_sca) AS fine_turno FROM Articoli WHERE (visibile IS NULL OR visibile=1)"
        Dim oCmd As New SqlCommand()
        If sTipo.ToUpper = "PREFERITI" Then
            sSQL &= " AND Preferiti=1"
        ElseIf sRicerca <> String.Empty Then
            sSQL &= " AND (Articolo LIKE @ricerca OR barcode=@barcode)"
            oCmd.Parameters.AddWithValue("@ricerca", "%" & sRicerca & "%")
            oCmd.Parameters.AddWithValue("@barcode", sRicerca)
        Else
            If nIdCat > 0 Then sSQL &= " AND (id_cat=@cat OR id_sca=@cat)"
            If nIdSca > 0 Then sSQL &= " AND id_sca=@sca"
            oCmd.Parameters.AddWithValue("@cat", nIdCat)
            oCmd.Parameters.AddWithValue("@sca", nIdSca)
        End If
        oCmd.CommandText = sSQL & " ORDER BY posizione, Articolo"
        oCmd.Connection = connDB
        m_dtArticoli = New DataTable("Table")
        Using da As New SqlDataAdapter(oCmd)
            da.Fill(m_dtArticoli)
        End Using
        m_id_cat = nIdCat : m_id_sca = nIdSca
        Dim nCelle As Integer = Math.Max(1, dgArticoli.ColumnCount * RigheArticoli())
        m_PageCount = Math.Max(1, CInt(Math.Ceiling(m_dtArticoli.Rows.Count / nCelle)))
        If Not bolRefresh Or m_PageCurrent < 1 Or m_PageCurrent > m_PageCount Then m_PageCurrent = 1
        CompilaArticoli(m_PageCurrent)
    End Sub

    Private Function RigheArticoli() As Integer
        Return Math.Max(1, dgArticoli.Height \ Math.Max(40, My.Settings.CassaGridHeight * 2))
    End Function

    ''' <summary>
    ''' Draws one page of m_dtArticoli into the tiles, with the price of the list on btnListino.
    ''' </summary>
    Private Sub CompilaArticoli(nPage As Integer)
        Dim nColonne As Integer = Math.Max(1, dgArticoli.ColumnCount)
        Dim nRighe As Integer = RigheArticoli()
        dgArticoli.Rows.Clear()
        If dgArticoli.ColumnCount = 0 Then SetColumnGrid(0)
        dgArticoli.RowTemplate.Height = Math.Max(20, (dgArticoli.Height - 2) \ nRighe)
        For r As Integer = 1 To nRighe
            dgArticoli.Rows.Add()
        Next
        If m_dtArticoli Is Nothing Then Exit Sub
        Dim nListino As Integer = CInt(Val(btnListino.Text))
        If nListino < 1 Or nListino > 5 Then nListino = 1
        Dim nPrimo As Integer = (Math.Max(1, nPage) - 1) * nColonne * nRighe
        For i As Integer = 0 To nColonne * nRighe - 1
            If nPrimo + i >= m_dtArticoli.Rows.Count Then Exit For
            Dim oArt As DataRow = m_dtArticoli.Rows(nPrimo + i)
            Dim oCella As DataGridViewCell = dgArticoli.Rows(i \ nColonne).Cells(i Mod nColonne)
            Dim nPrezzo As Decimal = CDec(Val(oArt("Listino" & nListino).ToString.Replace(",", ".")))
            oCella.Tag = String.Join("|", {oArt("id_sys").ToString, oArt("Articolo").ToString, FormatNumber(nPrezzo, 2),
                                            CInt(Val(oArt("richiedi_quantita").ToString)).ToString, oArt("StampanteReparto").ToString,
                                            oArt("reparto_fiscale").ToString, CInt(Val(oArt("MenuGiorno").ToString)).ToString, oArt("id_cat").ToString,
                                            If(Val(oArt("MenuGiornoPrezzoFisso").ToString) > 0, "1", "0"), oArt("Note").ToString,
                                            oArt("Annata").ToString, oArt("descrizione").ToString, oArt("Disponibilita").ToString, oArt("visibile").ToString})
            If Val(oArt("StampanteReparto").ToString) = 0 Then
                Dim oRep As Object = Nothing
                Try
                    oRep = getDataTableParametri("SELECT id_rep FROM Categorie WHERE id_sys=@p0", CLng(Val(oArt("id_sca").ToString))).Select().FirstOrDefault
                Catch ex As Exception
                End Try
                If oRep IsNot Nothing Then oCella.Tag = ImpostaCampoTag(oCella.Tag, 4, CType(oRep, DataRow)(0).ToString)
            End If
            ' 0 is no colour: the till writes it to take an article's colour off.
            If Val(oArt("CellBackColor").ToString) <> 0 Then oCella.Style.BackColor = Color.FromArgb(CInt(oArt("CellBackColor")))
            If Val(oArt("CellforeColor").ToString) <> 0 Then oCella.Style.ForeColor = Color.FromArgb(CInt(oArt("CellforeColor")))
        Next
        lblPage.Text = Math.Max(1, nPage) & "/" & m_PageCount
        dgArticoli.ClearSelection()
    End Sub

    Private Function ImpostaCampoTag(sTag As String, nCampo As Integer, sValore As String) As String
        Dim aCampi() As String = Split(sTag, "|")
        aCampi(nCampo) = sValore
        Return String.Join("|", aCampi)
    End Function

    ''' <summary>
    ''' Opens the first category whose name starts with sNome.
    ''' </summary>
    Private Sub ImpostaCategoriaByName(sNome As String)
        For Each oRiga As DataGridViewRow In dgCategorie.Rows
            If oRiga.Cells("Descrizione").Value.ToString.ToUpper.StartsWith(sNome.ToUpper) Then
                dgCategorie.ClearSelection()
                oRiga.Selected = True
                CompilaPage(Val(oRiga.Cells("id_cat").Value), Val(oRiga.Cells("id_sca").Value), "", "", False)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Category list, article tiles and order grid follow the settings' row height.
    ''' </summary>
    Private Sub LayoutGrid()
        dgArticoliOrdinati.Columns("id_sys").Visible = False
        dgArticoliOrdinati.Columns("id_art").Visible = False
        lblPage.Text = m_PageCurrent & "/" & m_PageCount
    End Sub

    ''' <summary>
    ''' Template 1 (delivery view) paints the tiles in its light colours.
    ''' </summary>
    Private Sub getUITemplate()
        If My.Settings.VistaCassa = 1 Then
            dgArticoli.BackgroundColor = Color.FromArgb(235, 240, 245)
            dgCategorie.BackgroundColor = Color.FromArgb(235, 240, 245)
        End If
    End Sub

    ''' <summary>
    ''' The till's settings shown in its top bar: the register in use.
    ''' </summary>
    Private Sub getConfigurazioneCassa()
        If m_RegCassaName <> String.Empty Then Me.Text = "CASSA " & My.Settings.CassaID & " - " & m_RegCassaName.ToUpper
    End Sub

    ''' <summary>
    ''' The variant buttons are usable only when some category holds variants (Categorie_Varianti).
    ''' </summary>
    Private Sub checkVariantiByCategorie()
        Dim bolVarianti As Boolean = getDataTable("SELECT TOP 1 id_sys FROM Categorie_Varianti", "Table", Nothing, False).Rows.Count > 0
        btnVariantiPiu.Enabled = bolVarianti
        btnVariantiMeno.Enabled = bolVarianti
    End Sub

#End Region

#Region "Ordine"

    ''' <summary>
    ''' Total of the order rows into lblTotale; the info panel shows while the order is empty.
    ''' </summary>
    Private Sub CalcolaTotale()
        Dim nTotale As Decimal = 0
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If IsNumeric(oRiga.Cells("Importo").Value) Then nTotale += CDec(oRiga.Cells("Importo").Value)
        Next
        lblTotale.Text = FormatNumber(nTotale, 2)
        pnlInfo.Visible = (dgArticoliOrdinati.Rows.Count = 0)
        If My.Settings.CassaSetDisplay = 1 Then ImpostaDisplayCliente("TOTALE", FormatNumber(nTotale, 2), False)
    End Sub

    ''' <summary>
    ''' Back to an empty order: rows, totals, payments, discount, multiplier, customer.
    ''' </summary>
    Private Sub ValoriDeafult(Optional bolStart As Boolean = False)
        dgArticoliOrdinati.Rows.Clear()
        m_dtPagamenti = New DataTable
        m_dtTicket = New DataTable
        m_Sconto = 0 : m_PER = 1 : m_CodiceLotteria = String.Empty
        lblCodiceLotteria.Text = "LOTTERIA DEGLI SCONTRINI"
        m_FidelityClienteID = 0 : m_FidelityCardNumero = String.Empty
        btnFidelityCard.BackColor = Color.White
        m_current_turno = "1T" : m_current_posto = "1P"
        txtDisplay.Text = FormatNumber(0, 2)
        lblTotaleIncassato.Text = String.Empty
        btnStampaScontrino.Enabled = True
        If cmbTipoPagamento.Items.Count > 0 Then cmbTipoPagamento.SelectedIndex = 0
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Loads the rows of the active orders of a table into the grid (id_sys is the saved row).
    ''' </summary>
    Private Sub getOrdineTavolo(nIdTavolo As Long)
        dgArticoliOrdinati.Rows.Clear()
        Using cmd As New SqlCommand("SELECT a.* FROM Tavoli_Ordini_Articoli a INNER JOIN Tavoli_Ordini o ON a.id_ord=o.id_sys WHERE o.id_tav=@tav AND o.Stato='A' AND ISNULL(a.Pagato,0)=0 AND ISNULL(o.Tag_Sottotavolo,'')=@tag ORDER BY a.id_ord, a.Posizione, a.id_sys", connDB)
            cmd.Parameters.AddWithValue("@tav", nIdTavolo)
            cmd.Parameters.AddWithValue("@tag", m_TAG_SottoTavolo)
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            For Each r As DataRow In dt.Rows
                dgArticoliOrdinati.Rows.Add(r("id_sys").ToString, r("id_art").ToString, FormatNumber(DecimaleDB(r("Quantita")), 0), r("Articolo").ToString,
                    FormatNumber(DecimaleDB(r("prezzo")), 2), FormatNumber(DecimaleDB(r("importo")), 2), CBool(If(r("Variante") Is DBNull.Value, False, r("Variante"))),
                    r("Note").ToString, r("QuantitaScarico").ToString, r("id_rep").ToString, "", r("MenuGiorno").ToString, CInt(Val(r("Turno").ToString)) & "T",
                    r("DataComanda"), "", False, bmpImageNull, r("id_for").ToString, CInt(Val(r("Posto").ToString)) & "P")
            Next
        End Using
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' A phone order (Tavoli_Ordini with no table) comes into the grid like a table's order.
    ''' </summary>
    Private Sub getOrdineTavoloMobile(nIdOrdine As Long)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Tavoli_Ordini_Articoli WHERE id_ord=@p0 ORDER BY id_sys", nIdOrdine)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dt.Rows
            dgArticoliOrdinati.Rows.Add("0", r("id_art").ToString, FormatNumber(DecimaleDB(r("Quantita")), 0), r("Articolo").ToString,
                FormatNumber(DecimaleDB(r("prezzo")), 2), FormatNumber(DecimaleDB(r("importo")), 2), False, r("Note").ToString, "0",
                r("id_rep").ToString, "", r("MenuGiorno").ToString, m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)
        Next
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' A customer's order (document ODL) comes into the grid to be billed.
    ''' </summary>
    Private Sub getODLCliente(nIdDocumento As Long)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT * FROM Documenti_Item WHERE id_rif=@p0 ORDER BY id_sys", nIdDocumento)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dt.Rows
            dgArticoliOrdinati.Rows.Add("0", r("id_art").ToString, FormatNumber(DecimaleDB(r("Quantita")), 0), r("Articolo").ToString,
                FormatNumber(DecimaleDB(r("prezzo")), 2), FormatNumber(DecimaleDB(r("importo")), 2), False, r("Note").ToString, "0",
                r("id_rep").ToString, "", "0", m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)
        Next
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Rows handed in by the caller (split or suspended bills) go into the grid.
    ''' </summary>
    Private Sub CompilaSospesi()
        If Not m_dtSospesi.Columns.Contains("id_art") Then Exit Sub
        For Each r As DataRow In m_dtSospesi.Rows
            dgArticoliOrdinati.Rows.Add("0", r("id_art").ToString, r("Quantita").ToString, r("Articolo").ToString, FormatNumber(DecimaleDB(r("Prezzo")), 2),
                FormatNumber(DecimaleDB(r("Importo")), 2), False, "", "0", "0", "", "0", m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)
        Next
        CalcolaTotale()
    End Sub

    Private Function RigheSelezionate() As List(Of DataGridViewRow)
        Dim oRighe As New List(Of DataGridViewRow)
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If Val(oRiga.Cells("QuantitaSelezionate").Value) > 0 Then oRighe.Add(oRiga)
        Next
        Return oRighe
    End Function

    Private Function getCountArticoliSelezionati() As Integer
        Return RigheSelezionate.Count
    End Function

    ''' <summary>
    ''' The amount of the selected quantities, or of the whole order when none is selected.
    ''' </summary>
    Private Function getTotaleArticoliSelezionati() As Decimal
        Dim nTotale As Decimal = 0
        If getCountArticoliSelezionati() = 0 Then Return CDec(lblTotale.Text)
        For Each oRiga As DataGridViewRow In RigheSelezionate()
            nTotale += Val(oRiga.Cells("QuantitaSelezionate").Value) * CDec(oRiga.Cells("Prezzo").Value)
        Next
        Return nTotale
    End Function

    Private Sub setLabelValoreRowsSelect()
        If getCountArticoliSelezionati() = 0 Then
            lblTotaleIncassato.Text = String.Empty
        Else
            lblTotaleIncassato.Text = FormatNumber(getTotaleArticoliSelezionati(), 2)
        End If
    End Sub

    ''' <summary>
    ''' After a partial bill: the selected quantities leave their rows, a row left at zero goes.
    ''' </summary>
    Private Sub removeRowsSelect()
        For Each oRiga As DataGridViewRow In RigheSelezionate()
            Dim nResto As Decimal = Val(oRiga.Cells("Quantita").Value) - Val(oRiga.Cells("QuantitaSelezionate").Value)
            If nResto <= 0 Then
                dgArticoliOrdinati.Rows.Remove(oRiga)
            Else
                oRiga.Cells("Quantita").Value = nResto
                oRiga.Cells("Importo").Value = FormatNumber(nResto * CDec(oRiga.Cells("Prezzo").Value), 2)
                oRiga.Cells("QuantitaSelezionate").Value = String.Empty
                If oRiga.Tag IsNot Nothing Then oRiga.DefaultCellStyle.BackColor = oRiga.Tag
            End If
        Next
        setLabelValoreRowsSelect()
    End Sub

    ''' <summary>
    ''' Clears the selected quantities; lblTotaleIncassato keeps what a split bill has collected.
    ''' </summary>
    Private Sub GridClearSelection()
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            oRiga.Cells("QuantitaSelezionate").Value = String.Empty
            If oRiga.Tag IsNot Nothing Then oRiga.DefaultCellStyle.BackColor = oRiga.Tag
        Next
        dgArticoliOrdinati.ClearSelection()
    End Sub

    ''' <summary>
    ''' The order rows as a table with the grid's columns (and QntSaldo, the quantity billed):
    ''' the selected quantities only with bolSelezionati, else every row.
    ''' </summary>
    Private Function getDataTableGrid(bolSelezionati As Boolean) As DataTable
        Dim dt As New DataTable("Table")
        For Each oCol As DataGridViewColumn In dgArticoliOrdinati.Columns
            If oCol.Name <> "stato_comanda" Then dt.Columns.Add(oCol.Name)
        Next
        dt.Columns.Add("QntSaldo")
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            Dim nSel As Decimal = Val(oRiga.Cells("QuantitaSelezionate").Value)
            If bolSelezionati And nSel = 0 Then Continue For
            Dim r As DataRow = dt.NewRow
            For Each oCol As DataColumn In dt.Columns
                If oCol.ColumnName <> "QntSaldo" Then r(oCol.ColumnName) = If(oRiga.Cells(oCol.ColumnName).Value, "").ToString
            Next
            If bolSelezionati Then
                r("Quantita") = nSel
                r("Importo") = FormatNumber(nSel * CDec(oRiga.Cells("Prezzo").Value), 2)
            End If
            r("QntSaldo") = r("Quantita")
            dt.Rows.Add(r)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The whole order grouped for the receipt (the rows as they stand, quantities billed in full).
    ''' </summary>
    Private Function RaggruppaArticoliStampa(dgOrdine As DataGridView) As DataTable
        Return getDataTableGrid(False)
    End Function

    ''' <summary>
    ''' The rows of one share of a split bill: its description rows, or one row for the amount.
    ''' </summary>
    Private Function getDataTableDivisioneConti(dtDescrizione As DataTable, nTotale As Decimal) As DataTable
        Dim dt As DataTable = getDataTableGrid(False).Clone
        If dtDescrizione IsNot Nothing AndAlso dtDescrizione.Columns.Contains("Articolo") Then
            For Each r As DataRow In dtDescrizione.Rows
                Dim n As DataRow = dt.NewRow
                For Each c As DataColumn In dtDescrizione.Columns
                    If dt.Columns.Contains(c.ColumnName) Then n(c.ColumnName) = r(c).ToString
                Next
                dt.Rows.Add(n)
            Next
        End If
        If dt.Rows.Count = 0 Then
            dt.Rows.Add("0", "0", "1", "DIVISIONE CONTO", FormatNumber(nTotale, 2), FormatNumber(nTotale, 2), "False", "", "0", "0", "1", "0", m_current_turno, Now, "", "False", "", m_current_posto, "1")
        End If
        Return dt
    End Function

    Private Sub sortDataTableArticoli(ByRef dt As DataTable)
        Dim dv As DataView = dt.DefaultView
        dv.Sort = "id_rep, Articolo"
        dt = dv.ToTable
    End Sub

    ''' <summary>
    ''' The row a variant belongs to: the selected row, or the last article row.
    ''' </summary>
    Private Function getPosizioneVariante() As Integer
        If dgArticoliOrdinati.SelectedRows.Count > 0 Then Return dgArticoliOrdinati.SelectedRows(0).Index
        For i As Integer = dgArticoliOrdinati.Rows.Count - 1 To 0 Step -1
            If Val(dgArticoliOrdinati.Item("id_art", i).Value) > 0 Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Variant rows under an article follow its quantity.
    ''' </summary>
    Private Sub CheckVariantiQuantita(nRow As Integer, nQuantita As Decimal)
        For i As Integer = nRow + 1 To dgArticoliOrdinati.Rows.Count - 1
            If Not CBool(dgArticoliOrdinati.Item("Variante", i).Value) Then Exit For
            dgArticoliOrdinati.Item("Quantita", i).Value = nQuantita
            dgArticoliOrdinati.Item("Importo", i).Value = FormatNumber(nQuantita * CDec(dgArticoliOrdinati.Item("Prezzo", i).Value), 2)
        Next
    End Sub

    Private Function AggiungiRiga(nIdArt As Long, sArticolo As String, nQuantita As Decimal, nPrezzo As Decimal, Optional sNote As String = "") As Integer
        Dim nRow As Integer = dgArticoliOrdinati.Rows.Add("0", nIdArt, nQuantita, sArticolo.ToUpper, FormatNumber(nPrezzo, 2), FormatNumber(nQuantita * nPrezzo, 2),
                                                          False, sNote, "0", "0", "1", "0", m_current_turno, Now, "", False, bmpImageNull, "", m_current_posto)
        CalcolaTotale()
        Return nRow
    End Function

#End Region

#Region "Controlli prima del documento"

    ''' <summary>
    ''' A document needs rows and a total that is a number.
    ''' </summary>
    Private Function CheckTotaleDocumento() As Boolean
        If dgArticoliOrdinati.RowCount = 0 Or Not IsNumeric(lblTotale.Text) Then
            MsgBoxExt("Attenzione, il totale del documento non è valido!", False, False, False, Nothing, "")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' With bolMessage, articles at price zero (ControllaPrezzoZero set) are refused.
    ''' </summary>
    Private Function CheckPrezziZero(bolMessage As Boolean) As Boolean
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If Val(oRiga.Cells("id_art").Value) > 0 AndAlso IsNumeric(oRiga.Cells("Prezzo").Value) AndAlso CDec(oRiga.Cells("Prezzo").Value) = 0 Then
                If Val(getDataTableParametri("SELECT ISNULL(ControllaPrezzoZero,0) FROM Articoli WHERE id_sys=@p0", CLng(Val(oRiga.Cells("id_art").Value))).Rows(0)(0).ToString) <> 0 Then
                    If bolMessage Then MsgBoxExt("Attenzione, l'articolo " & oRiga.Cells("Articolo").Value & " ha prezzo zero!", False, False, False, Nothing, "")
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' With covers required, a table's bill needs its cover row.
    ''' </summary>
    Private Function CheckCoperto() As Boolean
        If My.Settings.RichiediCoperto = 0 Or m_ID_Tavolo_Selezionato = 0 Or m_SalaAsporto Then Return True
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If oRiga.Cells("Articolo").Value.ToString.ToUpper.StartsWith("COPERT") Then Return True
        Next
        MsgBoxExt("Attenzione, inserire il coperto!", False, False, False, Nothing, "")
        Return False
    End Function

    ''' <summary>
    ''' Cash above the traceability threshold (5000 EUR) is refused.
    ''' </summary>
    Private Function CheckTracciabilitàPagamenti() As Boolean
        If cmbTipoPagamento.Text.ToUpper.Contains("CONTANT") AndAlso getTotaleArticoliSelezionati() >= 5000 Then
            MsgBoxExt("Attenzione, pagamento in contanti oltre il limite di tracciabilità!", False, False, False, Nothing, "")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The amount of rows outside the fiscal departments (fiscal department 0 with the non-fiscal
    ''' department setting).
    ''' </summary>
    Private Function getValoreNonFiscale() As Decimal
        Dim nValore As Decimal = 0
        If Val(m_StampaRepartoNonFiscale) <> 1 Then Return 0
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If Val(oRiga.Cells("RepartoFiscale").Value) = 0 AndAlso IsNumeric(oRiga.Cells("Importo").Value) Then nValore += CDec(oRiga.Cells("Importo").Value)
        Next
        Return nValore
    End Function

#End Region

#Region "Pagamenti"

    ''' <summary>
    ''' Opens the payments window for the amount due (with the till's fidelity card); on OK its
    ''' payments, vouchers and discount become the document's and the payment type is the first
    ''' one taken.
    ''' </summary>
    Private Function ViewPagamenti(bolScontrino As Boolean, sTitolo As String, nTotale As Decimal) As Boolean
        If nTotale = 0 Then nTotale = getTotaleArticoliSelezionati()
        Using frm As New frmCassaPagamenti
            frm.lblCassaTitolo.Text = sTitolo
            frm.txtTotale.Text = FormatNumber(nTotale, 2)
            frm.txtDisplay.Text = FormatNumber(nTotale, 2)
            frm.m_ValoreNonFiscale = getValoreNonFiscale()
            frm.txtFidelityCard.Text = m_FidelityCardNumero
            If frm.ShowDialog() <> DialogResult.OK Then
                txtBarcode.Focus()
                Return False
            End If
            m_dtPagamenti = frm.m_dtPagamenti
            m_dtTicket = frm.m_dtTicket
            m_Sconto = frm.m_Sconto
            Dim dtPrimo As DataTable = If(m_dtPagamenti.Rows.Count > 0, m_dtPagamenti, m_dtTicket)
            If dtPrimo.Rows.Count > 0 Then cmbTipoPagamento.SelectedValue = dtPrimo.Rows(0)("Codice").ToString
            If m_Sconto <> 0 Then CalcolaSconto("SCONTO", Math.Abs(m_Sconto), False, -4, False)
            lblTotaleIncassato.Text = FormatNumber(frm.m_Resto, 2)
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Picks the payment type of that name (description or driver) in the combo.
    ''' </summary>
    Private Sub AddPagamento(sPagamento As String)
        Dim nCodice As Integer = getPagamentoByCodice(sPagamento, False)
        If nCodice > 0 Then cmbTipoPagamento.SelectedValue = nCodice.ToString
    End Sub

    ''' <summary>
    ''' A tip comes in as a row of the tips department.
    ''' </summary>
    Private Sub AddMancia(nImporto As Decimal)
        AggiungiRiga(-3, "MANCIA", 1, nImporto)
    End Sub

    ''' <summary>
    ''' Adds a discount (or surcharge, nValore negative) row; returns its index.
    ''' </summary>
    Private Function CalcolaSconto(sDescrizione As String, nValore As Decimal, bolPercentuale As Boolean, nIdArt As Integer, bolMessage As Boolean) As Integer
        Dim nImporto As Decimal = nValore
        If bolPercentuale Then nImporto = Math.Round(CDec(lblTotale.Text) * nValore / 100, 2)
        If nImporto = 0 Then Return -1
        Return AggiungiRiga(nIdArt, sDescrizione & If(bolPercentuale, " " & nValore & "%", ""), 1, -nImporto)
    End Function

    ''' <summary>
    ''' The service surcharge of the setting (per cent of the bill) as a row.
    ''' </summary>
    Private Sub CalcolaMaggiorazione()
        If My.Settings.ScontrinoMaggiorazione <= 0 Then Exit Sub
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If oRiga.Cells("Articolo").Value.ToString.StartsWith("MAGGIORAZIONE") Then Exit Sub
        Next
        CalcolaSconto("MAGGIORAZIONE", -My.Settings.ScontrinoMaggiorazione, True, -5, False)
    End Sub

    ''' <summary>
    ''' A win paid out (scratch card or slot) as a negative row of the amount on the display.
    ''' </summary>
    Private Sub CalcolaVincita(sDescrizione As String)
        If Val(txtDisplay.Text) = 0 Then Exit Sub
        AggiungiRiga(-6, sDescrizione, 1, -CDec(txtDisplay.Text))
        txtDisplay.Text = FormatNumber(0, 2)
    End Sub

    Private Sub AddCreditoTavolo(nIdTavolo As Long)
        Dim nImporto As Decimal = CDec(Val(getDataTableParametri("SELECT ISNULL(Importo,0) FROM Tavoli WHERE id_sys=@p0", nIdTavolo).Rows(0)(0).ToString.Replace(",", ".")))
        If nImporto > 0 Then AggiungiRiga(-7, "CREDITO TAVOLO", 1, -nImporto)
    End Sub

    Private Sub AzzeraCreditoTavolo()
        setImportoTavolo(m_ID_Tavolo_Selezionato, 0)
        m_TavoloRichiestaCredito = False
    End Sub

    Private Sub AddRigaCostoConsegna(nImporto As Decimal)
        AggiungiRiga(-8, "COSTO CONSEGNA", 1, nImporto)
    End Sub

    Private Sub AddCostoConsegna(nIdTavolo As Long, nQuantita As Decimal, sDescrizione As String)
        AggiungiRiga(-8, sDescrizione, nQuantita, m_asporto_costo_consegna)
    End Sub

    ''' <summary>
    ''' Asks the covers of a table on the numeric keypad and adds them as the COPERTO article (a
    ''' row at price zero when there is no such article); False when none are given.
    ''' </summary>
    Private Function AddCoperti(nIdTavolo As Long, sStato As String, bolAsporto As Boolean, bolBilancia As Boolean) As Boolean
        If nIdTavolo = 0 Or bolAsporto Or bolBilancia Then Return True
        If sStato <> "L" And sStato <> "I" And sStato <> String.Empty Then Return True
        Dim frm As New frmTastieraNumerica With {.m_Title = "NUMERO COPERTI", .m_Decimal = 0}
        If frm.ShowDialog() <> DialogResult.OK OrElse frm.m_Value <= 0 Then
            frm.Dispose()
            Return False
        End If
        Dim nCoperti As Integer = CInt(frm.m_Value)
        frm.Dispose()
        Dim dt As DataTable = getDataTable("SELECT TOP 1 id_sys, Listino1 FROM Articoli WHERE UPPER(Articolo)='COPERTO'", "Table", Nothing, False)
        If dt.Rows.Count > 0 Then
            AggiungiRiga(dt.Rows(0)("id_sys"), "COPERTO", nCoperti, CDec(Val(dt.Rows(0)("Listino1").ToString.Replace(",", "."))))
        Else
            AggiungiRiga(0, "COPERTO", nCoperti, 0)
        End If
        setStatoTavolo(nIdTavolo, "P", True, True, nCoperti)
        Return True
    End Function

#End Region

End Class
