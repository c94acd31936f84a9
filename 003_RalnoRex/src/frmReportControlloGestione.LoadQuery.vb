' Builds a management-control report form over a date range, which defaults to the current
' calendar month when the form loads. Compila fills the revenue grid from documents with a
' cash-closing date, grouped per closing day, and fills the cost grid from purchase documents
' dated in the range. The running totals from those grids are written into labels. Compila then
' reads those labels back to show a profit or loss banner. setSQLFilter supplies the shared WHERE
' conditions for the revenue query.
Imports System.Math
Imports System.Drawing.Image
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports ScPrinter

Partial Public Class frmReportControlloGestione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set after the first activation so that the formatting in frm_Activated runs once, even
    ''' though Activated fires every time the form regains focus.
    ''' </summary>
    Private bolFirst As Boolean = False

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If bolFirst = False Then

            uiFormatForm(Me, True, False)
            bolFirst = True

        End If

    End Sub

    Private Sub frmReportControlloGestione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        setLanguage()

        ' Takes the first day of this month, adds one month and then subtracts one day, so the end
        ' date is the month's last day whatever its length (day 30 in a 30-day month).
        txtDataDal.Value = New Date(Today.Year, Today.Month, 1)
        txtDataAl.Value = txtDataDal.Value.AddMonths(1)
        txtDataAl.Value = txtDataAl.Value.AddDays(-1)

        lblLog.Text = String.Empty

        OpenConnection(True, False)

    End Sub

    Private Sub setLanguage()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "Query"


    ''' <summary>
    ''' The revenue, food-cost and cost labels must already be filled by CompilaFatturato and
    ''' CompilaFattureAcquisti before the comparison reads them. When revenue only equals costs, the
    ''' loss branch is taken and shows zero.
    ''' </summary>
    Private Sub Compila()

        CompilaFatturato()

        CompilaFatturatoReparti()

        CompilaFatturatoCentroCosti()

        CompilaArticoliVenduti()

        CompilaFattureAcquisti()

        CompilaCostiReparti()

        CompilaCostiFornitore()

        CompilaCostiProdotti()

        If CDec(lblFatturato.Text) > CDec(lblCostiAziendali.Text) + CDec(lblFoodCost.Text) Then

            lblRisultato.BackColor = Color.Green
            lblRisultato.Text = "UTILE DI ESERCIZIO"
            lblRisultatoValue.Text = "€ " & FormatNumber(CDec(lblFatturato.Text) - CDec(lblCostiAziendali.Text) - CDec(lblFoodCost.Text), 2)

        Else

            lblRisultato.BackColor = Color.FromArgb(192, 0, 0)
            lblRisultato.Text = "PERDITA DI ESERCIZIO"
            lblRisultatoValue.Text = "€ " & FormatNumber(CDec(lblFatturato.Text) - CDec(lblCostiAziendali.Text) - CDec(lblFoodCost.Text), 2)

        End If

    End Sub

    ''' <summary>
    ''' Appends conditions to strSQL in place, so the query must already end in a WHERE clause.
    ''' Dates are sent as invariant yyyyMMdd strings so the text does not depend on the user's
    ''' regional settings. Passing bolEscludiFiltroSopesi skips the FAT/GuidRicevutaFiscale test
    ''' entirely, and bolEscludiDate drops only the range test.
    ''' </summary>
    Private Sub setSQLFilter(ByRef strSQL As String, Optional bolSoloPagamentiSospesi As Boolean = False, Optional bolEscludiDivisioneConti As Boolean = True, Optional bolEscludiDate As Boolean = False, Optional bolEscludiFiltroSopesi As Boolean = False)

        Dim dataDal As Date = FormatDateTime(txtDataDal.Value, DateFormat.ShortDate)
        Dim dataAl As Date = FormatDateTime(txtDataAl.Value, DateFormat.ShortDate)

        strSQL = strSQL & " AND Documenti.ChiusuraCassaData IS NOT NULL"

        If bolEscludiDate = False Then

            strSQL = strSQL & " AND Documenti.ChiusuraCassaData BETWEEN '" & dataDal.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dataAl.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        End If

        strSQL = strSQL & " AND Documenti.tipoDocumento<>'DEL'"

        strSQL = strSQL & " AND Documenti.tipoDocumento<>'FAC'"

        strSQL = strSQL & " AND Documenti.Note<>'NOCONTAB'"

        If bolEscludiDivisioneConti = True Then

            strSQL = strSQL & " AND Documenti.tipoDocumento<>'DIV'"

        End If

        If bolEscludiFiltroSopesi = False Then

            If bolSoloPagamentiSospesi = False Then

                strSQL = strSQL & "AND NOT (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"

            Else

                strSQL = strSQL & "AND (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"

            End If

        End If

    End Sub

#Region "FATTURATO"

    Private Sub CompilaFatturato()

        Dim tot As Decimal = 0

        Dim MySQL As String = "SELECT ChiusuraCassaData AS data, COUNT(id_sys) AS conteggio, SUM(Totale) AS totale FROM Documenti WHERE id_sys>0 "


        ' Passing True as the last argument includes documents whether or not they have a
        ' GuidRicevutaFiscale, while DIV documents stay excluded by default.
        setSQLFilter(MySQL, , , , True)

        MySQL = MySQL & " GROUP BY ChiusuraCassaData"

        MySQL = MySQL & " ORDER BY ChiusuraCassaData DESC"

        Dim dt As System.Data.DataTable = getDataTable(MySQL, "Table", Nothing, True)

        dgFatturatoPos.Rows.Clear()

        For Each dr As System.Data.DataRow In dt.Rows

            dgFatturatoPos.Rows.Add(CDate(dr("data")).ToShortDateString, "NUMERO DOCUMENTI " & dr("conteggio").ToString.ToUpper, FormatCurrency(dr("totale"), 2))

            tot = tot + dr("totale")

        Next

        dt.Dispose()

        lblFatturato.Text = "€ " & FormatNumber(tot, 2)

        ' Food cost is a fixed 27.8 percent of revenue, so a revenue of 1000 gives 278.00.
        lblFoodCost.Text = "€ " & FormatNumber(tot * 27.8 / 100, 2)

        dgFatturatoPos.ClearSelection()
        dgFatturatoPos.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)

        Me.Refresh()

    End Sub

#End Region

#Region "COSTI"

    ''' <summary>
    ''' Filters on Documenti.Data rather than on the cash-closing date and does not call
    ''' setSQLFilter, so no document-type exclusions apply here. The inner join drops documents with
    ''' no matching supplier.
    ''' </summary>
    Private Sub CompilaFattureAcquisti()

        Dim tot As Decimal = 0

        Dim dataDal As Date = FormatDateTime(txtDataDal.Value, DateFormat.ShortDate)
        Dim dataAl As Date = FormatDateTime(txtDataAl.Value, DateFormat.ShortDate)

        Dim MySQL As String = "SELECT Documenti.id_sys, Documenti.data, Documenti.id_for, Fornitori.RagioneSociale, Documenti.totale FROM Documenti INNER JOIN Fornitori ON Documenti.id_for=Fornitori.id_sys"

        MySQL = MySQL & " WHERE Documenti.Data BETWEEN '" & txtDataDal.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & txtDataAl.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"

        MySQL = MySQL & " ORDER BY Data DESC, id_sys DESC"

        Dim dt As System.Data.DataTable = getDataTable(MySQL, "Table", Nothing, True)

        dgCostiPos.Rows.Clear()

        For Each dr As System.Data.DataRow In dt.Rows

            dgCostiPos.Rows.Add(dr("id_sys"), CDate(dr("data")).ToShortDateString, dr("RagioneSociale").ToString.ToUpper, FormatCurrency(dr("totale"), 2))

            tot = tot + dr("totale")

        Next

        dt.Dispose()

        ' This total is the cost figure that Compila subtracts, together with food cost, from
        ' revenue.
        lblCostiAziendali.Text = "€ " & FormatNumber(tot, 2)

        dgCostiPos.ClearSelection()
        dgCostiPos.DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9, FontStyle.Regular)

        Me.Refresh()

    End Sub

#End Region


#End Region

End Class
