Imports System.Data.SqlClient

''' <summary>
''' Monthly takings report (F12 on the daily takings): the takings of each day of the chosen
''' month, printed as a PDF.
''' </summary>
Public Class frmStampaReportMensile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the year and month of this picker matter, because getTabellaMese replaces the day with
    ''' 1.
    ''' </summary>
    Friend WithEvents dtMese As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "MMMM yyyy", .ShowUpDown = True, .Location = New Point(20, 20), .Width = 200}
    Friend WithEvents btnStampa As New Button With {.Text = "STAMPA", .Location = New Point(20, 60), .Size = New Size(95, 40)}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Location = New Point(125, 60), .Size = New Size(95, 40), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Report mensile incassi"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(240, 120)
        Controls.AddRange({dtMese, btnStampa, btnChiudi})
        CancelButton = btnChiudi
    End Sub

    ''' <summary>Day, number of documents and takings of each day of the month.</summary>
    Public Function getTabellaMese(ByVal dMese As Date) As DataTable
        ' First day of the month. The range ends one day before the first of the next month, so a
        ' leap-year February runs from day 1 to day 29.
        Dim d1 As New Date(dMese.Year, dMese.Month, 1)
        Dim dt As New DataTable
        ' Training receipts (TIC) are excluded along with the same non-receipt types as the
        ' discounts list. There is one row per distinct Data value, and a day without documents
        ' has no row.
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT Data, COUNT(*) AS Documenti, SUM(Totale) AS Incasso FROM Documenti WHERE Data BETWEEN @p0 AND @p1" _
                & " AND tipoDocumento NOT IN ('PRE','VER','DIV','DEL','FAC','ODA','ODL','PRI','TIC') GROUP BY Data ORDER BY Data", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", d1)
            da.SelectCommand.Parameters.AddWithValue("@p1", d1.AddMonths(1).AddDays(-1))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        Dim dt As DataTable = getTabellaMese(dtMese.Value)
        ' The picker's text (month name and year) becomes the upper-case subtitle of the PDF.
        StampaDataTable(dt, "REPORT MENSILE INCASSI", dtMese.Text.ToUpper, "ralverix-report-mensile.pdf")
    End Sub

End Class
