''' <summary>
''' The till's documents besides the fiscal receipt: pre-bill, training ticket, receipt and
''' invoice (saved as documents and printed on the pre-bill printer), the fiscal receipt sent to
''' the register (sendECR), the department reprints and the article dialogs of the tiles.
''' </summary>
Partial Public Class frmCassa

#Region "Documenti"

    ''' <summary>
    ''' Prints the bill (the order, or the rows of one share with bolCustom) on the pre-bill
    ''' printer; a table's bill puts the table in pre-bill state unless bolNonFiscale or bolNoTavolo.
    ''' </summary>
    Private Function StampaPreConto(Optional bolNonFiscale As Boolean = False, Optional bolCustom As Boolean = False, Optional nTotale As Decimal = 0, Optional dtDescrizione As DataTable = Nothing,
                                    Optional sLanguage As String = "IT", Optional bolRistampa As Boolean = False, Optional bolNoTavolo As Boolean = False, Optional sTag As String = "") As Boolean
        If bolCustom Then
            dtRighePreconto = getDataTableDivisioneConti(dtDescrizione, nTotale)
        Else
            dtRighePreconto = RaggruppaArticoliStampa(dgArticoliOrdinati)
        End If
        sTotalePreconto = FormatNumber(If(bolCustom, nTotale, getTotaleDataTable(dtRighePreconto)), 2)
        If Not DRIVERPreconto(String.Empty, sLanguage, sTag) Then Return False
        WriteLogUtente(m_Login_Id, Now(), m_ID_Tavolo_Selezionato, "STAMPA PRECONTO € " & sTotalePreconto, "STA-PRE", CDec(sTotalePreconto))
        If m_ID_Tavolo_Selezionato > 0 And Not bolNonFiscale And Not bolNoTavolo And Not bolCustom Then
            setStatoTavolo(m_ID_Tavolo_Selezionato, "C", False, False)
            m_TavoloStato = "C"
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves the rows (the order, the selected rows, or one share) as a document of type sTipo,
    ''' prints it on the pre-bill printer under sTitolo and empties the order as a receipt does.
    ''' </summary>
    Private Function SalvaDocumentoNonFiscale(sTipo As String, sTitolo As String, bolCustom As Boolean, nTotale As Decimal, dtDescrizione As DataTable) As Boolean
        Dim dtRighe As DataTable
        Dim bolParziale As Boolean = Not bolCustom And getCountArticoliSelezionati() > 0
        If bolCustom Then
            dtRighe = getDataTableDivisioneConti(dtDescrizione, nTotale)
        ElseIf bolParziale Then
            dtRighe = getDataTableGrid(True)
        Else
            dtRighe = RaggruppaArticoliStampa(dgArticoliOrdinati)
        End If
        Dim myDoc As oDocumento = SalvaScontrino(sTipo, dtRighe, m_FidelityClienteID)
        If myDoc.tId_Documento = 0 Then Return False
        dtRighePreconto = dtRighe
        sTotalePreconto = FormatNumber(getTotaleDataTable(dtRighe), 2)
        DRIVERPreconto(String.Empty, "IT", sTitolo & " N." & myDoc.tNumeroDocumento)
        If bolCustom Then Return True
        If bolParziale Then
            removeRowsSelect()
            CalcolaTotale()
            If dgArticoliOrdinati.RowCount > 0 Then Return True
        End If
        setStatoTavolo(m_ID_Tavolo_Selezionato, "L")
        setStatoOrdineDisattiva(m_ID_Tavolo_Selezionato, myDoc.tId_Documento, m_TAG_SottoTavolo)
        m_TavoloStato = "L"
        ValoriDeafult()
        PlayFineScontrino()
        Return True
    End Function

    Private Function StampaTraining(bolNonFiscale As Boolean, bolCustom As Boolean, nTotale As Decimal, dtDescrizione As DataTable) As Boolean
        Return SalvaDocumentoNonFiscale("TIC", "TRAINING", bolCustom, nTotale, dtDescrizione)
    End Function

    Private Function StampaRicevutaFiscale(bolCustom As Boolean, nTotale As Decimal, dtDescrizione As DataTable, oIdPagamento As Object) As Boolean
        If oIdPagamento IsNot Nothing Then cmbTipoPagamento.SelectedValue = oIdPagamento.ToString
        Return SalvaDocumentoNonFiscale("RIC", "RICEVUTA", bolCustom, nTotale, dtDescrizione)
    End Function

    ''' <summary>
    ''' An invoice needs its customer (the fidelity one, or one picked among the customers).
    ''' </summary>
    Private Function StampaFatturaFiscale(bolCustom As Boolean, nTotale As Decimal, dtDescrizione As DataTable, oIdPagamento As Object) As Boolean
        If m_FidelityClienteID = 0 Then
            Dim frm As New frmClientiSospesi With {.m_totale_documento = If(bolCustom, nTotale, getTotaleArticoliSelezionati())}
            If frm.ShowDialog() = DialogResult.OK Then m_FidelityClienteID = frm.m_id_cliente
            frm.Dispose()
            If m_FidelityClienteID = 0 Then Return False
        End If
        If oIdPagamento IsNot Nothing Then cmbTipoPagamento.SelectedValue = oIdPagamento.ToString
        Return SalvaDocumentoNonFiscale("FAT", "FATTURA", bolCustom, nTotale, dtDescrizione)
    End Function

    ''' <summary>
    ''' One share of a split bill as a receipt document.
    ''' </summary>
    Private Function SalvaScontrinoByDataTable(dtRighe As DataTable, nTotale As Decimal, nIdCliente As Long) As oDocumento
        Return SalvaScontrino("SCO", dtRighe, nIdCliente)
    End Function

    ''' <summary>
    ''' Sends the receipt to the fiscal register of the settings (m_RegCassaName) through its
    ''' driver in mdlRegCassa; no register ("NESSUNO" or none) prints nothing and succeeds.
    ''' </summary>
    Private Function sendECR(dtRighe As DataTable, nProgressivoGiornaliero As Long, myDoc As oDocumento, nIdCliente As Long, nTaxCode As Long, sEmail As String, sCellulare As String) As Boolean
        Dim nIdPagamento As Long = CLng(Val(cmbTipoPagamento.SelectedValue))
        Dim nIncassato As Decimal = getTotaleDataTable(dtRighe)
        Dim sTavolo As String = If(m_ID_Tavolo_Selezionato > 0, getNomeTavolo(m_ID_Tavolo_Selezionato), String.Empty)
        ' The register takes the meal vouchers as payments of their type too (the drivers' type 3).
        Dim dtPagamenti As DataTable = If(m_dtPagamenti Is Nothing, Nothing, m_dtPagamenti.Copy)
        If dtPagamenti IsNot Nothing AndAlso dtPagamenti.Columns.Contains("Codice") AndAlso m_dtTicket IsNot Nothing AndAlso m_dtTicket.Columns.Contains("Importo") Then
            For Each r As DataRow In m_dtTicket.Rows
                dtPagamenti.Rows.Add(r("Codice").ToString, CDec(Val(r("Importo").ToString.Replace(",", "."))), 0D)
            Next
        End If
        Select Case m_RegCassaName.ToUpper
            Case "RCH ETHERNET"
                Return RCH_ETHScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
            Case "EPSON ETHERNET"
                Return EPSON_ETHScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
            Case "CUSTOM ETHERNET"
                Return CUSTOM_ETHScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
            Case "MICRELEC ETHERNET", "MICRELEC ETHERNET 2.0"
                Return MICRELEC_ETHScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
            Case "XON/XOFF ETHERNET"
                Return XONXOFF_ETHScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
            Case "DITRON WINECR"
                Return DITRON_WINECRScontrino(dtRighe, nIdPagamento, nIncassato, sTavolo, nProgressivoGiornaliero, dtPagamenti, m_FidelityCardSaldoPrint, myDoc, nIdCliente, m_CodiceLotteria)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The Epson register prints the stub of the last receipt for the till.
    ''' </summary>
    Private Sub StampaEpsonRegTallon()
        Dim oReg As New clsRegEpsonPos(1)
        oReg.CashOpen()
    End Sub

    ''' <summary>
    ''' One consumption ticket per unit of each article of the document (modes 3, 11, 16): its
    ''' name, number and the document's number on the pre-bill printer.
    ''' </summary>
    Private Sub StampaTicketConsumazioni(nIdDocumento As Long, Optional nNumeroDocumento As Long = 0)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, Quantita, progressivo FROM Documenti_Item WHERE id_rif=@p0 AND id_art>0", nIdDocumento)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        For Each r As DataRow In dt.Rows
            For n As Integer = 1 To CInt(Math.Max(1, Val(r("Quantita").ToString)))
                Dim oStampa As New clsPrint80mm
                If My.Settings.StampantePreconto <> "Stampante Predefinita" Then oStampa.m_printer_name = My.Settings.StampantePreconto
                oStampa.PrintRow(r("Articolo").ToString.ToUpper, 1, 14, True)
                oStampa.PrintRow("TICKET " & r("progressivo").ToString & " - DOC. " & If(nNumeroDocumento > 0, nNumeroDocumento, nIdDocumento), 1, 9)
                oStampa.PrintRow(Now.ToString("dd/MM/yyyy HH:mm"), 1, 9)
                oStampa.Print()
            Next
        Next
    End Sub

    Private Sub StampaTicketConsumazioniT2(nIdDocumento As Long)
        StampaTicketConsumazioni(nIdDocumento)
    End Sub

    Private Sub StampaTicketConsumazioniT3(nIdDocumento As Long, nNumeroDocumento As Long)
        StampaTicketConsumazioni(nIdDocumento, nNumeroDocumento)
    End Sub

    ''' <summary>
    ''' Event tickets (mode 7) are the consumption tickets of the last document.
    ''' </summary>
    Private Sub StampaBigliettiTickera()
        StampaTicketConsumazioni(getIdDocumentoUltimo())
    End Sub

    Private Function getIdDocumentoUltimo() As Long
        Return CLng(Val(getDataTable("SELECT MAX(id_sys) FROM Documenti", "Table", Nothing, False).Rows(0)(0).ToString))
    End Function

#End Region

#Region "Reparti e display"

    ''' <summary>
    ''' Marks the table's saved rows (or only row nRow) to be printed again by the departments.
    ''' </summary>
    Private Sub RistampaReparti(nRow As Integer, bolTutte As Boolean, bolVariazione As Boolean)
        If m_ID_Tavolo_Selezionato = 0 Then Exit Sub
        If nRow >= 0 And Not bolTutte Then
            If Val(dgArticoliOrdinati.Item("id_sys", nRow).Value) > 0 Then ExecuteQueryParametri("UPDATE Tavoli_Ordini_Articoli SET Stampa=0, Note=@p0 WHERE id_sys=@p1", dgArticoliOrdinati.Item("Note", nRow).Value.ToString, CLng(Val(dgArticoliOrdinati.Item("id_sys", nRow).Value)))
        Else
            ExecuteQueryParametri("UPDATE Tavoli_Ordini_Articoli SET Stampa=0 WHERE id_ord IN (SELECT id_sys FROM Tavoli_Ordini WHERE Stato='A' AND id_tav=@p0)", m_ID_Tavolo_Selezionato)
        End If
    End Sub

    ''' <summary>
    ''' With department receipts, the rows not yet sent go to the departments first.
    ''' </summary>
    Private Function InviaScontrinoNeiReparti() As Boolean
        If m_ID_Tavolo_Selezionato = 0 Then Return True
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If Val(oRiga.Cells("id_sys").Value) = 0 Then
                AddOrdineTavolo(m_ID_Tavolo_Selezionato, True)
                getOrdineTavolo(m_ID_Tavolo_Selezionato)
                Exit For
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Two lines on the customer display of the register (CUSTOM on the serial port).
    ''' </summary>
    Private Sub ImpostaDisplayCliente(sRiga1 As String, sRiga2 As String, bolPulisci As Boolean)
        If UCase(m_RegCassaName) = "CUSTOM" Or UCase(m_RegCassaName) = "XON/XOFF" Then CUSTOMSetDisplay(cSerialPort, If(bolPulisci, "", sRiga1), If(bolPulisci, "", sRiga2))
    End Sub

