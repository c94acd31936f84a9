Imports System.Data.SqlClient

''' <summary>
''' Tables and till helpers (POS): table state, covers, turns, the open order of a table and the
''' document numbers, as the tables screen, the till and the fiscal register modules call them.
''' Table states: L free, P covers taken, I engaged, O order sent, C pre-bill asked, F end of turn,
''' S paid online, U not usable.
''' </summary>
Partial Module mdlGenerale

#Region "Tavoli"

    ''' <summary>
    ''' Parameters of one statement run on its own connection; the rows come back as a table.
    ''' </summary>
    Private Function getDataTablePos(sSQL As String, ParamArray aValori() As Object) As DataTable
        Dim dt As New DataTable("Table")
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL, cn)
            For i As Integer = 0 To aValori.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, If(aValori(i), DBNull.Value))
            Next
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Sub ExecuteQueryPos(sSQL As String, ParamArray aValori() As Object)
        Using cn As New SqlConnection(m_ConnectionString), cmd As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To aValori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(aValori(i), DBNull.Value))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function getValorePos(sSQL As String, ParamArray aValori() As Object) As Object
        Dim dt As DataTable = getDataTablePos(sSQL, aValori)
        If dt.Rows.Count = 0 OrElse dt.Rows(0)(0) Is DBNull.Value Then Return Nothing
        Return dt.Rows(0)(0)
    End Function

    ''' <summary>
    ''' The state letter of a table; an unknown table is free ("L").
    ''' </summary>
    Public Function getStatoTavolo(nIdTavolo As Long) As String
        Dim sStato As Object = getValorePos("SELECT Stato FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If sStato Is Nothing OrElse sStato.ToString = String.Empty Then Return "L"
        Return sStato.ToString.ToUpper
    End Function

    ''' <summary>
    ''' The state letter of a table, and in sDescrizione its state in words for the till's label
    ''' (empty for a free table).
    ''' </summary>
    Public Function getStatoTavoloAdv(nIdTavolo As Long, ByRef sDescrizione As String) As String
        Dim sStato As String = getStatoTavolo(nIdTavolo)
        Select Case sStato
            Case "P" : sDescrizione = "COPERTI"
            Case "I" : sDescrizione = "IMPEGNATO"
            Case "O" : sDescrizione = "OCCUPATO"
            Case "C" : sDescrizione = "PRECONTO"
            Case "F" : sDescrizione = "FINE TURNO"
            Case "S" : sDescrizione = "PAGATO"
            Case Else : sDescrizione = String.Empty
        End Select
        Return sStato
    End Function

    ''' <summary>
    ''' Sets a table's state. Freeing it ("L") clears its covers, amount, opening time, turn and
    ''' tag; any other state keeps the opening time of the first one (bolOra), the covers when
    ''' bolCoperti and nCoperti are given, the RFID tag and the amount when given.
    ''' </summary>
    Public Sub setStatoTavolo(nIdTavolo As Long, sStato As String, Optional bolOra As Boolean = True, Optional bolCoperti As Boolean = True, Optional nCoperti As Integer = 0, Optional bolPrenotazione As Boolean = False, Optional sRFID As String = "", Optional nImporto As Decimal = 0, Optional nIdCliente As Long = 0, Optional sNote As String = "")
        If nIdTavolo <= 0 Then Exit Sub
        If sStato.ToUpper = "L" Then
            ExecuteQueryPos("UPDATE Tavoli SET Stato='L', coperti_totali=0, Importo=0, OraApertura=NULL, TurnoCount=0, RFID=NULL WHERE id_sys=@p0", nIdTavolo)
            Exit Sub
        End If
        ExecuteQueryPos("UPDATE Tavoli SET Stato=@p1 WHERE id_sys=@p0", nIdTavolo, sStato.ToUpper)
        If bolOra Then ExecuteQueryPos("UPDATE Tavoli SET OraApertura=@p1 WHERE id_sys=@p0 AND OraApertura IS NULL", nIdTavolo, TimeOfDay.ToString("HH:mm:ss"))
        If bolCoperti And nCoperti > 0 Then ExecuteQueryPos("UPDATE Tavoli SET coperti_totali=@p1 WHERE id_sys=@p0", nIdTavolo, nCoperti)
        If sRFID <> String.Empty Then ExecuteQueryPos("UPDATE Tavoli SET RFID=@p1 WHERE id_sys=@p0", nIdTavolo, sRFID)
        If nImporto <> 0 Then setImportoTavolo(nIdTavolo, nImporto)
    End Sub

    Public Sub setImportoTavolo(nIdTavolo As Long, nImporto As Decimal)
        ExecuteQueryPos("UPDATE Tavoli SET Importo=@p1 WHERE id_sys=@p0", nIdTavolo, nImporto)
    End Sub

    Public Function getNomeTavolo(nIdTavolo As Long) As String
        Dim sNome As Object = getValorePos("SELECT CASE WHEN nome IS NULL OR nome='' THEN Codice ELSE nome END FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If sNome Is Nothing Then Return String.Empty
        Return sNome.ToString
    End Function

    ''' <summary>
    ''' The turn count of a table (the turns sent to the kitchen so far).
    ''' </summary>
    Public Function getTavoloTurnoCount(nIdTavolo As Long) As Integer
        Return CInt(Val(getValorePos("SELECT TurnoCount FROM Tavoli WHERE id_sys=@p0", nIdTavolo)))
    End Function

    ''' <summary>
    ''' Keeps the highest turn sent for a table and its covers.
    ''' </summary>
    Public Sub setTurnoCountTavolo(nIdTavolo As Long, nTurno As Integer, nCoperti As Integer)
        If nTurno > getTavoloTurnoCount(nIdTavolo) Then ExecuteQueryPos("UPDATE Tavoli SET TurnoCount=@p1 WHERE id_sys=@p0", nIdTavolo, nTurno)
        If nCoperti > 0 Then ExecuteQueryPos("UPDATE Tavoli SET coperti_totali=@p1 WHERE id_sys=@p0", nIdTavolo, nCoperti)
    End Sub

    ''' <summary>
    ''' The covers on the open orders of a table: the quantity of its COPERTO/COPERTI lines.
    ''' </summary>
    Public Function getTavoloCopertiCount(nIdTavolo As Long) As Integer
        Return CInt(Val(getValorePos("SELECT SUM(a.Quantita) FROM Tavoli_Ordini_Articoli a INNER JOIN Tavoli_Ordini o ON a.id_ord=o.id_sys" &
                                     " WHERE o.id_tav=@p0 AND o.Stato='A' AND (a.Articolo='COPERTO' OR a.Articolo='COPERTI')", nIdTavolo)))
    End Function

    ''' <summary>
    ''' The covers among the rows of a bill: the quantity of its COPERTO/COPERTI lines.
    ''' </summary>
    Public Function getCountCoperti(dtRigheArticoli As DataTable) As Integer
        Dim nCoperti As Decimal = 0
        For Each oRow As DataRow In dtRigheArticoli.Rows
            Dim sArticolo As String = oRow("Articolo").ToString.ToUpper
            If sArticolo = "COPERTO" Or sArticolo = "COPERTI" Then nCoperti += Val(oRow("Quantita").ToString)
        Next
        Return CInt(nCoperti)
    End Function

    ''' <summary>
    ''' The total of the rows of a bill (their importo).
    ''' </summary>
    Public Function getTotaleDataTable(dtRigheArticoli As DataTable) As Decimal
        Dim nTotale As Decimal = 0
        For Each oRow As DataRow In dtRigheArticoli.Rows
            If oRow("importo") IsNot DBNull.Value Then nTotale += CDec(oRow("importo"))
        Next
        Return nTotale
    End Function

    ''' <summary>
    ''' The user (waiter) who opened the table's current order; the logged-in user when none.
    ''' </summary>
    Public Function getTavoloUtenteComanda(nIdTavolo As Long) As Long
        Dim nUtente As Object = getValorePos("SELECT id_cam FROM Tavoli_Ordini WHERE id_tav=@p0 AND Stato='A' ORDER BY id_sys", nIdTavolo)
        If nUtente Is Nothing Then Return m_Login_Id
        Return CLng(nUtente)
    End Function

    ''' <summary>
    ''' The last document issued for a table.
    ''' </summary>
    Public Function getIdDocumentoByTavolo(nIdTavolo As Long) As Long
        Return CLng(Val(getValorePos("SELECT MAX(id_sys) FROM Documenti WHERE id_tav=@p0", nIdTavolo)))
    End Function

    ''' <summary>
    ''' The next number of a document type for the day (receipts restart each day).
    ''' </summary>
    Public Function getNumeroScontrino(oConn As SqlConnection, dData As Date, sTipo As String) As Long
        Return CLng(Val(getValorePos("SELECT MAX(Numero) FROM Documenti WHERE tipoDocumento=@p0 AND Data=@p1", sTipo, dData.Date))) + 1
    End Function

    ''' <summary>
    ''' Fills a combo with the tables: bolOccupati lists the tables in use, else the free ones;
    ''' nIdSala limits them to one room (0 all). The ids are text, as the callers compare them.
    ''' </summary>
    Public Sub CompilaTavoli(cmbTavoli As ComboBox, nIdSala As Long, bolOccupati As Boolean, bolTutti As Boolean)
        Dim sSQL As String = "SELECT CAST(id_sys AS nvarchar(20)) AS id_sys, CASE WHEN nome IS NULL OR nome='' THEN Codice ELSE nome END AS Descrizione FROM Tavoli WHERE (Visibile IS NULL OR Visibile=1)"
        If nIdSala > 0 Then sSQL &= " AND Id_Sal=@p0"
        If Not bolTutti Then
            If bolOccupati Then
                sSQL &= " AND Stato IS NOT NULL AND Stato<>'L'"
            Else
                sSQL &= " AND (Stato IS NULL OR Stato='L')"
            End If
        End If
        cmbTavoli.DataSource = getDataTablePos(sSQL & " ORDER BY id_sys", nIdSala)
        cmbTavoli.DisplayMember = "Descrizione"
        cmbTavoli.ValueMember = "id_sys"
    End Sub

    ''' <summary>
    ''' The customer's name for a phone number, empty when unknown.
    ''' </summary>
    Public Function getClienteByTelefono(sTelefono As String) As String
        Dim dt As DataTable = getDataTablePos("SELECT Cognome, Nome FROM Clienti WHERE Telefono=@p0 OR Telefono2=@p0", sTelefono)
        If dt.Rows.Count = 0 Then Return String.Empty
        Return (dt.Rows(0)("Cognome").ToString & " " & dt.Rows(0)("Nome").ToString).Trim
    End Function

#End Region

End Module
