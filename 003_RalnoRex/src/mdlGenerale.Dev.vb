Imports System.Data.SqlClient

''' <summary>
''' Lookups of the cash machines, of the payment types that drive them, and of the categories and
''' closings that the imports write.
''' </summary>
Partial Module mdlGenerale

#Region "Cassa automatica"
    ''' <summary>
    ''' The address of the payment type whose description or driver is sNome (GLORYAPI,
    ''' CASHMATICAPI...): DriverPosIp, with ":" and DriverPosPort when a port is set; empty when none.
    ''' </summary>
    Public Function getvneIP(sNome As String) As String
        Return getIndirizzoPagamento("UPPER(Descrizione)=@valore OR UPPER(Driver)=@valore", sNome.ToUpper)
    End Function

    ''' <summary>
    ''' The same address, for the payment type of code sCodice.
    ''' </summary>
    Public Function getvneIPByPagamento(sCodice As String) As String
        Return getIndirizzoPagamento("Codice=@valore", sCodice)
    End Function

    Private Function getIndirizzoPagamento(sWhere As String, oValore As Object) As String
        Dim dt As DataTable = getTipoPagamento(sWhere, oValore)
        If dt.Rows.Count = 0 Then Return String.Empty
        Dim sIp As String = dt.Rows(0)("DriverPosIp").ToString.Trim
        Dim sPorta As String = dt.Rows(0)("DriverPosPort").ToString.Trim
        If sIp <> String.Empty AndAlso sPorta <> String.Empty Then sIp &= ":" & sPorta
        Return sIp
    End Function

    Private Function getTipoPagamento(sWhere As String, oValore As Object) As DataTable
        Dim dt As New DataTable
        Try
            Using cn As SqlConnection = getNuovaConnessione(Nothing), da As New SqlDataAdapter("SELECT * FROM Tipo_Pagamenti WHERE " & sWhere, cn)
                da.SelectCommand.Parameters.AddWithValue("@valore", oValore)
                da.Fill(dt)
            End Using
        Catch ex As Exception
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Publishes the levels the cash machine console read (CSV) for the till nCassa.
    ''' </summary>
    Public Sub setCassaAutomaticaLevelLive(nCassa As Integer, sLivelli As String)
        Try
            Using cn As SqlConnection = getNuovaConnessione(Nothing)
                cn.Open()
                Using cmd As New SqlCommand("DELETE FROM Casse_Automatiche_Livelli WHERE id_cassa=@cassa", cn)
                    cmd.Parameters.AddWithValue("@cassa", nCassa)
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "INSERT INTO Casse_Automatiche_Livelli (id_cassa, Livelli, DataAggiornamento) VALUES (@cassa, @livelli, @data)"
                    cmd.Parameters.AddWithValue("@livelli", sLivelli)
                    cmd.Parameters.AddWithValue("@data", Now)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The payment type code of the fiscal printer for the payment of code sCodice, from its
    ''' description: 0 cash, 1 cheque, 2 card or other electronic payment, 3 meal ticket, 5 not
    ''' collected.
    ''' </summary>
    Public Function getPagamentoRT(sCodice As String) As Integer
        Dim dt As DataTable = getTipoPagamento("Codice=@valore", sCodice)
        If dt.Rows.Count = 0 Then Return 0
        Dim sNome As String = dt.Rows(0)("Descrizione").ToString.ToUpper
        If sNome.Contains("CONTANT") Then Return 0
        If sNome.Contains("ASSEGN") Then Return 1
        If sNome.Contains("BUON") Or sNome.Contains("TICKET") Then Return 3
        If sNome.Contains("SOSPES") Or sNome.Contains("NON RISCOSSO") Then Return 5
        Return 2
    End Function

    ''' <summary>
    ''' The value less nPercentuale per cent: 20 less 10 gives 18.
    ''' </summary>
    Public Function getScontoValue(nValore As Decimal, nPercentuale As Decimal) As Decimal
        Return nValore - (nValore * nPercentuale / 100)
    End Function

    ''' <summary>
    ''' Rounds up to nDecimali places: 12,341 gives 12,35.
    ''' </summary>
    Public Function ArrotondaNumeroPerEccesso(nValore As Decimal, nDecimali As Integer) As Decimal
        Dim nFattore As Decimal = CDec(10 ^ nDecimali)
        Return Math.Ceiling(nValore * nFattore) / nFattore
    End Function
#End Region

#Region "Articoli e categorie"
    ''' <summary>
    ''' The sale VAT rate of the article id_art.
    ''' </summary>
    Public Function getArticoloIva(id_art As Long) As Decimal
        Return Val(getValoreArticolo(id_art, "iva"))
    End Function

    ''' <summary>
    ''' The id of the article's category, as text.
    ''' </summary>
    Public Function getIDCategoriaArticoli(id_art As String) As String
        Return getValoreArticolo(Val(id_art), "id_cat")
    End Function

    ''' <summary>
    ''' The name of the article's subcategory; empty when it has none.
    ''' </summary>
    Public Function getSottoCategoriaArticoli(id_art As String) As String
        Dim sNome As String = String.Empty
        Dim id_sca As String = getValoreArticolo(Val(id_art), "id_sca")
        If Val(id_sca) > 0 Then getRecord("Categorie", "id_sys", id_sca, "Descrizione", sNome)
        Return sNome
    End Function

    Private Function getValoreArticolo(id_art As Long, sCampo As String) As String
        Dim sValore As String = String.Empty
        getRecord("Articoli", "id_sys", CStr(id_art), sCampo, sValore)
        Return sValore
    End Function

    ''' <summary>
    ''' The id of the category named sNome: a main category (no parent) when bolPadre, else a
    ''' subcategory; 0 when none.
    ''' </summary>
    Public Function getCategoriaFromName(sNome As String, bolPadre As Boolean) As Long
        Dim dt As New DataTable
        Try
            Using cn As SqlConnection = getNuovaConnessione(Nothing), da As New SqlDataAdapter("SELECT id_sys FROM Categorie WHERE Descrizione=@nome AND " & If(bolPadre, "ISNULL(id_rif,0)=0", "id_rif>0") & " ORDER BY id_sys", cn)
                da.SelectCommand.Parameters.AddWithValue("@nome", sNome)
                da.Fill(dt)
            End Using
        Catch ex As Exception
        End Try
        If dt.Rows.Count = 0 Then Return 0
        Return CLng(dt.Rows(0)("id_sys"))
    End Function

    ''' <summary>
    ''' Adds a visible category under id_rif (0 for a main category) and returns its id.
    ''' </summary>
    Public Function AddCategoryNew(sDescrizione As String, id_rif As Long, nPosizione As Integer) As Long
        Try
            Using cn As SqlConnection = getNuovaConnessione(Nothing), cmd As New SqlCommand("INSERT INTO Categorie (Descrizione, id_rif, posizione, visibile) VALUES (@descrizione, @id_rif, @posizione, 1); SELECT SCOPE_IDENTITY()", cn)
                cmd.Parameters.AddWithValue("@descrizione", sDescrizione)
                cmd.Parameters.AddWithValue("@id_rif", id_rif)
                cmd.Parameters.AddWithValue("@posizione", nPosizione)
                cn.Open()
                Return CLng(cmd.ExecuteScalar())
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The next till closing number: the highest ChiusuraCassa of the documents plus one.
    ''' </summary>
    Public Function getNumeroChiusuraCassa(oConn As SqlConnection) As Long
        Dim dt As DataTable = getDataTable("SELECT MAX(ChiusuraCassa) AS nChiusura FROM Documenti", "Table", oConn, False)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 1
        Return CLng(dt.Rows(0)(0)) + 1
    End Function
#End Region

End Module
