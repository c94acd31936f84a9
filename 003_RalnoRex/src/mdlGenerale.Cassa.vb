Imports System.Data.SqlClient

''' <summary>
''' Till helpers (POSA): payment types and their devices, the document's payments and meal
''' vouchers, articles as the till reads them, table details, order numbers and the cash drawer.
''' </summary>
Partial Module mdlGenerale

    ''' <summary>
    ''' Address of the network printer of the voucher-rest slips (PrintIpRestiBarcode).
    ''' </summary>
    Public m_ip_adress As String = String.Empty

#Region "Tipi di pagamento"

    ''' <summary>
    ''' True when the payment type of code sCodice (or, with no code, of description sPagamento)
    ''' has the device driver sDriver (Tipo_Pagamenti.Driver).
    ''' </summary>
    Private Function isPayDriver(sDriver As String, sPagamento As String, oCodice As Object) As Boolean
        Dim sCodice As String = If(oCodice Is Nothing, String.Empty, oCodice.ToString)
        Dim oDriver As Object
        If sCodice <> String.Empty AndAlso Val(sCodice) > 0 Then
            oDriver = getValorePos("SELECT Driver FROM Tipo_Pagamenti WHERE Codice=@p0", sCodice)
        Else
            oDriver = getValorePos("SELECT TOP 1 Driver FROM Tipo_Pagamenti WHERE UPPER(Descrizione)=@p0", If(sPagamento, "").ToUpper)
        End If
        Return oDriver IsNot Nothing AndAlso oDriver.ToString.Trim.ToUpper = sDriver
    End Function

    Public Function isPayIngenico(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("INGENICO", sPagamento, oCodice)
    End Function
    Public Function isPaySatisPay(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("SATISPAY", sPagamento, oCodice)
    End Function
    Public Function isPayVivaWallet(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("VIVAWALLET", sPagamento, oCodice)
    End Function
    Public Function isPayCashmatic(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("CASHMATIC", sPagamento, oCodice)
    End Function
    Public Function isPayCashmaticApi(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("CASHMATICAPI", sPagamento, oCodice)
    End Function
    Public Function isPayCashlogy(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("CASHLOGY", sPagamento, oCodice)
    End Function
    Public Function isPayGlory(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("GLORY", sPagamento, oCodice)
    End Function
    Public Function isPayGloryApi(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("GLORYAPI", sPagamento, oCodice)
    End Function
    Public Function isPayVNE(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("VNE", sPagamento, oCodice)
    End Function
    Public Function isPayCPI(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("CPI", sPagamento, oCodice)
    End Function
    Public Function isPayDitron(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("DITRON", sPagamento, oCodice)
    End Function
    Public Function isPayMisterUp(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("MISTERUP", sPagamento, oCodice)
    End Function
    Public Function isPayMultiSafePay(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("MULTISAFEPAY", sPagamento, oCodice)
    End Function
    Public Function isPayOpera(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("OPERA", sPagamento, oCodice)
    End Function
    Public Function isPayMews(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("MEWS", sPagamento, oCodice)
    End Function
    Public Function isPayHotelizer(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("HOTELIZER", sPagamento, oCodice)
    End Function
    Public Function isPayHotelRunner(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("HOTELRUNNER", sPagamento, oCodice)
    End Function
    Public Function isPayCiaoBooking(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("CIAOBOOKING", sPagamento, oCodice)
    End Function
    Public Function isPayBedzzle(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("BEDZZLE", sPagamento, oCodice)
    End Function
    Public Function isPayCinqueStelle(sPagamento As String, oCodice As Object) As Boolean
        Return isPayDriver("5STELLE", sPagamento, oCodice)
    End Function

    ''' <summary>
    ''' True when some payment type uses the device driver sDriver.
    ''' </summary>
    Public Function isFindPay(sDriver As String) As Boolean
        Return getExistPagamento(sDriver)
    End Function

    ''' <summary>
    ''' True when the payment type of that description drives a device.
    ''' </summary>
    Public Function isFindDriverPay(sPagamento As String) As Boolean
        Dim oDriver As Object = getValorePos("SELECT TOP 1 Driver FROM Tipo_Pagamenti WHERE UPPER(Descrizione)=@p0", sPagamento.ToUpper)
        Return oDriver IsNot Nothing AndAlso oDriver.ToString.Trim <> String.Empty
    End Function

    Public Function getExistPagamento(sDriver As String) As Boolean
        Return getExistPagamentoVNE(sDriver) > 0
    End Function

    ''' <summary>
    ''' The code of the first payment type with the driver sDriver; 0 when none.
    ''' </summary>
    Public Function getExistPagamentoVNE(sDriver As String) As Integer
        Return CInt(Val(getValorePos("SELECT TOP 1 Codice FROM Tipo_Pagamenti WHERE UPPER(Driver)=@p0 ORDER BY id_sys", sDriver.ToUpper)))
    End Function

    ''' <summary>
    ''' The amount taken among the payments (Codice, Totale) by the types with driver sDriver.
    ''' </summary>
    Public Function checkTotalePagamentoByName(dtPagamenti As DataTable, sDriver As String, nTotale As Decimal) As Decimal
        Dim nImporto As Decimal = 0
        If dtPagamenti Is Nothing OrElse Not dtPagamenti.Columns.Contains("Codice") Then Return 0
        For Each r As DataRow In dtPagamenti.Rows
            If isPayDriver(sDriver.ToUpper, "", r("Codice")) Then nImporto += CDec(Val(r("Totale").ToString.Replace(",", ".")))
        Next
        Return nImporto
    End Function

#End Region

#Region "Pagamenti e buoni pasto del documento"

    ''' <summary>
    ''' Writes the payments of a document (Documenti_Pagamenti): each row of dtPagamenti (Codice,
    ''' Totale, Resto) less its change, or the whole total under the combo's type when there is no
    ''' such table (a payments window paid by meal vouchers alone hands back one without rows).
    ''' </summary>
    Public Sub SalvaPagamenti(nIdDocumento As Long, dtPagamenti As DataTable, oCodicePagamento As Object, nTotale As Decimal)
        Dim bolRighe As Boolean = dtPagamenti IsNot Nothing AndAlso dtPagamenti.Columns.Contains("Codice")
        If Not bolRighe Then
            ExecuteQueryPos("INSERT INTO Documenti_Pagamenti (id_doc, CodicePagamento, Importo, Ticket) VALUES (@p0, @p1, @p2, 0)", nIdDocumento, If(oCodicePagamento, "").ToString, nTotale)
            Exit Sub
        End If
        For Each r As DataRow In dtPagamenti.Rows
            Dim nImporto As Decimal = CDec(Val(r("Totale").ToString.Replace(",", ".")))
            If dtPagamenti.Columns.Contains("Resto") Then nImporto -= CDec(Val(r("Resto").ToString.Replace(",", ".")))
            If nImporto <> 0 Then ExecuteQueryPos("INSERT INTO Documenti_Pagamenti (id_doc, CodicePagamento, Importo, Ticket) VALUES (@p0, @p1, @p2, 0)", nIdDocumento, r("Codice").ToString, nImporto)
        Next
    End Sub

    ''' <summary>
    ''' Meal vouchers of the payments window (Codice, Quantita, Importo, CodiceRientro) as ticket
    ''' payments of the document.
    ''' </summary>
    Public Sub SalvaBuoniPasto(nIdDocumento As Long, dtTicket As DataTable)
        If dtTicket Is Nothing OrElse Not dtTicket.Columns.Contains("Importo") Then Exit Sub
        For Each r As DataRow In dtTicket.Rows
            ExecuteQueryPos("INSERT INTO Documenti_Pagamenti (id_doc, CodicePagamento, Importo, Ticket, TicketQnt, TicketCodiceRientro) VALUES (@p0, @p1, @p2, 1, @p3, @p4)",
                            nIdDocumento, r("Codice").ToString, CDec(Val(r("Importo").ToString.Replace(",", "."))), CDec(Val(r("Quantita").ToString)), r("CodiceRientro").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Vouchers worth more than the bill leave a rest: its amount, with a code to take it back
    ''' later (R + document id), comes back with the document id.
    ''' </summary>
    Public Function ControllaRestoBuoniPasto(dtTicket As DataTable, nIdDocumento As Long, nTotale As Decimal) As oDocumento
        Dim oDoc As New oDocumento With {.tId_Documento = nIdDocumento, .tRientroCodice = String.Empty}
        If dtTicket Is Nothing OrElse Not dtTicket.Columns.Contains("Importo") Then Return oDoc
        Dim nBuoni As Decimal = 0
        For Each r As DataRow In dtTicket.Rows
            nBuoni += CDec(Val(r("Importo").ToString.Replace(",", ".")))
        Next
        If nBuoni > nTotale Then
            oDoc.tRientroImporto = nBuoni - nTotale
            oDoc.tRientroID = nIdDocumento
            oDoc.tRientroCodice = "R" & nIdDocumento.ToString("000000000")
        End If
        Return oDoc
    End Function

    ''' <summary>
    ''' The voucher rest slip on the receipt printer: amount and code to bring back.
    ''' </summary>
    Public Sub StampaRestoBuoniPasto80mm(oDoc As oDocumento)
        Dim oStampa As New clsPrint80mm With {.m_esc_pos_ip = m_ip_adress}
        oStampa.PrintRow("RESTO BUONI PASTO", 1, 12, True)
        oStampa.PrintRow(FormatCurrency(oDoc.tRientroImporto, 2), 1, 14, True)
        oStampa.PrintRow(oDoc.tRientroCodice, 1, 10)
        If m_ip_adress <> String.Empty Then oStampa.PrintEscPos() Else oStampa.Print()
    End Sub

#End Region

#Region "Articoli e clienti per la cassa"

    ''' <summary>
    ''' The MenuGiorno type of an article: 0 article, 1 daily menu, 2 all you can eat, ...
    ''' </summary>
    Public Function getArticoloMenuGiorno(oIdArt As Object) As Integer
        Return CInt(Val(getValorePos("SELECT MenuGiorno FROM Articoli WHERE id_sys=@p0", CLng(Val(oIdArt)))))
    End Function

    ''' <summary>
    ''' How the till asks for the article: its richiedi_quantita (2 asks the quantity).
    ''' </summary>
    Public Function getArticoloTipoView(nIdArt As Long) As Integer
        Return CInt(Val(getValorePos("SELECT richiedi_quantita FROM Articoli WHERE id_sys=@p0", nIdArt)))
    End Function

    ''' <summary>
    ''' Stock of an article (Disponibilita) and, in nScortaMinima, its minimum stock.
    ''' </summary>
    Public Function getArticoloDisponibilita(oIdArt As Object, ByRef nScortaMinima As Integer) As Integer
        Dim dt As DataTable = getDataTableParametri("SELECT ISNULL(Disponibilita,0), ISNULL(QntScortaMinima,0) FROM Articoli WHERE id_sys=@p0", CLng(Val(oIdArt)))
        If dt.Rows.Count = 0 Then Return 0
        nScortaMinima = CInt(dt.Rows(0)(1))
        Return CInt(dt.Rows(0)(0))
    End Function

    ''' <summary>
    ''' Formats (format, combination, component of an article) have no table in this database: an
    ''' article never has one.
    ''' </summary>
    Public Function getFormatoArticolo(nIdArticolo As Long, ByRef nIdFormato As Long, ByRef nIdCombinazione As Long, ByRef nIdComponente As Long) As Boolean
        Return False
    End Function

    Public Function getFormatoArticoloByID(nId As Long) As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' The daily number of the receipt of an article (its count among today's documents + 1).
    ''' </summary>
    Public Function getCountTicketArticolo(sIdArt As String) As String
        Return (CLng(Val(getValorePos("SELECT COUNT(*) FROM Documenti_Item i INNER JOIN Documenti d ON i.id_rif=d.id_sys WHERE i.id_art=@p0 AND d.Data=@p1", CLng(Val(sIdArt)), Today))) + 1).ToString
    End Function

    ''' <summary>
    ''' A scratch card's win: the price of the ticket article of that barcode with the negative
    ''' sign of a payout; 0 when the barcode is no scratch card.
    ''' </summary>
    Public Function getVincitaGrattaVinci(sBarcode As String) As Decimal
        Return CDec(Val(getValorePos("SELECT TOP 1 Listino1 FROM Articoli WHERE barcode=@p0 AND UPPER(Categoria) LIKE 'GRATTA%'", sBarcode)))
    End Function

    ''' <summary>
    ''' The customer of an outside system (hotel, booking channel): the customer whose tag is the
    ''' system's name, or with that card; 0 when none.
    ''' </summary>
    Public Function getClienteID(sSistema As String, sCodice As String) As Long
        Return CLng(Val(getValorePos("SELECT TOP 1 id_sys FROM Clienti WHERE UPPER(tag)=@p0 OR (@p1<>'' AND NTessera=@p1)", sSistema.ToUpper, sCodice)))
    End Function

    ''' <summary>
    ''' Name, address, town and VAT number of a customer on one line each, for a bill.
    ''' </summary>
    Public Function getClienteAll(nIdCliente As Long) As String
        Dim dt As DataTable = getDataTableParametri("SELECT Cognome, Nome, indirizzo, cap, Citta, Provincia, PartitaIva, CodFiscale FROM Clienti WHERE id_sys=@p0", nIdCliente)
        If dt.Rows.Count = 0 Then Return String.Empty
        Dim r As DataRow = dt.Rows(0)
        Return (r("Cognome") & " " & r("Nome")).ToString.Trim & vbCrLf & r("indirizzo").ToString & vbCrLf & (r("cap") & " " & r("Citta") & " " & r("Provincia")).ToString.Trim &
               If(r("PartitaIva").ToString <> "", vbCrLf & "P.IVA " & r("PartitaIva").ToString, "") & If(r("CodFiscale").ToString <> "", vbCrLf & "C.F. " & r("CodFiscale").ToString, "")
    End Function

    ''' <summary>
    ''' What a customer still owes: the total of the unpaid documents.
    ''' </summary>
    Public Function getClienteTotaleSospeso(nIdCliente As Long) As Decimal
        Return CDec(Val(getValorePos("SELECT SUM(Totale) FROM Documenti WHERE id_cli=@p0 AND ISNULL(Pagato,1)=0", nIdCliente)))
    End Function

    ''' <summary>
    ''' A note for the kitchen monitor starts with "#".
    ''' </summary>
    Public Function IsNoteMonitor(sNote As String) As Boolean
        Return sNote.Trim.StartsWith("#")
    End Function

