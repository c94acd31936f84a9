Imports System.Data.SqlClient

''' <summary>
''' Tables and till helpers (POS): table state, covers, turns, the open order of a table and the
''' document numbers, as the tables screen, the till and the fiscal register modules call them.
''' Table states: L free, P covers taken, I engaged, O order sent, C pre-bill asked, F end of turn,
''' S paid online, U not usable.
''' </summary>
Partial Module mdlGenerale

#Region "Tavoli"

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
        Dim dt As DataTable = getDataTableParametri(sSQL, aValori)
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
    ''' tag, and frees the tables joined to it (state U, their note its id); any other state keeps
    ''' the opening time of the first one (bolOra), the covers when bolCoperti and nCoperti are
    ''' given, the RFID tag, the amount and the note when given.
    ''' </summary>
    Public Sub setStatoTavolo(nIdTavolo As Long, sStato As String, Optional bolOra As Boolean = True, Optional bolCoperti As Boolean = True, Optional nCoperti As Integer = 0, Optional bolPrenotazione As Boolean = False, Optional sRFID As String = "", Optional nImporto As Decimal = 0, Optional nIdCliente As Long = 0, Optional sNote As String = "", Optional sTagSottoTavolo As String = "")
        If nIdTavolo <= 0 Then Exit Sub
        If sStato.ToUpper = "L" Then
            ExecuteQueryPos("UPDATE Tavoli SET Stato='L', coperti_totali=0, Importo=0, OraApertura=NULL, TurnoCount=0, RFID=NULL WHERE id_sys=@p0 OR (Stato='U' AND note=@p1)", nIdTavolo, CStr(nIdTavolo))
            Exit Sub
        End If
        ExecuteQueryPos("UPDATE Tavoli SET Stato=@p1 WHERE id_sys=@p0", nIdTavolo, sStato.ToUpper)
        If bolOra Then ExecuteQueryPos("UPDATE Tavoli SET OraApertura=@p1 WHERE id_sys=@p0 AND OraApertura IS NULL", nIdTavolo, TimeOfDay.ToString("HH:mm:ss"))
        If bolCoperti And nCoperti > 0 Then ExecuteQueryPos("UPDATE Tavoli SET coperti_totali=@p1 WHERE id_sys=@p0", nIdTavolo, nCoperti)
        If sRFID <> String.Empty Then ExecuteQueryPos("UPDATE Tavoli SET RFID=@p1 WHERE id_sys=@p0", nIdTavolo, sRFID)
        If sNote <> String.Empty Then ExecuteQueryPos("UPDATE Tavoli SET note=@p1 WHERE id_sys=@p0", nIdTavolo, sNote)
        If nImporto <> 0 Then setImportoTavolo(nIdTavolo, nImporto)
    End Sub

    Public Sub setImportoTavolo(nIdTavolo As Long, nImporto As Decimal, Optional nCoperti As Integer = -1)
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
        cmbTavoli.DataSource = getDataTableParametri(sSQL & " ORDER BY id_sys", nIdSala)
        cmbTavoli.DisplayMember = "Descrizione"
        cmbTavoli.ValueMember = "id_sys"
    End Sub

    ''' <summary>
    ''' The customer's name for a phone number, empty when unknown.
    ''' </summary>
    Public Function getClienteByTelefono(sTelefono As String) As String
        Dim dt As DataTable = getDataTableParametri("SELECT Cognome, Nome FROM Clienti WHERE Telefono=@p0 OR Telefono2=@p0", sTelefono)
        If dt.Rows.Count = 0 Then Return String.Empty
        Return (dt.Rows(0)("Cognome").ToString & " " & dt.Rows(0)("Nome").ToString).Trim
    End Function

#End Region

#Region "Prenotazioni"

    ''' <summary>
    ''' The booking data of a table as printed on its bills and orders, one item a line: the kind
    ''' (e.g. CONSEGNA), name, phone, with bolIndirizzo the address, and the booked date and time.
    ''' Empty when the table holds no booking.
    ''' </summary>
    Public Function getDatiPrenotazione(nIdTavolo As Long, Optional bolIndirizzo As Boolean = True) As String
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If dt.Rows.Count = 0 OrElse dt.Rows(0)("prenotazione_nome").ToString.Trim = String.Empty Then Return String.Empty
        Dim r As DataRow = dt.Rows(0)
        Dim aRighe As New List(Of String)
        If r("prenotazione_tipo").ToString <> String.Empty Then aRighe.Add(r("prenotazione_tipo").ToString)
        aRighe.Add(r("prenotazione_nome").ToString)
        If r("Prenotazione_Telefono").ToString <> String.Empty Then aRighe.Add("TEL. " & r("Prenotazione_Telefono").ToString)
        If bolIndirizzo AndAlso r("prenotazione_indirizzo").ToString <> String.Empty Then
            aRighe.Add(r("prenotazione_indirizzo").ToString)
            aRighe.Add((r("prenotazione_cap").ToString & " " & r("prenotazione_citta").ToString & " " & r("prenotazione_provincia").ToString).Trim)
        End If
        If r("prenotazione_data") IsNot DBNull.Value Then aRighe.Add((CDate(r("prenotazione_data")).ToShortDateString & " " & r("prenotazione_ora").ToString).Trim)
        Return String.Join(vbNewLine, aRighe)
    End Function

    ''' <summary>
    ''' The customer of the table's booking: "C" the customer the booking was taken for, "P" the
    ''' customer known by the booking's phone number (whose preferences apply); 0 when none.
    ''' </summary>
    Public Function getIDClienteByPrenotazione(nIdTavolo As Long, sTipo As String) As Long
        If nIdTavolo <= 0 Then Return 0
        If sTipo.ToUpper = "C" Then
            Return CLng(Val(getValorePos("SELECT id_cli FROM Prenotazioni WHERE id_tav=@p0 AND Data=@p1 AND id_cli>0 ORDER BY Ora", nIdTavolo, Today)))
        End If
        Dim sTelefono As String = CStr(If(getValorePos("SELECT Prenotazione_Telefono FROM Tavoli WHERE id_sys=@p0", nIdTavolo), String.Empty))
        If sTelefono.Trim = String.Empty Then Return 0
        Return CLng(Val(getValorePos("SELECT id_sys FROM Clienti WHERE Telefono=@p0 OR Telefono2=@p0", sTelefono.Trim)))
    End Function

    ''' <summary>
    ''' Puts a booking on its table: the table holds the booking's name, phone, date and time, and
    ''' a free table shows as booked (state P, with the guests as covers).
    ''' </summary>
    Public Sub setPrenotazioneTavolo(nIdPrenotazione As Long)
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Prenotazioni WHERE id_sys=@p0", nIdPrenotazione)
        If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)("id_tav").ToString) <= 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        Dim nIdTavolo As Long = CLng(r("id_tav"))
        ExecuteQueryPos("UPDATE Tavoli SET prenotazione_nome=@p1, Prenotazione_Telefono=@p2, Prenotazione_email=@p3, prenotazione_data=@p4, prenotazione_ora=@p5, prenotazione_tipo='PRENOTAZIONE' WHERE id_sys=@p0",
                        nIdTavolo, r("Nome").ToString, r("Telefono").ToString, r("Email").ToString, r("Data"), r("Ora").ToString)
        If getStatoTavolo(nIdTavolo) = "L" Then setStatoTavolo(nIdTavolo, "P", False, True, CInt(Val(r("Ospiti").ToString)))
    End Sub

