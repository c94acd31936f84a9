' Shows a schedule of invoice instalments for either customers or suppliers within a date range.
' Each instalment gets a grid row with its remaining amount, a paid flag and the days left until
' it falls due, and a total row closes the grid. m_Tipo picks the side. The Activated handler sets
' the defaults and fills the grid once. After that, the type combo, paid combo, reference text box
' and date pickers each call Compila, which sets the captions and hands off to one of two fill
' routines. Each fill routine builds SQL, reads it through getDataTable and rebuilds the grid
' rows. Further helpers read the checked grid rows to total them, count them, turn them into a
' line table, or mark their documents paid in the database.
Imports System.Data.SqlClient

Public Class frmContabilitaScadenziario

    ''' <summary>
    ''' "C" selects customers and "F" selects suppliers. The field is public so the form's creator
    ''' can set it before the first Activated fill; any other value leaves the grid unfilled.
    ''' </summary>
    Public m_Tipo As String = "C"
    ''' <summary>
    ''' Holds the sum of the remaining amounts from the last fill, as written by either fill
    ''' routine.
    ''' </summary>
    Private m_TotaleGrid As Decimal = 0
    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag limits the default setup and
    ''' the first query to the first activation.
    ''' </summary>
    Private bolFirstOpen As Boolean = False

    Private Sub frmContabilitaScadenziario_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Setting the combo indexes here raises their SelectedIndexChanged events, but those
        ' handlers act only when the combo has focus, so Compila runs once, explicitly, at the
        ' end.
        If bolFirstOpen = False Then
            uiFormatForm(Me, True, False)

            ' The default range is the first to the last day of the current year.
            dtData1.Value = New Date(Today.Year, 1, 1)
            dtData2.Value = New Date(Today.Year, 12, 31)

            cmbTipoScadenziario.SelectedIndex = 0
            cmbPagato.SelectedIndex = 0

            Me.Compila()
        End If

        bolFirstOpen = True

    End Sub

    ''' <summary>
    ''' Load runs before the first Activated, so the translated captions set here are later
    ''' overwritten for the title and reference label by the fixed texts in Compila.
    ''' </summary>
    Private Sub frmContabilitaScadenziario_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        setLanguage()
        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If

    End Sub

    ''' <summary>
    ''' Grid headers are looked up by column name, so renaming a grid column in the designer breaks
    ''' these lines.
    ''' </summary>
    Private Sub setLanguage()

        getLanguage("key_report_pagamenti_sospesi", lblTitolo.Text, "", True)
        getLanguage("key_caption_data_dal", lblDal.Text, "", False)
        getLanguage("key_caption_data_al", lblAl.Text, "", False)
        getLanguage("key_caption_cliente", lblRiferimento.Text, "", False)
        getLanguage("key_caption_tipo", lblTipo.Text, "", False)

        getLanguage("key_column_tipo_documento", dgDati.Columns("TipoDocumento").HeaderText, "Tipo Documento", False)
        getLanguage("key_column_data", dgDati.Columns("Data").HeaderText, "Data", False)
        getLanguage("key_column_numero", dgDati.Columns("Numero").HeaderText, "Numero", False)
        getLanguage("key_column_totale", dgDati.Columns("Totale").HeaderText, "Totale", False)
        getLanguage("key_column_pagato", dgDati.Columns("Pagato").HeaderText, "Pagato", False)

    End Sub

    ''' <summary>
    ''' The caption checks compare m_Tipo case-sensitively, but the dispatch below uses ToUpper. A
    ''' lowercase "c" therefore fills the customer grid without updating the captions.
    ''' </summary>
    Private Sub Compila()

        If m_Tipo = "C" Then
            lblTitolo.Text = "RalveRix - Scadenziario Clienti"
            ' Setting the index raises the combo's change event, which does nothing here because
            ' the combo is not focused; otherwise it would call Compila again.
            cmbTipoScadenziario.SelectedIndex = 0
            lblRiferimento.Text = "Cliente"
            dgDati.Columns("Riferimento").HeaderText = "Cliente"
        End If
        If m_Tipo = "F" Then
            lblTitolo.Text = "RalveRix - Scadenziario Fornitori"
            cmbTipoScadenziario.SelectedIndex = 1
            lblRiferimento.Text = "Fornitore"
            dgDati.Columns("Riferimento").HeaderText = "Fornitore"
        End If

        If m_Tipo.ToUpper = "C" Then
            CompilaScadenziarioClienti()
        End If
        If m_Tipo.ToUpper = "F" Then
            CompilaScadenziarioFornitori()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid with customer instalments from sales invoices and sales credit notes
    ''' (tab_rif FATVEN/NCVVEN) whose due date lies in the selected range, ordered by due date.
    ''' </summary>
    Private Sub CompilaScadenziarioClienti()


        Dim m_data As New DataTable
        Dim m_select As String = String.Empty
        Dim m_dal As Date
        Dim m_al As Date
        Dim m_Totale_Document As Decimal = 0

        Dim m_pagato As String = String.Empty

        Me.Cursor = Cursors.WaitCursor


        ' Round-tripping through ShortDate drops the time of day. The dates then go into the SQL
        ' text as yyyyMMdd strings, and BETWEEN includes both ends.
        m_dal = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        m_al = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        m_select = "SELECT scadenziario.id_sys, " _
            & "scadenziario.id_rif, " _
            & "scadenziario.data AS [Data Scadenza], " _
            & "scadenziario.rata AS [N° Rata], " _
            & " Documenti.id_cli, " _
            & "(Clienti.Cognome + ' ' + Clienti.Nome) AS Cliente, " _
            & "Documenti.data AS [Data Fattura], " _
            & "Documenti.numero AS [N° Fattura], " _
            & " scadenziario.importo AS [Importo Rata], " _
            & "scadenziario.importoPagato, " _
            & "scadenziario.Note AS [Note Pagamento], " _
            & "scadenziario.Pagato, " _
            & "Tipo_Pagamenti.Descrizione AS Pagamento, " _
            & "Documenti.tipoDocumento " _
            & " FROM scadenziario, Documenti, clienti, Tipo_Pagamenti " _
            & " WHERE scadenziario.id_rif=Documenti.id_sys AND (scadenziario.tab_rif='FATVEN' OR scadenziario.tab_rif='NCVVEN') " _
            & " AND Documenti.id_cli=clienti.id_sys AND Documenti.tipoPagamento=Tipo_Pagamenti.Codice " _
            & " AND scadenziario.data BETWEEN '" & m_dal.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & m_al.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        ' Index 0 keeps instalments with an unpaid remainder and index 1 keeps only fully paid
        ' ones. Any other index adds no condition, so all instalments are shown.
        If cmbPagato.SelectedIndex = 0 Then
            m_select = m_select & " AND (scadenziario.importo - scadenziario.ImportoPagato) <> 0 "
        End If
        If cmbPagato.SelectedIndex = 1 Then
            m_select = m_select & " AND (scadenziario.importo - scadenziario.ImportoPagato) = 0 "
        End If

        ' Matches the text anywhere in the surname or the first name. Doubling single quotes keeps
        ' a name such as D'Amico from ending the SQL literal.
        If txtRiferimento.Text <> String.Empty Then
            m_select = m_select & "AND (Clienti.Cognome LIKE '%" & txtRiferimento.Text.Replace("'", "''") & "%' OR Clienti.Nome LIKE '%" & txtRiferimento.Text.Replace("'", "''") & "%')"
        End If

        m_select = m_select & " ORDER BY scadenziario.data"

        m_data = getDataTable(m_select, "Table", Nothing, True)

        dgDati.Rows.Clear()

        For Each m_row As DataRow In m_data.Rows
            ' When Pagato is null the full instalment amount is kept and added to the total.
            ' Otherwise the amount becomes the remainder: for example, importo 500 and
            ' ImportoPagato 200 give 300 and "No", while 500 and 500 give 0 and "Si".
            If m_row("Pagato").ToString = String.Empty Then
                m_pagato = "No"
            Else
                m_row("Importo Rata") = m_row("Importo Rata") - m_row("ImportoPagato")
                If CDec(m_row("Importo Rata")) = 0 Then
                    m_pagato = "Si"
                Else
                    m_pagato = "No"
                End If
            End If

            ' Counts days from today to the due date, so a date ten days past gives -10 and a date
            ' due tomorrow gives 1.
            Dim days As Long = DateDiff(DateInterval.Day, Today, CDate(m_row("Data Scadenza")))

            ' The value order must match the grid's column order. Position 0 is left Nothing for
            ' the image column and position 1 pre-checks the row.
            dgDati.Rows.Add(Nothing, True, m_row("id_sys"), getDescrizionePagamento(m_row("tipoDocumento")), m_row("Data Fattura"), m_row("Data Scadenza"), m_row("N° Fattura").ToString(), _
                            m_row("id_cli"), m_row("Cliente").ToString.ToUpper, m_row("Pagamento"), FormatCurrency(m_row("Importo Rata"), 2), m_pagato, days)
            m_Totale_Document += m_row("Importo Rata")

        Next

        ' This is the sum of the amounts shown, after any remainder adjustment above.
        m_TotaleGrid = m_Totale_Document

        ' Adds an empty spacer row and then the total row, so the last two grid rows are always
        ' the spacer and the total. The total row's checkbox is False, which keeps it out of the
        ' selection helpers.
        dgDati.Rows.Add()
        dgDati.Rows.Add(Nothing, False, "", "", "", "", "", "", "TOTALE CREDITO CLIENTI", "", FormatCurrency(m_Totale_Document, 2))
        ' The image cells of the spacer and total rows get a blank one-pixel bitmap instead of the
        ' value they were added with.
        dgDati.Item(0, dgDati.RowCount - 2).Value = New Bitmap(1, 1)
        dgDati.Item(0, dgDati.RowCount - 1).Value = New Bitmap(1, 1)

        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor
        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.Font = New Font("Verdana", 10, FontStyle.Bold)

        m_data.Dispose()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Does the same as the customer routine for purchase invoices and purchase credit notes
    ''' (tab_rif FATACQ/NCAACQ) joined to suppliers. The reference filter matches the company name
    ''' only.
    ''' </summary>
    Private Sub CompilaScadenziarioFornitori()

        Dim m_data As New DataTable
        Dim m_select As String = String.Empty
        Dim m_dal As Date
        Dim m_al As Date
        Dim m_Totale_Document As Decimal = 0

        Dim m_pagato As String = String.Empty

        Me.Cursor = Cursors.WaitCursor

        m_dal = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        m_al = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        m_select = "SELECT scadenziario.id_sys, " _
            & "scadenziario.id_rif, " _
            & "scadenziario.data AS [Data Scadenza], " _
            & "scadenziario.rata AS [N° Rata], " _
            & " fornitori.RagioneSociale AS Fornitore, " _
            & "Documenti.data AS [Data Fattura], " _
            & "Documenti.Protocollo, " _
            & "Documenti.Note, " _
            & "Documenti.numero AS [N° Fattura], " _
            & " scadenziario.importo AS [Importo Rata], " _
            & "scadenziario.ImportoPagato, " _
            & "scadenziario.Note AS [Note Pagamento], " _
            & "scadenziario.Pagato, " _
            & "Tipo_Pagamenti.Descrizione AS Pagamento, " _
            & "Documenti.id_for, " _
            & "Documenti.tipoDocumento " _
            & " FROM scadenziario, Documenti, fornitori, Tipo_Pagamenti" _
            & " WHERE scadenziario.id_rif=Documenti.id_sys AND (scadenziario.tab_rif='FATACQ' OR scadenziario.tab_rif='NCAACQ')" _
            & " AND Documenti.id_for=fornitori.id_sys AND Documenti.tipoPagamento=Tipo_Pagamenti.Codice " _
            & " AND scadenziario.data BETWEEN '" & m_dal.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & m_al.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        If cmbPagato.SelectedIndex = 0 Then
            m_select = m_select & " AND (scadenziario.importo - scadenziario.ImportoPagato) <> 0 "
        End If
        If cmbPagato.SelectedIndex = 1 Then
            m_select = m_select & " AND (scadenziario.importo - scadenziario.ImportoPagato) = 0 "
        End If

        If txtRiferimento.Text <> String.Empty Then
            m_select = m_select & " AND fornitori.RagioneSociale LIKE '%" & txtRiferimento.Text.Replace("'", "''") & "%'"
        End If

        m_select = m_select & " ORDER BY scadenziario.data"

        m_data = getDataTable(m_select, "Table", Nothing, True)

        dgDati.Rows.Clear()

        For Each m_row As DataRow In m_data.Rows

            ' The same remainder rule as for customers: a null Pagato keeps the full amount and
            ' marks the row "No".
            If m_row("pagato").ToString = String.Empty Then
                m_pagato = "No"
            Else
                m_row("Importo Rata") = m_row("Importo Rata") - m_row("ImportoPagato")
                If CDec(m_row("Importo Rata")) = 0 Then
                    m_pagato = "Si"
                Else
                    m_pagato = "No"
                End If
            End If

            Dim days As Long = DateDiff(DateInterval.Day, Today, CDate(m_row("Data Scadenza")))

            ' In the column used for the invoice number on the customer side, this grid puts the
            ' document's Note text.
            dgDati.Rows.Add(Nothing, True, m_row("id_sys"), getDescrizionePagamento(m_row("tipoDocumento")), m_row("Data Fattura"), m_row("Data Scadenza"), m_row("Note").ToString, _
                            m_row("id_for"), m_row("Fornitore").ToString.ToUpper, m_row("Pagamento"), FormatCurrency(m_row("Importo Rata"), 2), m_pagato, days)

            m_Totale_Document += m_row("Importo Rata")

        Next

        m_TotaleGrid = m_Totale_Document

        dgDati.Rows.Add()
        dgDati.Rows.Add(Nothing, False, "", "", "", "", "", "", "TOTALE DEBITO FORNITORI", "", FormatCurrency(m_Totale_Document, 2))
        dgDati.Item(0, dgDati.RowCount - 2).Value = New Bitmap(1, 1)
        dgDati.Item(0, dgDati.RowCount - 1).Value = New Bitmap(1, 1)

        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor
        dgDati.Rows(dgDati.RowCount - 1).DefaultCellStyle.Font = New Font("Verdana", 10, FontStyle.Bold)

        m_data.Dispose()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The Focused check limits the reaction to user choices. Programmatic index changes made by
    ''' Activated and Compila are ignored, which prevents re-entrant refills.
    ''' </summary>
    Private Sub cmbTipoDocumento_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbTipoScadenziario.SelectedIndexChanged
        If cmbTipoScadenziario.Focused = True Then
            If cmbTipoScadenziario.SelectedIndex = 0 Then m_Tipo = "C"
            If cmbTipoScadenziario.SelectedIndex = 1 Then m_Tipo = "F"
            Me.Compila()
        End If
    End Sub

    ''' <summary>
    ''' Guarded like the type combo, so only a user change of the paid filter triggers a refill.
    ''' </summary>
    Private Sub cmbSospesi_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbPagato.SelectedIndexChanged
        If cmbPagato.Focused = True Then
            Me.Compila()
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a ten-column line table from the checked grid rows whose id_doc is numeric. In
    ''' summary mode, or when the activity name contains the fixed marker, each document gives a
    ''' header line with zero price and amount followed by its detail lines from documenti_item.
    ''' Otherwise each document gives one line whose price and amount equal its Totale.
    ''' </summary>
    Private Function getDocumentiSelezionati(Optional ByVal m_sconto As Long = 0, Optional ByVal m_iva As Long = 0, Optional bolRiepilogo As Boolean = False) As DataTable

        Dim m_data As DataTable
        Dim m_Total_document As Decimal = 0
        Dim m_descrizione As String = String.Empty

        m_data = New DataTable
        m_data.Columns.Add("id_doc")
        m_data.Columns.Add("Card")
        m_data.Columns.Add("Data")
        m_data.Columns.Add("Numero")
        m_data.Columns.Add("Totale")

        m_data.Columns.Add("id_art")
        m_data.Columns.Add("articolo")
        m_data.Columns.Add("quantita")
        m_data.Columns.Add("prezzo")
        m_data.Columns.Add("importo")

        For Each row As DataGridViewRow In dgDati.Rows

            If Not row.Cells.Item("id_doc").Value Is Nothing AndAlso IsNumeric(row.Cells.Item("id_doc").Value) AndAlso row.Cells.Item("chkSeleziona").Value = True Then

                If bolRiepilogo = True Or m_Attivita_Nome.ToUpper.Contains("TRATTORIA MODELLO") Then
                    m_descrizione = "#DDT. N." & row.Cells("Numero").Value & " del " & FormatDateTime(row.Cells("Data").Value, DateFormat.ShortDate)

                    Call m_data.Rows.Add(row.Cells("id_doc").Value, _
                                         row.Cells("IdCliente").Value, _
                                         FormatDateTime(CDate(row.Cells.Item("Data").Value), DateFormat.ShortDate), _
                                         row.Cells.Item("Numero").Value, _
                                         row.Cells.Item("Totale").Value, _
                                         "0", m_descrizione, "1", 0, 0)
                Else

                    m_descrizione = "#DOC. N." & row.Cells("Numero").Value & " del " & FormatDateTime(row.Cells("Data").Value, DateFormat.ShortDate)

                    Call m_data.Rows.Add(row.Cells("id_doc").Value, _
                                         row.Cells("IdCliente").Value, _
                                         FormatDateTime(CDate(row.Cells.Item("Data").Value), DateFormat.ShortDate), _
                                         row.Cells.Item("Numero").Value, _
                                         row.Cells.Item("Totale").Value, _
                                         "0", m_descrizione, "1", row.Cells.Item("Totale").Value, row.Cells.Item("Totale").Value)

                End If

                ' The running total counts each selected document's Totale once, whatever the
                ' mode, and is the base for the commission and VAT rows.
                m_Total_document += row.Cells("Totale").Value

                If bolRiepilogo = True Or m_Attivita_Nome.ToUpper.Contains("TRATTORIA MODELLO") Then

                    ' Leggo i dettagli della ricevuta
                    Dim m_detail As DataTable = getDataTable("SELECT *  FROM documenti_item WHERE id_rif=" & Val(row.Cells("id_doc").Value), "Table", Nothing, True)

                    For Each m_row_detail As DataRow In m_detail.Rows
                        Call m_data.Rows.Add(row.Cells("id_doc").Value, row.Cells("IdCliente").Value, FormatDateTime(CDate(row.Cells.Item("Data").Value), DateFormat.ShortDate), row.Cells.Item("Numero").Value, row.Cells.Item("Totale").Value, _
                                             m_row_detail("id_art"), m_row_detail("articolo"), m_row_detail("quantita"), m_row_detail("prezzo"), m_row_detail("importo"))
                    Next
                End If

            End If

        Next

        ' These rows fill only the first five columns, so the label lands in Numero and the
        ' negative amount in Totale. With a total of 1000 and m_sconto 10, the commission row is
        ' -100.
        If m_sconto > 0 Then
            Call m_data.Rows.Add(0, 0, 0, "PROVVIGIONE CLIENTE " & m_sconto & "%", -CDbl(FormatNumber(m_Total_document * m_sconto / 100, 2)))
        End If
        If m_iva > 0 Then
            ' VAT is taken on the commission, not on the total. With a total of 1000, m_sconto 10
            ' and m_iva 22, the row is -(1000*10/100)*22/100 = -22. With m_sconto 0 the row
            ' carries zero.
            Call m_data.Rows.Add(0, 0, 0, "IVA CLIENTE " & m_iva & "%", -CDbl(FormatNumber((m_Total_document * m_sconto / 100) * m_iva / 100, 2)))
        End If

        Return m_data

    End Function

    ''' <summary>
    ''' For each checked grid row with a positive id_doc, sets Pagato and the receipt GUID on the
    ''' matching Documenti record. When nSconto is above zero, it also recalculates that document's
    ''' total through UpdateTotaleDocumento.
    ''' </summary>
    Private Sub AggiornaStatoRicevute(ByVal sGuid As String, ByVal nSconto As Decimal)

        Dim m_data As DataTable
        Dim m_command As SqlCommand = New SqlCommand
        Dim m_clsDB As New clsSqlDB
        Dim m_indice As Integer = 0
        Dim m_id_doc As Long = 0
        Dim m_check As Boolean = False

        ' Errors are skipped row by row. sqlUpdate and UpdateTotaleDocumento each show a message
        ' for an update that fails, and the loop goes on with the next document.
        On Error Resume Next

        For m_indice = 0 To dgDati.RowCount - 1

            m_id_doc = dgDati.Item("id_doc", m_indice).Value
            m_check = dgDati.Item("chkSeleziona", m_indice).Value

            If m_id_doc > 0 And m_check = True Then

                ' A fresh clsSqlDB per row keeps the fields and where-clause of one update from
                ' carrying over into the next.
                m_clsDB = New clsSqlDB
                m_clsDB.sqlConnection = connDB
                m_clsDB.sqlTable = "Documenti"
                m_clsDB.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
                m_clsDB.sqlSetField("GuidRicevutaFiscale", sGuid, clsSqlDB.sqlTipoDati.Testo)
                m_clsDB.sqlSetWhere("id_sys", dgDati.Item("id_doc", m_indice).Value, clsSqlDB.sqlTipoDati.Numerico)
                m_clsDB.sqlUpdate(False)

                If nSconto > 0 Then
                    UpdateTotaleDocumento(dgDati.Item("id_doc", m_indice).Value, nSconto)
                End If

            End If

        Next

        m_clsDB = Nothing

    End Sub

    Private Sub dgDati_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick

        ' Non si può modificare la Lista 
        Exit Sub

    End Sub

    Private Sub btnExportExcel_Click(sender As Object, e As System.EventArgs) Handles btnExportExcel.Click

    End Sub

    ''' <summary>
    ''' Refills the grid once the start date is left with a valid value.
    ''' </summary>
    Private Sub dtData1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData1.Validating

        If Not e.Cancel Then
            Me.Compila()
        End If

    End Sub

    Private Sub dtData2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtData2.Validating

        If Not e.Cancel Then

            ' A range that ends before it starts is turned into a single day. For example, start
            ' 10 March and end 5 March make the start 5 March before the refill.
            If dtData2.Value < dtData1.Value Then dtData1.Value = dtData2.Value
            Me.Compila()

        End If

    End Sub

    ''' <summary>
    ''' Uses the same selection test as getDocumentiSelezionati, so spacer rows without a numeric
    ''' id_doc and unchecked rows add nothing to the sum.
    ''' </summary>
    Private Function getTotaleSelezionati() As Decimal

        Dim m_Importo As Decimal = 0

        For Each row As DataGridViewRow In dgDati.Rows
            If Not row.Cells("id_doc").Value Is Nothing AndAlso IsNumeric(row.Cells("id_doc").Value) AndAlso row.Cells("chkSeleziona").Value = True Then
                m_Importo += row.Cells("Totale").Value
            End If
        Next
        Return m_Importo

    End Function


    ''' <summary>
    ''' Applies the same selection test as getTotaleSelezionati, so the two results describe the
    ''' same set of rows.
    ''' </summary>
    Private Function getCountSelezionati() As Decimal

        Dim m_count As Decimal = 0

        For Each row As DataGridViewRow In dgDati.Rows
            If Not row.Cells("id_doc").Value Is Nothing AndAlso IsNumeric(row.Cells("id_doc").Value) AndAlso row.Cells("chkSeleziona").Value = True Then
                m_count = m_count + 1
            End If
        Next

        Return m_count

    End Function

    ''' <summary>
    ''' Runs a new query on every keystroke, including the one that empties the box; an empty box
    ''' removes the name filter.
    ''' </summary>
    Private Sub txtRiferimento_TextChanged(sender As Object, e As System.EventArgs) Handles txtRiferimento.TextChanged
        Me.Compila()
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As System.EventArgs) Handles btnStampa.Click
        ' The printout's subtitle is built from the date pickers' displayed text, so it shows the
        ' range in the current display format.
        Call StampaGrid(dgDati, lblTitolo.Text, "Data dal " & dtData1.Text & " al " & dtData2.Text, New Single() {14, 10, 10, 10, 34, 8, 8, 8}, True, True, True, 0, False, False, True)
    End Sub

    Private Sub btnExport_Click(sender As Object, e As System.EventArgs) Handles btnExport.Click
        ' Exports the grid as it is shown, spacer and total rows included.
        Call ExportGridToExcel(Me, dgDati, "", True, True)
    End Sub

End Class
