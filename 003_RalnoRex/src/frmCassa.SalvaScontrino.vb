' Saves a till sale as one Documenti header row plus one Documenti_Item row per article line, or
' rewrites the header when an existing document is being edited. The receipt number, payment
' state, discount total, covers and total are worked out before the header is written. The
' header's id then links the payments, meal vouchers and item rows. For new documents only, stock
' movements and paid flags are recorded per line. checkQuantitaPeso and getScontoByDataTable are
' helpers called during the save, and the form's edit state (m_id_document) is cleared at the end
' so the next save inserts.
Imports SF20_NET.clsDB
Imports System.Drawing.Printing

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

#Region "PROCEDURA SCONTRINO"
    Private Function SalvaScontrino(ByVal sTipo As String, ByRef dtRigheArticoli As DataTable, Optional ByVal nIDCliente As Long = 0) As oDocumento
        Dim dbSalvaScontrino As New clsSqlDB
        Dim NumeroScontrino As Long = Nothing
        Dim nID_Documento As Long = Nothing
        Dim nART_QUANTITA_RICHIESTA As Decimal = 0
        Dim dblQuantita As Decimal = 0
        Dim strArticolo As String = String.Empty
        Dim nPrezzoArticolo As Decimal = 0
        Dim Prezzo As Decimal = 0
        Dim _TipoMovimento As String = String.Empty
        Dim _oReturnData As oDocumento
        Dim pagato As Integer = 1

        ' The customer falls back first to the booking customer, then to the take-away customer,
        ' so an explicit nIDCliente always wins.
        If nIDCliente = 0 Then nIDCliente = m_id_cliente_prenotazione
        If nIDCliente = 0 Then nIDCliente = m_asporto_id_cliente

        getRowTransationPos()

        'Stampa scontrino richiesta articolo al cliente
        If ControllaStampaScontrino(dgArticoliOrdinati) = False Then
            ' When ControllaStampaScontrino is False only TIC documents get a real number; other
            ' types keep 0, which later shows the "NF" label instead of a fiscal number.
            If sTipo = "TIC" Then
                NumeroScontrino = getNumeroScontrino(connDB, Today, sTipo)
            Else
                NumeroScontrino = 0
            End If
        Else
            NumeroScontrino = getNumeroScontrino(connDB, Today, sTipo)
        End If

        ' TIC documents force the first payment type unless GestioneTicket is 5, so the payment
        ' fields below read that forced selection.
        If sTipo = "TIC" And My.Settings.GestioneTicket <> 5 Then cmbTipoPagamento.SelectedIndex = 0

        dbSalvaScontrino = New clsSqlDB
        dbSalvaScontrino.sqlConnection = connDB
        dbSalvaScontrino.sqlTable = "Documenti"
        dbSalvaScontrino.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        dbSalvaScontrino.sqlSetField("tipoDocumento", sTipo, clsSqlDB.sqlTipoDati.Testo)
        dbSalvaScontrino.sqlSetField("tipoPagamento", cmbTipoPagamento.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        ' A payment is marked unpaid (0) when isPayOpera accepts it or its text contains SOSPESO
        ' or SOSPESI; otherwise Pagato stays 1.
        If isPayOpera(cmbTipoPagamento.Text, cmbTipoPagamento.SelectedValue) Then pagato = 0
        If cmbTipoPagamento.Text.ToUpper.Contains("SOSPESO") Or cmbTipoPagamento.Text.ToUpper.Contains("SOSPESI") Then pagato = 0
        dbSalvaScontrino.sqlSetField("Pagato", pagato, clsSqlDB.sqlTipoDati.Numerico)
        dbSalvaScontrino.sqlSetField("Corrispettivo", "", clsSqlDB.sqlTipoDati.Numerico)
        dbSalvaScontrino.sqlSetField("Imponibile", "", clsSqlDB.sqlTipoDati.Numerico)
        dbSalvaScontrino.sqlSetField("Aliquota", "", clsSqlDB.sqlTipoDati.Numerico)
        dbSalvaScontrino.sqlSetField("Iva", "", clsSqlDB.sqlTipoDati.Numerico)
        ' The header discount is the sum of negative importo values, so it is stored as a negative
        ' number.
        dbSalvaScontrino.sqlSetField("Sconto", getScontoByDataTable(dtRigheArticoli), clsSqlDB.sqlTipoDati.Numerico)
        Dim _nCopertiTotali As Integer = getCountCoperti(dtRigheArticoli)
        dbSalvaScontrino.sqlSetField("Coperti", _nCopertiTotali, clsSqlDB.sqlTipoDati.Numerico)
        Dim _nTotale As Decimal = getTotaleDataTable(dtRigheArticoli)
        dbSalvaScontrino.sqlSetField("Totale", _nTotale, clsSqlDB.sqlTipoDati.Numerico)
        ' For take-away rooms the take-away details go into Note, and stato_ordine becomes C when
        ' they mention CONSEGNA, otherwise R.
        If m_SalaAsporto = False Then
            dbSalvaScontrino.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
        Else
            Dim _datiAsporto As String = getDatiAsporto(m_ID_Tavolo_Selezionato)
            Dim stato_ordine As String = "R"
            If _datiAsporto.ToUpper.Contains("CONSEGNA") Then stato_ordine = "C"
            dbSalvaScontrino.sqlSetField("Note", _datiAsporto, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("stato_ordine", stato_ordine, clsSqlDB.sqlTipoDati.Testo)
        End If
        ' The cashier's login is the author unless per-cashier accounting is on and a table is
        ' selected, in which case the user who took the table's order is used.
        If My.Settings.ContabilitaUtentiCassieri = 0 Or m_ID_Tavolo_Selezionato = 0 Then
            dbSalvaScontrino.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        Else
            dbSalvaScontrino.sqlSetField("id_usr", getTavoloUtenteComanda(m_ID_Tavolo_Selezionato), clsSqlDB.sqlTipoDati.Numerico)
        End If

        ' A new document also records customer, booking, table and take-away flag. An edit keeps
        ' those fields and resets the shift and till closure fields so the document counts in the
        ' current closure again.
        If m_id_document = 0 Then
            dbSalvaScontrino.sqlSetField("data", Today, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("numero", NumeroScontrino, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("id_cli", nIDCliente, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("id_pre", m_id_cliente_prenotazione, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("id_tav", m_ID_Tavolo_Selezionato, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("asporto", m_SalaAsporto, clsSqlDB.sqlTipoDati.Booleano)
            dbSalvaScontrino.sqlInsert(False)
        Else
            dbSalvaScontrino.sqlSetField("data", Today, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("numero", NumeroScontrino, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("ChiusuraTurno", 0, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("ChiusuraCassa", 0, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("ChiusuraCassaData", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetWhere("id_sys", m_id_document, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlUpdate(False)
        End If

        ' A header failure aborts before any item, payment or voucher is written, and the caller
        ' receives Nothing.
        If dbSalvaScontrino.sqlErrorNumber <> 0 Then
            MsgBox(dbSalvaScontrino.sqlErrorDescription, MsgBoxStyle.Critical)
            Return Nothing
        End If

        ' This id becomes id_rif for items and id_doc for payments and vouchers.
        nID_Documento = dbSalvaScontrino.sqlID

        ' On an edit, the old items and payments are deleted first so the re-inserted rows replace
        ' them rather than being added to them.
        If m_id_document > 0 Then
            ExecuteQuery("DELETE FROM Documenti_Item WHERE id_rif=" & m_id_document, True, Nothing)
            ExecuteQuery("DELETE FROM Documenti_Pagamenti WHERE id_doc=" & m_id_document, True, Nothing)
        End If
        _oReturnData = ControllaRestoBuoniPasto(m_dtTicket, nID_Documento, _nTotale)
        _oReturnData.tNumeroDocumento = NumeroScontrino

        'Salva pagamenti
        SalvaPagamenti(nID_Documento, m_dtPagamenti, cmbTipoPagamento.SelectedValue, _nTotale)

        'Salva buoni pasto
        SalvaBuoniPasto(nID_Documento, m_dtTicket)

        'Salva articoli
        For Each row As DataRow In dtRigheArticoli.Rows
            ' The first row with an empty id_art ends the whole loop, so no later row is saved.
            If row("id_art").ToString = String.Empty Then Exit For 'Nothing da scodare

            nART_QUANTITA_RICHIESTA = 0
            ' The stock-movement quantity is QntRichiesta when that is a positive number,
            ' otherwise Quantita; a blank Quantita is written back into the row as 0.
            If IsNumeric(row("QntRichiesta").ToString) Then nART_QUANTITA_RICHIESTA = CDec(row("QntRichiesta").ToString)
            If nART_QUANTITA_RICHIESTA > 0 Then
                dblQuantita = nART_QUANTITA_RICHIESTA
            Else
                If row("Quantita").ToString = String.Empty Then row("Quantita") = 0
                dblQuantita = CDec(row("Quantita").ToString)
            End If
            ' Despite its name, this holds the quantity stored on the item row. A blank or zero
            ' Quantita becomes 1, e.g. Quantita "" gives Val 0, so 1 is saved.
            nPrezzoArticolo = Val(row("Quantita").ToString)
            If nPrezzoArticolo = 0 Then nPrezzoArticolo = 1

            strArticolo = row("articolo").ToString
            ' The ® mark is removed from the description before it is stored.
            strArticolo = Replace(strArticolo, "®", "")

            Prezzo = CDec(row("prezzo").ToString)

            '---------------------------------------------------------------------- 
            'CONTROLLO QUANTITA' PER PESO X CASELLI (solo x spaccio)
            '---------------------------------------------------------------------- 
            checkQuantitaPeso(row, nPrezzoArticolo, nART_QUANTITA_RICHIESTA, strArticolo, Prezzo)
            '---------------------------------------------------------------------- 

            dbSalvaScontrino = New clsSqlDB
            dbSalvaScontrino.sqlConnection = connDB
            dbSalvaScontrino.sqlTable = "Documenti_Item"
            dbSalvaScontrino.sqlSetField("id_rif", nID_Documento, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("id_art", row("id_art").ToString, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("id_rep", row("id_rep").ToString, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("articolo", strArticolo, clsSqlDB.sqlTipoDati.Testo)
            dbSalvaScontrino.sqlSetField("quantita", nPrezzoArticolo, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("prezzo", Prezzo, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("importo", row("importo").ToString, clsSqlDB.sqlTipoDati.Numerico)
            dbSalvaScontrino.sqlSetField("variante", row("variante").ToString, clsSqlDB.sqlTipoDati.Booleano)
            dbSalvaScontrino.sqlSetField("note", row("note").ToString, clsSqlDB.sqlTipoDati.Testo)

            ' With GestioneScontrini 3, catalogue items (id_art > 0) get a progressive count from
            ' getCountTicketArticolo.
            If My.Settings.GestioneScontrini = 3 And row("id_art") > 0 Then 'gestione corrispettivi con progressivo 
                dbSalvaScontrino.sqlSetField("progressivo", getCountTicketArticolo(row("id_art").ToString), clsSqlDB.sqlTipoDati.Testo)
            End If

            ' Negative-price lines are discounts. Id -4 is stored as A/V with Sconto 0. Any other
            ' is T with P when the description contains %, else V, and Sconto is the absolute
            ' price, e.g. "Sconto 10%" at -3 gives T, P, 3.
            If CDec(row("prezzo").ToString < 0) Then
                If Val(row("id_art").ToString = -4) Then   'sconto
                    dbSalvaScontrino.sqlSetField("TipoSconto1", "A", clsSqlDB.sqlTipoDati.Testo) 'A:Implicito V:Visibile
                    dbSalvaScontrino.sqlSetField("TipoSconto2", "V", clsSqlDB.sqlTipoDati.Testo)
                    dbSalvaScontrino.sqlSetField("Sconto", 0, clsSqlDB.sqlTipoDati.Numerico)
                Else
                    dbSalvaScontrino.sqlSetField("TipoSconto1", "T", clsSqlDB.sqlTipoDati.Testo) 'T:Attuale S:Scontrini
                    If row("articolo").ToString.Contains("%").ToString Then
                        dbSalvaScontrino.sqlSetField("TipoSconto2", "P", clsSqlDB.sqlTipoDati.Testo)
                    Else
                        dbSalvaScontrino.sqlSetField("TipoSconto2", "V", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    dbSalvaScontrino.sqlSetField("Sconto", Math.Abs(CDec(row("prezzo"))), clsSqlDB.sqlTipoDati.Numerico)
                End If
            End If
            ' Catalogue items store the price list shown on btnListino and, when the article is
            ' found in m_dtArticoli, the matching Listino1 to Listino5 price; any other list
            ' number leaves PrezzoListino unset.
            If CDec(row("id_art")) > 0 Then
                dbSalvaScontrino.sqlSetField("CodiceListino", btnListino.Text, clsSqlDB.sqlTipoDati.Numerico)
                Dim dtList As DataRow() = m_dtArticoli.Select("id_sys=" & row("id_art").ToString)
                If dtList.Length > 0 Then
                    Select Case Val(btnListino.Text)
                        Case 1 : dbSalvaScontrino.sqlSetField("PrezzoListino", dtList(0)("Listino1").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Case 2 : dbSalvaScontrino.sqlSetField("PrezzoListino", dtList(0)("Listino2").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Case 3 : dbSalvaScontrino.sqlSetField("PrezzoListino", dtList(0)("Listino3").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Case 4 : dbSalvaScontrino.sqlSetField("PrezzoListino", dtList(0)("Listino4").ToString, clsSqlDB.sqlTipoDati.Numerico)
                        Case 5 : dbSalvaScontrino.sqlSetField("PrezzoListino", dtList(0)("Listino5").ToString, clsSqlDB.sqlTipoDati.Numerico)
                    End Select
                End If
            End If

            dbSalvaScontrino.sqlInsert(False)

            ' A failure here returns Nothing, but the header, payments, vouchers and earlier items
            ' are already written.
            If dbSalvaScontrino.sqlErrorNumber <> 0 Then
                MsgBox(dbSalvaScontrino.sqlErrorDescription, MsgBoxStyle.Critical)
                Return Nothing
            End If

            ' Stock movements and paid flags are written only for new documents, so an edit does
            ' not move stock twice. A positive quantity records movement S, and zero or negative
            ' records C.
            If m_id_document = 0 Then
                If sTipo = "TIC" Then
                    _TipoMovimento = "TICKET"
                Else
                    _TipoMovimento = "SCONTRIN"
                End If
                If dblQuantita > 0 Then
                    SalvaMovimentiArticoli("S", Now, NumeroScontrino, _TipoMovimento, row("id_art").ToString, "", 0, row("prezzo").ToString, dblQuantita, "", "", 0, sTipo, False, "", True, "", 0)
                Else
                    SalvaMovimentiArticoli("C", Now, NumeroScontrino, _TipoMovimento, row("id_art").ToString, "", 0, row("prezzo").ToString, dblQuantita, "", "", 0, sTipo, True, "", True, "", 0)
                End If
                setStatoPagato(row("id_sys").ToString, Val(row("QntSaldo").ToString), row("prezzo").ToString) 'Setta lo stato PAGATO dell'articolo su db
            End If
        Next

        Dim sNumScontrino As String = NumeroScontrino
        ' For this VAT number the displayed receipt number is replaced by a hyphen.
        If m_Attivita_Piva = "09454271215" Then sNumScontrino = "-"

        If sTipo = "TIC" Then
            lblUltimoScontrino.Text = "DOCUMENTO GESTIONALE N." & sNumScontrino & " " & FormatCurrency(_nTotale, 2)
        Else
            ' Non-TIC documents with number 0 show the non-fiscal "NF" label without a number.
            If NumeroScontrino > 0 Then
                lblUltimoScontrino.Text = "DOCUMENTO FISCALE N." & sNumScontrino & " " & FormatCurrency(_nTotale, 2)
            Else
                lblUltimoScontrino.Text = "DOCUMENTO GESTIONALE NF " & FormatCurrency(_nTotale, 2)
            End If
        End If

        dbSalvaScontrino = Nothing

        ' And binds tighter than Or, so this holds for an SCO sale with no register named, or
        ' whenever a change-barcode printer address is set.
        If UCase(m_RegCassaName) = "NESSUNO" And sTipo = "SCO" Or My.Settings.PrintIpRestiBarcode <> String.Empty Then
            ' A voucher-change slip is printed only when ControllaRestoBuoniPasto reported a
            ' positive change amount; the barcode goes to the network printer only if its address
            ' is not empty.
            If _oReturnData.tRientroImporto > 0 Then
                m_ip_adress = My.Settings.PrintIpRestiBarcode
                If m_ip_adress <> String.Empty Then escposPrintBarcode("ETH", _oReturnData.tRientroCodice)
                StampaRestoBuoniPasto80mm(_oReturnData)
            End If
        End If

        ' Clearing the edit state makes the next save insert a new document.
        m_id_document = 0
        m_id_document_type = String.Empty

        Return _oReturnData
    End Function
    ''' <summary>
    ''' For one VAT number only, with a nonzero requested quantity, this takes the description from
    ''' the catalogue and replaces the caller's quantity and unit price with the requested quantity
    ''' and importo divided by it. For example, importo 7.50, requested 0.5 and quantity 1 give
    ''' quantity 0.5 and price 15. Errors are ignored, and execution continues with the next
    ''' statement.
    ''' </summary>
    Private Sub checkQuantitaPeso(ByRef row As DataRow, ByRef nQuantitaScontrino As Decimal, ByRef nQuantitaRichiesta As Decimal, ByRef sArticolo As String, ByRef nPrezzo As Decimal)
        On Error Resume Next
        If m_Attivita_Piva <> "02912330657" Then Exit Sub
        If nQuantitaRichiesta = 0 Then Exit Sub
        If IsNumeric(nQuantitaRichiesta) = False Then Exit Sub

        Dim dtArticoliQnt As DataRow() = m_dtArticoli.Select("id_sys=" & row("id_art").ToString)
        If dtArticoliQnt.Length > 0 Then
            sArticolo = dtArticoliQnt(0)("Articolo").ToString
            Dim bRichiediQuantita As Integer = dtArticoliQnt(0)("richiedi_quantita").ToString
        End If


        If nQuantitaScontrino <> nQuantitaRichiesta Then
            nQuantitaScontrino = nQuantitaRichiesta
            nPrezzo = CDbl(row("importo").ToString) / nQuantitaRichiesta
        End If

    End Sub
    ''' <summary>
    ''' Adds up only negative importo values, e.g. 10, -2 and -1.5 give -3.5. Errors are ignored,
    ''' and the sum built so far is returned.
    ''' </summary>
    Private Function getScontoByDataTable(ByRef oTable As DataTable) As Decimal
        getScontoByDataTable = 0
        On Error Resume Next
        For Each nRow As DataRow In oTable.Rows
            If CDbl(nRow("importo").ToString) < 0 Then getScontoByDataTable += nRow("importo")
        Next
    End Function
#End Region


End Class