#End Region

#Region "Registratore di cassa"

    ''' <summary>Guid of the orders that come in from the WSimpact ordering app (Tavoli_Ordini.GuidCloud).</summary>
    Public m_WSimmpact_guid As String = "WSIMPACT"

    ''' <summary>
    ''' Keeps the register's answer for a receipt (its fiscal key) on the document.
    ''' </summary>
    Public Sub UpdateEcrResult(nIdDocumento As Long, sResult As String)
        If nIdDocumento <= 0 Then Exit Sub
        ExecuteQueryPos("UPDATE Documenti SET EcrResult=@p1 WHERE id_sys=@p0", nIdDocumento, sResult)
    End Sub

    ''' <summary>
    ''' The customer of a document ("Cognome Nome"), empty when it has none.
    ''' </summary>
    Public Function getClienteByDocument(nIdDocumento As Long) As String
        Dim dt As DataTable = getDataTableParametri("SELECT Clienti.Cognome, Clienti.Nome FROM Documenti INNER JOIN Clienti ON Documenti.id_cli=Clienti.id_sys WHERE Documenti.id_sys=@p0", nIdDocumento)
        If dt.Rows.Count = 0 Then Return String.Empty
        Return (dt.Rows(0)("Cognome").ToString & " " & dt.Rows(0)("Nome").ToString).Trim
    End Function

    ''' <summary>
    ''' The customer's row, as printed under a receipt left on account.
    ''' </summary>
    Public Function getDataTableCliente(nIdCliente As Long) As DataTable
        Return getDataTableParametri("SELECT * FROM Clienti WHERE id_sys=@p0", nIdCliente)
    End Function

    ''' <summary>
    ''' The fiscal department of the tip (the MANCIA article), 1 when it has none.
    ''' </summary>
    Public Function getRepartoFiscaleMancia() As Integer
        Dim nReparto As Integer = CInt(Val(getValorePos("SELECT reparto_fiscale FROM Articoli WHERE Articolo='MANCIA'")))
        Return If(nReparto > 0, nReparto, 1)
    End Function

#End Region

#Region "Turni"

    ''' <summary>
    ''' The number the shift now closing takes: one more than the last closed shift.
    ''' </summary>
    Public Function getNumeroChiusuraTurno(oConn As SqlConnection) As Long
        Return CLng(Val(getValorePos("SELECT MAX(ChiusuraTurno) FROM Documenti"))) + 1
    End Function

    Private Function getFiltroCassaTurno() As String
        Return If(My.Settings.Multicassa > 0, " AND id_cassa=" & CInt(My.Settings.CassaID), String.Empty)
    End Function

    ''' <summary>
    ''' When the open shift began: the date and time of its first document, now when it has none.
    ''' </summary>
    Public Function getInizioTurno() As String
        Dim dt As DataTable = getDataTableParametri("SELECT Data, Ora FROM Documenti WHERE Data IS NOT NULL AND (ChiusuraTurno=0 OR ChiusuraTurno IS NULL)" & getFiltroCassaTurno() & " ORDER BY Data, Ora")
        If dt.Rows.Count = 0 OrElse dt.Rows(0)("Data") Is DBNull.Value Then Return CStr(Now)
        Return CDate(dt.Rows(0)("Data")).ToShortDateString & " " & dt.Rows(0)("Ora").ToString
    End Function

    ''' <summary>The cash withdrawals (documents PRE) of the open shift: note and totale.</summary>
    Public Function getTurnoPrelievi() As DataTable
        Return getDataTableParametri("SELECT Note, Totale FROM Documenti WHERE tipoDocumento='PRE' AND (ChiusuraTurno=0 OR ChiusuraTurno IS NULL)" & getFiltroCassaTurno() & " ORDER BY id_sys")
    End Function

    ''' <summary>The cash deposits (documents VER) of the open shift: note and totale.</summary>
    Public Function getTurnoVersamenti() As DataTable
        Return getDataTableParametri("SELECT Note, Totale FROM Documenti WHERE tipoDocumento='VER' AND (ChiusuraTurno=0 OR ChiusuraTurno IS NULL)" & getFiltroCassaTurno() & " ORDER BY id_sys")
    End Function

    ''' <summary>
    ''' What the till holds for a closed shift: its takings less the withdrawals, plus the
    ''' deposits (cancelled documents left out).
    ''' </summary>
    Public Function getTotaleTurnoCassa(nTurno As Integer) As Decimal
        Dim oTotale As Object = getValorePos("SELECT SUM(Totale) FROM Documenti WHERE ChiusuraTurno=@p0 AND tipoDocumento<>'DEL'" & getFiltroCassaTurno(), nTurno)
        Return If(oTotale Is Nothing, 0D, CDec(oTotale))
    End Function

#End Region

End Module
