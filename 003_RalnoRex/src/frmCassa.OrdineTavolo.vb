' AddOrdineTavolo saves the rows of the dgArticoliOrdinati grid as a new order header in
' Tavoli_Ordini and one row each in Tavoli_Ordini_Articoli. On the way it updates the table
' status, the turn and the cover count, and removes the mobile order it came from. The article
' rows are written with the marker Stampa 999, which is reset to 0 once the whole order is saved.
' ControllaRepartiStampaCustomize then moves those Stampa 0 rows to each room's replacement
' department, and StampaReparti prints them per department and marks them 1. Settings come from
' form-level fields such as m_id_ordine_mobile, m_asporto_*, m_dtArticoli and m_Attivita_Piva.
Imports System.ServiceProcess

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

#Region "Ordine Tavolo"

    ''' <summary>
    ''' Returns the daily progressive number, or the order's id_sys in kiosk mode. With an empty
    ''' grid nothing is written and the function yields the Long default of 0.
    ''' </summary>
    Private Function AddOrdineTavolo(ByVal id_tav As Long, Optional ByVal bolStampaReparti As Boolean = True) As Long

        Dim objDb As New clsSqlDB
        Dim i As Integer = 0, id_ord As Long = 0, id_stampa As Integer = 0, id_sys As Long = 0, Stato_Tavolo As String = String.Empty
        Dim dtArt As New DataTable
        Dim m_id_ordine As Long = 0, idStampante2 As Integer = 0, idStampante3 As Integer = 0

        Dim nTurno As Integer = 0, countCoperti As Integer = 0, fine_turno As Boolean = False

        If dgArticoliOrdinati.RowCount > 0 Then

            If bolStampaReparti Then
                id_stampa = 999
            Else
                id_stampa = 1
            End If

            Stato_Tavolo = getStatoTavolo(id_tav)

            ' Free, P or already occupied tables become "O"; any other status is left untouched.
            If UCase(Stato_Tavolo) = "L" Or UCase(Stato_Tavolo) = "P" Or UCase(Stato_Tavolo) = "O" Then
                setStatoTavolo(id_tav, "O", True, False, 0, False, String.Empty, lblTotale.Text, 0, "")
            End If

            ' ##### NUOVA COMANDA #####
            objDb = New clsSqlDB
            objDb.sqlConnection = connDB
            objDb.sqlTable = "Tavoli_Ordini"
            objDb.sqlSetField("id_cam", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            objDb.sqlSetField("id_tav", id_tav, clsSqlDB.sqlTipoDati.Numerico)
            objDb.sqlSetField("Tag_Sottotavolo", m_TAG_SottoTavolo, clsSqlDB.sqlTipoDati.Testo)


            ' For these m_Attivita_Piva values the order is numbered like a takeaway. The
            ' progressive number and Tipo_Asporto come from the mobile order when one is loaded;
            ' otherwise a new number is generated.
            If m_Attivita_Piva = "16269411001" Or m_Attivita_Piva = "02590200644" Or m_Attivita_Piva = "02231850682" Or m_Attivita_Piva = "04709180279" Or m_Attivita_Piva = "10390380961" Then 'Funziona come se fosse un asporto

                If m_id_ordine_mobile > 0 Then

                    Dim dtTavoliOrdini As DataTable = getDataTable("SELECT * FROM Tavoli_Ordini WHERE id_sys=" & m_id_ordine_mobile, "Table", Nothing, True)
                    ' If the mobile order row is not found, neither Progressivo_Giornaliero nor
                    ' Tipo_Asporto is set and m_id_ordine stays 0.
                    If dtTavoliOrdini.Rows.Count > 0 Then
                        m_id_ordine = dtTavoliOrdini.Rows(0).Item("Progressivo_Giornaliero")

                        objDb.sqlSetField("Progressivo_Giornaliero", m_id_ordine, clsSqlDB.sqlTipoDati.Numerico)
                        objDb.sqlSetField("Tipo_Asporto", dtTavoliOrdini.Rows(0).Item("Tipo_Asporto"), clsSqlDB.sqlTipoDati.Testo)
                    End If

                Else

                    ' This one value draws its number from getProgressivoOrdineGiornalieroImpact
                    ' instead of the common counter.
                    If m_Attivita_Piva = "16269411001" Then
                        m_id_ordine = getProgressivoOrdineGiornalieroImpact(0)
                    Else
                        m_id_ordine = getProgressivoOrdineGiornaliero(0)
                    End If

                    objDb.sqlSetField("Progressivo_Giornaliero", m_id_ordine, clsSqlDB.sqlTipoDati.Numerico)
                    objDb.sqlSetField("Tipo_Asporto", m_asporto_tipo, clsSqlDB.sqlTipoDati.Testo)

                End If

            Else

                m_id_ordine = getProgressivoOrdineGiornaliero(0)

                objDb.sqlSetField("Progressivo_Giornaliero", m_id_ordine, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("Tipo_Asporto", m_asporto_tipo, clsSqlDB.sqlTipoDati.Testo)

            End If


            objDb.sqlSetField("data", Today, clsSqlDB.sqlTipoDati.Testo)
            objDb.sqlSetField("ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            ' A mobile order passes its ClientGuid, FidelityCard and Note on to the new header. A
            ' counter order gets empty strings, with "-" as its Note.
            If m_id_ordine_mobile > 0 Then

                Dim dtTavoliOrdini As DataTable = getDataTable("SELECT * FROM Tavoli_Ordini WHERE id_sys=" & m_id_ordine_mobile, "Table", Nothing, True)
                If dtTavoliOrdini.Rows.Count > 0 Then

                    objDb.sqlSetField("ClientGuid", dtTavoliOrdini.Rows(0).Item("ClientGuid"), clsSqlDB.sqlTipoDati.Testo)
                    objDb.sqlSetField("FidelityCard", dtTavoliOrdini.Rows(0).Item("FidelityCard"), clsSqlDB.sqlTipoDati.Testo)
                    objDb.sqlSetField("Note", dtTavoliOrdini.Rows(0).Item("Note"), clsSqlDB.sqlTipoDati.Testo)
                    ' ARRIVA DAL CLOUD
                    If m_Attivita_Piva = "16269411001" Then
                        objDb.sqlSetField("GuidCloud", dtTavoliOrdini.Rows(0).Item("GuidCloud"), clsSqlDB.sqlTipoDati.Testo)
                    End If

                End If

            Else

                objDb.sqlSetField("ClientGuid", String.Empty, clsSqlDB.sqlTipoDati.Testo)
                objDb.sqlSetField("FidelityCard", String.Empty, clsSqlDB.sqlTipoDati.Testo)

                objDb.sqlSetField("Note", "-", clsSqlDB.sqlTipoDati.Testo)

            End If

            objDb.sqlSetField("id_asp", m_asporto_id_cliente, clsSqlDB.sqlTipoDati.Numerico)
            objDb.sqlSetField("Data_Asporto", m_asporto_data, clsSqlDB.sqlTipoDati.Testo)

            ' Stato "A" is what StampaReparti filters on to find the table's open orders.
            objDb.sqlSetField("Stato", "A", clsSqlDB.sqlTipoDati.Testo)

            ' id_ord is still 0 here, so the header is always inserted, and its new key becomes
            ' the id_ord of every article row.
            If id_ord = 0 Then
                objDb.sqlInsert(False)
                id_ord = objDb.sqlID
            End If

            ' ##### CONTROLLO ID REPARTI #####
            dtArt = RaggruppaArticoliOrdinati(dgArticoliOrdinati) 'gestione card portate unite 22-02-2013

            For i = 0 To dtArt.Rows.Count - 1

                id_sys = dtArt.Rows(i).Item("id_sys").ToString

                ' The secondary and third department printers come from the article master row in
                ' m_dtArticoli. If the article is not found there, both are 0.
                If Val(dtArt.Rows(i).Item("id_art").ToString) > 0 Then 'ho inserito un articolo
                    Dim fsw As DataRow() = m_dtArticoli.Select("id_sys=" & dtArt.Rows(i).Item("id_art").ToString)
                    If fsw.Length > 0 Then
                        idStampante2 = Val(fsw(0)("StampanteReparto2").ToString)
                        idStampante3 = Val(fsw(0)("StampanteReparto3").ToString)
                    Else
                        idStampante2 = 0
                        idStampante3 = 0
                    End If
                End If


                objDb = New clsSqlDB
                objDb.sqlConnection = connDB
                objDb.sqlTable = "Tavoli_Ordini_Articoli"
                objDb.sqlSetField("id_art", dtArt.Rows(i).Item("id_art").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("id_rep", dtArt.Rows(i).Item("id_rep").ToString, clsSqlDB.sqlTipoDati.Numerico)

                objDb.sqlSetField("id_rep_2", idStampante2, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("id_rep_3", idStampante3, clsSqlDB.sqlTipoDati.Numerico)

                objDb.sqlSetField("id_for", dtArt.Rows(i).Item("id_for").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("articolo", dtArt.Rows(i).Item("articolo").ToString.Trim, clsSqlDB.sqlTipoDati.Testo)
                objDb.sqlSetField("quantita", dtArt.Rows(i).Item("quantita").ToString, clsSqlDB.sqlTipoDati.Numerico)


                objDb.sqlSetField("quantitaScarico", dtArt.Rows(i).Item("quantitaScarico").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("prezzo", dtArt.Rows(i).Item("prezzo").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("importo", dtArt.Rows(i).Item("importo").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("MenuGiorno", dtArt.Rows(i).Item("MenuGiorno").ToString, clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("Turno", Val(dtArt.Rows(i).Item("turno").ToString), clsSqlDB.sqlTipoDati.Numerico)
                objDb.sqlSetField("Posto", Val(dtArt.Rows(i).Item("posto").ToString), clsSqlDB.sqlTipoDati.Numerico)

                objDb.sqlSetField("variante", dtArt.Rows(i).Item("variante").ToString, clsSqlDB.sqlTipoDati.Booleano)
                objDb.sqlSetField("note", dtArt.Rows(i).Item("note").ToString, clsSqlDB.sqlTipoDati.Testo)

                ' posizione is 1-based in grouped order, and StampaReparti sorts the lines of a
                ' ticket by it.
                objDb.sqlSetField("posizione", i + 1, clsSqlDB.sqlTipoDati.Numerico)

                ' A new row (id_sys 0) takes the print flag of the call. An existing row that now
                ' has a note is forced to 999, so it is printed again. If the table description
                ' contains "#", every other existing row is also re-queued.
                If id_sys = 0 Then
                    ' ### INSERT ###
                    objDb.sqlSetField("DataComanda", Now, clsSqlDB.sqlTipoDati.Testo)
                    objDb.sqlSetField("stampa", id_stampa, clsSqlDB.sqlTipoDati.Numerico)
                    If IsNoteMonitor(dtArt.Rows(i).Item("note").ToString) = True Then
                        objDb.sqlSetField("NoteMonitor", dtArt.Rows(i).Item("note").ToString, clsSqlDB.sqlTipoDati.Testo)
                    End If

                ElseIf dtArt.Rows(i).Item("note").ToString <> String.Empty Then
                    objDb.sqlSetField("stampa", "999", clsSqlDB.sqlTipoDati.Numerico)
                    If IsNoteMonitor(dtArt.Rows(i).Item("note").ToString) = True Then
                        objDb.sqlSetField("NoteMonitor", dtArt.Rows(i).Item("note").ToString, clsSqlDB.sqlTipoDati.Testo)
                    End If
                ElseIf id_stampa <> -2 Then
                    ' CONTROLLO SE ATTIVARE LA STAMPA DEI RIPORTI 'EX NOTE INTERNE
                    If m_TavoloDescrizione.Contains("#") Then
                        objDb.sqlSetField("stampa", "999", clsSqlDB.sqlTipoDati.Numerico)
                    End If
                End If


                If id_sys = 0 Then

                    objDb.sqlSetField("pagato", 0, clsSqlDB.sqlTipoDati.Numerico)
                    ' AGGIUNTO PER CAMBIO TURNO INVIO SMS AUTOMATICO 10-3-2015
                    If Val(dtArt.Rows(i).Item("turno").ToString) = 1 Then
                        objDb.sqlSetField("StatoComanda", "I", clsSqlDB.sqlTipoDati.Testo)
                    Else
                        objDb.sqlSetField("StatoComanda", String.Empty, clsSqlDB.sqlTipoDati.Testo)
                    End If
                    objDb.sqlSetField("id_ord", id_ord, clsSqlDB.sqlTipoDati.Numerico)
                    ' objDb.sqlID now holds the new article row's key, which the stock movement
                    ' below is linked to.
                    objDb.sqlInsert(False)
                    ' Scarico Componenti/Formati
                    If (Val(dtArt.Rows(i).Item("id_for").ToString) > 0) Then
                        Dim m_idFormato As Long = 0, m_idCombinazione As Long = 0, m_idComponente As Long = 0, m_idArticolo As Long = Val(dtArt.Rows(i).Item("id_for").ToString)
                        If (( _
                                    getFormatoArticolo(m_idArticolo, m_idFormato, m_idCombinazione, m_idComponente) = True)) Then
                            Call SalvaMovimentiArticoli("S", Now, objDb.sqlID, "ORDINE", m_idFormato, "", 0D, m_idComponente, m_idCombinazione, "", "", 0, "", False, "", True, "", 0)
                        End If
                    End If
                Else
                    ' Existing rows are updated in place by id_sys, so their DataComanda, pagato
                    ' and id_ord keep their stored values.
                    objDb.sqlSetWhere("id_sys", id_sys, clsSqlDB.sqlTipoDati.Numerico)
                    objDb.sqlUpdate(False)
                End If

                ' COPERTI TURNO 1 
                If dtArt.Rows(i).Item("articolo").ToString.ToUpper.Contains("COPERTO") Or dtArt.Rows(i).Item("articolo").ToString.ToUpper = "PANE E SERVIZIO" Then
                    countCoperti = countCoperti + Val(dtArt.Rows(i).Item("quantita").ToString)
                End If

                ' SE CI SONO ARTICOLI NUOVI SETTO IL CAMBIO TURNO
                If nTurno < Val(dtArt.Rows(i).Item("turno").ToString) And id_sys <= 0 Then
                    nTurno = Val(dtArt.Rows(i).Item("turno").ToString)
                End If

                ' CONTROLLO SE CI SONO ARTICOLI CHE FANNO TERMINARE IL TURNO
                If fine_turno = False Then
                    Dim fsw As DataRow() = m_dtArticoli.Select("id_sys=" & dtArt.Rows(i).Item("id_art").ToString)
                    If fsw.Length > 0 Then

                        If fsw(0)("fine_turno").ToString = "1" Then

                            fine_turno = True
                        End If
                    End If
                    If fine_turno Then
                        setStatoTavolo(m_ID_Tavolo_Selezionato, "F", True, True, 0, False, "", 0D, 0, "")
                    End If
                End If


            Next

            ' Run only after every row is saved, so that the department remap and the printing see
            ' the whole order at once.
            ExecuteQuery("UPDATE Tavoli_Ordini_Articoli " & _
                        " SET Tavoli_Ordini_Articoli.Stampa=0" & _
                        " WHERE Tavoli_Ordini_Articoli.id_ord=" & id_ord & _
                        " AND Tavoli_Ordini_Articoli.Stampa=999", True, Nothing)

            ' The turn and cover totals are stored only when bolAddArticolo is set.
            If bolAddArticolo Then
                setTurnoCountTavolo(id_tav, nTurno, countCoperti)
            End If

            ' The mobile order is deleted only after its data has been copied into the new order.
            If m_id_ordine_mobile > 0 Then
                DeleteOrdineMobile(m_id_ordine_mobile)
            End If

            objDb = Nothing
            dtArt.Dispose()

            ' Must run after the 999-to-0 reset and before printing, because it only touches
            ' Stampa 0 rows.
            ControllaRepartiStampaCustomize() '' POSIZIONARE QUI LA FUNZIONE E' INVECE IN StampaContoPrePagamento() 02-03-2015
            If bolStampaReparti Then StampaReparti(id_tav)

            ' A setting value of 2 also prints a pre-bill, but only in the takeaway room.
            If My.Settings.AsportoStampaPreconto = 2 And m_SalaAsporto Then
                StampaPreConto(False, False, 0D, Nothing, "IT", False, False, "")
            End If

            ' Kiosk callers get the database key of the order instead of the daily number.
            If m_modulo_kiosk Then
                m_id_ordine = id_ord
            End If

            Return m_id_ordine

        End If

    End Function

    Private Sub ControllaRepartiStampaCustomize()

        ' Each Sale_Stampe_Reparti row is a rule: in room id_sal, department id_rep becomes
        ' id_rep_new. For example, the rule room 2, department 5 to department 7 sends the
        ' unprinted department-5 rows of every room-2 table to department 7.
        Dim dtRepartiCustom As DataTable = getDataTable("SELECT * FROM Sale_Stampe_Reparti", "Table", Nothing, True)
        For Each drRepartiCustom As DataRow In dtRepartiCustom.Rows

            ' The update applies to all unprinted rows of the room, not only to the order just
            ' saved. Rules run in table order, so a later rule can move a row that an earlier rule
            ' already moved.
            ExecuteQuery(" UPDATE Tavoli_Ordini_Articoli" & _
                        " SET Tavoli_Ordini_Articoli.id_rep =" & drRepartiCustom("id_rep_new").ToString & _
                        " FROM Tavoli_Ordini_Articoli INNER JOIN Tavoli_Ordini On Tavoli_Ordini_Articoli.id_ord = Tavoli_Ordini.Id_sys INNER JOIN Tavoli On Tavoli_Ordini.Id_tav = Tavoli.Id_sys" & _
                        " WHERE (Tavoli_Ordini_Articoli.Stampa = 0)" & _
                        " AND (Tavoli_Ordini_Articoli.id_rep > 0)" & _
                        " AND (Tavoli.Id_sal = " & drRepartiCustom("id_sal").ToString & ")" & _
                        " AND (Tavoli_Ordini_Articoli.id_rep = " & drRepartiCustom("id_rep").ToString & ")", True, Nothing)


        Next
        dtRepartiCustom.Dispose()

    End Sub

    ''' <summary>
    ''' The department tickets: the rows of the table's open orders not printed yet (Stampa 0), one
    ''' ticket a department on its printer (Stampanti: an IP[:port] is an ESC/POS network printer,
    ''' else its COM port, else its Windows printer), then marked printed (Stampa 1). The rows of a
    ''' printer that doesn't answer stay for the next send.
    ''' </summary>
    Private Sub StampaReparti(ByVal id_tav As Long)
        ' Joining Stampanti drops rows whose id_rep matches no printer, so those rows are never
        ' printed or marked here.
        Dim dtRighe As DataTable = getDataTableParametri("SELECT a.id_sys, a.id_rep, a.Quantita, a.Articolo, a.Note, a.Turno, o.Progressivo_Giornaliero, s.reparto, s.com, s.stampante" &
            " FROM Tavoli_Ordini_Articoli a INNER JOIN Tavoli_Ordini o ON a.id_ord=o.id_sys INNER JOIN Stampanti s ON a.id_rep=s.id_sys" &
            " WHERE o.id_tav=@p0 AND o.Stato='A' AND a.Stampa=0 ORDER BY s.reparto, a.id_ord, a.Posizione", id_tav)
        ' One ticket is built for each distinct department among the pending rows.
        For Each oReparto As DataRow In dtRighe.DefaultView.ToTable(True, "id_rep").Rows
            Dim aRighe() As DataRow = dtRighe.Select("id_rep=" & oReparto("id_rep").ToString)
            Dim oStampa As New clsPrint80mm
            oStampa.PrintRow(aRighe(0)("reparto").ToString.ToUpper, 1, 14, True)
            oStampa.PrintRow(getNomeTavolo(id_tav).ToUpper, 1, 14, True)
            oStampa.PrintRow("ORDINE #" & aRighe(0)("Progressivo_Giornaliero").ToString & " - " & UCase(m_Login_Name), 0, 10)
            oStampa.PrintRow(Now.ToString("dd/MM/yyyy HH:mm"), 0, 10)
            ' Starting at -1 makes sure the first line always prints a turn header. A new header
            ' follows each time the turn changes.
            Dim nTurno As Integer = -1
            For Each r As DataRow In aRighe
                If Val(r("Turno").ToString) <> nTurno Then
                    nTurno = CInt(Val(r("Turno").ToString))
                    oStampa.PrintRow("--- TURNO " & nTurno & " ---", 1, 10, True)
                End If
                ' Commas become dots because Val reads only dot decimals. For example, "2,00"
                ' becomes 2 and prints as "2".
                oStampa.PrintRow(CDec(Val(r("Quantita").ToString.Replace(",", "."))).ToString("0.##") & " " & r("Articolo").ToString.ToUpper, 0, 12, True)
                If r("Note").ToString <> String.Empty Then oStampa.PrintRow("   " & r("Note").ToString.ToUpper, 0, 10)
            Next
            Dim sStampante As String = aRighe(0)("stampante").ToString
            ' Only the part before any colon is tested as an IP, so "host:port" still selects the
            ' network branch.
            If getIpIsValid(sStampante.Split(":"c)(0)) Then
                oStampa.m_esc_pos_ip = sStampante
                If Not oStampa.escposSendGetStatus Then
                    MsgBoxExt("Stampante non raggiungibile: " & aRighe(0)("reparto").ToString)
                    ' Skipping leaves the rows at Stampa 0, so they print on the next send.
                    Continue For
                End If
                oStampa.PrintEscPos(1, True)
            ElseIf aRighe(0)("com").ToString <> String.Empty Then
                ' The Using block closes the port even if the write fails.
                Using oPorta As New IO.Ports.SerialPort(aRighe(0)("com").ToString)
                    oPorta.Open()
                    Dim dati As Byte() = oStampa.getEscPos(1, True)
                    oPorta.Write(dati, 0, dati.Length)
                End Using
            Else
                oStampa.m_printer_name = sStampante
                Dim sStato As String = getStatusPrint(sStampante)
                ' A non-empty status text means the Windows printer is not ready; the rows stay
                ' pending.
                If sStato <> String.Empty Then
                    MsgBoxExt(sStato)
                    Continue For
                End If
                oStampa.Print(1)
            End If
            ' Reached only after a send, so rows of skipped departments keep Stampa 0.
            For Each r As DataRow In aRighe
                ExecuteQueryParametri("UPDATE Tavoli_Ordini_Articoli SET Stampa=1 WHERE id_sys=@p0", r("id_sys"))
            Next
        Next
    End Sub

#End Region

End Class
