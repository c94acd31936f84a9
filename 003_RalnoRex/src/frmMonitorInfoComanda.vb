''' <summary>
''' Builds one order card for a single table on the kitchen monitor. On Load, Compila runs two SQL
''' queries: one returns a grouped header row for each open order of table m_table_id, the other
''' returns the open item lines. It then fills the shared m_card control with the time, customer,
''' notes and colour, and docks it into the form. m_table_id must be set before the form loads, and
''' m_group_table, set in Load, decides whether lines are matched per order or per table. For one
''' m_Attivita_Piva value the header query is rewritten and the lines pass through getSortDataPrint.
''' Escape or the close button ends the dialog with DialogResult.No.
''' </summary>
Public Class frmMonitorInfoComanda
    ''' <summary>
    ''' Created once with the form. Compila reuses this same instance for every qualifying order, so
    ''' its properties hold the values written last.
    ''' </summary>
    Public m_card As New ucDelivery
    ''' <summary>
    ''' Compila puts this value straight into both queries, so it must be set before the form is
    ''' loaded.
    ''' </summary>
    Public m_table_id As Long = 0

    ''' <summary>
    ''' Header colours picked in Compila by tipo_asporto: empty uses colour 1, "R" uses colour 2 and
    ''' "C" uses colour 3.
    ''' </summary>
    Private m_back_color_1 As Color = Color.FromArgb(60, 145, 220)
    Private m_back_color_2 As Color = Color.FromArgb(32, 175, 123)
    Private m_back_color_3 As Color = Color.FromArgb(231, 170, 66)
    Private m_back_color_4 As Color = Color.FromArgb(224, 86, 86)

    ''' <summary>
    ''' True matches item lines by table and draws one card per table. False matches them by order.
    ''' Load clears it for one m_Attivita_Piva value.
    ''' </summary>
    Private m_group_table As Boolean = True

    Private Sub frmMonitorInfoComanda_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Setting DialogResult closes the form when it is shown as a dialog.
        If e.KeyCode = Keys.Escape Then Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' The Static flag outlives each call, so uiFormatForm runs only on the first activation
        ' and not every time focus returns.
        Static visited As Boolean = False
        If Not visited Then
            uiFormatForm(Me, True, False)
            visited = True
        End If
    End Sub

    Private Sub frmMonitorInfoComanda_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' This must come before Compila, which reads m_group_table while it matches lines to
        ' orders.
        If m_Attivita_Piva = "16269411001" Then m_group_table = False
        Compila()
    End Sub

    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Keeps only digits, commas, spaces and hyphens, so the settings text can be placed inside an
    ''' IN list. For example, "3, 5;x7" becomes "3, 57".
    ''' </summary>
    Private Function SafeIdList(ByVal value As String) As String
        Dim result As New System.Text.StringBuilder
        For Each c As Char In value
            If Char.IsDigit(c) OrElse c = ","c OrElse c = " "c OrElse c = "-"c Then result.Append(c)
        Next
        Return result.ToString
    End Function

    Private Sub Compila()
        Dim i As Integer = 0
        Me.Cursor = Cursors.WaitCursor

        Dim cmd As Object
        Dim oTab As DataTable
        Dim oTabRighe As DataTable

        ' Header query. It starts from item lines, so only orders that still have at least one
        ' line not in state E or X and not named COPERTO are returned. Orders must be dated
        ' yesterday or later, must not be in state M, and must belong to m_table_id. The GROUP BY
        ' appended below collapses the line rows to one row per order.
        cmd = "SELECT Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, " & _
                "Tavoli_Ordini.Data, Tavoli_Ordini.Ora, Sale.Nome AS Sala, " & _
                "Tavoli.Codice, Tavoli.Nome As Tavolo, Tavoli.Coperti, " & _
                "Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, Tavoli.Prenotazione_data, Tavoli.Prenotazione_Ora,  " & _
                "Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, " & _
                "Tavoli.prenotazione_provincia, Tavoli.Asporto, Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, " & _
                "Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo " & _
                " FROM Tavoli_Ordini_Articoli " & _
                "INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys " & _
                "INNER JOIN Tavoli On Tavoli_Ordini.Id_tav = Tavoli.Id_sys " & _
                "INNER JOIN Sale On Tavoli.Id_Sal  = Sale.Id_sys " & _
                "WHERE Tavoli_Ordini_Articoli.StatoComanda<>'E' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Articolo<>'COPERTO' AND Tavoli_Ordini.Data>='" & Today.AddDays(-1) & "' AND Tavoli_Ordini.Stato <>'M' AND Tavoli_Ordini.Id_tav=" & m_table_id

        ' Limits both queries to the departments listed in KitchenMonitorFilter. An empty setting
        ' means no department filter.
        If My.Settings.KitchenMonitorFilter <> String.Empty Then cmd += " AND Tavoli_Ordini_Articoli.id_rep IN (" & SafeIdList(My.Settings.KitchenMonitorFilter) & ")"

        If m_Attivita_Piva = "02713600357" Then
            cmd += " AND Tavoli_Ordini.Stato ='A'"
            ' These replacements run before GROUP BY and ORDER BY are appended, so only the SELECT
            ' list is rewritten. The appended clauses repeat the same CASE expressions word for
            ' word so that grouping and ordering match the selected columns.
            cmd = Replace(cmd, "Tavoli.Prenotazione_data", "CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END AS Prenotazione_data")
            cmd = Replace(cmd, "Tavoli.Prenotazione_Ora", "CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END AS Prenotazione_Ora")
            cmd += " GROUP BY Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, " & _
                "Tavoli_Ordini.Data, Tavoli_Ordini.Ora, Sale.Nome, " & _
                " Tavoli.Codice, Tavoli.Nome, Tavoli.Coperti, " & _
                "Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END, CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END, " & _
                "Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, " & _
                "Tavoli.prenotazione_provincia, Tavoli.Asporto, Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, " & _
                "Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo "
            cmd += "ORDER BY CASE WHEN Tavoli.Prenotazione_data='' THEN Tavoli_Ordini.Data ELSE Tavoli.Prenotazione_data END, CASE WHEN Tavoli.prenotazione_tipo='' THEN Tavoli.ora WHEN Tavoli.prenotazione_tipo='C' THEN Tavoli.Prenotazione_Ora WHEN Tavoli.prenotazione_tipo='R' THEN Tavoli.Prenotazione_Ora END "

        Else

            ' Groups on every selected column, giving one row per order, with the oldest order
            ' date and time first.
            cmd += " GROUP BY Tavoli_Ordini.Id_sys, Tavoli_Ordini.Id_tav, " & _
               "Tavoli_Ordini.Data, Tavoli_Ordini.Ora, Sale.Nome, " & _
               " Tavoli.Codice, Tavoli.Nome, Tavoli.Coperti, " & _
               "Tavoli.prenotazione_tipo, Tavoli.Prenotazione_Nome, Tavoli.Prenotazione_data, Tavoli.Prenotazione_Ora, " & _
               "Tavoli.prenotazione_indirizzo, Tavoli.prenotazione_cap, Tavoli.prenotazione_citta, " & _
               "Tavoli.prenotazione_provincia, Tavoli.Asporto, Tavoli_Ordini.tipo_asporto, Tavoli_Ordini.Note, " & _
               "Tavoli_Ordini.ClientGuid, Tavoli_Ordini.progressivo_giornaliero, Tavoli_Ordini.id_asp, Tavoli.tag_nominativo "

            cmd += " ORDER BY Tavoli_Ordini.Data, Tavoli_Ordini.Ora"

        End If

        oTab = getDataTable(cmd, "Table", Nothing, False)

        ' A table with no columns stops the method here, and the cursor is restored first so it
        ' does not stay on WaitCursor.
        If oTab.Columns.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Line query. LEFT JOINs keep lines whose article or categories are missing, with those
        ' columns left empty. It excludes more article names and id_rep 999 on top of the header
        ' filters, and orders by table, turn, state, command time and position.
        cmd = "SELECT Tavoli_Ordini_Articoli.*, " & _
            "Articoli.id_cat, Articoli.id_sca, " & _
            " Categorie_1.Descrizione AS Categoria, Categorie.Descrizione AS Sottocategoria, " & _
            " Articoli.Note AS NoteStampa, Tavoli_Ordini.Id_tav, " & _
            "Tavoli_Ordini.Id_sys AS id_ordine, " & _
            " Categorie_1.Posizione AS PosizioneCategoria, Categorie.Posizione AS PosizioneSottocategoria, " & _
            "Articoli.Posizione AS PosizioneArticolo, Articoli.StampanteReparto " & _
            "FROM Tavoli_Ordini_Articoli " & _
            "INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys " & _
            "LEFT JOIN Articoli ON Tavoli_Ordini_Articoli.id_art = Articoli.id_sys " & _
            " LEFT JOIN Categorie AS Categorie_1 ON Articoli.id_cat = Categorie_1.id_sys " & _
            "LEFT JOIN Categorie ON Articoli.id_sca = Categorie.id_sys " & _
            "WHERE Tavoli_Ordini_Articoli.StatoComanda<>'E' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Articolo<>'COPERTO' AND Tavoli_Ordini_Articoli.Articolo<>'SCONTO' AND Tavoli_Ordini_Articoli.Articolo<>'PAG. CONTANTI' AND Tavoli_Ordini_Articoli.id_rep<>999 AND Tavoli_Ordini.Data>='" & Today.AddDays(-1) & "' AND Tavoli_Ordini.Stato <>'M' AND Tavoli_Ordini.Id_tav=" & m_table_id

        If My.Settings.KitchenMonitorFilter <> String.Empty Then cmd += " AND Tavoli_Ordini_Articoli.id_rep IN (" & SafeIdList(My.Settings.KitchenMonitorFilter) & ")"

        cmd += " ORDER BY Tavoli_Ordini.id_tav, " & _
            " Tavoli_Ordini_Articoli.Turno, Tavoli_Ordini_Articoli.StatoComanda, Tavoli_Ordini_Articoli.DataComanda, Tavoli_Ordini_Articoli.Posizione"

        oTabRighe = getDataTable(cmd, "Table", Nothing, False)

        ' The parameter is ByRef, so oTabRighe is replaced by the filled-in and re-sorted copy.
        If m_Attivita_Piva = "02713600357" Then getSortDataPrint(oTabRighe)

        ' Holds one "T"+id_tav key for each table already drawn, so duplicate tables can be
        ' detected.
        Dim oColl As New Collection()

        For Each oRow As DataRow In oTab.Rows
            Dim rRighe() As DataRow

            If m_group_table = False Then
                rRighe = oTabRighe.Select("id_ord=" & oRow("id_sys"))
            Else
                rRighe = oTabRighe.Select("id_tav=" & oRow("id_tav"))
            End If

            ' Orders with no matching lines get no card.
            If rRighe.Length > 0 Then
                Dim checkId As Boolean = True
                If oColl.Contains("T" & oRow("id_tav")) = False Then
                    oColl.Add("T" & oRow("id_tav"), "T" & oRow("id_tav"))
                Else
                    ' When grouping by table, a later order of the same table is skipped because
                    ' its lines were already included in the first card. Without grouping, every
                    ' order with lines is drawn.
                    If m_group_table = True Then checkId = False
                End If

                If checkId = True Then
                    i += 1

                    Dim tDataOra As String = String.Empty
                    Dim tNote As String = String.Empty

                    ' An empty order type falls back to the table's booking type. A "C" booking
                    ' with no name is turned into "T", so it takes the table branches below.
                    If oRow("tipo_asporto").ToString = String.Empty Then oRow("tipo_asporto") = oRow("prenotazione_tipo").ToString

                    If oRow("tipo_asporto").ToString = "C" And oRow("prenotazione_nome").ToString.Trim = "" Then oRow("tipo_asporto") = "T"

                    If oRow("tipo_asporto").ToString = "R" Or oRow("tipo_asporto").ToString = "C" Then

                        ' A value longer than five characters, longer than "HH:mm", is shown as it
                        ' is.
                        If oRow("prenotazione_ora").ToString.Length > 5 Then
                            tDataOra = oRow("prenotazione_ora").ToString
                        Else
                            ' A booking date that is not a date becomes today, so the CDate below
                            ' cannot fail. A booking for today shows only its time, while another
                            ' day shows the date followed by the time.
                            If IsDate(oRow("prenotazione_data")) = False Then oRow("prenotazione_data") = Today
                            If CDate(oRow("prenotazione_data")) = Today Then
                                tDataOra = oRow("prenotazione_ora").ToString
                            Else
                                tDataOra = oRow("prenotazione_data") & " " & oRow("prenotazione_ora")
                            End If
                        End If

                    Else
                        ' For table orders, today's order shows only the time in HH:mm format, and
                        ' older orders show the short date plus the time. The time is reformatted
                        ' only when IsDate accepts it.
                        If CDate(oRow("Data")) = Today Then
                            If IsDate(oRow("Ora")) = True Then oRow("Ora") = CDate(oRow("Ora")).ToString("HH:mm")
                            tDataOra = oRow("Ora")

                            ' For this m_Attivita_Piva value, prenotazione_ora is the CASE column
                            ' built in the header query.
                            If m_Attivita_Piva = "02713600357" Then tDataOra = oRow("prenotazione_ora").ToString

                        Else
                            If IsDate(oRow("Ora")) = True Then oRow("Ora") = CDate(oRow("Ora")).ToString("HH:mm")
                            tDataOra = CDate(oRow("Data")).ToShortDateString & " " & oRow("Ora")
                        End If
                    End If

                    ' "R" shows a fixed pickup text, and "C" shows the address, city, postcode and
                    ' province in upper case joined by spaces. Other types show one ☻ per cover up
                    ' to four. More than four covers shows five ☻ followed by the count, so 6
                    ' covers gives " - ☻ ☻ ☻ ☻ ☻ X6".
                    If oRow("tipo_asporto").ToString = "R" Then
                        tNote = "RITIRO AL RISTORANTE"
                    ElseIf oRow("tipo_asporto").ToString = "C" Then
                        tNote = oRow("prenotazione_indirizzo").ToString.ToUpper & " " & oRow("prenotazione_cap").ToString.ToUpper & " " & oRow("prenotazione_citta").ToString.ToUpper & " " & oRow("prenotazione_provincia").ToString.ToUpper
                    Else
                        If CInt(oRow("Coperti")) > 0 Then
                            If CInt(oRow("Coperti")) = 1 Then tNote += " - ☻"
                            If CInt(oRow("Coperti")) = 2 Then tNote += " - ☻ ☻"
                            If CInt(oRow("Coperti")) = 3 Then tNote += " - ☻ ☻ ☻"
                            If CInt(oRow("Coperti")) = 4 Then tNote += " - ☻ ☻ ☻ ☻"
                            If CInt(oRow("Coperti")) > 4 Then tNote += " - ☻ ☻ ☻ ☻ ☻ X" & CInt(oRow("Coperti"))
                        End If
                    End If

                    Dim tCust As String = String.Empty

                    If oRow("tipo_asporto").ToString = "R" Or oRow("tipo_asporto").ToString = "C" Then
                        tCust = oRow("prenotazione_nome").ToString.ToUpper
                    Else
                        tCust = oRow("Tavolo").ToString.ToUpper
                        ' For table orders the name tag is put before the covers text.
                        If oRow("tag_nominativo").ToString <> String.Empty Then tNote = oRow("tag_nominativo").ToString.ToUpper & tNote
                    End If

                    ' For this m_Attivita_Piva value the note is fully replaced by an eat-in or
                    ' take-away label plus the daily number. For example, type "V" with number 12
                    ' gives "PORTA VIA #12".
                    If m_Attivita_Piva = "16269411001" Then
                        If oRow("tipo_asporto") = "Q" Or oRow("tipo_asporto") = "R" Then
                            tNote = "MANGIA QUI #" & oRow("progressivo_giornaliero").ToString
                        ElseIf oRow("tipo_asporto") = "V" Or oRow("tipo_asporto") = "C" Then
                            tNote = "PORTA VIA #" & oRow("progressivo_giornaliero").ToString
                        End If
                    End If

                    m_card.OrderId = oRow("id_sys").ToString
                    ' The card gets the matched line rows directly, either per order or per table
                    ' depending on m_group_table.
                    m_card.OrderTableItem = rRighe

                    m_card.OrderTableId = oRow("id_tav")

                    m_card.OrderClientId = oRow("id_asp")

                    m_card.OrderType = oRow("tipo_asporto").ToString
                    m_card.OrderIndirizzo = tNote
                    m_card.OrderDelivery = tCust
                    ' The daily number is padded to four digits, so a table "T1" with number 7
                    ' gives "T1 #0007".
                    m_card.OrderReference = tCust & " #" & Format(CInt(oRow("progressivo_giornaliero").ToString), "0000")
                    m_card.OrderTime = tDataOra
                    m_card.OrderCloseComanda = True

                    ' OrderRemote follows the client guid of each order processed.
                    If oRow("ClientGuid").ToString <> String.Empty Then
                        m_card.OrderRemote = True
                    Else
                        m_card.OrderRemote = False
                    End If

                    ' A height setting of zero or less falls back to the screen height minus 80,
                    ' so a 1080-pixel screen gives 1000.
                    m_card.Width = My.Settings.KitchenMonitorCardWidth
                    If My.Settings.KitchenMonitorCardHeight > 0 Then
                        m_card.Height = My.Settings.KitchenMonitorCardHeight
                    Else
                        m_card.Height = My.Computer.Screen.Bounds.Size.Height - 80
                    End If

                    Select Case oRow("tipo_asporto").ToString
                        Case ""
                            m_card.pTop.BackColor = m_back_color_1
                        Case "R"
                            m_card.pTop.BackColor = m_back_color_2
                        Case "C"
                            m_card.pTop.BackColor = m_back_color_3
                    End Select

                    ' i counts the cards drawn, so this label shift of 20 pixels to the left
                    ' happens only on the first card.
                    If i = 1 Then m_card.lblTotQuantità.Left -= 20
                    m_card.picLogo.Visible = False

                    ' Docking with Fill makes the card cover the whole form.
                    m_card.Dock = System.Windows.Forms.DockStyle.Fill
                    SetControlDoubleBuffered(m_card)
                    Me.Controls.Add(m_card)
                End If
            End If
        Next

        oTab.Dispose()
        oTab = Nothing

        oTabRighe.Dispose()
        oTabRighe = Nothing

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs over the lines in their current order and copies the last non-empty category id, name,
    ''' subcategory id and positions into rows that have them blank. As a result, lines without an
    ''' article take over the values of the row before them, and blanks before any filled row get an
    ''' empty string or 0. The method then sorts the table and hands a new sorted table back through
    ''' the ByRef parameter.
    ''' </summary>
    Public Sub getSortDataPrint(ByRef oTable As DataTable)
        Dim numSottoCat As String = String.Empty
        Dim numCat As String = String.Empty
        Dim nomeSottocat As String = String.Empty
        Dim nomeCat As String = String.Empty
        Dim posSottoCat As String = String.Empty
        Dim posCat As String = String.Empty

        ' With this in place, any statement that raises an error is skipped and execution
        ' continues with the next one, including inside the loop.
        On Error Resume Next
        Dim dv As DataView

        For Each r As DataRow In oTable.Rows
            If r("id_cat").ToString = String.Empty Then
                r("id_cat") = numCat
            Else
                numCat = r("id_cat")
            End If

            If r("categoria").ToString = String.Empty Then
                r("categoria") = nomeCat
            Else
                nomeCat = r("categoria")
            End If

            If r("id_sca").ToString = String.Empty Then
                r("id_sca") = numSottoCat
            Else
                numSottoCat = r("id_sca")
            End If

            If r("posizioneCategoria").ToString = String.Empty Then
                r("posizioneCategoria") = Val(posSottoCat)
            Else
                posSottoCat = Val(r("posizioneCategoria"))
            End If

            If r("posizioneSottocategoria").ToString = String.Empty Then
                r("posizioneSottocategoria") = Val(posCat)
            Else
                posCat = Val(r("posizioneSottocategoria"))
            End If

            If r("posizioneArticolo").ToString = String.Empty Then
                r("posizioneArticolo") = Val(r("posizioneArticolo"))
            Else
                r("posizioneArticolo") = Val(r("posizioneArticolo"))
            End If

            ' Rows that pass this MenuGiorno test get "(M) " put in front of the article name, and
            ' in front of the print note when that note is not empty.
            If Val(r("MenuGiorno").ToString > 1) Then
                r("Articolo") = "(M) " & r("Articolo")
                If r("NoteStampa").ToString <> String.Empty Then r("NoteStampa") = "(M) " & r("NoteStampa")
            End If
        Next

        dv = New DataView(oTable)
        ' Sorts by turn, state, category position, subcategory position, article position and
        ' id_sys. ToTable builds a new table in that order, and the parameter is pointed at it.
        dv.Sort = "turno, StatoComanda, posizioneCategoria, posizioneSottoCategoria, posizioneArticolo, id_sys"
        oTable = dv.ToTable
        dv.Dispose()
    End Sub

End Class
