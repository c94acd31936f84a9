' Decides which price list applies to a sale right now, and also provides helpers for user
' activity logging, message dialogs and order or table id lookups. getListinoPrezzi picks the
' price list in a fixed order: first a per-room list, then the per-day hourly planning from
' getListinoPlanning, then rules keyed on the business name that combine isGiornoFestività, the
' clock and the weekday. getListinoPlanning keeps the planning rows in the module-level
' m_articoli_listino after the first load, so later calls reuse them. Each lookup helper runs one
' query through getDataTable and returns 0 or False when no row matches.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.IO.Ports
Imports Newtonsoft.Json

Partial Module mdlGenerale

    ''' <summary>
    ''' Returns a price list id. Precedence is a room list when m_SalaID is positive, then the day
    ''' planning (ignored for takeaway), then the first business-name rule whose substring occurs in
    ''' m_Attivita_Nome. Any name rule whose extra condition fails drops through to the later ElseIf
    ''' branches and, if none match, to the default block.
    ''' </summary>
    Public Function getListinoPrezzi(Optional m_SalaAsporto As Boolean = False, Optional m_ListinoDefault As Integer = 1, Optional m_SalaID As Integer = 0) As Integer
        Dim m_isNotturno As Boolean = False

        ' Declared as Object, so the > 0 test below is late-bound on whatever getListinoSala
        ' returns; a zero or negative value lets the search continue.
        Dim mIDListinoSala As Object
        If m_SalaID > 0 Then
            mIDListinoSala = getListinoSala(m_SalaID)
            If mIDListinoSala > 0 Then Return mIDListinoSala
        End If

        Dim mIDListinoPlanning = getListinoPlanning()
        ' A planned list only wins for non-takeaway sales; with m_SalaAsporto True the planning
        ' result is discarded and the name rules decide.
        If (mIDListinoPlanning > 0 And m_SalaAsporto = False) Then
            'Pianificato per giorno
            Return mIDListinoPlanning
        End If

        ' Matching uses InStr on the upper-cased name, so an earlier branch wins whenever a name
        ' contains more than one of the tested substrings.
        If InStr(m_Attivita_Nome.ToUpper, "NEW YORK") > 0 Then
            If m_SalaAsporto = True Then Return 3
            If isGiornoFestività(True) = True Then Return 2
            ' The string is converted to a time of day, and the Or makes a window that wraps past
            ' midnight: 18:30 and 03:00 count as evening, while 12:00 does not.
            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If

            If Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "BARRIO-SCACCIAVENTI") > 0 AndAlso m_ID_Tavolo_Selezionato > 0 AndAlso getSalaName(getSalaID(m_ID_Tavolo_Selezionato)).ToString.ToUpper = "BAR" Then
            Return 3
        ElseIf InStr(m_Attivita_Nome.ToUpper, "LUX LOUNGE BAR") > 0 Then
            Return 2
        ElseIf InStr(m_Attivita_Nome.ToUpper, "RISTORANTE PARIOLI") > 0 Then
            If isGiornoFestività() = True Then Return 3
            ' Here the evening window runs until 07:00 rather than 05:00, so 06:30 still counts as
            ' evening.
            If TimeOfDay >= "17:00" Or TimeOfDay <= "07:00" Then
                m_isNotturno = True
            End If

            ' List 3 needs both an evening time and one of these days, Friday only from 17:00
            ' since the hour must exceed 16. Thursday 20:00 gives 3, Thursday 12:00 gives 1,
            ' Monday 20:00 gives 2.
            If ((Today.DayOfWeek = DayOfWeek.Friday And TimeOfDay.Hour > 16) Or _
               (Today.DayOfWeek = DayOfWeek.Thursday) Or _
               (Today.DayOfWeek = DayOfWeek.Saturday) Or _
               (Today.DayOfWeek = DayOfWeek.Sunday)) AndAlso m_isNotturno <> False Then
                Return 3
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If

        ElseIf InStr(m_Attivita_Nome.ToUpper, "VIVIFAR") > 0 Or _
            InStr(m_Attivita_Nome.ToUpper, "CADREGA") > 0 Then

            If isGiornoFestività() = True Then Return 2

            ' This branch switches to the evening list earlier, from 14:30, so 15:00 on a weekday
            ' already gives list 2.
            If TimeOfDay >= "14:30" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "OPENMIND") > 0 Then
            If isGiornoFestività() = True Then Return 2

            If TimeOfDay >= "15:30" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2

                Return 1
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "RINASCITA SRL") > 0 Or InStr(m_Attivita_Nome.ToUpper, "OASI VERDE") > 0 Then

            If isGiornoFestività() = True Then Return 2

            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If

        ElseIf InStr(m_Attivita_Nome.ToUpper, "CICCIO PIZZA") > 0 Then
            If isGiornoFestività() = True Then Return 2

            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If

        ElseIf InStr(m_Attivita_Nome.ToUpper, "BERTAM") > 0 Then
            If isGiornoFestività() = True Then Return 2

            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "BLACK STAR") > 0 Or _
                InStr(m_Attivita_Nome.ToUpper, "SPORTING PUB") > 0 Then
            'extra - nottutno - normale
            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                ' Only the clock decides for these names: there is no holiday, weekday or takeaway
                ' check, so a Sunday at noon still gives list 1.
                Return 2
            Else
                Return 1
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "MONET") > 0 AndAlso m_SalaAsporto <> False Then
            ' Unlike the evening tests this is an And window within one day, so 12:00 gives list 1
            ' and 16:00 or 10:00 give list 3.
            If TimeOfDay >= "11:30" And TimeOfDay <= "15:30" Then
                Return 1
            Else
                Return 3
            End If
        ElseIf InStr(m_Attivita_Nome.ToUpper, "MAMMA") > 0 Or _
            InStr(m_Attivita_Nome.ToUpper, "049 OSTERIA") > 0 Or _
            InStr(m_Attivita_Nome.ToUpper, "VALTORTA") > 0 Then

            If isGiornoFestività(True) = True Then Return 2

            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If

        ElseIf InStr(m_Attivita_Nome.ToUpper, "OSTERIA 1908") > 0 Then

            ' Takeaway is tested before the holiday check, so a takeaway sale on a holiday still
            ' gets list 3.
            If m_SalaAsporto = True Then Return 3

            If isGiornoFestività(True) = True Then Return 2

            If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                m_isNotturno = True
            End If
            If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                Return 2
            Else
                If m_isNotturno = True Then Return 2
                Return 1
            End If
        Else
            'default
            If m_SalaAsporto = False Then
                ' Default for dine-in: a holiday or the 17:00 to 05:00 window gives list 2, any
                ' other time list 1; the weekday is not considered.
                If isGiornoFestività(True) = True Then Return 2

                If TimeOfDay >= "17:00" Or TimeOfDay <= "05:00" Then
                    Return 2
                Else
                    Return 1
                End If
            Else
                ' Default for takeaway is always list 3, whatever the time or day.
                Return 3
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the hourly planning for today and returns the list id of the first entry whose hour
    ''' equals the current hour, or 0 when there is no row for today or no entry matches.
    ''' </summary>
    Public Function getListinoPlanning() As Integer
        Dim m_defaut As Integer = 0
        Dim m_GiornoIndex As Integer = 0
        Dim m_DayTime As Integer = 0

        Dim m_Planning As String
        Dim m_GiornoIndexSpec() As DataRow

        Dim m_ListPlanning() As String
        Dim m_ListPlanningSpec() As String

        On Error Resume Next

        ' DayOfWeek puts Sunday at 0; remapping it to 7 gives Monday 1 through Sunday 7, the
        ' numbering used for GiornoIndex.
        m_GiornoIndex = Today.DayOfWeek 'default valore in ingresso
        If m_GiornoIndex = 0 Then m_GiornoIndex = 7

        ' The planning rows are loaded once and kept in the shared m_articoli_listino, so later
        ' calls filter the cached table and run no new query.
        If m_articoli_listino Is Nothing Then
            m_articoli_listino = getDataTable("SELECT GiornoIndex, Planning FROM Articoli_Listini WHERE Tipo='PLANNING'  ORDER BY Articoli_Listini.GiornoIndex ASC", "Table", Nothing, True)
        End If

        'PER GIORNO
        m_GiornoIndexSpec = m_articoli_listino.Select("GiornoIndex=" & m_GiornoIndex)

        ' Only the first row for the day is used. Planning holds entries separated by "|", each
        ' written as hour;list, for example "13;1|14;1|24;2".
        If m_GiornoIndexSpec.Length > 0 Then
            'trovato giorno specifico 

            m_Planning = m_GiornoIndexSpec(0)("Planning").ToString
            'PER FASCE DI ORARIO
            m_ListPlanning = Split(m_Planning, "|")


            ' Entries are checked in stored order, and the first one matching the current hour
            ' ends the loop.
            For m_DayTime = 0 To m_ListPlanning.Length - 1
                m_ListPlanningSpec = Split(m_ListPlanning(m_DayTime).ToString, ";")

                ' An entry without exactly one ";" separator is skipped.
                If m_ListPlanningSpec.Length = 2 Then

                    ' An hour written as 24 stands for midnight and matches hour 0. With
                    ' "13;1|14;1|24;2", 00:10 gives 2, 14:20 gives 1 and 15:00 matches nothing.
                    If m_ListPlanningSpec(0).ToString = "24" Then
                        'VALORE DELLA MEZZANOTTE - DOPPI IN SEQUENZA
                        If "0" = TimeOfDay.Hour.ToString Then

                            m_defaut = Val(m_ListPlanningSpec(1).ToString)
                            Exit For

                        End If
                    ElseIf m_ListPlanningSpec(0).ToString = TimeOfDay.Hour.ToString Then
                        'VALORE CONSECUTIVA (ES. ---13;1 - 14;1 - +---> ENTRAMBI=1/LISTINO)
                        m_defaut = Val(m_ListPlanningSpec(1).ToString)
                        Exit For
                    End If
                End If
            Next



        End If


        ' Val turns a non-numeric list part into 0, and 0 tells getListinoPrezzi to fall back to
        ' its name rules.
        Return m_defaut

    End Function
    Public Function getListinoEventi(ByRef sCategoria As String, _
                                         ByRef sArticolo As String, _
                                         ByRef nListino1 As Decimal, _
                                         ByRef nListino2 As Decimal, _
                                         ByRef nListino3 As Decimal, _
                                         Optional bolAsporto As Boolean = False, _
                                         Optional sClienteAsporto As String = "") As Boolean

        Return False
    End Function
    ''' <summary>
    ''' Returns True when today's day and month equal one of the fixed pairs listed below, or the
    ''' one extra day tied to a single year; any other day gives False.
    ''' </summary>
    Public Function isGiornoFestività(Optional bolDataExtra As Boolean = False) As Boolean
        Dim bolGiornoFestività As Boolean = False

        If Val(Today.Day) = 1 And Val(Today.Month) = 1 Then
            'Capodanno
            Return True
        ElseIf Val(Today.Day) = 6 And Val(Today.Month) = 1 Then
            'Epifania
            Return True
        ElseIf Val(Today.Day) = 25 And Val(Today.Month) = 4 Then
            'Liberazione
            Return True
        ElseIf Val(Today.Day) = 1 And Val(Today.Month) = 5 Then
            'Lavoro
            Return True
        ElseIf Val(Today.Day) = 2 And Val(Today.Month) = 6 Then
            'Repubblica
            Return True
        ElseIf Val(Today.Day) = 15 And Val(Today.Month) = 8 Then
            'Santo Patrono
            Return True
        ElseIf Val(Today.Day) = 1 And Val(Today.Month) = 11 Then
            'Santi
            Return True
        ElseIf Val(Today.Day) = 7 And Val(Today.Month) = 12 Then
            'Sant'Ambrogio
            Return True
        ElseIf Val(Today.Day) = 8 And Val(Today.Month) = 12 Then
            'Immacolata Concezione
            Return True
        ElseIf Val(Today.Day) = 25 And Val(Today.Month) = 12 Then
            'Natale
            Return True
        ElseIf Val(Today.Day) = 26 And Val(Today.Month) = 12 Then
            'Santo Stefano
            Return True
        ElseIf Val(Today.Day) = 22 And Val(Today.Month) = 4 And Val(Today.Year) = 2019 Then
            'Straordinario
            Return True
        End If

        Return bolGiornoFestività
    End Function

    ''' <summary>
    ''' Inserts one row into Utenti_Log through clsSqlDB and returns the value of db.sqlID after the
    ''' insert.
    ''' </summary>
    Public Function WriteLogUtente(id_usr As Long, Data As Date, Tavolo As String, Voce As String, CodiceOperazione As String, Optional Importo As Decimal = 0, Optional RifDocumento As String = "", Optional RifNumero As String = "", Optional RifData As String = "", Optional nQntPre As String = "0", Optional nQntPost As String = "0", Optional nValorePre As Decimal = 0, Optional nValorePost As Decimal = 0, Optional Note As String = "") As Long
        Dim db As New clsSqlDB
        Dim nIDRec As Long = 0

        ' A quantity text that is not numeric is replaced with 0, so the numeric columns always
        ' get a number.
        If Not IsNumeric(nQntPre) Then nQntPre = 0
        If Not IsNumeric(nQntPost) Then nQntPost = 0

        db = New clsSqlDB
        db.sqlConnection = connDB
        ' Voce is cut to its first 50 characters and stored upper-cased.
        If Voce.Length > 50 Then
            Voce = Mid(Voce, 1, 50)
        End If

        db.sqlTable = "Utenti_Log"
        db.sqlSetField("id_usr", id_usr, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("Data", Data, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Tavolo", Tavolo, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Voce", Voce.ToUpper, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("CodiceOperazione", CodiceOperazione, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Importo", Importo, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("RifDocumento", RifDocumento, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("RifNumero", RifNumero, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("QuantitaPrima", nQntPre, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("QuantitaDopo", nQntPost, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("ValorePrima", nValorePre, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("ValoreDopo", nValorePost, clsSqlDB.sqlTipoDati.Numerico)
        ' RifData is written only when it parses as a date; otherwise the column is left out of
        ' the insert.
        If IsDate(RifData) Then
            db.sqlSetField("RifData", RifData, clsSqlDB.sqlTipoDati.Testo)
        End If
        db.sqlSetField("Note", Note, clsSqlDB.sqlTipoDati.Testo)
        db.sqlInsert(False)
        nIDRec = db.sqlID
        db = Nothing

        Return nIDRec
    End Function
    Public Function MsgAlert(sText As String, Optional nType As String = "info", Optional bolSound As Boolean = False, Optional bolPermanent As Boolean = False) As Boolean

        ' A sound plays only when requested: the exclamation sound for ordinary alerts, the alarm
        ' sound for permanent ones. The function always returns True.
        If bolSound Then
            If bolPermanent = False Then
                PlayWaveResource(My.Resources.sound_exclamation)
            Else
                PlayWaveResource(My.Resources.soud_alarm)
            End If

        End If
        Dim frmAvviso As New frmMsgAlert
        frmAvviso.setAlert(sText, nType, bolPermanent)

        Return True
    End Function

    Public Function MsgBoxExt(sMessage As String, Optional bolSoloConferma As Boolean = False, Optional bolTimerClose As Boolean = False, Optional bolSiNo As Boolean = False, Optional oColor As Color = Nothing, Optional sTitle As String = "") As System.Windows.Forms.DialogResult
        Dim frmAvviso As New frmMsgBox
        ' The title is set only when one is given; otherwise the form keeps its own.
        If sTitle <> String.Empty Then
            frmAvviso.m_Title = sTitle
        End If
        frmAvviso.m_TimerClose = bolTimerClose
        frmAvviso.m_SoloConferma = bolSoloConferma
        frmAvviso.m_SiNo = bolSiNo
        frmAvviso.m_Message = sMessage
        frmAvviso.m_Color = oColor
        ' ShowDialog blocks until the user or the timer closes the form, which is disposed before
        ' its result is returned.
        Dim mRes As DialogResult = frmAvviso.ShowDialog()
        frmAvviso.Dispose()
        Return mRes
    End Function
    ''' <summary>
    ''' Opens the printer dialog modally with an optional colour and returns its result after
    ''' disposing it.
    ''' </summary>
    Public Function MsgBoxExtPrint(Optional oColor As Color = Nothing) As System.Windows.Forms.DialogResult
        Dim frmAvviso As New frmMsgBoxStampanti
        frmAvviso.m_Color = oColor
        Dim mRes As DialogResult = frmAvviso.ShowDialog()
        frmAvviso.Dispose()
        Return mRes
    End Function

    ''' <summary>
    ''' Returns the order header id that owns the given order line, or 0 when the line is not found.
    ''' </summary>
    Public Function getIDOrdine(id_riga_ordine As Long) As Long
        Dim dt As New DataTable
        Dim lRet As Long = 0

        dt = getDataTable("SELECT Tavoli_Ordini_Articoli.id_ord FROM Tavoli_Ordini_Articoli WHERE Tavoli_Ordini_Articoli.id_sys='" & id_riga_ordine & "'", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then lRet = dt.Rows(0)("id_ord")
        dt.Dispose()

        Return lRet
    End Function

    Public Function getIDOrdineInCorso(ByVal id_tavolo As Long) As Long
        Dim dt As New DataTable
        Dim nRet As Long = 0

        ' Ids below 1 return 0 without querying.
        If id_tavolo < 1 Then
            Return 0
        End If

        ' Takes the newest order for the table by highest id_sys, whatever its state, so a closed
        ' order can be returned.
        dt = getDataTable("SELECT TOP 1 Tavoli_Ordini.id_sys FROM Tavoli_Ordini WHERE Tavoli_Ordini.id_tav='" & id_tavolo & "' ORDER BY Tavoli_Ordini.id_sys DESC", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then nRet = dt.Rows(0)("id_sys")
        dt.Dispose()

        Return nRet
    End Function
    ''' <summary>
    ''' Like the single-argument overload, but the newest order must also belong to the given user
    ''' and have Stato 'A'; either id below 1 gives 0.
    ''' </summary>
    Public Function getIDOrdineInCorso(ByVal id_tavolo As Long, ByVal id_utente As Long) As Long
        Dim dt As New DataTable
        Dim nRet As Long = 0

        If id_tavolo < 1 Or id_utente < 1 Then
            Return 0
        End If

        dt = getDataTable("SELECT TOP 1 Tavoli_Ordini.id_sys FROM Tavoli_Ordini WHERE Tavoli_Ordini.id_tav='" & id_tavolo & "' AND Tavoli_Ordini.id_cam='" & id_utente & "' AND Tavoli_Ordini.Stato='A' ORDER BY Tavoli_Ordini.id_sys DESC", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then nRet = dt.Rows(0)("id_sys")
        dt.Dispose()

        Return nRet
    End Function
    ''' <summary>
    ''' Finds the table of an order line by joining the line to its order header; 0 when the line
    ''' does not exist.
    ''' </summary>
    Public Function getIDTavoloByOrdine(id_riga_ordine As Long) As Long
        Dim dt As New DataTable
        Dim lRet As Long = 0

        dt = getDataTable("SELECT Tavoli_Ordini.id_tav FROM Tavoli_Ordini_Articoli INNER JOIN Tavoli_Ordini ON Tavoli_Ordini_Articoli.id_ord= Tavoli_Ordini.id_sys WHERE Tavoli_Ordini_Articoli.id_sys='" & id_riga_ordine & "'", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then lRet = dt.Rows(0)("id_tav")
        dt.Dispose()

        Return lRet
    End Function

    ''' <summary>
    ''' Reads the table straight from the order header id rather than from a line id.
    ''' </summary>
    Public Function getIDTavoloByOrdineKiosk(id_ordine As Long) As Long
        Dim dt As New DataTable
        Dim lRet As Long = 0

        dt = getDataTable("SELECT Tavoli_Ordini.id_tav FROM Tavoli_Ordini WHERE Tavoli_Ordini.id_sys='" & id_ordine & "'", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then lRet = dt.Rows(0)("id_tav")
        dt.Dispose()

        Return lRet
    End Function
    ''' <summary>
    ''' True when the order line exists and either its note contains "VAI TURNO" or its turno value
    ''' is "1"; either condition alone is enough, and a missing line gives False.
    ''' </summary>
    Public Function getTurnoIsSbloccato(ByVal id_riga_ordine As Long) As Boolean
        Dim dt As New DataTable
        Dim bolRet As Boolean = False

        dt = getDataTable("SELECT id_sys, turno, note FROM Tavoli_Ordini_Articoli WHERE Tavoli_Ordini_Articoli.id_sys='" & id_riga_ordine & "'", "Table", Nothing, True)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("note").ToString.Contains("VAI TURNO") = True Then bolRet = True
            If dt.Rows(0)("turno").ToString = "1" Then bolRet = True
        End If
        dt.Dispose()

        Return bolRet
    End Function
End Module
