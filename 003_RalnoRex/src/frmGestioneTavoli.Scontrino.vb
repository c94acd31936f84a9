' Turns a table's open, unpaid order lines into a sale in two separate ways: createScontrino saves
' them as a paid receipt in Documenti with its Documenti_Item rows, a payment and stock movements,
' while createRicevutaDigitale prints the same lines on an Ethernet fiscal printer. Both run the
' same query, which selects lines of orders in state 'A' that are not 'X' and not paid, and both
' pick the payment type with the same fallback chain of codes. createScontrino first calls
' getRowTransationPos, so the m_pos_result_* fields hold the card-terminal data from the order's
' id_art -5 line. The rest handles operator clock-in and clock-out from a code scanned into
' txtBarcode, a one-shot reservations timer, and dragging table controls between cells of
' tlpTavoli, with isDragging, draggedControl and the offsets shared by the three mouse handlers.
Imports System.Drawing.Drawing2D
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing

Partial Public Class frmGestioneTavoli
    Inherits System.Windows.Forms.Form

#Region "proprieta"

#End Region
#Region "metodi"

    ''' <summary>
    ''' Writes the receipt header, one payment, one Documenti_Item row per order line and one stock
    ''' movement per line, numbering the document with getNumeroScontrino for today and type SCO. It
    ''' shows the error and returns Nothing when the header or an item insert fails.
    ''' </summary>
    Private Function createScontrino(id_tavolo As Long) As oDocumento

        Dim oSQL As New clsSqlDB
        Dim nNumDocumento As Long = 0
        Dim nDocumentoID As Long = 0
        '
        Dim nQta As Decimal = 0
        Dim nQtaScarico As Decimal = 0
        '
        Dim nQuantita As Decimal = 0
        Dim nPrezzo As Decimal = 0
        Dim sNoteMonitor As String = String.Empty
        '
        Dim oDoc As oDocumento
        '
        Dim sTipoDoc As String = "SCO"
        Dim sCAUdoc As String = "SCONTRIN"
        '
        Dim nPagamentoTypeIDSTRIPE As Integer = 0
        ' Under On Error Resume Next a failing statement is skipped and execution continues, so a
        ' failed conversion or lookup leaves its variable with the earlier value instead of
        ' stopping the method.
        On Error Resume Next
        '
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("STRIPE", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("PAG ELETTRONICO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("PAGAMENTO ELETTRONICO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("CARTA DI CREDITO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("BANCOMAT", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = 3
        '
        Dim dtRigheArticoli As DataTable = getDataTable("SELECT Tavoli_Ordini_Articoli.id_sys, Tavoli_Ordini_Articoli.id_art, " & _
      " Tavoli_Ordini_Articoli.DataComanda, " & _
      " Tavoli_Ordini_Articoli.Quantita, Tavoli_Ordini_Articoli.QuantitaScarico, Tavoli_Ordini_Articoli.Articolo, " & _
      " Articoli.Listino1, Articoli.Listino2, Tavoli_Ordini_Articoli.Prezzo, Tavoli_Ordini_Articoli.Importo, " & _
      " Tavoli_Ordini_Articoli.MenuGiorno, Tavoli_Ordini_Articoli.Turno, Tavoli_Ordini_Articoli.Posto, " & _
      " Tavoli_Ordini_Articoli.Variante, " & _
      " Tavoli_Ordini_Articoli.Note, Tavoli_Ordini_Articoli.NoteMonitor, Tavoli_Ordini_Articoli.id_rep, " & _
      " Tavoli_Ordini_Articoli.Stampa, Tavoli_Ordini_Articoli.StatoComanda, Tavoli_Ordini.Stato, Articoli.richiedi_quantita, Articoli.Reparto_Fiscale, Tavoli_Ordini_Articoli.id_for, Tavoli.Prenotazione_email, Tavoli.Prenotazione_Telefono, Tavoli_Ordini.GuidCloud, Tavoli_Ordini.Progressivo_Giornaliero" & _
      " FROM Tavoli_Ordini INNER JOIN Tavoli ON Tavoli_Ordini.id_tav=Tavoli.id_sys INNER JOIN Tavoli_Ordini_Articoli ON Tavoli_Ordini_Articoli.id_ord=Tavoli_Ordini.id_sys LEFT JOIN Articoli ON Tavoli_Ordini_Articoli.id_art=Articoli.id_sys" & _
      " WHERE Tavoli_Ordini.id_tav='" & id_tavolo & "' AND Tavoli_Ordini.Stato='A' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Pagato=0 ORDER BY Tavoli_Ordini_Articoli.id_ord, Tavoli_Ordini_Articoli.Posizione", "Table", Nothing, True)

        '
        'scrivo le transazione pos
        getRowTransationPos(dtRigheArticoli)
        '
        nNumDocumento = getNumeroScontrino(connDB, Today, sTipoDoc)
        '
        'SALVO IL DOCUMENTO
        '
        oSQL = New clsSqlDB
        ' By now getRowTransationPos has filled the m_pos_result_* fields, and its return value is
        ' ignored; the rows are ordered by order and then by position, which is also the order of
        ' the items written below.
        oSQL.sqlConnection = connDB
        oSQL.sqlTable = "Documenti"
        '
        oSQL.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        '
        oSQL.sqlSetField("tipoDocumento", sTipoDoc, clsSqlDB.sqlTipoDati.Testo)
        ' Every receipt is saved as paid, with the electronic payment type chosen above.
        oSQL.sqlSetField("tipoPagamento", nPagamentoTypeIDSTRIPE, clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("Pagato", "1", clsSqlDB.sqlTipoDati.Numerico)

        ' The tax breakdown fields are sent as empty numeric values; only Coperti and Totale are
        ' computed, by getCountCoperti and getTotaleDataTable over the same rows.
        oSQL.sqlSetField("Corrispettivo", "", clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("Imponibile", "", clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("Aliquota", "", clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("Iva", "", clsSqlDB.sqlTipoDati.Numerico)
        '
        'conteggio coperti
        Dim nCoperti = getCountCoperti(dtRigheArticoli)
        '
        oSQL.sqlSetField("Coperti", nCoperti, clsSqlDB.sqlTipoDati.Numerico)
        '
        Dim nTotaleDocumento = getTotaleDataTable(dtRigheArticoli)
        '
        oSQL.sqlSetField("Totale", nTotaleDocumento, clsSqlDB.sqlTipoDati.Numerico)
        '
        oSQL.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)

        '
        'se è un NEW VENGONO IMPOSTATI I LOG DI CHI HA EMESSO LA PRECONTO IN ORIGINE
        'se è una RIAPERTURA CONTO (Stato=A) VA MESSO IL CASSIERE CHE RIAPRE IL CONTO
        '
        If My.Settings.ContabilitaUtentiCassieri = 0 Or id_tavolo = 0 Then
            ' With the per-cashier setting at 0, or with no table (id 0), the logged-in user owns
            ' the document; otherwise getTavoloUtenteComanda supplies the user who took the
            ' table's order.
            oSQL.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        Else
            oSQL.sqlSetField("id_usr", getTavoloUtenteComanda(id_tavolo), clsSqlDB.sqlTipoDati.Numerico)
        End If
        '
        oSQL.sqlSetField("data", Today, clsSqlDB.sqlTipoDati.Testo)
        ' Date and time are sent as text taken from Today and TimeOfDay.
        oSQL.sqlSetField("ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
        oSQL.sqlSetField("numero", nNumDocumento, clsSqlDB.sqlTipoDati.Numerico)
        '
        oSQL.sqlSetField("id_cli", 0, clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("id_pre", 0, clsSqlDB.sqlTipoDati.Numerico)
        '
        oSQL.sqlSetField("id_tav", id_tavolo, clsSqlDB.sqlTipoDati.Numerico)
        oSQL.sqlSetField("asporto", False, clsSqlDB.sqlTipoDati.Booleano)
        '
        oSQL.sqlInsert(False)

        ' sqlID is read only when the insert succeeded, and it becomes the id_rif that links the
        ' payment and every item to this header.
        If oSQL.sqlErrorNumber <> 0 Then
            MsgBox(oSQL.sqlErrorDescription, MsgBoxStyle.Critical)
            createScontrino = Nothing

            Exit Function
        Else
            nDocumentoID = oSQL.sqlID
        End If
        '
        'INSERISCO I DATI DEL PAGAMENTO
        '
        SalvaPagamenti(nDocumentoID, Nothing, nPagamentoTypeIDSTRIPE, nTotaleDocumento)
        '
        For Each nRow As DataRow In dtRigheArticoli.Rows
            ' The first row with an empty id_art ends the loop, so no later row is written as an
            ' item or a stock movement.
            If nRow("id_art").ToString = String.Empty Then Exit For
            '
            nQtaScarico = 0
            ' nQta drives the stock movement and is QuantitaScarico when that is positive, else
            ' Quantita, which is written back as 0 in the table when empty. With Quantita 2 and
            ' QuantitaScarico 0.5, the item shows 2 but 0.5 is unloaded.
            If nRow("QuantitaScarico").ToString <> String.Empty Then nQtaScarico = CDec(nRow("QuantitaScarico").ToString)
            If nQtaScarico > 0 Then
                nQta = nQtaScarico
            Else
                If nRow("Quantita").ToString = String.Empty Then
                    nRow("Quantita") = 0
                End If
                nQta = CDec(nRow("Quantita").ToString)
            End If
            '
            nQuantita = 0
            ' nQuantita is the quantity saved on the item and is forced to at least 1, so a line
            ' with Quantita 0 is saved as 1 while its stock movement stays at 0.
            If nRow("Quantita").ToString <> String.Empty Then nQuantita = CDec(nRow("Quantita").ToString)
            '
            'x ora lo settio a 1
            If nQuantita <= 0 Then nQuantita = 1
            '
            sNoteMonitor = nRow("articolo").ToString
            '
            sNoteMonitor = Replace(sNoteMonitor, "®", "")

            '
            'ricalcolo importo senza sconto cliente
            '
            nPrezzo = CDec(nRow("prezzo").ToString)
            '
            'inserimento dati documento
            '
            oSQL = New clsSqlDB
            oSQL.sqlConnection = connDB
            oSQL.sqlTable = "Documenti_Item"

            ' The item keeps the price and importo stored on the order line, and the article name
            ' with the ® sign removed.
            oSQL.sqlSetField("id_rif", nDocumentoID, clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("id_art", nRow("id_art").ToString(), clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("id_rep", nRow("id_rep").ToString(), clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("articolo", sNoteMonitor, clsSqlDB.sqlTipoDati.Testo)
            oSQL.sqlSetField("quantita", nQuantita, clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("prezzo", nPrezzo, clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("importo", nRow("importo").ToString(), clsSqlDB.sqlTipoDati.Numerico)
            oSQL.sqlSetField("variante", nRow("variante").ToString(), clsSqlDB.sqlTipoDati.Booleano)
            oSQL.sqlSetField("note", nRow("note").ToString(), clsSqlDB.sqlTipoDati.Testo)
            '
            If CDec(nRow("prezzo").ToString < 0) Then
                ' Lines with a negative price get discount fields. id_art -4 is written as A/V
                ' with Sconto 0; any other negative line is type T, with P when the article text
                ' contains % and V otherwise, and Sconto is the absolute price, so a price of -5
                ' gives Sconto 5.
                If Val(nRow("id_art").ToString = -4) Then
                    oSQL.sqlSetField("TipoSconto1", "A", clsSqlDB.sqlTipoDati.Testo)
                    oSQL.sqlSetField("TipoSconto2", "V", clsSqlDB.sqlTipoDati.Testo)
                    oSQL.sqlSetField("Sconto", 0, clsSqlDB.sqlTipoDati.Numerico)
                Else
                    oSQL.sqlSetField("TipoSconto1", "T", clsSqlDB.sqlTipoDati.Testo)
                    ' Contains gives a Boolean whose text, True or False, the If converts back to
                    ' a Boolean.
                    If (nRow("articolo").ToString.Contains("%").ToString) Then
                        oSQL.sqlSetField("TipoSconto2", "P", clsSqlDB.sqlTipoDati.Testo)
                    Else
                        oSQL.sqlSetField("TipoSconto2", "V", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    oSQL.sqlSetField("Sconto", Math.Abs(CDec(nRow("prezzo"))), clsSqlDB.sqlTipoDati.Numerico)
                End If
            End If
            '
            oSQL.sqlInsert(False)
            '
            If oSQL.sqlErrorNumber <> 0 Then
                ' The header, payment and earlier items stay saved when it returns Nothing.
                MsgBox(oSQL.sqlErrorDescription, MsgBoxStyle.Critical)
                createScontrino = Nothing
                Exit Function
            End If
            '
            Call SalvaMovimentiArticoli("S", Now, nNumDocumento, sCAUdoc, nRow("id_art").ToString, "", 0, nRow("prezzo").ToString, nQta, "", "", 0, sTipoDoc, False, "", True, "", 0)
        Next
        '
        oSQL = Nothing
        createScontrino = oDoc
    End Function

    ''' <summary>
    ''' Prints the order lines as a fiscal receipt on the printer named by m_RegCassaName and
    ''' returns True at the end; it writes nothing to the database itself.
    ''' </summary>
    Private Function createRicevutaDigitale(id_tavolo As Long) As Boolean
        '
        Dim nCountRedord As Integer = 0
        Dim sProgressivoGiornaliero As String = String.Empty
        Dim sGuidCloud As String = String.Empty
        Dim sEmail As String = String.Empty
        Dim sTelefono As String = String.Empty
        ' The wait cursor set next is restored only at the end of the method.
        On Error Resume Next
        '
        Me.Cursor = Cursors.WaitCursor
        '
        Dim oRegCassa = New Object
        '
        If m_RegCassaName.ToUpper = "EPSON ETHERNET" Then
            ' Only the names EPSON ETHERNET and CUSTOM ETHERNET, compared in upper case, create a
            ' printer object. The calls on oRegCassa are late bound, so each class is reached
            ' through members with matching names such as FiscalOpen, FiscalPrintRowSell and
            ' FiscalClose.
            oRegCassa = New clsRegEpsonPos(1)
        End If
        '
        If m_RegCassaName.ToUpper = "CUSTOM ETHERNET" Then
            oRegCassa = New clsRegCustomPos(1)
        End If
        '
        oRegCassa.FiscalOpen()
        '
        Dim dtRigheArticoli As DataTable = getDataTable("SELECT Tavoli_Ordini_Articoli.id_sys, Tavoli_Ordini_Articoli.id_art, " & _
      " Tavoli_Ordini_Articoli.DataComanda, " & _
      " Tavoli_Ordini_Articoli.Quantita, Tavoli_Ordini_Articoli.QuantitaScarico, Tavoli_Ordini_Articoli.Articolo, " & _
      " Articoli.Listino1, Articoli.Listino2, Tavoli_Ordini_Articoli.Prezzo, Tavoli_Ordini_Articoli.Importo, " & _
      " Tavoli_Ordini_Articoli.MenuGiorno, Tavoli_Ordini_Articoli.Turno, Tavoli_Ordini_Articoli.Posto, " & _
      " Tavoli_Ordini_Articoli.Variante, " & _
      " Tavoli_Ordini_Articoli.Note, Tavoli_Ordini_Articoli.NoteMonitor, Tavoli_Ordini_Articoli.id_rep, " & _
      " Tavoli_Ordini_Articoli.Stampa, Tavoli_Ordini_Articoli.StatoComanda, Tavoli_Ordini.Stato, Articoli.richiedi_quantita, Articoli.Reparto_Fiscale, Tavoli_Ordini_Articoli.id_for, Tavoli.Prenotazione_email, Tavoli.Prenotazione_Telefono, Tavoli_Ordini.GuidCloud, Tavoli_Ordini.Progressivo_Giornaliero" & _
      " FROM Tavoli_Ordini INNER JOIN Tavoli ON Tavoli_Ordini.id_tav=Tavoli.id_sys INNER JOIN Tavoli_Ordini_Articoli ON Tavoli_Ordini_Articoli.id_ord=Tavoli_Ordini.id_sys LEFT JOIN Articoli ON Tavoli_Ordini_Articoli.id_art=Articoli.id_sys" & _
      " WHERE Tavoli_Ordini.id_tav='" & id_tavolo & "' AND Tavoli_Ordini.Stato='A' AND Tavoli_Ordini_Articoli.StatoComanda<>'X' AND Tavoli_Ordini_Articoli.Pagato=0 ORDER BY Tavoli_Ordini_Articoli.id_ord, Tavoli_Ordini_Articoli.Posizione", "Table", Nothing, True)
        '
        'CASCADE STAMPA
        For Each nRow As DataRow In dtRigheArticoli.Rows
            ' Daily progressive, GuidCloud and booking email and phone come from the first row
            ' only, and the send request goes out before any sale line is printed.
            nCountRedord = nCountRedord + 1
            '
            If nCountRedord = 1 Then
                sProgressivoGiornaliero = nRow("Progressivo_Giornaliero").ToString
                sGuidCloud = nRow("GuidCloud").ToString
                '
                If sEmail = String.Empty Then sEmail = nRow("Prenotazione_Email").ToString
                If sTelefono = String.Empty Then sTelefono = nRow("Prenotazione_Telefono").ToString
                '
                If (sEmail <> String.Empty Or sTelefono <> String.Empty) Then
                    oRegCassa.FiscalPrintSendEmail(sEmail, sTelefono)
                End If
            End If
            '
            If CDec(nRow("Prezzo").ToString) = 0 Then
                'skippo
            Else
                ' Zero-price lines are left off the receipt, negative ones are printed like sales,
                ' and all values are passed as the row's text.
                oRegCassa.FiscalPrintRowSell(nRow("Quantita").ToString, nRow("Articolo").ToString, nRow("Prezzo").ToString)
            End If
        Next
        '
        '
        'stampa il nome del tavolo
        If id_tavolo > 0 Then
            ' After the sale lines come non-fiscal lines: a blank line and the table name when
            ' there is a table, then the operator.
            oRegCassa.FiscalPrintRowNoFiscal(" ")
            oRegCassa.FiscalPrintRowNoFiscal(getNomeTavolo(id_tavolo))
        End If
        '
        'scrivo l'utente
        If m_Login_User <> String.Empty Then
            Dim id_user As Long = 0
            ' The printed name is that of the user who took the table's order when
            ' getTavoloUtenteComanda returns an id above 0, otherwise the logged-in user; nothing
            ' is printed when no one is logged in.
            id_user = getTavoloUtenteComanda(id_tavolo)
            If id_user > 0 Then
                oRegCassa.FiscalPrintRowNoFiscal(getUserUtente(id_user).ToUpper())
            Else
                oRegCassa.FiscalPrintRowNoFiscal(m_Login_User.ToUpper())
            End If
        End If
        '
        If sGuidCloud.ToUpper = "WSIMPACT" Then
            If Val(sProgressivoGiornaliero) > 0 Then
                ' For WSIMPACT orders the progressive is reformatted as a number, so 007 prints as
                ' PROGRESSIVO A-7, while for other orders the stored text prints unchanged as
                ' PROGRESSIVO 007. A value that Val reads as 0 prints nothing.
                oRegCassa.FiscalPrintRowNoFiscal("PROGRESSIVO A-" & Format(Val(sProgressivoGiornaliero), "0"))
            End If
        Else
            If Val(sProgressivoGiornaliero) > 0 Then
                oRegCassa.FiscalPrintRowNoFiscal("PROGRESSIVO " & sProgressivoGiornaliero)
            End If
        End If

        '
        'chiudo la ricevuta con tutti i reparti fiscali
        '
        Dim nPagamentoTypeIDSTRIPE As Integer = 0
        '
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("STRIPE", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("PAG ELETTRONICO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("PAGAMENTO ELETTRONICO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("CARTA DI CREDITO", True)
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = getPagamentoByCodice("BANCOMAT", True)
        ' FiscalClose gets its first argument omitted and the payment id from this chain, the same
        ' id createScontrino stores on the document.
        If nPagamentoTypeIDSTRIPE = 0 Then nPagamentoTypeIDSTRIPE = 3
        '
        oRegCassa.FiscalClose(, nPagamentoTypeIDSTRIPE)
        '
        Me.Cursor = Cursors.Default
        '
        createRicevutaDigitale = True
    End Function

    ''' <summary>
    ''' Clocks an operator in or out. A zero id, or an operator for whom getOperatoreTimbro returns
    ''' True, only gets a red message; otherwise the last recorded operation decides how
    ''' AddOperatoreOrario is called.
    ''' </summary>
    Private Sub SetIngressoUscita(nIdOperatore As Long)
        Dim sOperatoreNome As String = String.Empty
        Dim sOperatoreCodice As String = String.Empty
        Dim oOperatore As frmDashTimbratura.oLogOperatori
        Dim sResult As String = String.Empty
        On Error Resume Next
        If nIdOperatore = 0 Then
            MsgBoxExt("ATTENZIONE, CONTROLLARE IL CODICE OPERATORE!", True, True, False, Color.FromArgb(&HC0, 0, 0), "")
        Else
            sOperatoreNome = frmDashTimbratura.getOperatoreNome(nIdOperatore)
            If frmDashTimbratura.getOperatoreTimbro(nIdOperatore) = True Then
                MsgBoxExt("TIMBRATURA NON CONSENTITA" & vbCrLf & vbCrLf & "ERRORE TIME - " & sOperatoreNome.ToUpper, True, True, False, Color.FromArgb(&HC0, 0, 0), "")
            Else
                oOperatore = frmDashTimbratura.getTimbriUltimaOperazione(nIdOperatore)
                ' After an E the last record's ID is passed, and after a U or N it is 0; any other
                ' state leaves sResult empty, so nothing is logged or shown.
                Select Case oOperatore.Stato
                    Case "E"
                        sResult = frmDashTimbratura.AddOperatoreOrario(nIdOperatore, Today, TimeOfDay, oOperatore.ID)
                    Case "U", "N"
                        sResult = frmDashTimbratura.AddOperatoreOrario(nIdOperatore, Today, TimeOfDay, 0)
                End Select
                'per il momento va bene così
                '
                If sResult = "E" Then
                    ' Only the returned state, E or U, decides the log entry and the message,
                    ' green for entry and blue for exit.
                    AddOperatoreLog(nIdOperatore, "E", Today, TimeOfDay, "", 0)
                    MsgBoxExt("ENTRATA ALLE ORE " & TimeOfDay & vbCrLf & vbCrLf & "BENVENUTO " & sOperatoreNome.ToUpper, True, True, False, Color.Green, "")
                End If
                If sResult = "U" Then
                    AddOperatoreLog(nIdOperatore, "U", Today, TimeOfDay, "", 0)
                    MsgBoxExt("USCITA ALLE ORE " & TimeOfDay & vbCrLf & vbCrLf & "ARRIVEDERCI " & sOperatoreNome.ToUpper, True, True, False, Color.Blue, "")
                End If
                '
            End If
        End If
    End Sub

    Private Function checkTimbroUtente(sBarcode As Object) As Integer
        ' The scanned text is resolved to an operator id and handed to SetIngressoUscita, which
        ' deals with an id of 0 itself.
        Dim nOperatoreID As Integer = frmDashTimbratura.getIdOperatoreRfid(sBarcode)
        SetIngressoUscita(nOperatoreID)
        '
        Me.txtBarcode.Clear()
        ' The box is cleared and refocused so the next scan lands in it.
        Me.txtBarcode.Focus()
        '
        Return nOperatoreID
    End Function

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs)
        ' A code is processed when Enter is pressed with text in the box.
        If e.KeyCode = Keys.Enter And txtBarcode.Text <> String.Empty Then
            checkTimbroUtente(txtBarcode.Text)
        End If
    End Sub

    Private Sub tTimerPrenotazioni_Tick(sender As Object, e As EventArgs)
        ' The timer is disabled before getPrenotazioni, so each tick runs once and it fires again
        ' only if re-enabled.
        tTimerPrenotazioni.Enabled = False
        '
        getPrenotazioni()
    End Sub


    ''' <summary>
    ''' Reads card-terminal data from the first order line with id_art -5 into m_pos_result_id,
    ''' m_pos_result_card_type and m_pos_result_tips. The table is only read and the fields are
    ''' never reset, so when nothing is found they keep earlier values and the result is False.
    ''' </summary>
    Private Function getRowTransationPos(ByRef dtRigheArticoli As DataTable) As Boolean
        '
        Dim nCount As Integer = 0
        Dim bResult As Boolean = False
        On Error Resume Next
        '
        For nCount = 0 To dtRigheArticoli.Rows.Count - 1
            ' Every branch after this match leaves the loop, so only the first -5 line is
            ' examined, even when its note is unusable.
            If dtRigheArticoli.Rows(nCount)("id_art").ToString = -5 Then
                '
                Dim id As Integer = dtRigheArticoli.Rows(nCount)("id_sys").ToString
                '
                If id > 0 Then
                    ' The Note is read again from the database by id_sys, not from the row already
                    ' loaded.
                    Dim dtTranspos As DataTable = getDataTable("SELECT Tavoli_Ordini_Articoli.Note FROM Tavoli_Ordini_Articoli WHERE id_sys=" & id, "Table", Nothing, True)

                    '
                    If dtTranspos.Rows.Count > 0 Then
                        Dim sResult As String = dtTranspos.Rows(0)("Note").ToString
                        '
                        'result[0];intent[1];tips[2]
                        Dim sResultData() As String
                        sResultData = Split(sResult, ";")

                        ' At least three parts are needed, and any extra parts are ignored.
                        If sResultData.Length > 2 Then
                            m_pos_result_id = sResultData(0).ToString.ToUpper
                            m_pos_result_card_type = sResultData(1).ToString.ToUpper
                            ' The dot becomes a comma before CDec, which follows the current
                            ' culture, so under a comma-decimal culture 2.50 becomes 2,50 and then
                            ' 2.5.
                            m_pos_result_tips = CDec(Replace(sResultData(2).ToString, ".", ","))
                            '
                            bResult = True
                            '
                            Exit For
                        Else
                            'skippo la riga
                            Exit For

                        End If
                    Else
                        Exit For
                    End If
                Else
                    Exit For
                End If
            End If
        Next
        getRowTransationPos = bResult
    End Function


    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            isDragging = True
            ' The offset is the point where the control was grabbed, in its own coordinates, and
            ' it is kept for the whole drag.
            draggedControl = CType(sender, Control)
            offsetX = e.X
            offsetY = e.Y

            ' Portare il controllo in primo piano e cambiare il cursore
            draggedControl.BringToFront()
            draggedControl.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If isDragging AndAlso draggedControl IsNot Nothing Then
            ' Calcola la nuova posizione all'interno del TableLayoutPanel
            Dim newPosition As Point = tlpTavoli.PointToClient(draggedControl.PointToScreen(New Point(e.X, e.Y)))
            ' The pointer goes from control to screen to tlpTavoli coordinates and the grab offset
            ' is subtracted, so the grab point stays under the cursor: grabbed at (10,5) with the
            ' pointer at (200,120) in the panel, the control moves to Left 190, Top 115.
            draggedControl.Left = newPosition.X - offsetX
            draggedControl.Top = newPosition.Y - offsetY
        End If
    End Sub

    Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso isDragging Then
            isDragging = False

            ' Determina la cella in cui rilasciare
            Dim finalPosition As Point = New Point(draggedControl.Left + draggedControl.Width \ 2, draggedControl.Top + draggedControl.Height \ 2)
            ' Cells are treated as equal, with the panel size divided by the column and row
            ' counts, and the control's centre picks the cell.
            Dim cellWidth As Integer = tlpTavoli.Width \ tlpTavoli.ColumnCount
            Dim cellHeight As Integer = tlpTavoli.Height \ tlpTavoli.RowCount

            ' Calcola la cella di destinazione
            Dim col As Integer = Math.Max(0, Math.Min(tlpTavoli.ColumnCount - 1, finalPosition.X \ cellWidth))
            ' The index is clamped into range: in a 600-wide panel with 4 columns a cell is 150
            ' wide, so a centre X of 380 gives column 2, and 700 would give 4, clamped to 3.
            Dim row As Integer = Math.Max(0, Math.Min(tlpTavoli.RowCount - 1, finalPosition.Y \ cellHeight))

            ' Rimuovi il controllo dalla vecchia posizione e aggiungilo alla nuova
            tlpTavoli.Controls.Remove(draggedControl)
            ' Removing and re-adding the control is what moves it to the new cell, where the panel
            ' positions it in place of the Left and Top set while dragging.
            tlpTavoli.Controls.Add(draggedControl, col, row)

            ' Imposta l'Anchor a None per adattarsi al layout
            draggedControl.Anchor = AnchorStyles.None
            draggedControl.Cursor = Cursors.Default
            ' Clearing draggedControl also stops Control_MouseMove from moving it.
            draggedControl = Nothing
        End If
    End Sub


#End Region

End Class
