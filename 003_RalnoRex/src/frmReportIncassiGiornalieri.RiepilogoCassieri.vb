' Appends a cashier summary to the takings grid, with one row per user holding the sum of that
' user's document totals, ordered from the highest sum down. Filter conditions from setSQLFilter
' are added to the query before grouping.
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Strings
Imports RalnoRex.mdlAdmin

Imports RalnoRex.mdlGestMessaggi

Partial Public Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

    Private Sub getRiepilogoCassieri()
        Dim cRs As New DataTable
        Dim cSQL As String = String.Empty
        Dim cData1 As Date
        Dim cData2 As Date

        ' Any selection past the first operator entry skips the summary.
        If cmbOperatore.SelectedIndex > 0 Then Return

        cData1 = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        cData2 = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        cSQL = "SELECT Utenti.Utente, COUNT(Documenti.Totale) AS tCount, SUM(Documenti.Totale) AS tTotali " & _
               "FROM Documenti INNER JOIN Utenti ON Documenti.id_usr = Utenti.id_sys " & _
               "WHERE Documenti.id_sys>0"
        ' setSQLFilter extends cSQL in place, so it must run before GROUP BY and ORDER BY are
        ' appended.
        setSQLFilter(cSQL, False, False, True)
        cSQL &= " GROUP BY Utenti.Utente ORDER BY SUM(Documenti.Totale) DESC"

        cRs = mdlGenerale.getDataTable(cSQL, "Table", Nothing, True)

        If cRs.Rows.Count > 0 Then

            ' The empty row separates the summary from rows already in the grid.
            dgDati.Rows.Add()

            dgDati.Rows.Add("", "", "", "", "", "", "RIEPILOGO CASSIERI")
            dgDati.Rows.Item(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = mdlWindowsUI.m_grid_group_backcolor
            dgDati.Rows.Item(dgDati.Rows.Count - 1).DefaultCellStyle.ForeColor = mdlWindowsUI.m_grid_group_forecolor

            For Each cRow As DataRow In cRs.Rows
                Dim cUtente As String = cRow("Utente").ToString.ToUpper
                ' The user name is indented three spaces under the heading, and the total is
                ' formatted as currency.
                dgDati.Rows.Add("0", "", "", "", "", "", "   " & CStr(cUtente).Trim, FormatCurrency(cRow("tTotali").ToString))
            Next


        End If

        cRs.Dispose()

        Return
    End Sub
End Class
