''' <summary>
''' Builds a filterable report of delivery ('C') and pickup ('R') orders and totals for them, and
''' lets the user print it, export it or open a single order. Every filter control (the two date
''' pickers, the paid and type combos, and the customer and number text boxes) funnels into Compila.
''' Compila rebuilds the whole query from the current control values, refills dgDati from scratch
''' and rewrites the summary label. The pay and type combos only trigger a refresh when focused.
''' This means the default indexes set in Load do not start a query by themselves. The grid cells
''' must keep the column order used by Rows.Add.
''' </summary>
Public Class frmReportAsporto

    Private nBackColorOrari As Color = Color.FromArgb(74, 141, 175)
    Private nForeColorOrari As Color = Color.FromArgb(255, 255, 255)
    Private nColor1 As Color = Color.FromArgb(74, 141, 175)
    Private nForeColor1 As Color = Color.FromArgb(255, 255, 255)
    Private nColor2 As Color = Color.FromArgb(0, 55, 80)
    ''' <summary>
    ''' Background colour applied to the icon cell of rows whose notes contain the import marker
    ''' checked in Compila.
    ''' </summary>
    Private nColor3 As Color = Color.FromArgb(148, 190, 92)
    Private m_TotaleGrid As Decimal = 0

    Private bolFirstOpen As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Static persists across activations, so the form-wide UI formatting runs only on the
        ' first Activated event and not each time the form regains focus.
        Static bFirst As Boolean = False
        If bFirst = False Then
            Call mdlWindowsUI.uiFormatForm(Me, True, False)
            bFirst = True
        End If
    End Sub

    Private Sub frmReportAsporto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setLanguage()
        ' Both pickers start on today, so the first query covers a single day.
        dtDataDal.Value = Today()
        dtDataAl.Value = Today()
        cmbTipoDocumento.SelectedIndex = 0
        cmbPagato.SelectedIndex = 0
        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If
    End Sub

    Private Sub setLanguage()
        mdlLanguage.getLanguage("key_report_statistiche_fatture_fiscali", lblTitolo.Text, "", True)
        mdlLanguage.getLanguage("key_lbl_data_dal", lblDal.Text, "", False)
        mdlLanguage.getLanguage("key_lbl_data_al", lblAl.Text, "", False)
        mdlLanguage.getLanguage("key_caption_tipo", lblTipo.Text, "", False)
        mdlLanguage.getLanguage("key_caption_pagato", lblPagato.Text, "", False)
    End Sub

    ''' <summary>
    ''' The Focused check lets only a user's choice refresh the grid; setting SelectedIndex in code,
    ''' as Load does, leaves the grid untouched.
    ''' </summary>
    Private Sub cmbPagato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPagato.SelectedIndexChanged
        If cmbPagato.Focused = True Then
            Call Compila()
        End If
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampaPDF.Click
        ' The subtitle is built from the pickers' displayed text; the eight widths are passed in
        ' the grid's column order.
        Call mdlGenerale.StampaGrid(dgDati, Me.Text, "Data dal " & dtDataDal.Text & " al " & dtDataAl.Text, New Single() {0, 8, 12, 6, 24, 10, 10, 10}, True, False, True, 0, False, False, True)
    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        Call mdlGenerale.ExportGridToExcel(Me, dgDati, "", True, True)
    End Sub

    ''' <summary>
    ''' Validating fires when focus leaves the picker, so a date change refreshes the grid on
    ''' tab-out as well as on Enter.
    ''' </summary>
    Private Sub dtData1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtDataDal.Validating
        Call Compila()
    End Sub

    Private Sub dtData2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtDataAl.Validating
        Call Compila()
    End Sub

    Private Sub dtData1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtDataDal.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Compila()
        End If
    End Sub

    Private Sub dtData2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtDataAl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Compila()
        End If
    End Sub

    Private Sub tTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        ' The timer is switched off before querying, so each enabled period causes exactly one
        ' refresh, after which the progress picture is hidden.
        tTimer.Enabled = False
        Call Compila()
        picProgress.Visible = False
    End Sub


    ''' <summary>
    ''' Runs a full query on every keystroke, including edits that empty the box and thereby remove
    ''' the filter.
    ''' </summary>
    Private Sub txtNumero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumero.TextChanged
        Call Compila()
    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        Call Compila()
    End Sub

    Private Sub Compila()

        Dim SQL As String = String.Empty
        Dim i As Integer = 0
        Dim nImporto As Decimal = 0
        Dim nRowIndex As Integer = -1
        Dim nRitiro As Decimal = 0
        Dim nConsegna As Decimal = 0
        Dim nImportoRitiro As Decimal = 0
        Dim nImportoConsegna As Decimal = 0

        Cursor = Cursors.WaitCursor
        ' The grid is emptied first, so rows never accumulate across refreshes even when the query
        ' returns nothing.
        dgDati.Rows.Clear()

        ' Order amounts are the SUM of each order's article rows, grouped per order. Because of
        ' the INNER JOIN, an order with no article rows is not listed at all. The LEFT JOIN keeps
        ' orders without a linked customer, whose name, surname and phone then come back empty.
        SQL = "SELECT Tavoli_Ordini.id_sys, " & _
                            " Tavoli_Ordini.tipo_asporto, " & _
                            "Tavoli_Ordini.stato, " & _
                            "Tavoli_Ordini.id_asp, " & _
                            "Tavoli_Ordini.data_asporto, " & _
                            "Tavoli_Ordini.progressivo_giornaliero, " & _
                            "Clienti.cognome, " & _
                            " Clienti.nome, " & _
                            "Clienti.telefono, " & _
                            "Tavoli_Ordini.note, " & _
                            "SUM(Tavoli_Ordini_Articoli.Importo) AS Importo " & _
                "FROM Tavoli_Ordini " & _
                "INNER JOIN Tavoli_Ordini_Articoli ON Tavoli_Ordini.id_sys = Tavoli_Ordini_Articoli.id_ord " & _
                "LEFT JOIN Clienti ON Tavoli_Ordini.id_asp = Clienti.id_sys " & _
                "WHERE (Tavoli_Ordini.tipo_asporto='C' OR Tavoli_Ordini.tipo_asporto='R')"

        ' The end bound is the day after dtDataAl, compared with <, so the whole last day is
        ' included. With both pickers on the same day D, the range runs from D inclusive up to D+1
        ' exclusive.
        SQL = SQL & " AND Tavoli_Ordini.Data >= '" & dtDataDal.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND Tavoli_Ordini.Data < '" & dtDataAl.Value.Date.AddDays(1).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        ' Index 0 adds no state filter. Index 1 keeps state 'A' and index 2 keeps state 'D', the
        ' state shown as paid in the grid.
        If cmbPagato.SelectedIndex = 1 Then
            SQL = SQL & " AND Tavoli_Ordini.Stato='A'"
        End If

        If cmbPagato.SelectedIndex = 2 Then
            SQL = SQL & " AND Tavoli_Ordini.Stato='D'"
        End If

        ' Index 1 narrows to pickup ('R') and index 2 to delivery ('C'); index 0 keeps both from
        ' the base WHERE clause.
        If cmbTipoDocumento.SelectedIndex = 1 Then
            SQL = SQL & "AND Tavoli_Ordini.tipo_asporto = 'R'"
        End If


        If cmbTipoDocumento.SelectedIndex = 2 Then
            SQL = SQL & "AND Tavoli_Ordini.tipo_asporto = 'C'"
        End If

        If txtCliente.Text <> String.Empty Then
            ' Single quotes are doubled so a quote typed by the user stays inside the SQL string
            ' literal; the text is matched anywhere in either surname or name.
            SQL = SQL & "AND (Clienti.Cognome LIKE '%" & txtCliente.Text.Replace("'", "''") & "%' OR Clienti.Nome LIKE '%" & txtCliente.Text.Replace("'", "''") & "%')"
        End If

        If txtNumero.Text <> String.Empty Then
            ' A leading '#' is stripped because the grid shows numbers as "#n", so the user can
            ' type the value exactly as displayed.
            SQL = SQL & "AND Tavoli_Ordini.progressivo_giornaliero ='" & txtNumero.Text.Replace("#", "").Replace("'", "''") & "'"
        End If

        SQL = SQL & " GROUP BY Tavoli_Ordini.id_sys, " & _
                            " Tavoli_Ordini.tipo_asporto, " & _
                            "Tavoli_Ordini.stato, " & _
                            "Tavoli_Ordini.id_asp, " & _
                            "Tavoli_Ordini.data_asporto, " & _
                            "Tavoli_Ordini.progressivo_giornaliero, " & _
                            "Clienti.cognome, " & _
                            " Clienti.nome, " & _
                            "Clienti.telefono, " & _
                            "Tavoli_Ordini.note"
        ' Newest pickup date comes first, and within the same date the higher id_sys comes first.
        SQL = SQL & " ORDER BY Tavoli_Ordini.Data_Asporto DESC, Tavoli_Ordini.id_sys DESC"

        Dim dt As DataTable = mdlGenerale.getDataTable(SQL, "Table", Nothing, True)
        For Each row As DataRow In dt.Rows

            Dim strTipo As String = "-"
            Dim chkPagato As Boolean = False

            If row("tipo_asporto").ToString.ToUpper = "C" Then
                strTipo = "CONSEGNA"
            End If
            If row("tipo_asporto").ToString.ToUpper = "R" Then
                strTipo = "RITIRO"
            End If

            If row("stato").ToString.ToUpper = "D" Then
                chkPagato = True
            End If

            ' Rows.Add returns the new row's index, which is kept so the icon cell of that same
            ' row can be recoloured below.
            nRowIndex = dgDati.Rows.Add( _
                My.Resources.icon_edit, _
                row("id_sys"), _
                strTipo, _
                row("data_asporto").ToString, _
                "#" & row("progressivo_giornaliero").ToString, _
                row("cognome").ToString & " " & row("nome").ToString, _
                row("telefono").ToString, _
                row("importo").ToString, _
                chkPagato _
                )

            ' Any row whose type is not exactly "R" counts as a delivery. For example, rows R 10,
            ' C 20 and R 5 give RITIRO N.2 | 15 and CONSEGNE N.1 | 20.
            If row("tipo_asporto").ToString = "R" Then
                nRitiro = nRitiro + 1
                nImportoRitiro = nImportoRitiro + row("importo").ToString
            Else
                nConsegna = nConsegna + 1
                nImportoConsegna = nImportoConsegna + row("importo").ToString
            End If

            ' The notes are upper-cased before the search, so the marker matches regardless of its
            ' case in the database.
            If row("note").ToString.ToUpper.Contains("WS IMPORT RALVERIX") Then
                dgDati.Rows(nRowIndex).Cells("icon_ordine").Style.BackColor = nColor3
            End If

            i = i + 1
            nImporto = nImporto + row("importo").ToString

        Next
        ' Continuing the example above, the totals line starts with ORDINI N.3 | 35, the count and
        ' sum of all listed rows, formatted as currency with two decimals.
        lblTotaleOrdini.Text = "ORDINI N." & i & " | " & FormatCurrency(nImporto, 2) & "  -  RITIRO N." & nRitiro & " | " & FormatCurrency(nImportoRitiro, 2) & "  -  CONSEGNE N." & nConsegna & " | " & FormatCurrency(nImportoConsegna, 2)
        dt.Dispose()

        ' Clearing the selection leaves no row highlighted after a refresh.
        dgDati.ClearSelection()
        Cursor = Cursors.Default

    End Sub

    Private Sub cmbTipoDocumento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoDocumento.SelectedIndexChanged
        If cmbTipoDocumento.Focused = True Then
            Call Compila()
        End If
    End Sub

    Private Sub dgDati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        ' The header row reports index -1 and is ignored. The order id read from the "id_ord" cell
        ' is handed to the detail form, which is shown modally and disposed once it closes.
        If e.RowIndex < 0 Then Exit Sub
        Dim f As New frmInfoComanda With {.m_id_ordine = CLng(dgDati.Item("id_ord", e.RowIndex).Value)}
        f.ShowDialog()
        f.Dispose()
    End Sub
End Class