#End Region

#Region "Tavoli per la cassa"

    ''' <summary>
    ''' A table whose bill was made payable (pre-bill state).
    ''' </summary>
    Public Function getTavoloAttivaConto(nIdTavolo As Long) As Boolean
        Return getStatoTavolo(nIdTavolo) = "C"
    End Function

    ''' <summary>
    ''' What was paid so far on the table's bill (the payments saved from the payments window).
    ''' </summary>
    Public Function getTavoloPagamentiInCorso(nIdTavolo As Long) As Decimal
        Return CDec(Val(getValorePos("SELECT SUM(importo) FROM tavoli_pagamenti WHERE id_tav=@p0", nIdTavolo)))
    End Function

    ''' <summary>
    ''' A table with a password is billed only after it is typed.
    ''' </summary>
    Public Function getTavoloIsAutorizzato(nIdTavolo As Long) As Boolean
        Dim oPassword As Object = getValorePos("SELECT password FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If oPassword Is Nothing OrElse oPassword.ToString = String.Empty Then Return True
        Dim sPassword As String = InputBox("Password del tavolo", "Tavolo")
        If sPassword = oPassword.ToString Then Return True
        MsgBoxExt("Attenzione, password del tavolo errata!", False, False, False, Nothing, "")
        Return False
    End Function

    Public Function getTavoloOraApertura(nIdTavolo As Long) As DateTime
        Dim oOra As Object = getValorePos("SELECT OraApertura FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If oOra Is Nothing OrElse Not IsDate(oOra.ToString) Then Return Now
        Return Today.Add(CDate(oOra.ToString).TimeOfDay)
    End Function

    Public Sub setOraTavolo(nIdTavolo As Long, sOra As String)
        ExecuteQueryPos("UPDATE Tavoli SET OraApertura=@p1 WHERE id_sys=@p0", nIdTavolo, If(sOra = String.Empty, CObj(DBNull.Value), sOra))
    End Sub

    ''' <summary>
    ''' The table holding an RFID tag; 0 when none.
    ''' </summary>
    Public Function getTavoloRFID(sRFID As String) As Integer
        Return CInt(Val(getValorePos("SELECT TOP 1 id_sys FROM Tavoli WHERE RFID=@p0", sRFID)))
    End Function

    ''' <summary>
    ''' The first free table of a takeaway room; with bolMessage a missing one is told.
    ''' </summary>
    Public Function getPrimoTavoloAsportoLibero(bolMessage As Boolean) As Long
        Dim nTavolo As Long = CLng(Val(getValorePos("SELECT TOP 1 t.id_sys FROM Tavoli t INNER JOIN Sale s ON t.Id_Sal=s.Id_sys WHERE s.asporto=1 AND (t.Stato IS NULL OR t.Stato='L') ORDER BY t.id_sys")))
        If nTavolo = 0 And bolMessage Then MsgBoxExt("Attenzione, non ci sono tavoli asporto liberi!", False, False, False, Nothing, "")
        Return nTavolo
    End Function

    ''' <summary>
    ''' The delivery customer of a table's takeaway order; 0 when none.
    ''' </summary>
    Public Function getTavoloIdDelivery(nIdTavolo As Long) As Long
        Return CLng(Val(getValorePos("SELECT TOP 1 id_asp FROM Tavoli_Ordini WHERE id_tav=@p0 AND Stato='A' ORDER BY id_sys", nIdTavolo)))
    End Function

    ''' <summary>
    ''' Takeaway details of a table for the document's notes: type, time and booking name.
    ''' </summary>
    Public Function getDatiAsporto(nIdTavolo As Long) As String
        Dim dt As DataTable = getDataTableParametri("SELECT prenotazione_tipo, prenotazione_ora, prenotazione_nome, prenotazione_indirizzo FROM Tavoli WHERE id_sys=@p0", nIdTavolo)
        If dt.Rows.Count = 0 Then Return String.Empty
        Return String.Join(" ", dt.Rows(0).ItemArray.Select(Function(o) o.ToString).Where(Function(s) s <> String.Empty))
    End Function

    ''' <summary>
    ''' The total of the last document of a table.
    ''' </summary>
    Public Function getLastScontrinoTotale(nIdTavolo As Long) As Decimal
        Return CDec(Val(getValorePos("SELECT TOP 1 Totale FROM Documenti WHERE id_tav=@p0 ORDER BY id_sys DESC", nIdTavolo)))
    End Function

    ''' <summary>
    ''' The table's orders are closed once billed (Stato from A to C) with the document.
    ''' </summary>
    Public Sub setStatoOrdineDisattiva(nIdTavolo As Long, nIdDocumento As Long, sTagSottoTavolo As String)
        If nIdTavolo = 0 Then Exit Sub
        ExecuteQueryPos("UPDATE Tavoli_Ordini SET Stato='C', Note=ISNULL(Note,'') + @p1 WHERE id_tav=@p0 AND Stato='A' AND ISNULL(Tag_Sottotavolo,'')=@p2", nIdTavolo, If(nIdDocumento > 0, " DOC " & nIdDocumento, ""), sTagSottoTavolo)
    End Sub

    ''' <summary>
    ''' An order row billed in full is marked paid; billed in part, its quantity goes down.
    ''' </summary>
    Public Sub setStatoPagato(nIdRiga As Long, nQuantitaPagata As Integer, nPrezzo As Decimal)
        If nIdRiga <= 0 Then Exit Sub
        ExecuteQueryPos("UPDATE Tavoli_Ordini_Articoli SET Quantita=Quantita-@p1, importo=(Quantita-@p1)*@p2 WHERE id_sys=@p0 AND Quantita>@p1", nIdRiga, nQuantitaPagata, nPrezzo)
        ExecuteQueryPos("UPDATE Tavoli_Ordini_Articoli SET Pagato=1 WHERE id_sys=@p0 AND Quantita<=@p1", nIdRiga, nQuantitaPagata)
    End Sub

    ''' <summary>
    ''' A later turn of a row is released to the kitchen (StatoComanda I).
    ''' </summary>
    Public Sub SbloccaTurnoInCorso(nIdRiga As Long, nTurno As Integer)
        ExecuteQueryPos("UPDATE Tavoli_Ordini_Articoli SET StatoComanda='I' WHERE id_ord=(SELECT id_ord FROM Tavoli_Ordini_Articoli WHERE id_sys=@p0) AND Turno=@p1", nIdRiga, nTurno)
    End Sub

    Public Sub DeleteOrdineMobile(nIdOrdine As Long)
        ExecuteQueryPos("DELETE FROM Tavoli_Ordini_Articoli WHERE id_ord=@p0", nIdOrdine)
        ExecuteQueryPos("DELETE FROM Tavoli_Ordini WHERE id_sys=@p0", nIdOrdine)
    End Sub

    ''' <summary>
    ''' The daily order number: one past today's highest (nIdTavolo keeps the table's own).
    ''' </summary>
    Public Function getProgressivoOrdineGiornaliero(nIdTavolo As Long) As Long
        If nIdTavolo > 0 Then
            Dim oNumero As Object = getValorePos("SELECT TOP 1 progressivo_giornaliero FROM Tavoli_Ordini WHERE id_tav=@p0 AND Stato='A' AND progressivo_giornaliero>0 ORDER BY id_sys", nIdTavolo)
            If oNumero IsNot Nothing Then Return CLng(oNumero)
        End If
        Return CLng(Val(getValorePos("SELECT MAX(progressivo_giornaliero) FROM Tavoli_Ordini WHERE Data=@p0", Today))) + 1
    End Function

    Public Function getProgressivoOrdineGiornalieroImpact(nIdTavolo As Long) As Long
        Return getProgressivoOrdineGiornaliero(nIdTavolo)
    End Function

    ''' <summary>
    ''' The number of the next bill print (pre-bills of the day + 1).
    ''' </summary>
    Public Function getNumeroTicket(oConn As SqlConnection) As Long
        Return CLng(Val(getValorePos("SELECT COUNT(*) FROM Utenti_Log WHERE CodiceOperazione='STA-PRE' AND Data>=@p0", Today))) + 1
    End Function

    ''' <summary>
    ''' The code of a table's booking for its bill's QR code: company VAT number and table; the link
    ''' form carries it as the booking parameter of the ordering site.
    ''' </summary>
    Public Function getQrPrenotazioneLink(nIdTavolo As Long) As String
        Return "booking?t=" & getQrPrenotazione(nIdTavolo)
    End Function

    Public Function getQrPrenotazione(nIdTavolo As Long) As String
        Return m_Attivita_Piva & "-" & nIdTavolo
    End Function

#End Region

#Region "Cassetto, suoni, utente"

    ''' <summary>
    ''' Opens the drawer of an ESC/POS printer: "COM" the receipt printer of the setting, "ETH" the
    ''' one at sIndirizzo (ESC p 0).
    ''' </summary>
    Public Sub escposApriCassetto(sTipo As String, sIndirizzo As String)
        Dim oStampa As New clsPrint80mm With {.m_esc_pos_ip = If(sTipo = "ETH", sIndirizzo, My.Settings.PrintIpRestiBarcode)}
        Try
            If oStampa.m_esc_pos_ip = String.Empty Then Exit Sub
            Using client As New Net.Sockets.TcpClient
                Dim aHost() As String = oStampa.m_esc_pos_ip.Split(":"c)
                client.Connect(aHost(0), If(aHost.Length > 1, CInt(aHost(1)), 9100))
                client.GetStream.Write({&H1B, &H70, 0, 25, 250}, 0, 5)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prints a code as a QR on the network printer at m_ip_adress.
    ''' </summary>
    Public Sub escposPrintBarcode(sTipo As String, sCodice As String)
        Dim oStampa As New clsPrint80mm With {.m_esc_pos_ip = m_ip_adress}
        oStampa.PrintQRCode(sCodice)
        oStampa.PrintRow(sCodice, 1, 10)
        Try
            oStampa.PrintEscPos()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub MICRELECApriCassetto()
        Dim oReg As New clsRegMicrelec(1, 0)
        oReg.CashOpen()
    End Sub

    Public Sub DATAPROCESSApriCassetto()
        escposApriCassetto("COM", "")
    End Sub

    ''' <summary>
    ''' The end-of-receipt sound.
    ''' </summary>
    Public Sub PlayFineScontrino()
        Beep()
    End Sub

    ''' <summary>
    ''' The cashier is logged out after a document: the till closes, with the main panel and the
    ''' screens opened over it, and the login comes back.
    ''' </summary>
    Public Sub LogOutUtenteCassa()
        m_Login_Id = 0
        m_Login_Name = String.Empty
        Dim bolPannello As Boolean = False
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            bolPannello = bolPannello OrElse TypeOf frm Is frmDashPannelNew
            If TypeOf frm Is frmCassa Then
                frm.Close()
            ElseIf bolPannello Then
                ' Modal under the till, they are disabled and a Close would leave them open.
                frm.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

#End Region

#Region "Controlli dello scontrino"

    ''' <summary>
    ''' A fiscal receipt is due when some row of the order has an amount in a fiscal department
    ''' (any department, unless the non-fiscal department setting keeps department 0 out).
    ''' </summary>
    Public Function ControllaStampaScontrino(dgScontrino As DataGridView) As Boolean
        For Each oRiga As DataGridViewRow In dgScontrino.Rows
            If Not IsNumeric(oRiga.Cells("Importo").Value) OrElse CDec(oRiga.Cells("Importo").Value) = 0 Then Continue For
            If Val(m_StampaRepartoNonFiscale) <> 1 OrElse Val(If(oRiga.Cells("RepartoFiscale").Value, "1").ToString) <> 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' With the non-fiscal department, a ticket is due for the rows of department 0 on the order.
    ''' </summary>
    Public Function ControllaStampaScontrinoNonFiscale(dgScontrino As DataGridView) As Boolean
        For Each oRiga As DataGridViewRow In dgScontrino.Rows
            If Val(If(oRiga.Cells("RepartoFiscale").Value, "1").ToString) = 0 Then Return True
        Next
        Return False
    End Function

