' Imports received electronic invoices into the local database: SaveReceivingInvoice parses the
' XML stored in a DataRow and writes one Documenti header, its Documenti_Item lines and one
' Documenti_Pagamenti row for each FatturaElettronicaBody. Supplier data, the document date and
' the administration reference come from the document as a whole through getXMLValue. Per-body and
' per-line values come from getValueNode paths. The supplier is resolved or created before any
' body is written, and each header's generated id links its lines and payment. Article lookups,
' stock movements and purchase-price updates run per line when settings and matches allow.
Imports System.Xml

Partial Public Class frmReportFatturePA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the Documenti id of the last body inserted, or 0 when the administration reference
    ''' differs from the activity's or a header insert yields no id. RowInvoice must hold sdi_xml,
    ''' partita_iva_fornitore, data, sdi_guid and data_ricezione. The first two of these date and
    ''' VAT fields may be filled in here from the XML.
    ''' </summary>
    Private Function SaveReceivingInvoice(ByVal RowInvoice As DataRow) As Long

        Dim SQL As New clsSqlDB
        Dim XmlDoc As New XmlDocument
        Dim XmlItem As XmlNodeList
        Dim i As Integer = 0
        Dim nFornitoreID As Long = 0
        Dim sDescrizione As String = String.Empty
        Dim cPIva As String
        Dim cCF As String = String.Empty
        Dim nFatturaID As Long = 0

        ' Amounts in the XML use a dot as decimal separator. Throughout this method the dot is
        ' replaced by a comma before CDec, which converts with the current culture, so parsing
        ' relies on a comma-decimal culture.
        XmlDoc.LoadXml(RowInvoice("sdi_xml"))
        XmlItem = XmlDoc.GetElementsByTagName("FatturaElettronicaBody")
        ' XmlItem is reassigned later to the current body's DettaglioLinee nodes, so XmlBodies
        ' keeps the full body list for the outer loop.
        Dim XmlBodies As XmlNodeList = XmlItem

        '-RECUPERA DATI FORNITORE -
        If RowInvoice("partita_iva_fornitore").ToString = String.Empty Then
            ' The supplier VAT number is read from the CedentePrestatore section only when the row
            ' has none, and the row is updated so the new-supplier path below sees it.
            RowInvoice("partita_iva_fornitore") = getXMLValue(XmlDoc, "CedentePrestatorePiva")
        End If
        cPIva = RowInvoice("partita_iva_fornitore").ToString
        cCF = getXMLValue(XmlDoc, "CedentePrestatoreCodiceFiscale")
        'SE DATA DOCUMENTO NON E INDICATA OK
        If RowInvoice("data").ToString = String.Empty Then
            ' i is still 0 here, so a missing date is taken from the first body's
            ' DatiGeneraliDocumento.
            RowInvoice("data") = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiGenerali", "DatiGeneraliDocumento", "Data")
        End If
        ' The supplier is matched by VAT number and tax code. If there is no match, a new supplier
        ' is created from the row, so every header below gets a supplier id from one of the two
        ' calls.
        nFornitoreID = getFornitoreByDati(cPIva, cCF)

        If nFornitoreID = 0 Then nFornitoreID = frmReportControlloGestione.SalvaNuovoFornitore(RowInvoice)

        Dim sRiferimentoAmministazione As String
        sRiferimentoAmministazione = getXMLValue(XmlDoc, "RiferimentoAmministrazione")
        'inserito controllo Riferimento amministrazione
        If sRiferimentoAmministazione <> String.Empty And m_Attivita_RiferimentoAmministrazione <> String.Empty Then

            If sRiferimentoAmministazione.ToUpper <> m_Attivita_RiferimentoAmministrazione.ToUpper Then
                SaveReceivingInvoice = 0
                Exit Function
            End If
        End If

        ' Each body is imported as a separate document with its own header, lines and payment row.
        For i = 0 To XmlBodies.Count - 1
            XmlItem = XmlBodies


            Dim cNumeroDocumento As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiGenerali", "DatiGeneraliDocumento", "Numero")
            ' Falls back to the transmission's ProgressivoInvio when the body has no document
            ' number.
            If cNumeroDocumento = String.Empty Then cNumeroDocumento = getXMLValue(XmlDoc, "ProgressivoInvio")
            Dim cTipoPagamento As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiPagamento", "DettaglioPagamento", "ModalitaPagamento")
            Dim cIstituto As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiPagamento", "DettaglioPagamento", "IstitutoFinanziario")
            Dim cIban As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiPagamento", "DettaglioPagamento", "IBAN")
            'RECUPERO PERCENTUALE IVA DAI DETTAGLI RIEPILOGO
            Dim cAliquotaIva As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiBeniServizi", "DatiRiepilogo", "AliquotaIVA")
            Dim TipoDocumento As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiGenerali", "DatiGeneraliDocumento", "TipoDocumento")
            'RECUPERO L'IMPORTO COMPLESSIVO DEL DOCUMENTO IVATO DA: "DatiGeneraliDocumento;ImportoTotaleDocumento"
            Dim cImportoTotale As String = getValueNode(XmlItem.Item(i).ChildNodes(), "DatiGenerali", "DatiGeneraliDocumento", "ImportoTotaleDocumento")

            Dim dImportoIva As Decimal = 0
            Dim dImportoNetto As Decimal = 0
            Dim nDetTrnRep As Integer = 0
            Dim nSDITipoPagamento As Integer

            'CICLO CHE CALCOLA IL TOTALE IVA E IL TOTALE NETTO DIVIDENDO PER RIEPILOGO IVA
            Dim DetTrnRep As XmlNodeList = CType(XmlBodies.Item(i), XmlElement).GetElementsByTagName("DatiRiepilogo")
            ' Imposta accumulates into VAT, while ImponibileImporto and SpeseAccessorie both
            ' accumulate into net. For example, summaries of 100 + 22 VAT and 50 + 5 VAT give net
            ' 150 and VAT 27.
            For nDetTrnRep = 0 To DetTrnRep.Count - 1
                'LETTURA VALORI
                Dim cImportoSpesaAccessoria As String = getValueNode(DetTrnRep.Item(nDetTrnRep).ChildNodes(), "SpeseAccessorie", "", "")
                Dim cImportoImponibileImporto As String = getValueNode(DetTrnRep.Item(nDetTrnRep).ChildNodes(), "ImponibileImporto", "", "")
                Dim cImportoImposta As String = getValueNode(DetTrnRep.Item(nDetTrnRep).ChildNodes(), "Imposta", "", "")
                'CALCOLO VALORI
                If cImportoImposta <> String.Empty Then
                    dImportoIva += CDec(cImportoImposta.Replace(".", ","))
                End If
                If cImportoImponibileImporto <> String.Empty Then
                    dImportoNetto += CDec(cImportoImponibileImporto.Replace(".", ","))
                End If
                If cImportoSpesaAccessoria <> String.Empty Then
                    dImportoNetto += CDec(cImportoSpesaAccessoria.Replace(".", ","))
                End If
            Next
            'PRENDE L'IMPORTO COMPLESSIVO SE NON E VALORIZZATO ALLORA METTE IMPONIBILE + IVA CALCOLATO NEI 2 CICLI SU RIEPILOGO IVA
            If cImportoTotale = String.Empty Then
                ' With the example above, a missing ImportoTotaleDocumento becomes 177. The string
                ' is formatted in the current culture and parsed back at the Totale and payment
                ' inserts.
                cImportoTotale = (dImportoNetto + dImportoIva).ToString
            End If

            nSDITipoPagamento = frmReportControlloGestione.getSDITipoPagamento(cTipoPagamento)

            '-INSERIMENTO DI INTESTAZIONE DOCUMENTO
            SQL = New clsSqlDB
            SQL.sqlConnection = connDB
            SQL.sqlTable = "Documenti"
            SQL.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
            ' All three branches store type FAC and number 0. TD04 and TD05 differ only in the NC-
            ' or ND- prefix on the note holding the supplier's number. TD04 is also treated as a
            ' credit note for stock below.
            If TipoDocumento = "TD04" Then
                SQL.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Note", "NC-" & cNumeroDocumento, clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Numero", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
            ElseIf TipoDocumento = "TD05" Then
                SQL.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Note", "ND-" & cNumeroDocumento, clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Numero", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
            Else
                SQL.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Note", cNumeroDocumento, clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlSetField("Numero", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
            End If
            SQL.sqlSetField("Data", CDate(RowInvoice("Data")), clsSqlDB.sqlTipoDati.DataOra)
            SQL.sqlSetField("Ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            SQL.sqlSetField("id_cli", 0, clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("id_for", Val(nFornitoreID), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("tipoPagamento", CStr(nSDITipoPagamento), clsSqlDB.sqlTipoDati.Testo)
            ' Institute and IBAN are joined as "INSTITUTE - IBAN" in upper case, and the result is
            ' " - " when both are empty.
            SQL.sqlSetField("Banca", cIstituto.ToUpper & " - " & cIban.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            If cAliquotaIva = String.Empty Then cAliquotaIva = CStr(0)
            ' The header rate is the first summary rate converted to an integer. For example,
            ' "22.00" becomes 22, and a missing rate becomes 0.
            SQL.sqlSetField("aliquota", CInt(cAliquotaIva.Replace(".", ",")), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("iva", CStr(dImportoIva), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("Imponibile", CStr(dImportoNetto), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("Sconto", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("Totale", CDec(cImportoTotale.Replace(".", ",")).ToString, clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("pagato", "0", clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("sdi_uuid", RowInvoice("sdi_guid").ToString, clsSqlDB.sqlTipoDati.Testo)
            ' If data_ricezione cannot be converted to a date, the document date is stored as
            ' sdi_data instead.
            Try
                SQL.sqlSetField("sdi_data", CDate(RowInvoice("data_ricezione")), clsSqlDB.sqlTipoDati.Testo)
            Catch ex As Exception
                SQL.sqlSetField("sdi_data", CDate(RowInvoice("Data")), clsSqlDB.sqlTipoDati.Testo)
            End Try

            ' The reference is cut to its first 20 characters. The shortened value remains for
            ' later bodies.
            If sRiferimentoAmministazione.Length > 20 Then
                sRiferimentoAmministazione = Mid(sRiferimentoAmministazione, 1, 20)
            End If
            SQL.sqlSetField("RiferimentoAmministrazione", sRiferimentoAmministazione, clsSqlDB.sqlTipoDati.Testo)
            SQL.sqlSetField("sdi_stato", "FA", clsSqlDB.sqlTipoDati.Testo)
            SQL.sqlSetField("id_usr", CStr(m_Login_Id), clsSqlDB.sqlTipoDati.Numerico)

            ' sqlID is read right after the insert. A value of 0 is treated as failure, which
            ' stops processing of the remaining bodies and returns 0.
            SQL.sqlInsert(False)

            nFatturaID = SQL.sqlID

            If nFatturaID = 0 Then
                SaveReceivingInvoice = nFatturaID
                Exit Function
            End If

            '-INSERIMENTO DI DETTAGLIO LINEE DOCUMENTO
            XmlItem = CType(XmlBodies.Item(i), XmlElement).GetElementsByTagName("DettaglioLinee")
            ' The VAT department table is used only when the accounting module is active, to map
            ' each line's rate to an id_iva.
            Dim Rst As DataTable = getDataTable("SELECT * FROM Reparti_Iva", "Table", Nothing, True)
            Dim Rws() As DataRow
            Dim nChildNodeCount As Integer = 0
            ' Each DettaglioLinee node of this body becomes one Documenti_Item row tied to the
            ' header by id_rif.
            For nChildNodeCount = 0 To XmlItem.Count - 1
                Dim cCodiceFornitore As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "CodiceArticolo", "", "CodiceValore")
                'codice per gestione codice univoco articolo per assegnazione manuale
                If cCodiceFornitore = "22042138" Then
                    cCodiceFornitore = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "CodiceArticolo", "", "CodiceValore") 'codice univoco articolo'
                End If
                Dim sDescrizioneArticolo As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "Descrizione", "", "")
                Dim dPrezzoUnitario As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "PrezzoUnitario", "", "")
                Dim dPrezzoUnitarioIvato As Decimal = 0
                Dim dQuantita As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "Quantita", "", "")
                Dim dQuantitaArticolo As Decimal = 0
                Dim dPrezzoTotale As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "PrezzoTotale", "", "")
                Dim cAliquotaIvaDett As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "AliquotaIVA", "", "")
                'LEGGO ANCHE GLI SCONTI/MAGGIORAZIONI
                Dim cScontoMaggiorazione As String = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "ScontoMaggiorazione", "", "Importo")
                ' Tipo MG flips the sign, so the adjustment raises the price; any other Tipo
                ' lowers it. For example, a unit price of 10 with Importo 2 gives 8, or 12 when
                ' Tipo is MG.
                Dim nSegnoSconto As Decimal = If(getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "ScontoMaggiorazione", "", "Tipo") = "MG", -1D, 1D)
                If cScontoMaggiorazione <> String.Empty Then
                    dPrezzoUnitario = (CDec(dPrezzoUnitario.Replace(".", ",")) - nSegnoSconto * CDec(cScontoMaggiorazione.Replace(".", ","))).ToString
                End If
                'ora leggo secondo formato Percentuale
                If cScontoMaggiorazione = String.Empty Then
                    cScontoMaggiorazione = getValueNode(XmlItem.Item(nChildNodeCount).ChildNodes(), "ScontoMaggiorazione", "", "Percentuale")
                    If cScontoMaggiorazione <> "" Then
                        dPrezzoUnitario = (CDec(dPrezzoUnitario.Replace(".", ",")) - nSegnoSconto * CDec(dPrezzoUnitario.Replace(".", ",") * Convert.ToDouble(CDec(cScontoMaggiorazione.Replace(".", ","))) / 100)).ToString
                    End If
                End If

                ' A missing quantity is derived as PrezzoTotale divided by the adjusted unit
                ' price. For example, 30 / 7.5 gives 4. With no positive price the quantity stays
                ' empty and 0 is stored.
                If dQuantita = String.Empty And Val(dPrezzoUnitario.Replace(",", ".")) > 0 Then
                    If Val(dPrezzoUnitario.Replace(",", ".")) > 0 Then
                        dQuantita = CStr(CDec(dPrezzoTotale.Replace(".", ",")) / CDec(dPrezzoUnitario.Replace(".", ",")))
                    End If
                End If

                Dim nArticoloID As Long = 0
                Dim QuantitaFattore As Decimal = 1
                ' Lookup is first by this supplier's article code. QuantitaFattore starts at 1 and
                ' is passed to this lookup, and it later scales the stock quantity and the
                ' purchase price.
                nArticoloID = getArticoloByCodiceFornitore(nFornitoreID, cCodiceFornitore, QuantitaFattore)
                If nArticoloID = 0 Then
                    ' Otherwise the supplier's code is tried as an internal article code. When
                    ' that matches and the code is non-empty, the supplier code is linked to the
                    ' article with factor 1.
                    nArticoloID = getArticoloByCodice(cCodiceFornitore)
                    If nArticoloID > 0 AndAlso cCodiceFornitore <> String.Empty Then
                        AssociaCodiceFornitore(nArticoloID, nFornitoreID, cCodiceFornitore, 1)
                    End If
                End If

                SQL = New clsSqlDB
                SQL.sqlConnection = connDB
                SQL.sqlTable = "Documenti_Item"
                SQL.sqlSetField("id_rif", nFatturaID.ToString, clsSqlDB.sqlTipoDati.Numerico)
                SQL.sqlSetField("id_art", CStr(nArticoloID), clsSqlDB.sqlTipoDati.Numerico)
                ' Every line is stored in department 1.
                SQL.sqlSetField("id_rep", CStr(1), clsSqlDB.sqlTipoDati.Numerico)
                ' The code and description are cut to 100 and 250 characters before being stored.
                If cCodiceFornitore.Length > 100 Then
                    cCodiceFornitore = Mid(cCodiceFornitore, 1, 100)
                End If
                SQL.sqlSetField("CodiceFornitore", cCodiceFornitore, clsSqlDB.sqlTipoDati.Testo)
                If sDescrizioneArticolo.Length > 250 Then
                    sDescrizioneArticolo = Mid(sDescrizioneArticolo, 1, 250)
                End If
                SQL.sqlSetField("Articolo", sDescrizioneArticolo, clsSqlDB.sqlTipoDati.Testo)
                If dQuantita <> String.Empty Then
                    dQuantitaArticolo = CDec(dQuantita.Replace(".", ","))
                    SQL.sqlSetField("Quantita", CStr(dQuantitaArticolo), clsSqlDB.sqlTipoDati.Numerico)
                Else
                    SQL.sqlSetField("Quantita", CStr(0), clsSqlDB.sqlTipoDati.Numerico)
                End If
                ' Prezzo is PrezzoIvato applied to the discount-adjusted unit price, while Importo
                ' below applies it to the unadjusted PrezzoTotale. Both use this line's rate as an
                ' integer and the argument 2.
                dPrezzoUnitarioIvato = PrezzoIvato(CDec(dPrezzoUnitario.Replace(".", ",")), CInt(cAliquotaIvaDett.Replace(".", ",")), 2)
                SQL.sqlSetField("Prezzo", CStr(dPrezzoUnitarioIvato), clsSqlDB.sqlTipoDati.Numerico)
                SQL.sqlSetField("Iva", CStr(CInt(cAliquotaIvaDett.Replace(".", ","))), clsSqlDB.sqlTipoDati.Numerico)
                ' id_iva takes the id_sys of the first Reparti_Iva row with the same integer rate,
                ' and it is left unset when there is none.
                If m_modulo_contabilita Then Rws = Rst.Select("iva=" & CInt(cAliquotaIvaDett.Replace(".", ",")) & "")
                If m_modulo_contabilita Then
                    If Rws.Length > 0 Then
                        SQL.sqlSetField("id_iva", Rws(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
                    End If
                End If
                SQL.sqlSetField("Importo", CStr(PrezzoIvato(CDec(dPrezzoTotale.Replace(".", ",")), CInt(cAliquotaIvaDett.Replace(".", ",")), 2)), clsSqlDB.sqlTipoDati.Numerico)
                SQL.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)
                SQL.sqlInsert(False)
                ' Stock moves only when the setting is positive, the line has a supplier code, a
                ' positive quantity and a resolved article.
                If My.Settings.FattureAcquistoCaricoMagazzino > 0 And Not cCodiceFornitore = String.Empty And dQuantitaArticolo > 0 AndAlso nArticoloID > 0 Then
                    ' The factor converts invoiced units to stock units. For example, 3 units with
                    ' factor 12 give 36.
                    If QuantitaFattore > 1 Then dQuantitaArticolo = dQuantitaArticolo * QuantitaFattore
                    ' A TD04 document unloads stock (S, SCAMAG), and every other type loads it (C,
                    ' CARMAG). Both use the VAT-inclusive unit price and the current date and
                    ' time.
                    If TipoDocumento = "TD04" Then
                        SalvaMovimentiArticoli("S", Today & " " & TimeOfDay, 0, "SCAMAG", nArticoloID, getFornitore(nFornitoreID), dPrezzoUnitarioIvato, 0, dQuantitaArticolo, String.Empty, String.Empty, 0, "", False, "Scarico Nota Credito", True, "", 0)
                    Else
                        SalvaMovimentiArticoli("C", Today & " " & TimeOfDay, 0, "CARMAG", nArticoloID, getFornitore(nFornitoreID), dPrezzoUnitarioIvato, 0, dQuantitaArticolo, String.Empty, String.Empty, 0, "", False, "Carico Fattura Elettronica", True, "", 0)
                    End If
                    If m_Attivita_Piva = "01234567890" Then
                        'aggiorna prezzo acquisto articolo, solo per questa attività
                        Dim DecPrezzoIvato As Decimal = FormatNumber(dPrezzoUnitarioIvato / QuantitaFattore, 2)
                        AggiornaPrezziAcquistoArticoli(nArticoloID, DecPrezzoIvato)
                    End If
                End If
            Next

            '-INSERIMENTO PAGAMENTO DI FATTURA
            SQL = New clsSqlDB
            SQL.sqlConnection = connDB
            SQL.sqlTable = "Documenti_Pagamenti"
            SQL.sqlSetField("id_doc", CStr(nFatturaID), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("CodicePagamento", CStr(nSDITipoPagamento), clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlSetField("Importo", CDec(cImportoTotale.Replace(".", ",")).ToString, clsSqlDB.sqlTipoDati.Numerico)
            SQL.sqlInsert(False)

        Next

        SQL = Nothing
        ' With several bodies, only the last header id is returned.
        SaveReceivingInvoice = nFatturaID

    End Function
    ''' <summary>
    ''' Maps a fixed set of keys to paths under the first matching section of the document, and
    ''' returns an empty string for any other key.
    ''' </summary>
    Private Function getXMLValue(ByRef xmlDoc As XmlDocument, ByVal sKeyValue As String, Optional ByVal nItem As Integer = 0) As String
        Dim Risposta As String = String.Empty
        Dim XmlItem As XmlNodeList
        ' When a section is missing, Item(0) is Nothing and the lookup raises an error. Execution
        ' then resumes at the next statement, so the assignment is skipped and an empty string is
        ' returned.
        On Error Resume Next
        Select Case sKeyValue
            Case "ProgressivoInvio"
                XmlItem = xmlDoc.GetElementsByTagName("DatiTrasmissione")
                ' ProgressivoInvio comes from DatiTrasmissione, not from a body, so it is shared
                ' by every body of the file.
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "ProgressivoInvio", "", "")
                Return Risposta
            Case "CessionarioCommittente"
                XmlItem = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "Anagrafica", "Denominazione")
            Case "CedentePrestatore"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "Anagrafica", "Denominazione")
                'se manca la denominazione usa cognome e nome
                If Trim(Risposta) = String.Empty Then
                    XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "Anagrafica", "Cognome") & " " & _
                        getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "Anagrafica", "Nome")
                    Return Risposta
                End If
            Case "CedentePrestatorePiva"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "IdFiscaleIVA", "IdCodice")
            Case "CedentePrestatoreCodiceFiscale"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "CodiceFiscale", "")
            Case "CedentePrestatoreIndirizzo"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "Sede", "", "Indirizzo")
            Case "CedentePrestatoreCap"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "Sede", "", "CAP")
            Case "CedentePrestatoreComune"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "Sede", "", "Comune")
            Case "CedentePrestatoreProvincia"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "Sede", "", "Provincia")
            Case "Codice"
                XmlItem = xmlDoc.GetElementsByTagName("DatiTrasmissione")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "IdTrasmittente", "", "IdCodice")
            Case "CodiceCliente"
                XmlItem = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                ' The customer tax code is read directly under DatiAnagrafici, with no middle
                ' element.
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "", "CodiceFiscale")
            Case "PIvaCliente"
                XmlItem = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "DatiAnagrafici", "IdFiscaleIVA", "IdCodice")
            Case "RiferimentoAmministrazione"
                XmlItem = xmlDoc.GetElementsByTagName("CedentePrestatore")
                ' The administration reference is read as a direct child of the first
                ' CedentePrestatore, whose value SaveReceivingInvoice compares with the
                ' activity's.
                Risposta = getValueNode(XmlItem.Item(0).ChildNodes(), "RiferimentoAmministrazione", "", "")
        End Select
        Return Risposta

    End Function

End Class
