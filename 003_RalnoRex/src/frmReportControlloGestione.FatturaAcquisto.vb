' Imports one received electronic invoice, whose XML text sits in a DataRow, into the purchase
' documents. The supplier is found or created first. Each FatturaElettronicaBody then becomes one
' Documenti header, with one Documenti_Item per DettaglioLinee and one Documenti_Pagamenti row.
' Amounts are read as text from the XML and converted to Decimal after swapping the decimal point
' for a comma. When a setting is on, matched articles also get stock movements.
Imports System.Xml

Partial Public Class frmReportControlloGestione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the id of the last Documenti row inserted. It returns 0 if the XML does not load, if
    ''' the administration reference does not match, if there are no bodies, or if a header insert
    ''' gives no id.
    ''' </summary>
    Private Function SaveReceivingInvoice(RowInvoice As DataRow, sFilename As String) As Long
        Dim sqlDb As New clsSqlDB
        Dim xml As New XmlDocument
        Dim nodes As XmlNodeList
        Dim i As Integer = 0
        Dim p_vatcode As String
        Dim p_provider_id As Long = 0
        Dim serial As String = ""
        Dim CodiceFiscale As String = ""
        Dim i_id As Long = 0

        Try
            ' The sdi_xml column holds the whole invoice XML as text; any parse error ends the
            ' import before anything is written.
            xml.LoadXml(RowInvoice("sdi_xml"))

        Catch ex As Exception
            MsgBoxExt("errore import fattura " & sFilename, False, False, False, Nothing, "")
            Return 0

        End Try

        nodes = xml.GetElementsByTagName("FatturaElettronicaBody")

        ' Missing supplier VAT and date are written back into RowInvoice itself, so
        ' SalvaNuovoFornitore below sees the values filled from the XML.
        If RowInvoice("partita_iva_fornitore").ToString = String.Empty Then
            RowInvoice("partita_iva_fornitore") = getXMLValue(xml, "CedentePrestatorePiva", 0)
        End If
        p_vatcode = RowInvoice("partita_iva_fornitore").ToString

        CodiceFiscale = getXMLValue(xml, "CedentePrestatoreCodiceFiscale", 0)

        If RowInvoice("data").ToString = String.Empty Then
            ' i is still 0 here, so the date comes from the first body only.
            RowInvoice("data") = getValueNode(nodes.Item(i).ChildNodes, "DatiGenerali", "DatiGeneraliDocumento", "Data")

        End If

        ' A result of 0 means no supplier matched the VAT number and fiscal code, and a new one is
        ' created from the row. This happens before the reference check below, so a rejected
        ' invoice can still leave a new supplier behind.
        p_provider_id = getFornitoreByDati(p_vatcode, CodiceFiscale)

        If p_provider_id = 0 Then
            p_provider_id = SalvaNuovoFornitore(RowInvoice)
        End If

        Dim RiferimentoAmministrazione As String = getXMLValue(xml, "RiferimentoAmministrazione", 0)

        ' The invoice is rejected only when both references are non-empty and differ ignoring
        ' case. If either is empty, it is accepted.
        If RiferimentoAmministrazione <> String.Empty And m_Attivita_RiferimentoAmministrazione <> String.Empty Then
            If RiferimentoAmministrazione.ToUpper <> m_Attivita_RiferimentoAmministrazione.ToUpper Then
                Return 0
            End If
        End If

        For i = 0 To nodes.Count - 1

            Dim TotDoc As Decimal = 0
            Dim TaxTotal As Decimal = 0


            Dim f_name As String = getValueNode(nodes.Item(i).ChildNodes, "DatiGenerali", "DatiGeneraliDocumento", "Numero")

            ' Without a document number, the transmission progressive is stored in Note instead.
            If f_name = String.Empty Then
                f_name = getXMLValue(xml, "ProgressivoInvio", 0)
            End If

            Dim f_metodoPagamento As String = getValueNode(nodes.Item(i).ChildNodes, "DatiPagamento", "DettaglioPagamento", "ModalitaPagamento")
            Dim f_istituto As String = getValueNode(nodes.Item(i).ChildNodes, "DatiPagamento", "DettaglioPagamento", "IstitutoFinanziario")
            Dim f_iban As String = getValueNode(nodes.Item(i).ChildNodes, "DatiPagamento", "DettaglioPagamento", "IBAN")

            Dim f_IVA As String = getValueNode(nodes.Item(i).ChildNodes, "DatiBeniServizi", "DatiRiepilogo", "AliquotaIVA")

            Dim f_tipoDocumento As String = getValueNode(nodes.Item(i).ChildNodes, "DatiGenerali", "DatiGeneraliDocumento", "TipoDocumento")

            Dim f_totaleDocumento As String = getValueNode(nodes.Item(i).ChildNodes, "DatiGenerali", "DatiGeneraliDocumento", "ImportoTotaleDocumento")


            Dim m As Integer = 0
            Dim DatiRiepilogo As XmlNodeList = DirectCast(nodes.Item(i), XmlElement).GetElementsByTagName("DatiRiepilogo")

            ' Sums every VAT summary block. With blocks of taxable 100.00 / tax 22.00 and taxable
            ' 50.00 / tax 5.00 plus 3.00 accessory costs, TotDoc is 153 and TaxTotal 27.
            For m = 0 To DatiRiepilogo.Count - 1
                Dim sSpese As String
                Dim imponibile As String
                Dim sImposta As String

                sSpese = getValueNode(DatiRiepilogo.Item(m).ChildNodes, "SpeseAccessorie", "", "")
                imponibile = getValueNode(DatiRiepilogo.Item(m).ChildNodes, "ImponibileImporto", "", "")
                sImposta = getValueNode(DatiRiepilogo.Item(m).ChildNodes, "Imposta", "", "")

                If sImposta <> String.Empty Then
                    ' XML amounts use a dot. Replacing it with a comma lets CDec read them under a
                    ' culture whose decimal separator is the comma, and the same conversion recurs
                    ' below.
                    TaxTotal += CDec(sImposta.Replace(".", ","))
                End If
                If imponibile <> String.Empty Then
                    TotDoc += CDec(imponibile.Replace(".", ","))
                End If
                If sSpese <> String.Empty Then
                    TotDoc += CDec(sSpese.Replace(".", ","))
                End If

            Next

            If f_totaleDocumento = String.Empty Then
                ' When the XML gives no document total, it is taxable plus tax: 153 + 27 = 180 in
                ' the example above.
                f_totaleDocumento = (TotDoc + TaxTotal).ToString
            End If

            Dim i_pagamento As Integer = getSDITipoPagamento(f_metodoPagamento)

            sqlDb = New clsSqlDB
            sqlDb.sqlConnection = connDB
            sqlDb.sqlTable = "Documenti"
            ' Every body is stored with type FAC and Numero 0. The credit and debit note types
            ' (TD04, TD05) differ only by the NC- or ND- prefix in Note.
            sqlDb.sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)

            If f_tipoDocumento = "TD04" Then

                sqlDb.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                sqlDb.sqlSetField("Note", "NC-" & f_name, clsSqlDB.sqlTipoDati.Testo)
                sqlDb.sqlSetField("Numero", 0, clsSqlDB.sqlTipoDati.Numerico)

            ElseIf f_tipoDocumento = "TD05" Then
                sqlDb.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                sqlDb.sqlSetField("Note", "ND-" & f_name, clsSqlDB.sqlTipoDati.Testo)
                sqlDb.sqlSetField("Numero", 0, clsSqlDB.sqlTipoDati.Numerico)

            Else
                sqlDb.sqlSetField("TipoDocumento", "FAC", clsSqlDB.sqlTipoDati.Testo)
                sqlDb.sqlSetField("Note", f_name, clsSqlDB.sqlTipoDati.Testo)

                sqlDb.sqlSetField("Numero", 0, clsSqlDB.sqlTipoDati.Numerico)

            End If

            sqlDb.sqlSetField("Data", CDate(RowInvoice("Data")), clsSqlDB.sqlTipoDati.DataOra)
            ' The document date comes from the row, while Ora is the current time of the import.
            sqlDb.sqlSetField("Ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            sqlDb.sqlSetField("id_cli", 0, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("id_for", Val(p_provider_id), clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("tipoPagamento", i_pagamento, clsSqlDB.sqlTipoDati.Testo)
            sqlDb.sqlSetField("Banca", f_istituto.ToUpper & " - " & f_iban.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            ' An empty rate becomes "0" so CInt does not fail. A rate such as "22.00" becomes 22,
            ' and fractional rates are rounded by CInt.
            If f_IVA = String.Empty Then f_IVA = 0
            sqlDb.sqlSetField("aliquota", CInt(f_IVA.Replace(".", ",")), clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("iva", TaxTotal, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("Imponibile", TotDoc, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("Sconto", 0, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("Totale", CDec(f_totaleDocumento.Replace(".", ",")).ToString, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("pagato", "0", clsSqlDB.sqlTipoDati.Numerico)

            sqlDb.sqlSetField("sdi_uuid", RowInvoice("sdi_guid").ToString, clsSqlDB.sqlTipoDati.Testo)
            Try
                ' If data_ricezione is null or not a date, CDate throws and the invoice date is
                ' stored instead.
                sqlDb.sqlSetField("sdi_data", CDate(RowInvoice("data_ricezione")), clsSqlDB.sqlTipoDati.Testo)
            Catch ex As Exception
                sqlDb.sqlSetField("sdi_data", CDate(RowInvoice("Data")), clsSqlDB.sqlTipoDati.Testo)
            End Try


            If RiferimentoAmministrazione.Length > 20 Then
                ' This truncates the variable itself, so later bodies also store the shortened
                ' value; the comparison above used the full text.
                RiferimentoAmministrazione = Mid(RiferimentoAmministrazione, 1, 20)

            End If
            sqlDb.sqlSetField("RiferimentoAmministrazione", RiferimentoAmministrazione, clsSqlDB.sqlTipoDati.Testo)

            sqlDb.sqlSetField("sdi_stato", "FA", clsSqlDB.sqlTipoDati.Testo)

            sqlDb.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlInsert(False)
            ' sqlID is read right after the insert. A 0 stops the whole import, but rows already
            ' written for earlier bodies stay.
            i_id = sqlDb.sqlID

            If i_id = 0 Then Return i_id

            ' nodes is reused for this body's line list. It is restored after the line loop,
            ' because the outer loop reads nodes.Count and nodes.Item(i).
            nodes = DirectCast(nodes.Item(i), XmlElement).GetElementsByTagName("DettaglioLinee")
            Dim sCodiceFornitore As String
            Dim sDescrizione As String
            Dim sPrezzoUnitario As String
            Dim sQuantita As String
            Dim sImporto As String
            Dim sIva As String

            ' The VAT table is loaded once per body and filtered in memory for each line below.
            Dim m_ivaTable As DataTable = getDataTable("SELECT * FROM Reparti_Iva", "Table", Nothing, True)
            Dim ik As Integer = 0

            For ik = 0 To nodes.Count - 1
                sCodiceFornitore = getValueNode(nodes.Item(ik).ChildNodes, "CodiceArticolo", "", "CodiceValore")
                If sCodiceFornitore = "22042138" Then

                    sCodiceFornitore = getValueNode(nodes.Item(ik).ChildNodes, "CodiceArticolo", "", "CodiceValore")

                End If

                sDescrizione = getValueNode(nodes.Item(ik).ChildNodes, "Descrizione")
                sPrezzoUnitario = getValueNode(nodes.Item(ik).ChildNodes, "PrezzoUnitario")
                Dim cPrezzoUnitario As Decimal = 0
                sQuantita = getValueNode(nodes.Item(ik).ChildNodes, "Quantita")
                Dim nQuantita As Decimal = 0
                sImporto = getValueNode(nodes.Item(ik).ChildNodes, "PrezzoTotale")
                sIva = getValueNode(nodes.Item(ik).ChildNodes, "AliquotaIVA")

                ' An absolute discount takes priority and is subtracted from the unit price (a
                ' surcharge, type MG, is added). Otherwise a percentage is applied. For example,
                ' 10.00 at 15 gives 8.50.
                Dim sSconto As String = getValueNode(nodes.Item(ik).ChildNodes, "ScontoMaggiorazione", "", "Importo")
                Dim nSegnoSconto As Decimal = If(getValueNode(nodes.Item(ik).ChildNodes, "ScontoMaggiorazione", "", "Tipo") = "MG", -1D, 1D)

                If sSconto <> String.Empty Then
                    sPrezzoUnitario = (CDec(sPrezzoUnitario.Replace(".", ",")) - nSegnoSconto * CDec(sSconto.Replace(".", ","))).ToString
                End If
                If sSconto = String.Empty Then
                    sSconto = getValueNode(nodes.Item(ik).ChildNodes, "ScontoMaggiorazione", "", "Percentuale")

                    If sSconto <> "" Then
                        sPrezzoUnitario = (CDec(sPrezzoUnitario.Replace(".", ",")) - nSegnoSconto * CDec(sPrezzoUnitario.Replace(".", ",") * CDec(sSconto.Replace(".", ",")) / 100)).ToString
                    End If

                End If

                ' With no quantity, it is derived as total price over unit price: PrezzoTotale
                ' 30.00 over a discounted unit price of 7.50 gives 4. Val needs a dot, so commas
                ' are swapped back first.
                If sQuantita = String.Empty And Val(sPrezzoUnitario.Replace(",", ".")) > 0 Then
                    If Val(sPrezzoUnitario.Replace(",", ".")) > 0 Then
                        sQuantita = CDec(CDec(sImporto.Replace(".", ",")) / CDec(sPrezzoUnitario.Replace(".", ",")))
                    End If
                End If

                Dim codiceArticolo As Long = 0
                ' QuantitaXCF starts at 1. It later scales the stocked quantity and divides the
                ' unit cost.
                Dim QuantitaXCF As Decimal = 1
                codiceArticolo = getArticoloByCodiceFornitore(p_provider_id, sCodiceFornitore, QuantitaXCF)

                ' If the supplier code is not linked to an article, it is tried as the article's
                ' own code. On a match, the code is associated with this supplier using a factor
                ' of 1.
                If codiceArticolo = 0 Then
                    codiceArticolo = getArticoloByCodice(sCodiceFornitore)

                    If codiceArticolo > 0 Then
                        If sCodiceFornitore <> String.Empty Then
                            AssociaCodiceFornitore(codiceArticolo, p_provider_id, sCodiceFornitore, 1)
                        End If

                    End If
                End If


                sqlDb = New clsSqlDB
                sqlDb.sqlConnection = connDB
                sqlDb.sqlTable = "Documenti_Item"
                sqlDb.sqlSetField("id_rif", i_id.ToString, clsSqlDB.sqlTipoDati.Numerico)
                sqlDb.sqlSetField("id_art", codiceArticolo, clsSqlDB.sqlTipoDati.Numerico)
                ' Every line goes to department 1, whatever its VAT rate.
                sqlDb.sqlSetField("id_rep", 1, clsSqlDB.sqlTipoDati.Numerico)

                If sCodiceFornitore.Length > 100 Then
                    sCodiceFornitore = Mid(sCodiceFornitore, 1, 100)
                End If
                sqlDb.sqlSetField("CodiceFornitore", sCodiceFornitore, clsSqlDB.sqlTipoDati.Testo)
                If sDescrizione.Length > 250 Then
                    sDescrizione = Mid(sDescrizione, 1, 250)
                End If
                sqlDb.sqlSetField("Articolo", sDescrizione, clsSqlDB.sqlTipoDati.Testo)

                If sQuantita <> String.Empty Then
                    ' The text quantity is converted to Decimal by assignment, so it must have a
                    ' comma decimal separator here.
                    nQuantita = sQuantita.Replace(".", ",")
                    sqlDb.sqlSetField("Quantita", nQuantita, clsSqlDB.sqlTipoDati.Numerico)
                Else
                    sqlDb.sqlSetField("Quantita", 0, clsSqlDB.sqlTipoDati.Numerico)
                End If

                ' Both the unit price (after discount) and the line amount go through PrezzoIvato
                ' with the line's integer rate and 2.
                cPrezzoUnitario = PrezzoIvato(CDec(sPrezzoUnitario.Replace(".", ",")), CInt(sIva.Replace(".", ",")), 2)

                sqlDb.sqlSetField("Prezzo", cPrezzoUnitario, clsSqlDB.sqlTipoDati.Numerico)

                sqlDb.sqlSetField("Iva", CInt(sIva.Replace(".", ",")), clsSqlDB.sqlTipoDati.Numerico)

                If m_modulo_contabilita Then
                    Dim RRefIva() As DataRow

                    ' The first Reparti_Iva row with the same integer rate supplies id_iva. With
                    ' no match, id_iva is not set.
                    RRefIva = m_ivaTable.Select("iva=" & CInt(sIva.Replace(".", ",")) & "")

                    If RRefIva.Length > 0 Then
                        sqlDb.sqlSetField("id_iva", RRefIva(0)("id_sys").ToString, clsSqlDB.sqlTipoDati.Numerico)
                    End If

                End If
                sqlDb.sqlSetField("Importo", PrezzoIvato(CDec(sImporto.Replace(".", ",")), CInt(sIva.Replace(".", ",")), 2), clsSqlDB.sqlTipoDati.Numerico)
                sqlDb.sqlSetField("Note", String.Empty, clsSqlDB.sqlTipoDati.Testo)

                sqlDb.sqlInsert(False)
                ' Stock moves only when the setting is positive, the line has a supplier code and
                ' a positive quantity, and an article was found.
                If My.Settings.FattureAcquistoCaricoMagazzino > 0 And sCodiceFornitore <> String.Empty And nQuantita > 0 Then
                    If codiceArticolo > 0 Then
                        If QuantitaXCF > 1 Then
                            ' For example, 3 boxes with a factor of 12 move 36 units.
                            nQuantita = CDec(nQuantita * QuantitaXCF)
                        End If
                        ' Credit notes (TD04) unload stock; every other type loads it. Both use
                        ' the current date and time, not the invoice date.
                        If f_tipoDocumento = "TD04" Then
                            SalvaMovimentiArticoli("S", Date.Today & " " & TimeOfDay, 0, "SCAMAG", codiceArticolo, getFornitore(p_provider_id), cPrezzoUnitario, 0, nQuantita, "", "", 0, "", False, "Scarico Nota Credito", True, "", 0)
                        Else
                            SalvaMovimentiArticoli("C", Date.Today & " " & TimeOfDay, 0, "CARMAG", codiceArticolo, getFornitore(p_provider_id), cPrezzoUnitario, 0, nQuantita, "", "", 0, "", False, "Carico Fattura Elettronica", True, "", 0)
                        End If

                        ' Only for this one activity VAT number is the purchase price updated. It
                        ' is the unit price divided by the factor and rounded to 2 places, so
                        ' 24.00 with factor 12 gives 2.00.
                        If m_Attivita_Piva = "01234567890" Then
                            Dim dblPrezzo As Decimal
                            dblPrezzo = FormatNumber(cPrezzoUnitario / QuantitaXCF, 2)
                            AggiornaPrezziAcquistoArticoli(codiceArticolo, dblPrezzo)

                        End If

                    End If

                End If

            Next
            nodes = xml.GetElementsByTagName("FatturaElettronicaBody")

            sqlDb = New clsSqlDB
            sqlDb.sqlConnection = connDB
            sqlDb.sqlTable = "Documenti_Pagamenti"
            ' One payment row per body carries the full document total with the mapped payment
            ' code.
            sqlDb.sqlSetField("id_doc", i_id, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("CodicePagamento", i_pagamento, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlSetField("Importo", CDec(f_totaleDocumento.Replace(".", ",")).ToString, clsSqlDB.sqlTipoDati.Numerico)
            sqlDb.sqlInsert(False)

        Next

        sqlDb = Nothing

        ' With several bodies, only the last header id is returned.
        Return i_id


    End Function
End Class
