Imports System.Data.SqlClient

''' <summary>
''' The attendance clock (start modes 3 and 9 with the MODPRESENZE key): an operator's badge (Utenti.Rfid)
''' stamps an entry, and the next stamp the exit, in Utenti_Presenze. Its Shared functions serve
''' the table screen's badge reader too.
''' </summary>
Public Class frmDashTimbratura

    ' Ultima operazione di un operatore: Stato E (entrato, ID = la riga aperta), U (uscito), N (nessuna).
    Public Structure oLogOperatori
        ''' <summary>
        ''' Id of the operator's most recent Utenti_Presenze row, or 0 when there is none. Timbra
        ''' passes it on as the row to close only when Stato is "E".
        ''' </summary>
        Public ID As Long
        Public Stato As String
    End Structure

    Private Sub frmDashTimbratura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OpenConnection(True, False)
        lblDate.Text = Now.ToString("HH:mm:ss")
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        lblDate.Text = Now.ToString("HH:mm:ss")
        ' Focus is pulled back to the barcode box on every tick, so a badge reader's keystrokes
        ' land there even after a click elsewhere on the form.
        If Not txtBarcode.Focused Then txtBarcode.Focus()
    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        ' Only Enter completes a stamp. Every other key is left to build up the code in the box.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' SuppressKeyPress keeps the Enter from going any further once the stamp is handled.
        e.SuppressKeyPress = True
        ' An empty or unknown badge gives id 0, and Timbra rejects it with a message. The box is
        ' cleared in either case, ready for the next badge.
        Timbra(getIdOperatoreRfid(txtBarcode.Text))
        txtBarcode.Clear()
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: reject id 0, refuse a repeat within 60 seconds, read the
    ''' last row, write the entry or exit, then log the result.
    ''' </summary>
    Private Sub Timbra(nIdOperatore As Long)
        If nIdOperatore = 0 Then
            MsgBoxExt("ATTENZIONE, CONTROLLARE IL CODICE OPERATORE!", True, True, False, Color.FromArgb(&HC0, 0, 0), "")
            Exit Sub
        End If
        Dim sNome As String = getOperatoreNome(nIdOperatore)
        If getOperatoreTimbro(nIdOperatore) Then
            MsgBoxExt("TIMBRATURA NON CONSENTITA" & vbCrLf & vbCrLf & "ERRORE TIME - " & sNome.ToUpper, True, True, False, Color.FromArgb(&HC0, 0, 0), "")
            Exit Sub
        End If
        Dim oOperatore As oLogOperatori = getTimbriUltimaOperazione(nIdOperatore)
        ' When the last row is still open (Stato "E"), its id is passed so the row gets its exit
        ' and "U" comes back. When Stato is "U" or "N", 0 is passed and a new entry row gives "E".
        ' Example: last row 57 with an empty Uscita, so row 57 is updated and the result is "U".
        Dim sResult As String = AddOperatoreOrario(nIdOperatore, Today, TimeOfDay, If(oOperatore.Stato = "E", oOperatore.ID, 0))
        ' The log row records the same "E" or "U" that was just written, which is what the
        ' entrances report lists.
        AddOperatoreLog(nIdOperatore, sResult, Today, TimeOfDay, "", 0)
        If sResult = "E" Then
            MsgBoxExt("ENTRATA ALLE ORE " & TimeOfDay & vbCrLf & vbCrLf & "BENVENUTO " & sNome.ToUpper, True, True, False, Color.Green, "")
        Else
            MsgBoxExt("USCITA ALLE ORE " & TimeOfDay & vbCrLf & vbCrLf & "ARRIVEDERCI " & sNome.ToUpper, True, True, False, Color.Blue, "")
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Shared Function getValore(sSQL As String, ParamArray oParametri() As Object) As Object
        Using cmd As New SqlCommand(sSQL, connDB)
            For i As Integer = 0 To oParametri.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, oParametri(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The operator (Utenti row) whose badge is sBarcode; 0 when none.</summary>
    Public Shared Function getIdOperatoreRfid(sBarcode As Object) As Integer
        ' A blank badge returns 0 without querying the database.
        If sBarcode.ToString.Trim = String.Empty Then Return 0
        Dim oId As Object = getValore("SELECT id_sys FROM Utenti WHERE Rfid=@p0", sBarcode.ToString.Trim)
        ' Nothing means no Utenti row has this Rfid, and DBNull means a null id_sys. Both give 0.
        If oId Is Nothing OrElse IsDBNull(oId) Then Return 0
        Return CInt(oId)
    End Function

    Public Shared Function getOperatoreNome(nIdOperatore As Long) As String
        ' Builds "cognome nome". ISNULL turns a missing part into an empty string, and the trims
        ' drop the leftover space. A name that comes out empty falls back to getUserUtente.
        Dim oNome As Object = getValore("SELECT LTRIM(RTRIM(ISNULL(cognome,'') + ' ' + ISNULL(nome,''))) FROM Utenti WHERE id_sys=@p0", nIdOperatore)
        If oNome Is Nothing OrElse IsDBNull(oNome) OrElse oNome.ToString = String.Empty Then Return getUserUtente(nIdOperatore)
        Return oNome.ToString
    End Function

    ''' <summary>True when the operator stamped less than a minute ago: a second stamp is refused.</summary>
    Public Shared Function getOperatoreTimbro(nIdOperatore As Long) As Boolean
        ' The highest id_sys is taken as the operator's latest stamp.
        Using cmd As New SqlCommand("SELECT TOP 1 Data, Entrata, Uscita FROM Utenti_Presenze WHERE id_usr=@p0 ORDER BY id_sys DESC", connDB)
            cmd.Parameters.AddWithValue("@p0", nIdOperatore)
            Using dr As SqlDataReader = cmd.ExecuteReader()
                If Not dr.Read() Then Return False
                ' An open row has Uscita stored as an empty string (see the INSERT), so the latest
                ' stamp time is the exit when there is one and the entry otherwise.
                Dim sOra As String = If(dr("Uscita").ToString <> String.Empty, dr("Uscita").ToString, dr("Entrata").ToString)
                ' Joins the row's date with the "HH:mm:ss" text. Example: Entrata "08:00:00", and
                ' now is 08:00:45 on the same day, so 45 seconds is under 60 and the stamp is
                ' refused.
                Dim dtUltimo As Date = CDate(dr("Data")).Date + TimeSpan.Parse(sOra)
                Return Now.Subtract(dtUltimo).TotalSeconds < 60
            End Using
        End Using
    End Function

    Public Shared Function getTimbriUltimaOperazione(nIdOperatore As Long) As oLogOperatori
        ' These defaults are returned unchanged when the operator has no rows at all.
        Dim oOperatore As New oLogOperatori With {.ID = 0, .Stato = "N"}
        Using cmd As New SqlCommand("SELECT TOP 1 id_sys, Uscita FROM Utenti_Presenze WHERE id_usr=@p0 ORDER BY id_sys DESC", connDB)
            cmd.Parameters.AddWithValue("@p0", nIdOperatore)
            Using dr As SqlDataReader = cmd.ExecuteReader()
                If dr.Read() Then
                    oOperatore.ID = CLng(dr("id_sys"))
                    ' A null Uscita also converts to an empty string here, so it counts as an open
                    ' row.
                    oOperatore.Stato = If(dr("Uscita").ToString = String.Empty, "E", "U")
                End If
            End Using
        End Using
        Return oOperatore
    End Function

    ''' <summary>
    ''' With nIdPrecedente (the open row) the exit is written and "U" returned, otherwise a new
    ''' entry row and "E".
    ''' </summary>
    Public Shared Function AddOperatoreOrario(nIdOperatore As Long, dData As Date, tOra As Date, nIdPrecedente As Long) As String
        ' Time is stored as "HH:mm:ss" text, the form that TimeSpan.Parse reads back in
        ' getOperatoreTimbro.
        Dim sOra As String = tOra.ToString("HH:mm:ss")
        If nIdPrecedente > 0 Then
            ' Returns "U" without checking whether any row was actually updated.
            getValore("UPDATE Utenti_Presenze SET Uscita=@p0 WHERE id_sys=@p1", sOra, nIdPrecedente)
            Return "U"
        End If
        ' Uscita is written as '' to mark the row as open. Both getTimbriUltimaOperazione and
        ' getOperatoreTimbro rely on this mark.
        getValore("INSERT INTO Utenti_Presenze (id_usr, Data, Entrata, Uscita) VALUES (@p0, @p1, @p2, '')", nIdOperatore, dData, sOra)
        Return "E"
    End Function

End Class
