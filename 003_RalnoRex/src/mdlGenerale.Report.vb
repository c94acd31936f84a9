Imports System.Data.SqlClient

Partial Module mdlGenerale

    ''' <summary>
    ''' Users in the combo (text Utente, value id_sys), with "TUTTI" (value 0) first when
    ''' bolTutti; bolAmministratori False leaves out the administrators (tipo A).
    ''' </summary>
    Public Sub CompilaUtenti(ByVal cmb As ComboBox, Optional ByVal bolTutti As Boolean = True, Optional ByVal bolAmministratori As Boolean = True)
        Dim sSQL As String = "SELECT id_sys, Utente FROM Utenti"
        If Not bolAmministratori Then sSQL &= " WHERE NOT tipo='A'"
        Dim dt As DataTable = getDataTable(sSQL & " ORDER BY Utente", "Table", Nothing, True)
        If bolTutti Then
            Dim r As DataRow = dt.NewRow
            r("id_sys") = 0
            r("Utente") = "TUTTI"
            dt.Rows.InsertAt(r, 0)
        End If
        cmb.DisplayMember = "Utente"
        cmb.ValueMember = "id_sys"
        cmb.DataSource = dt
    End Sub

    ''' <summary>The tills: "Tutte" then Cassa1..Cassa6, the item index being the till id.</summary>
    Public Sub CompilaComboCassa(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.Add("Tutte")
        For n As Integer = 1 To 6
            cmb.Items.Add("Cassa" & n)
        Next
    End Sub

    ''' <summary>The date (dd/MM/yyyy) of fiscal closing nNumero, or empty.</summary>
    Public Function getDataChiusura(ByVal nNumero As Integer) As String
        Dim dt As DataTable = getDataTableParametri("SELECT ChiusuraCassaData FROM Documenti WHERE ChiusuraCassa=@p0 AND ChiusuraCassaData IS NOT NULL ORDER BY ChiusuraCassaData DESC", nNumero)
        If dt.Rows.Count = 0 Then Return String.Empty
        Return CDate(dt.Rows(0)(0)).ToShortDateString
    End Function

    ''' <summary>The number of the fiscal closing made on sData, or 0.</summary>
    Public Function getNumeroChiusura(ByVal sData As String) As Long
        Dim dt As DataTable = getDataTableParametri("SELECT ChiusuraCassa FROM Documenti WHERE ChiusuraCassaData=@p0 AND ChiusuraCassa>0 ORDER BY ChiusuraCassa DESC", CDate(sData).Date)
        If dt.Rows.Count = 0 Then Return 0
        Return CLng(dt.Rows(0)(0))
    End Function

    ''' <summary>
    ''' The documents of the days d1-d2 without a fiscal number (Numero 0, "NF" in the takings),
    ''' of one user when nIdUtente > 0; withdrawals, deposits, split bills and, out of training,
    ''' training receipts are not takings.
    ''' </summary>
    Private Function getFiltroNonFiscale(ByVal nIdUtente As Object, ByVal bolTraining As Boolean) As String
        Dim sFiltro As String = " FROM Documenti WHERE Numero=0 AND Data BETWEEN @p0 AND @p1 AND tipoDocumento NOT IN ('PRE','VER','DIV','DEL','FAC','ODA','ODL','PRI')"
        If Not bolTraining Then sFiltro &= " AND tipoDocumento<>'TIC'"
        If Val(If(nIdUtente, 0).ToString) > 0 Then sFiltro &= " AND id_usr=" & CLng(Val(nIdUtente.ToString))
        Return sFiltro
    End Function

    Public Function getTotaleNonFiscale(ByVal oConn As SqlConnection, ByVal d1 As Date, ByVal d2 As Date, ByVal nIdUtente As Object, ByVal bolTraining As Boolean) As Decimal
        Dim dt As DataTable = getDataTableParametri("SELECT SUM(Totale)" & getFiltroNonFiscale(nIdUtente, bolTraining), d1.Date, d2.Date)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 0
        Return CDec(dt.Rows(0)(0))
    End Function

    ''' <summary>The non-fiscal takings of the days, one grid row per document type.</summary>
    Public Sub setTotaleNonFiscaleGroup(ByVal oConn As SqlConnection, ByVal dg As DataGridView, ByVal d1 As Date, ByVal d2 As Date, ByVal nIdUtente As Object, ByVal bolTraining As Boolean)
        Dim dt As DataTable = getDataTableParametri("SELECT tipoDocumento, SUM(Totale) AS tTotale" & getFiltroNonFiscale(nIdUtente, bolTraining) & " GROUP BY tipoDocumento", d1.Date, d2.Date)
        For Each r As DataRow In dt.Rows
            dg.Rows.Add("", "", "", "", "", "", "TOTALE NON FISCALE " & r("tipoDocumento").ToString, FormatCurrency(r("tTotale"), 2))
        Next
    End Sub

    ''' <summary>The surcharges of the days d1-d2 (documents with a negative discount).</summary>
    Public Function getTotaleMaggiorazione(ByVal oConn As SqlConnection, ByVal d1 As Date, ByVal d2 As Date) As Decimal
        Dim dt As DataTable = getDataTableParametri("SELECT SUM(Sconto) FROM Documenti WHERE Sconto<0 AND Data BETWEEN @p0 AND @p1", d1.Date, d2.Date)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 0
        Return -CDec(dt.Rows(0)(0))
    End Function

    ''' <summary>
    ''' The cost of a quote: each line's quantity times the cost of its article, the recipe
    ''' (bill of materials) when it has one, else its purchase price.
    ''' </summary>
    Public Function getCostiPreventivo(ByVal nIdPreventivo As Long) As Decimal
        Dim nCosto As Decimal = 0
        Dim dt As DataTable = getDataTableParametri("SELECT Preventivi_Item.id_art, Preventivi_Item.Quantita, Articoli.PrezzoA FROM Preventivi_Item LEFT JOIN Articoli ON Preventivi_Item.id_art=Articoli.id_sys WHERE Preventivi_Item.id_pre=@p0", nIdPreventivo)
        For Each r As DataRow In dt.Rows
            Dim nCostoArticolo As Decimal = DecimaleDB(r("PrezzoA"))
            Dim dtDistinta As DataTable = getDistintaBaseTable(CLng(Val(r("id_art").ToString)))
            If dtDistinta.Rows.Count > 0 Then nCostoArticolo = 0
            For Each c As DataRow In dtDistinta.Rows
                nCostoArticolo += DecimaleDB(c("Quantita")) * DecimaleDB(c("PrezzoA"))
            Next
            nCosto += DecimaleDB(r("Quantita")) * nCostoArticolo
        Next
        Return nCosto
    End Function

End Module