#End Region

#Region "Articoli con richiesta"

    ''' <summary>
    ''' Free note under the selected row (a variant row at price zero).
    ''' </summary>
    Private Sub fxVarianteNote()
        If dgArticoliOrdinati.RowCount = 0 Then Exit Sub
        Dim nRow As Integer = getPosizioneVariante()
        frmNotaLibera.m_Titolo = "NOTA PER " & dgArticoliOrdinati.Item("Articolo", nRow).Value
        frmNotaLibera.m_Nota_Libera = String.Empty
        If frmNotaLibera.ShowDialog = DialogResult.OK AndAlso frmNotaLibera.m_Nota_Libera.Trim <> String.Empty Then
            dgArticoliOrdinati.Rows.Insert(nRow + 1, "0", -2, dgArticoliOrdinati.Item("Quantita", nRow).Value, frmNotaLibera.m_Nota_Libera.Trim.ToUpper, FormatNumber(0, 2), FormatNumber(0, 2), True, "",
                                           "0", dgArticoliOrdinati.Item("id_rep", nRow).Value, dgArticoliOrdinati.Item("RepartoFiscale", nRow).Value, dgArticoliOrdinati.Item("MenuGiorno", nRow).Value,
                                           dgArticoliOrdinati.Item("Turno", nRow).Value, Now, "", False, bmpImageNull, "", dgArticoliOrdinati.Item("Posto", nRow).Value)
            dgArticoliOrdinati.Item("HasVariante", nRow).Value = True
        End If
        frmNotaLibera.Dispose()
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' An article with descriptions to pick (type 3): its name with the note typed.
    ''' </summary>
    Private Sub ArticoloAddNoteDescrizioni(oIdArt As Object)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, Listino1, StampanteReparto, reparto_fiscale FROM Articoli WHERE id_sys=@p0", CLng(Val(oIdArt)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        frmNotaLibera.m_Titolo = dt.Rows(0)("Articolo").ToString.ToUpper
        frmNotaLibera.m_Nota_Libera = String.Empty
        If frmNotaLibera.ShowDialog = DialogResult.OK Then
            Dim nRow As Integer = AggiungiRiga(CLng(Val(oIdArt)), dt.Rows(0)("Articolo").ToString, m_PER, CDec(Val(dt.Rows(0)("Listino1").ToString.Replace(",", "."))), frmNotaLibera.m_Nota_Libera.Trim.ToUpper)
            dgArticoliOrdinati.Item("id_rep", nRow).Value = dt.Rows(0)("StampanteReparto").ToString
            dgArticoliOrdinati.Item("RepartoFiscale", nRow).Value = dt.Rows(0)("reparto_fiscale").ToString
        End If
        frmNotaLibera.Dispose()
        m_PER = 1
    End Sub

    ''' <summary>
    ''' An article sold by quantity or amount (types 1, 2): the keypad asks it; the amount of the
    ''' row comes back (a card top-up loads it).
    ''' </summary>
    Private Function ArticoloRichiestaQuantita(oIdArt As Object, nIdRep As Long, nRepartoFiscale As Long, nMenuGiorno As Integer) As Decimal
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, Listino1, Um FROM Articoli WHERE id_sys=@p0", CLng(Val(oIdArt)))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Return 0
        Dim nPrezzo As Decimal = CDec(Val(dt.Rows(0)("Listino1").ToString.Replace(",", ".")))
        Dim frm As New frmTastieraNumerica With {.m_Title = dt.Rows(0)("Articolo").ToString.ToUpper & If(nPrezzo = 0, " - IMPORTO", " - QUANTITA'"), .m_Decimal = 3}
        Dim bolOk As Boolean = (frm.ShowDialog() = DialogResult.OK) And frm.m_Value <> 0
        Dim nValore As Decimal = frm.m_Value
        frm.Dispose()
        If Not bolOk Then Return 0
        Dim nQuantita As Decimal = If(nPrezzo = 0, 1, nValore)
        If nPrezzo = 0 Then nPrezzo = nValore
        Dim nRow As Integer = AggiungiRiga(CLng(Val(oIdArt)), dt.Rows(0)("Articolo").ToString & If(nQuantita <> Math.Truncate(nQuantita), " " & FormatNumber(nQuantita, 3) & " " & dt.Rows(0)("Um").ToString, ""), If(nQuantita = Math.Truncate(nQuantita), nQuantita, 1), If(nQuantita = Math.Truncate(nQuantita), nPrezzo, Math.Round(nQuantita * nPrezzo, 2)))
        dgArticoliOrdinati.Item("id_rep", nRow).Value = nIdRep
        dgArticoliOrdinati.Item("RepartoFiscale", nRow).Value = nRepartoFiscale
        If nQuantita <> Math.Truncate(nQuantita) Then dgArticoliOrdinati.Item("QntRichiesta", nRow).Value = nQuantita
        CalcolaTotale()
        Return CDec(dgArticoliOrdinati.Item("Importo", nRow).Value)
    End Function

    ''' <summary>
    ''' A weighed article: the station's scale gives the weight (the keypad when it reads none);
    ''' nRow above -1 replaces that row.
    ''' </summary>
    Private Function ArticoloRichiestaPeso(oIdArt As Object, sArticolo As String, nPrezzo As Decimal, nIdRep As Long, nRepartoFiscale As Long, nRow As Integer, nTara As Integer) As Decimal
        Dim nPeso As Decimal = m_Bilancia_Current_Peso
        If nPeso <= 0 Then
            Dim frm As New frmTastieraNumerica With {.m_Title = sArticolo.ToUpper & " - PESO KG", .m_Decimal = 3}
            If frm.ShowDialog() = DialogResult.OK Then nPeso = frm.m_Value
            frm.Dispose()
        End If
        If nPeso <= 0 Then Return 0
        If nRow >= 0 And nRow < dgArticoliOrdinati.RowCount Then dgArticoliOrdinati.Rows.RemoveAt(nRow)
        Dim nNuova As Integer = AggiungiRiga(CLng(Val(oIdArt)), sArticolo & " " & FormatNumber(nPeso, 3) & " KG", 1, Math.Round(nPeso * nPrezzo, 2))
        dgArticoliOrdinati.Item("id_rep", nNuova).Value = nIdRep
        dgArticoliOrdinati.Item("RepartoFiscale", nNuova).Value = nRepartoFiscale
        dgArticoliOrdinati.Item("QntRichiesta", nNuova).Value = nPeso
        Return CDec(dgArticoliOrdinati.Item("Importo", nNuova).Value)
    End Function

    ''' <summary>
    ''' A tile of type 9 runs the till function named in the article's note (fxClienti, ...).
    ''' </summary>
    Private Sub getFx(oIdArt As Object)
        Dim sFx As String = getDataTableParametri("SELECT ISNULL(Note,'') FROM Articoli WHERE id_sys=@p0", CLng(Val(oIdArt))).Rows(0)(0).ToString.Trim
        Select Case sFx.ToUpper
            Case "FXCLIENTI" : fxClienti()
            Case "FXFORNITORI" : fxFornitori()
            Case "FXVINCITA" : fxVincita()
            Case "FXCASSAAUTOMATICA" : fxCassaAutomatica()
            Case "FXTAGRFID" : fxTagRfid()
            Case "FXMOVIMENTI" : fxMovimenti()
            Case "FXPOS" : fxViewPagamentiPos()
        End Select
    End Sub

    ''' <summary>
    ''' A customer's discount (Clienti.Sconto, per cent) on the bill.
    ''' </summary>
    Private Sub ControllaScontoCliente(nIdCliente As Long)
        Dim nSconto As Decimal = CDec(Val(getDataTableParametri("SELECT ISNULL(Sconto,0) FROM Clienti WHERE id_sys=@p0", nIdCliente).Rows(0)(0).ToString.Replace(",", ".")))
        If nSconto > 0 Then CalcolaSconto("SCONTO CLIENTE", nSconto, True, -4, False)
    End Sub

    ''' <summary>
    ''' Articles at price zero are unloaded from stock with no receipt: the order's zero-price rows
    ''' (all rows with bolTutti) become stock movements of a ZERO document, and leave the order.
    ''' </summary>
    Private Sub ScaricaPrezzoZero(bolTutti As Boolean, bolElimina As Boolean)
        For i As Integer = dgArticoliOrdinati.RowCount - 1 To 0 Step -1
            Dim oRiga As DataGridViewRow = dgArticoliOrdinati.Rows(i)
            If Val(oRiga.Cells("id_art").Value) <= 0 Then Continue For
            If Not bolTutti AndAlso CDec(oRiga.Cells("Prezzo").Value) <> 0 Then Continue For
            SalvaMovimentiArticoli("S", Now, 0, "ZERO", oRiga.Cells("id_art").Value.ToString, "", 0, 0, Val(oRiga.Cells("Quantita").Value), "", "", 0, "ZERO", False, "", True, "", 0)
            If bolElimina Then dgArticoliOrdinati.Rows.RemoveAt(i)
        Next
        CalcolaTotale()
    End Sub

    Private Sub ScaricaMagazzinoZero(bolTutti As Boolean, sCausale As String)
        For Each oRiga As DataGridViewRow In dgArticoliOrdinati.Rows
            If Val(oRiga.Cells("id_art").Value) > 0 Then SalvaMovimentiArticoli("S", Now, 0, sCausale, oRiga.Cells("id_art").Value.ToString, "", 0, 0, Val(oRiga.Cells("Quantita").Value), "", "", 0, "ZERO", False, "", True, "", 0)
        Next
    End Sub

#End Region

End Class