#End Region

#Region "Gestionali alberghieri e prenotazioni"

    ''' <summary>
    ''' Hotel management and booking channels (Mews, Opera, Hotelizer, HotelRunner, CiaoBooking,
    ''' Bedzzle, 5 Stelle) take the bill on the guest's room through their own online services,
    ''' which cannot be had here: the bill is not sent and the till stops, as on a failed send.
    ''' </summary>
    Private Function InviaContoGestionale(sSistema As String) As Boolean
        MsgBoxExt("Attenzione, servizio " & sSistema & " non raggiungibile: conto non inviato.", False, False, False, Color.FromArgb(192, 0, 0), "")
        Return False
    End Function

    Public Function MewsSendComanda() As Boolean
        Return InviaContoGestionale("MEWS")
    End Function
    Public Function OperaSendComanda(oCodicePagamento As Object) As Boolean
        Return InviaContoGestionale("OPERA")
    End Function
    Public Function HotelizerSendComanda() As Boolean
        Return InviaContoGestionale("HOTELIZER")
    End Function
    Public Function HotelRunnerSendComanda() As Boolean
        Return InviaContoGestionale("HOTELRUNNER")
    End Function
    Public Function CiaoBookingSendComanda() As Boolean
        Return InviaContoGestionale("CIAOBOOKING")
    End Function
    Public Function BedzzleSendComanda(sPagamento As String, oCodicePagamento As Object) As Boolean
        Return InviaContoGestionale("BEDZZLE")
    End Function
    Public Function CinqueStelleSendComanda(sPagamento As String, oCodicePagamento As Object) As Boolean
        Return InviaContoGestionale("5 STELLE")
    End Function

#End Region

End Module
