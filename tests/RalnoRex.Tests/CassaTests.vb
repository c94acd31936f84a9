Imports System.Reflection
Imports System.Windows.Forms
Imports RalnoRex

<Collection("SqlServer")>
Public Class CassaTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Returns the first cell of the first row as text, or "" when the query gives no rows.
    ''' </summary>
    Private Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Sub Esegui(sSQL As String)
        ' Runs a statement through mdlGenerale's ExecuteQuery.
        Chiama("mdlGenerale", "ExecuteQuery", sSQL, False, Nothing)
    End Sub

    ''' <summary>
    ''' A fiscal receipt is due for rows with an amount; with the non-fiscal department set, rows of
    ''' department 0 alone make none but a non-fiscal ticket.
    ''' </summary>
    <Fact>
    Public Sub ScontrinoFiscaleSoloPerRigheDeiRepartiFiscali()
        Dim dg As New DataGridView
        dg.Columns.Add("Importo", "Importo")
        dg.Columns.Add("RepartoFiscale", "RepartoFiscale")
        ' A row with a zero amount alone makes no fiscal receipt, even in fiscal department 1.
        dg.Rows.Add("0,00", "1")
        Assert.False(Chiama("mdlGenerale", "ControllaStampaScontrino", dg))
        dg.Rows.Add("5,00", "0")
        ' The current value is kept so the Finally block can restore it for later tests.
        Dim sNonFiscale As Object = Leggi("m_StampaRepartoNonFiscale")
        Try
            Imposta("m_StampaRepartoNonFiscale", "1")
            ' With the non-fiscal department set to "1", the 5,00 row of department 0 asks for a
            ' non-fiscal ticket only. With "0" the same row asks for a fiscal receipt.
            Assert.False(Chiama("mdlGenerale", "ControllaStampaScontrino", dg))
            Assert.True(Chiama("mdlGenerale", "ControllaStampaScontrinoNonFiscale", dg))
            Imposta("m_StampaRepartoNonFiscale", "0")
            Assert.True(Chiama("mdlGenerale", "ControllaStampaScontrino", dg))
        Finally
            Imposta("m_StampaRepartoNonFiscale", sNonFiscale)
        End Try
    End Sub
End Class
