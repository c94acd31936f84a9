Imports System.Data.SqlClient

Partial Module mdlGenerale

    ''' <summary>The supplier with this VAT number, else with this tax code; 0 when none.</summary>
    Public Function getFornitoreByDati(ByVal sPartitaIva As String, ByVal sCodiceFiscale As String) As Long
        For Each sCampo As String In {"PartitaIva", "CodFiscale"}
            Dim sValore As String = If(sCampo = "PartitaIva", sPartitaIva, sCodiceFiscale)
            If String.IsNullOrEmpty(sValore) Then Continue For
            Dim o As Object = EseguiComandoFornitori("SELECT id_sys FROM Fornitori WHERE " & sCampo & "=@p0", True, sValore)
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then Return CLng(o)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The article that this supplier sells under sCodice (Articoli.CodiceFornitore); 0 when none.
    ''' The pack multiplier stays as the caller set it: one code per article, one piece each.
    ''' </summary>
    Public Function getArticoloByCodiceFornitore(ByVal nIdFornitore As Long, ByVal sCodice As String, ByRef nQuantita As Decimal) As Long
        If sCodice = String.Empty Then Return 0
        Dim o As Object = EseguiComandoFornitori("SELECT id_sys FROM Articoli WHERE id_for=@p0 AND CodiceFornitore=@p1", True, nIdFornitore, sCodice)
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        Return CLng(o)
    End Function

    ''' <summary>Records the supplier and its code on the article.</summary>
    Public Sub AssociaCodiceFornitore(ByVal nIdArticolo As Long, ByVal nIdFornitore As Long, ByVal sCodice As String, ByVal nQuantita As Decimal)
        EseguiComandoFornitori("UPDATE Articoli SET id_for=@p0, CodiceFornitore=@p1 WHERE id_sys=@p2", False, nIdFornitore, sCodice, nIdArticolo)
    End Sub

    ''' <summary>The article's purchase price (PrezzoA).</summary>
    Public Sub AggiornaPrezziAcquistoArticoli(ByVal nIdArticolo As Long, ByVal nPrezzo As Decimal)
        EseguiComandoFornitori("UPDATE Articoli SET PrezzoA=@p0 WHERE id_sys=@p1", False, nPrezzo, nIdArticolo)
    End Sub

    Private Function EseguiComandoFornitori(ByVal sSQL As String, ByVal bolScalare As Boolean, ByVal ParamArray aValori() As Object) As Object
        Using cn As New SqlConnection(m_ConnectionString), cmd As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To aValori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, aValori(i))
            Next
            cn.Open()
            If bolScalare Then Return cmd.ExecuteScalar()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

End Module
