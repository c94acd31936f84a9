' Builds the XML text of an electronic invoice in FPR12 format for one stored document.
' CreaFattura loads the issuing business, the document with its payment, its line items and the
' customer or supplier. It returns an empty string if any of these is missing. It then builds the
' header, the general data, the detail lines, the VAT summary and the payment as XML literals, and
' joins them as text under a root element written by hand. It can also save that text to a file
' and open the output folder. getFatturaPAPagamento maps the payment description to a payment-mode
' code.
Imports System
Imports System.IO
Imports System.Collections.Generic
Imports System.Xml
Imports System.Xml.Linq


Public Class clsFatturaPA

    ''' <summary>
    ''' Returns the invoice XML, or an empty string when the business has no VAT number, when the
    ''' document, its lines or its counterpart are missing, or when the counterpart has neither VAT
    ''' number nor fiscal code. CUP and CIG are optional. bolCreateFile writes the text to disk and
    ''' bolShowFile opens the output folder.
    ''' </summary>
    Public Function CreaFattura(ByVal Id_Fattura As String,
                                Optional ByVal sCodiceCup As String = "",
                                Optional ByVal sCodiceCig As String = "",
                                Optional ByVal bolCreateFile As Boolean = True,
                                Optional ByVal bolShowFile As Boolean = True) As String
        Dim sFile As String = String.Empty

        Dim dtAttivita As New DataTable
        Dim dtFattura As New DataTable
        Dim dtArtDett As New DataTable
        Dim dtCliente As New DataTable

        ' Only the first row of Attività is used as the issuing business, and a blank PartitaIva
        ' there ends the build before any other query runs.
        dtAttivita = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)
        If dtAttivita.Rows(0).Item("PartitaIva").ToString = String.Empty Then
            Return String.Empty
        End If

        ' The inner joins drop a document that has no payment row, or whose payment code is absent
        ' from Tipo_Pagamenti, and such a document then looks the same as a missing one. When
        ' there are several payment rows, only the first is read further down.
        dtFattura = getDataTable(" SELECT Documenti.*, Documenti_Pagamenti.CodicePagamento, " & _
                                 " Tipo_Pagamenti.Descrizione AS Pagamento, Documenti_Pagamenti.Importo" & _
                                 " FROM Documenti " & _
                                 " INNER JOIN Documenti_Pagamenti ON Documenti.id_sys=Documenti_Pagamenti.id_doc" & _
                                 " INNER JOIN Tipo_Pagamenti ON Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice" & _
                                 " WHERE Documenti.id_sys='" & Replace(Id_Fattura, "'", "''") & "'", "Table", Nothing, True)
        If dtFattura.Rows.Count <= 0 Then
            Return String.Empty
        End If

        ' The left join keeps lines whose article no longer exists; their IvaArticolo is then null
        ' and the loop below falls back to a rate of 10.
        dtArtDett = getDataTable("SELECT Documenti_item.*, Articoli.Iva AS IvaArticolo FROM Documenti_item " & _
                                   "LEFT JOIN Articoli ON Documenti_item.id_art=Articoli.id_sys " & _
                                   "WHERE Documenti_item.id_rif='" & Replace(Id_Fattura, "'", "''") & "'", "Table", Nothing, True)

        If dtArtDett.Rows.Count <= 0 Then
            Return String.Empty
        End If

        ' FAT and NCV read from Clienti and FAC reads from Fornitori. For any other type dtCliente
        ' stays empty, so the function returns at the next check.
        If dtFattura.Rows(0).Item("TipoDocumento").ToString = "FAT" Or dtFattura.Rows(0).Item("TipoDocumento").ToString = "NCV" Then
            dtCliente = getDataTable("SELECT * FROM Clienti WHERE id_sys='" & dtFattura.Rows(0).Item("id_cli").ToString.Replace("'", "''") & "'", "Table", Nothing, True)
        ElseIf dtFattura.Rows(0).Item("TipoDocumento") = "FAC" Then
            dtCliente = getDataTable("SELECT * FROM Fornitori WHERE id_sys='" & dtFattura.Rows(0).Item("id_cli").ToString.Replace("'", "''") & "'", "Table", Nothing, True)
        End If

        If dtCliente.Rows.Count <= 0 Then
            Return String.Empty
        End If

        ' A blank or all-zero office code sends the invoice with code "0000000", and then bolPiva
        ' is set only when the counterpart has a VAT number; only bolPiva adds the counterpart
        ' email as PECDestinatario. A non-blank office code is used as it is, without a PEC
        ' address.
        Dim sCodiceDestinatario As String = String.Empty
        Dim bolPiva As Boolean = False

        'controllo parita iva o codice fiscale
        If dtCliente.Rows(0).Item("CodiceUfficio").ToString = String.Empty Or dtCliente.Rows(0).Item("CodiceUfficio").ToString = "0000000" Then
            sCodiceDestinatario = "0000000"
            If Trim(dtCliente.Rows(0).Item("PartitaIva").ToString) = String.Empty Then
                If Trim(dtCliente.Rows(0).Item("CodFiscale").ToString) = String.Empty Then
                    MsgBoxExt("Attenzione, Controllare Codice Fiscale e Partita Iva del Cliente!", False, False, False, Nothing, "")
                    Return String.Empty
                Else
                    bolPiva = False
                End If
            Else
                bolPiva = True
            End If
        Else
            sCodiceDestinatario = dtCliente.Rows(0).Item("CodiceUfficio").ToString
            bolPiva = False
        End If

        ' The transmitter ID uses the business fiscal code and falls back to its VAT number when
        ' that is blank.
        Dim sIdCodice As String = dtAttivita.Rows(0).Item("CodFiscale").ToString
        If Trim(sIdCodice) = String.Empty Then
            sIdCodice = dtAttivita.Rows(0).Item("PartitaIva").ToString
        End If

        ' ProgressivoInvio is Numero, passed through Val (non-numeric text gives 0) and padded to
        ' five digits, followed by Registro, so Numero "12" with Registro "A" gives "00012A".
        Dim DatiTrasmissione As XElement
        If bolPiva Then
            DatiTrasmissione = <DatiTrasmissione>
                                   <IdTrasmittente>
                                       <IdPaese>IT</IdPaese>
                                       <IdCodice><%= Trim(sIdCodice).ToUpper %></IdCodice>
                                   </IdTrasmittente>
                                   <ProgressivoInvio><%= Format(Val(dtFattura.Rows(0).Item("Numero").ToString), "00000") & dtFattura.Rows(0).Item("Registro").ToString %></ProgressivoInvio>
                                   <FormatoTrasmissione>FPR12</FormatoTrasmissione>
                                   <CodiceDestinatario><%= sCodiceDestinatario %></CodiceDestinatario>
                                   <PECDestinatario><%= dtCliente.Rows(0).Item("Email").ToString %></PECDestinatario>
                               </DatiTrasmissione>
        Else
            DatiTrasmissione = <DatiTrasmissione>
                                   <IdTrasmittente>
                                       <IdPaese>IT</IdPaese>
                                       <IdCodice><%= Trim(sIdCodice.ToUpper) %></IdCodice>
                                   </IdTrasmittente>
                                   <ProgressivoInvio><%= Format(Val(dtFattura.Rows(0).Item("Numero").ToString), "00000") & dtFattura.Rows(0).Item("Registro").ToString %></ProgressivoInvio>
                                   <FormatoTrasmissione>FPR12</FormatoTrasmissione>
                                   <CodiceDestinatario><%= sCodiceDestinatario %></CodiceDestinatario>
                               </DatiTrasmissione>
        End If

        ' A VAT number of exactly 11 characters gives an IdFiscaleIVA block with Denominazione
        ' written as surname then name. Any other value, blank included, falls back to the
        ' uppercased fiscal code with separate Nome and Cognome.
        Dim xeCessionario As XElement = <CessionarioCommittente></CessionarioCommittente>
        If dtCliente.Rows(0).Item("PartitaIva").ToString <> String.Empty And dtCliente.Rows(0).Item("PartitaIva").ToString.Length = 11 Then
            xeCessionario.Add(<DatiAnagrafici>
                                  <IdFiscaleIVA>
                                      <IdPaese>IT</IdPaese>
                                      <IdCodice><%= dtCliente.Rows(0).Item("PartitaIva").ToString %></IdCodice>
                                  </IdFiscaleIVA>
                                  <Anagrafica>
                                      <Denominazione><%= dtCliente.Rows(0).Item("Cognome").ToString & " " & dtCliente.Rows(0).Item("Nome").ToString %></Denominazione>
                                  </Anagrafica>
                              </DatiAnagrafici>)
        Else
            xeCessionario.Add(<DatiAnagrafici>
                                  <CodiceFiscale><%= dtCliente.Rows(0).Item("CodFiscale").ToString.ToUpper %></CodiceFiscale>
                                  <Anagrafica>
                                      <Nome><%= dtCliente.Rows(0).Item("Nome").ToString %></Nome>
                                      <Cognome><%= dtCliente.Rows(0).Item("Cognome").ToString %></Cognome>
                                  </Anagrafica>
                              </DatiAnagrafici>)
        End If

        ' Sede is added after DatiAnagrafici in both branches, so the children always come in the
        ' order DatiAnagrafici, then Sede.
        xeCessionario.Add(<Sede>
                              <Indirizzo><%= dtCliente.Rows(0).Item("Indirizzo").ToString %></Indirizzo>
                              <CAP><%= dtCliente.Rows(0).Item("Cap").ToString %></CAP>
                              <Comune><%= dtCliente.Rows(0).Item("Citta").ToString %></Comune>
                              <Provincia><%= dtCliente.Rows(0).Item("Provincia").ToString %></Provincia>
                              <Nazione>IT</Nazione>
                          </Sede>)

        ' The business appears twice with the same address, once as Sede and once as
        ' StabileOrganizzazione, and its tax regime is fixed at RF01.
        Dim DatiAziende As XElement = <FatturaElettronicaHeader>
                                          <%= DatiTrasmissione %>
                                          <CedentePrestatore>
                                              <DatiAnagrafici>
                                                  <IdFiscaleIVA>
                                                      <IdPaese>IT</IdPaese>
                                                      <IdCodice><%= dtAttivita.Rows(0).Item("PartitaIva").ToString %></IdCodice>
                                                  </IdFiscaleIVA>
                                                  <Anagrafica>
                                                      <Denominazione><%= dtAttivita.Rows(0).Item("Ragione").ToString %></Denominazione>
                                                  </Anagrafica>
                                                  <RegimeFiscale>RF01</RegimeFiscale>
                                              </DatiAnagrafici>
                                              <Sede>
                                                  <Indirizzo><%= dtAttivita.Rows(0).Item("Indirizzo").ToString %></Indirizzo>
                                                  <CAP><%= dtAttivita.Rows(0).Item("Cap").ToString %></CAP>
                                                  <Comune><%= dtAttivita.Rows(0).Item("Citta").ToString %></Comune>
                                                  <Provincia><%= dtAttivita.Rows(0).Item("Provincia").ToString %></Provincia>
                                                  <Nazione>IT</Nazione>
                                              </Sede>
                                              <StabileOrganizzazione>
                                                  <Indirizzo><%= dtAttivita.Rows(0).Item("Indirizzo").ToString %></Indirizzo>
                                                  <CAP><%= dtAttivita.Rows(0).Item("Cap").ToString %></CAP>
                                                  <Comune><%= dtAttivita.Rows(0).Item("Citta").ToString %></Comune>
                                                  <Provincia><%= dtAttivita.Rows(0).Item("Provincia").ToString %></Provincia>
                                                  <Nazione>IT</Nazione>
                                              </StabileOrganizzazione>
                                          </CedentePrestatore>
                                          <%= xeCessionario %>
                                          <SoggettoEmittente>CC</SoggettoEmittente>
                                      </FatturaElettronicaHeader>

        ' Only FAT, NCV and XXX map to a type code. Any other value leaves TipoDocumento empty.
        Dim sTipoDoc As String = String.Empty
        If dtFattura.Rows(0).Item("TipoDocumento").ToString = "FAT" Then
            sTipoDoc = "TD01"
        End If

        If dtFattura.Rows(0).Item("TipoDocumento").ToString = "NCV" Then
            sTipoDoc = "TD04"
        End If

        If dtFattura.Rows(0).Item("TipoDocumento").ToString = "XXX" Then
            sTipoDoc = "TD24"
        End If

        ' Numero here is Numero and Registro joined without padding, for example "12A", unlike the
        ' padded ProgressivoInvio. The Data field must convert to Date, and the total is written
        ' with its comma replaced by a dot.
        Dim DatiGenerali As XElement = <DatiGeneraliDocumento>
                                           <TipoDocumento><%= sTipoDoc %></TipoDocumento>
                                           <Divisa>EUR</Divisa>
                                           <Data><%= CType(dtFattura.Rows(0).Item("Data"), Date).ToString("yyyy-MM-dd") %></Data>
                                           <Numero><%= dtFattura.Rows(0).Item("Numero") & dtFattura.Rows(0).Item("Registro") %></Numero>
                                           <ImportoTotaleDocumento><%= dtFattura.Rows(0).Item("Totale").ToString.Replace(",", ".") %></ImportoTotaleDocumento>
                                       </DatiGeneraliDocumento>


        ' Testata wraps DatiGeneraliDocumento and, when a CIG is given, also receives
        ' DatiContratto after it.
        Dim Testata As XElement = <DatiGenerali>
                                      <%= DatiGenerali %>
                                  </DatiGenerali>

        ' The contract block exists only when a CIG is given: the CIG fills both IdDocumento and
        ' CodiceCIG, and a CUP passed without a CIG is dropped.
        If sCodiceCig <> String.Empty Then
            Dim xeDatiContratto As XElement = <DatiContratto>
                                                  <IdDocumento><%= sCodiceCig %></IdDocumento>
                                              </DatiContratto>
            If sCodiceCig <> String.Empty Then
                xeDatiContratto.Add(<CodiceCIG><%= sCodiceCig %></CodiceCIG>)
            End If
            If sCodiceCup <> String.Empty Then
                xeDatiContratto.Add(<CodiceCUP><%= sCodiceCup %></CodiceCUP>)
            End If

            Testata.Add(xeDatiContratto)
        End If

        Dim xiDatiBeniServizi As XElement = <DatiBeniServizi></DatiBeniServizi>
        Dim cDettaglioLinee As New Collection
        ' Groups the rounded line totals by VAT rate, feeding one DatiRiepilogo block per distinct
        ' rate after the loop.
        Dim dicRiepilogo As New Dictionary(Of Decimal, Decimal)
        Dim i As Integer = 0
        For i = 0 To dtArtDett.Rows.Count - 1
            ' A rate of 10 is kept when IvaArticolo cannot be read as a Decimal, such as a null
            ' from the left join: the conversion throws and the empty Catch leaves the default in
            ' place.
            Dim decIvaPrg As Decimal = 10
            Try
                decIvaPrg = dtArtDett.Rows(i).Item("IvaArticolo")
            Catch ex As Exception

            End Try

            ' The summary uses the product rounded half away from zero to 2 decimals, so 1.005 × 3
            ' = 3.015 becomes 3.02. PrezzoTotale below formats the unrounded product separately.
            Dim decTotLinea As Decimal = Math.Round(CDec(dtArtDett.Rows(i).Item("Prezzo")) * CDec(dtArtDett.Rows(i).Item("Quantita")), 2, MidpointRounding.AwayFromZero)
            If dicRiepilogo.ContainsKey(decIvaPrg) Then
                dicRiepilogo(decIvaPrg) += decTotLinea
            Else
                dicRiepilogo.Add(decIvaPrg, decTotLinea)
            End If

            'Natura
            Dim aDettaglioLinee As XElement = <DettaglioLinee>
                                                  <NumeroLinea><%= (i + 1) %></NumeroLinea>
                                                  <Descrizione><%= dtArtDett.Rows(i).Item("Articolo").ToString %></Descrizione>
                                                  <Quantita><%= FormatNumber(dtArtDett.Rows(i).Item("Quantita"), 2, , , TriState.False).ToString.Replace(",", ".") %></Quantita>
                                                  <PrezzoUnitario><%= FormatNumber(dtArtDett.Rows(i).Item("Prezzo"), 2, , , TriState.False).ToString.Replace(",", ".") %></PrezzoUnitario>
                                                  <PrezzoTotale><%= FormatNumber(dtArtDett.Rows(i).Item("Prezzo") * dtArtDett.Rows(i).Item("Quantita"), 2, , , TriState.False).ToString.Replace(",", ".") %></PrezzoTotale>
                                                  <AliquotaIVA><%= FormatNumber(decIvaPrg, 2).ToString.Replace(",", ".") %></AliquotaIVA>
                                              </DettaglioLinee>
            ' Natura N1 marks a line whose rate is zero or negative, and the summary block for
            ' that rate gets the same marker.
            If decIvaPrg <= 0 Then
                aDettaglioLinee.Add(<Natura>N1</Natura>)
            End If


            ' Lines are appended in table order, so NumeroLinea is the row index plus one. Turning
            ' off grouping in FormatNumber and then swapping the comma for a dot writes 1234.5 as
            ' 1234.50.
            xiDatiBeniServizi.Add(aDettaglioLinee)
        Next
        ' The summary has one block per line rate. Line prices include VAT: with one rate the
        ' block takes the document's Imponibile and Iva, with several each rate's line total is
        ' split into taxable and tax.
        Dim dec_Prz2 As String = "10.00"

        For Each kvIva As KeyValuePair(Of Decimal, Decimal) In dicRiepilogo
            ' The rate key is formatted as in each line's AliquotaIVA, so the rates in the lines
            ' and in the summary read alike; 22 becomes 22.00.
            dec_Prz2 = FormatNumber(kvIva.Key, 2, , , TriState.False).Replace(",", ".")
            Dim xeRiepilogo As XElement = <DatiRiepilogo>
                                              <AliquotaIVA><%= dec_Prz2 %></AliquotaIVA>
                                          </DatiRiepilogo>
            If kvIva.Key <= 0 Then
                xeRiepilogo.Add(<Natura>N1</Natura>)
            End If
            Dim sImponibile As String = dtFattura.Rows(0).Item("Imponibile").ToString.Replace(",", ".")
            Dim sImposta As String = dtFattura.Rows(0).Item("Iva").ToString.Replace(",", ".")
            ' With several rates, ScorporaIva is called twice with the same arguments: once for
            ' the taxable amount, and once to subtract that amount from the rate's line total to
            ' give the tax.
            If dicRiepilogo.Count > 1 Then
                sImponibile = FormatNumber(ScorporaIva(kvIva.Value, kvIva.Key, 2), 2, , , TriState.False).Replace(",", ".")
                sImposta = FormatNumber(kvIva.Value - ScorporaIva(kvIva.Value, kvIva.Key, 2), 2, , , TriState.False).Replace(",", ".")
            End If
            xeRiepilogo.Add(<ImponibileImporto><%= sImponibile %></ImponibileImporto>)
            xeRiepilogo.Add(<Imposta><%= sImposta %></Imposta>)
            xeRiepilogo.Add(<EsigibilitaIVA>D</EsigibilitaIVA>)
            xiDatiBeniServizi.Add(xeRiepilogo)
        Next

        'Pagamento
        Dim sModalitaPagamento As String = String.Empty
        ' The payment description joined from Tipo_Pagamenti selects the mode, the amount is the
        ' first payment row's Importo, and the payment terms are fixed at TP02.
        sModalitaPagamento = getFatturaPAPagamento(dtFattura.Rows(0).Item("Pagamento"))

        Dim Pagamento As XElement = <DatiPagamento>
                                        <CondizioniPagamento>TP02</CondizioniPagamento>
                                        <DettaglioPagamento>
                                            <ModalitaPagamento><%= sModalitaPagamento %></ModalitaPagamento>
                                            <ImportoPagamento><%= dtFattura.Rows(0).Item("Importo").ToString.Replace(",", ".") %></ImportoPagamento>
                                        </DettaglioPagamento>
                                    </DatiPagamento>

        'Body
        Dim FatturaElettronicaBody As XElement = <FatturaElettronicaBody>
                                                     <%= Testata %>
                                                     <%= xiDatiBeniServizi %>
                                                     <%= Pagamento %>
                                                 </FatturaElettronicaBody>

        ' The stylesheet instruction and the prefixed root element are plain text around the
        ' serialized header and body, each part on its own line.
        Dim sXML As String = String.Empty
        sXML &= "<?xml-stylesheet type='text/xsl' href='fatturaordinaria_v1.2.xsl'?>" & vbCrLf
        sXML &= "<p:FatturaElettronica versione = ""FPR12"" xmlns:ds = ""http://www.w3.org/2000/09/xmldsig#"" xmlns:p = ""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" xmlns:xsi = ""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation = ""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2 fatturaordinaria_v1.2.xsd"">" & vbCrLf

        sXML &= DatiAziende.ToString & vbCrLf & FatturaElettronicaBody.ToString & vbCrLf
        sXML &= "</p:FatturaElettronica>"

        ' The file name is IT, then the counterpart VAT number (or its fiscal code when the VAT
        ' number is blank), an underscore, N for any type other than FAT, Numero padded to four
        ' digits, and Registro without slashes. FAT number 12 in register "B/1" gives
        ' IT<code>_0012B1.xml. Here Numero must convert to Int32.
        If bolCreateFile Then
            Dim sCodiceFiscale As String = String.Empty
            If dtCliente.Rows(0).Item("PartitaIva").ToString = String.Empty Then
                sCodiceFiscale = dtCliente.Rows(0).Item("CodFiscale").ToString
            Else
                sCodiceFiscale = dtCliente.Rows(0).Item("PartitaIva").ToString
            End If

            If dtFattura.Rows(0).Item("TipoDocumento").ToString = "FAT" Then
                sFile = m_Local_Dir_Fatture_Pa & "IT" & sCodiceFiscale & "_" & Format(CType(dtFattura.Rows(0).Item("Numero").ToString, System.Int32), "0000") & dtFattura.Rows(0).Item("Registro").ToString.Replace("/", "") & ".xml"
            Else
                sFile = m_Local_Dir_Fatture_Pa & "IT" & sCodiceFiscale & "_N" & Format(CType(dtFattura.Rows(0).Item("Numero").ToString, System.Int32), "0000") & dtFattura.Rows(0).Item("Registro").ToString.Replace("/", "") & ".xml"
            End If

            ' File.CreateText overwrites an existing file of the same name, so building a document
            ' again replaces its earlier XML.
            Dim SW As StreamWriter = File.CreateText(sFile)
            SW.Write(sXML)
            SW.Flush()
            SW.Close()
        End If

        ' The shell opens the output folder rather than the file just written, and the process
        ' object is released at once without waiting.
        If bolShowFile Then
            Dim ApriAllegato As New Process()
            ApriAllegato.StartInfo.FileName = m_Local_Dir_Fatture_Pa
            ApriAllegato.StartInfo.Verb = "OPEN"
            ApriAllegato.Start()
            ApriAllegato.Dispose()
        End If

        ' The XML is returned whether or not it was saved to disk.
        Return sXML

    End Function

    ''' <summary>
    ''' Matching ignores case through ToUpper, and any description not listed, an empty one
    ''' included, gets MP01 just like cash.
    ''' </summary>
    Private Function getFatturaPAPagamento(ByVal sPagamento As String) As String
        Dim sTipoPag As String = String.Empty
        Select Case sPagamento.ToUpper
            Case "CONTANTE", "CONTANTI", "SATISPAY"
                sTipoPag = "MP01"
            Case "ASSEGNO", "ASSEGNI"
                sTipoPag = "MP02"
            Case "BANCOMAT", "CARTA CREDITO", "CARTA DI CREDITO", "CARTE DI CREDITO"
                sTipoPag = "MP08"
            Case "BONIFICO", "BONIFICO BANCARIO", "BONIFICO A VISTA FATTURA", "BONIFICO 30 GG DATA FATTURA"
                sTipoPag = "MP05"
            Case Else
                sTipoPag = "MP01"
        End Select
        Return sTipoPag
    End Function

End Class
