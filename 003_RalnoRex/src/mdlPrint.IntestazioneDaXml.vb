' Renders an invoice header into a PDF from electronic invoice XML. The supplier
' (CedentePrestatore) and the customer (CessionarioCommittente) are read with LINQ to XML and
' flattened into upper-case text blocks. These are laid out side by side in a two-column
' iTextSharp table with grey cells. Everything is added straight to the caller's Document, which
' iTextSharp requires to be open before Add.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports SF20_NET


Imports System.Security.Cryptography
Imports System.Net.Mail

Partial Module mdlPrint


    Public Sub StampaIntestazionePdfDaXML(ByVal pdfDoc As Document, ByVal sXml As String, ByVal nIdFornitore As Long, Optional ByVal bolStampaIntestazione As Boolean = True)

        Dim sDestinazione As String = getIndirizzoFornitore(nIdFornitore)

        Dim p As New Paragraph
        Dim t As Table
        Dim c As New Cell
        Dim f As Font = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 16)
        Dim fLabel As Font = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 12)
        Dim fValue As Font = FontFactory.GetFont(FontFactory.HELVETICA, 8)
        Dim fHead As Font = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 9)
        Dim fCell As Font = FontFactory.GetFont(FontFactory.HELVETICA, 8)
        Dim fInfo As Font = FontFactory.GetFont(FontFactory.HELVETICA, 11)

        Dim colGray As New BaseColor(235, 235, 235)
        ' From here on, any failing statement is skipped and execution resumes at the next one.
        ' The name and tax-code fallbacks below rely on this: calling ToUpper on a missing
        ' element's Nothing value throws, so the assignment never happens.
        On Error Resume Next

        ' When no header is wanted, five blank lines take up vertical space in place of the table.
        If bolStampaIntestazione = False Then
            pdfDoc.Add(New Paragraph(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf, fCell))
            Exit Sub

        End If


        ' Supplier goes on the left, customer on the right. Width 100 is a percentage of the
        ' available page width.
        t = New Table(2)

        t.Widths = New Single() {50.0F, 50.0F}
        t.Cellpadding = 1
        t.Width = 100
        t.Border = 0

        ' With an empty string no cells are added, but the empty table and the trailing paragraph
        ' are still written below.
        If sXml <> String.Empty Then

            ' Descendants finds the element at any depth. Value on the resulting sequence reads
            ' the first match and is Nothing when the path matches nothing.
            Dim oDatiFornitore = XElement.Parse(sXml).Descendants("CedentePrestatore")

            Dim nome As String = oDatiFornitore.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Denominazione").Value.ToUpper

            ' Nothing here means Denominazione was absent, so the ToUpper above failed and was
            ' skipped. Surname and first name are then joined instead, with no separator between
            ' them.
            If IsNothing(nome) Then
                nome = oDatiFornitore.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Cognome").Value.ToUpper & oDatiFornitore.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Nome").Value.ToUpper

            End If

            Dim sCodFis As String = String.Empty


            ' The VAT number comes first. The tax code goes on a line of its own after it, so a
            ' party with both gets two lines, and a party with only one gets one.
            If Not IsNothing(oDatiFornitore.Elements("DatiAnagrafici").Elements("IdFiscaleIVA").Elements("IdCodice").Value) Then

                sCodFis = "P. IVA: " & oDatiFornitore.Elements("DatiAnagrafici").Elements("IdFiscaleIVA").Elements("IdCodice").Value.ToUpper


            End If


            If Not IsNothing(oDatiFornitore.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value) Then


                If sCodFis = String.Empty Then
                    sCodFis = "C. FISCALE: " & oDatiFornitore.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value.ToUpper

                Else
                    sCodFis = sCodFis & vbCrLf & "C. FISCALE: " & oDatiFornitore.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value.ToUpper

                End If

            End If

            ' CAP and Provincia are coalesced to an empty string, so a missing province prints as
            ' " ()". A missing Indirizzo or Comune instead makes the whole expression fail, which
            ' under Resume Next leaves sDatiFornitore Nothing.
            Dim sDatiFornitore As String = nome & vbCrLf & oDatiFornitore.Elements("Sede").Elements("Indirizzo").Value.ToUpper & vbCrLf & If(oDatiFornitore.Elements("Sede").Elements("CAP").Value, String.Empty).ToUpper & " " & oDatiFornitore.Elements("Sede").Elements("Comune").Value.ToUpper & " (" & If(oDatiFornitore.Elements("Sede").Elements("Provincia").Value, String.Empty).ToUpper & ")" & vbCrLf & vbCrLf & sCodFis.ToUpper

            c = New Cell
            c.Border = 0

            c.VerticalAlignment = Element.ALIGN_RIGHT

            c.AddElement(New Paragraph("FORNITORE" & vbCrLf & " ", fLabel))
            c.BackgroundColor = colGray
            c.AddElement(New Paragraph(sDatiFornitore, fValue))



            ' Spanning two rows lets the supplier block sit beside both the CLIENTE label cell and
            ' the customer data cell added next.
            c.Rowspan = 2
            c.BackgroundColor = colGray

            t.AddCell(c)

            ' The XML is parsed a second time for the customer, whose fields get the same
            ' fallbacks as the supplier's.
            Dim oDatiCliente = XElement.Parse(sXml).Descendants("CessionarioCommittente")


            Dim nome_cliente As String = oDatiCliente.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Denominazione").Value.ToUpper

            If IsNothing(nome_cliente) Then
                nome_cliente = oDatiCliente.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Cognome").Value.ToUpper & oDatiCliente.Elements("DatiAnagrafici").Elements("Anagrafica").Elements("Nome").Value.ToUpper

            End If

            Dim sCodFis_cliente As String = String.Empty


            If Not IsNothing(oDatiCliente.Elements("DatiAnagrafici").Elements("IdFiscaleIVA").Elements("IdCodice").Value) Then

                sCodFis_cliente = "P. IVA: " & oDatiCliente.Elements("DatiAnagrafici").Elements("IdFiscaleIVA").Elements("IdCodice").Value.ToUpper


            End If


            If Not IsNothing(oDatiCliente.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value) Then


                If sCodFis_cliente = String.Empty Then
                    sCodFis_cliente = "C. FISCALE: " & oDatiCliente.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value.ToUpper

                Else
                    sCodFis_cliente = sCodFis_cliente & vbCrLf & "C. FISCALE: " & oDatiCliente.Elements("DatiAnagrafici").Elements("CodiceFiscale").Value.ToUpper

                End If

            End If

            Dim sDatiCliente As String = nome_cliente & vbCrLf & oDatiCliente.Elements("Sede").Elements("Indirizzo").Value.ToUpper & vbCrLf & If(oDatiCliente.Elements("Sede").Elements("CAP").Value, String.Empty).ToUpper & " " & oDatiCliente.Elements("Sede").Elements("Comune").Value.ToUpper & " (" & If(oDatiCliente.Elements("Sede").Elements("Provincia").Value, String.Empty).ToUpper & ")" & vbCrLf & vbCrLf & sCodFis_cliente.ToUpper

            c = New Cell
            c.Border = 0

            c.VerticalAlignment = Element.ALIGN_RIGHT

            c.AddElement(New Paragraph("CLIENTE" & vbCrLf & " ", fLabel))
            c.BackgroundColor = colGray
            t.AddCell(c)


            c = New Cell
            c.Border = 0

            c.VerticalAlignment = Element.ALIGN_RIGHT

            c.AddElement(New Paragraph(sDatiCliente, fValue))
            c.BackgroundColor = colGray

            t.AddCell(c)

            ' This blank cell is the fourth in a grid already filled by the first three, so it
            ' starts a further row in the left column.
            c = New Cell
            c.Border = 0

            c.VerticalAlignment = Element.ALIGN_RIGHT

            c.AddElement(New Paragraph("", fLabel))
            c.VerticalAlignment = Element.ALIGN_RIGHT

            t.AddCell(c)

        End If

        ' Runs whether or not XML was supplied, so each header call ends with the table followed
        ' by an empty paragraph.
        pdfDoc.Add(t)
        pdfDoc.Add(New Paragraph("", fCell))


    End Sub
End Module
