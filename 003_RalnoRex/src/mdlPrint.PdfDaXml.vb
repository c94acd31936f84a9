' Renders one electronic-invoice XML string as an A4 PDF with iTextSharp and returns the path of
' the file it writes. StampaPDFDaXml parses the XML again for each section it reads. It first
' loads the line items into an in-memory DataTable with VAT-inclusive prices. It then builds the
' page from top to bottom: a header block, a document-data table, an item table padded to a fixed
' height, a VAT summary with the payment method, and a totals box. The footer must be attached
' before the document is opened, and the document must be closed before its stream and before the
' viewer is launched. Numeric text from the XML is converted by swapping dots for commas before
' CDec, so amounts parse as intended only under a culture whose decimal separator is the comma.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Partial Module mdlPrint


    ''' <summary>
    ''' Returns the full path of the PDF. It returns an empty string if it leaves at the first
    ''' check. sPath is prefixed as it stands, so it needs a trailing directory separator.
    ''' </summary>
    Public Function StampaPDFDaXml(ByVal sXml As String, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True, Optional ByVal bolNotaCredito As Boolean = False) As String

        Dim sNome As String = String.Empty
        Dim sAzienda As String = String.Empty
        Dim sNumFattura As String = String.Empty
        Dim bImponibile As Boolean = False

        ' Descendants searches the whole tree, so header and body are found at any depth. The XML
        ' axis properties used below (.<X>.Value) give the first match's value, or Nothing when
        ' there is none.
        Dim xPathIntestazione As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement) = System.Xml.Linq.XElement.Parse(sXml).Descendants("FatturaElettronicaHeader")
        Dim xPathBody As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement) = System.Xml.Linq.XElement.Parse(sXml).Descendants("FatturaElettronicaBody")

        If IsNothing(xPathIntestazione) Then
            MsgBox("Attenzione, la fattura da stampare non esiste!", MsgBoxStyle.Exclamation)
            StampaPDFDaXml = String.Empty
            Exit Function
        End If

        ' The company name becomes part of the file name, so it loses its dots here and its spaces
        ' below.
        sAzienda = getIntestatarioAttivita()
        sAzienda = sAzienda.Replace(".", "")
        sNumFattura = xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<Numero>.Value


        ' For example, the company "My Shop S.r.l." and invoice number "12/A" give
        ' fat_my_shop_srl_<year of Data>_12_A.pdf.
        If sPath = String.Empty Then
            sNome = m_Local_Dir_Temp & "fat_" & sAzienda.Replace(" ", "_").ToLower & "_" & Year(CDate(xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<Data>.Value)) & "_" & sNumFattura.Replace("/", "_") & ".pdf"
        Else
            sNome = sPath & "fat_" & sAzienda.Replace(" ", "_").ToLower & "_" & Year(CDate(xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<Data>.Value)) & "_" & sNumFattura.Replace("/", "_") & ".pdf"
        End If

        Dim myProcess As New Process()

        Dim myDocument As New Document(PageSize.A4, 20, 20, 10, 10)
        Dim myWriter As PdfWriter
        ' FileMode.Create overwrites any existing PDF with the same name.
        Dim fsPdf As New FileStream(sNome, FileMode.Create)
        myWriter = PdfWriter.GetInstance(myDocument, fsPdf)
        Dim oLinkPagamento As Paragraph = New Paragraph
        Dim oCella As Cell = New Cell
        Dim i As Integer = 0
        Dim sTipoPagamento As String = String.Empty
        Dim bNuovoFoglio As Boolean = True
        Dim sPrezzo As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim curPrezzo As Decimal = 0
        Dim sDescrizione As String = String.Empty
        ' Every column is untyped text. Prices stored here already include VAT, so the item table
        ' prints gross amounts.
        Dim dtOrdini As New DataTable
        dtOrdini.Columns.Add("Quantità")
        dtOrdini.Columns.Add("Descrizione")
        dtOrdini.Columns.Add("Prezzo")
        dtOrdini.Columns.Add("Importo")
        ' This collects DettaglioLinee from every FatturaElettronicaBody in the file, not only the
        ' first.
        Dim xPathDettagli As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement) = System.Xml.Linq.XElement.Parse(sXml).Descendants("DettaglioLinee")
        For Each n In xPathDettagli
            Dim sPrz As String = n.Elements("PrezzoUnitario").Value.Replace(".", ",")
            ' Quantita is optional. When it is absent, .Value is Nothing and If turns it into an
            ' empty string.
            Dim sQt As String = If(n.Elements("Quantita").Value, String.Empty).Replace(".", ",")
            ' A missing quantity is rebuilt as PrezzoTotale / PrezzoUnitario, so "30.00" over
            ' "10.00" gives "3". With a zero unit price, sQt stays empty.
            If sQt = "" And CDec(sPrz) > 0 Then
                If CDec(sPrz) > 0 Then
                    sQt = CDec(n.Elements("PrezzoTotale").Value.Replace(".", ",") / sPrz)
                End If
            End If
            ' Gross unit price = net + net × rate / 100. For example, 10,00 at AliquotaIVA 22,00
            ' gives 10 + 10 × 22 / 100 = 12,2.
            Dim xPrez As Decimal = CDec(sPrz.Replace(".", ",")) + (sPrz.Replace(".", ",") * CDec(n.Elements("AliquotaIVA").Value.Replace(".", ",")) / 100)

            ' The value is stored back as text in the current culture's format, so the comma
            ' convention carries into the DataTable and into the FormatCurrency calls below.
            sPrz = xPrez.ToString

            ' A line with no quantity and no price, such as a descriptive one, amounts to zero.
            dtOrdini.Rows.Add(sQt, n.Elements("Descrizione").Value, sPrz, sPrz * If(sQt = "", 0, CDec(sQt)))
        Next
        Dim sTxtFooter As String = "Assolve gli obblighi di cui all'articolo 62, comma 1, del decreto legge 24 gennaio 2012, n.1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27"

        ' The True argument makes iTextSharp append the page number after "Pag. ". The footer is
        ' assigned before Open() so that the first page carries it too.
        Dim footer As New iTextSharp.text.HeaderFooter(New Phrase(sTxtFooter & " - Pag. ", pdfFontPiePagina), True)
        footer.Alignment = Element.ALIGN_CENTER
        footer.BorderWidth = 0
        myDocument.Footer = footer

        myDocument.Open()
        ' The header block is written right after Open(), so it sits at the top of the first page,
        ' above every table.
        StampaIntestazionePdfDaXML(myDocument, sXml, 10, bNuovoFoglio)
        Dim dtAttivita As DataTable
        dtAttivita = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        Dim sIstitutoFin As String = String.Empty
        Dim sIban As String = String.Empty
        Dim xPathDatiPagamento As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement) = System.Xml.Linq.XElement.Parse(sXml).Descendants("DatiPagamento")
        ' Across all DatiPagamento blocks, the first bank name and the first IBAN found are kept,
        ' and later blocks cannot overwrite them. The IsNothing tests cover blocks where .Value is
        ' Nothing because the element is absent.
        For Each n In xPathDatiPagamento
            If sIstitutoFin = String.Empty And IsNothing(n.Elements("DettaglioPagamento").Elements("IstitutoFinanziario").Value) = False Then
                sIstitutoFin = n.Elements("DettaglioPagamento").Elements("IstitutoFinanziario").Value
            End If
            If sIban = String.Empty And IsNothing(n.Elements("DettaglioPagamento").Elements("IBAN").Value) = False Then
                sIban = n.Elements("DettaglioPagamento").Elements("IBAN").Value
            End If
        Next

        Dim pdfIntestazione As Table
        ' The five cells fill row by row: five titles, then five values. Widths are relative, and
        ' Width = 100 spans the full page width. HorizontalAlignment 1 is Element.ALIGN_CENTER.
        pdfIntestazione = New Table(5)
        pdfIntestazione.Widths = New Single() {18.0F, 12.0F, 12.0F, 25, 25}
        pdfIntestazione.Alignment = Element.ALIGN_RIGHT
        pdfIntestazione.Cellpadding = 1
        pdfIntestazione.Width = 100
        pdfIntestazione.Border = Rectangle.NO_BORDER
        pdfIntestazione.DefaultCellBorderColor = colBordoTab
        pdfIntestazione.DefaultCellBorderWidth = 0.3

        oCella = New Cell
        oCella.AddElement(New Paragraph("Tipo Documento", pdfFont))
        oCella.HorizontalAlignment = 1
        oCella.BackgroundColor = colSfondoTab
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("N° Documento", pdfFont))
        oCella.HorizontalAlignment = 1
        oCella.BackgroundColor = colSfondoTab
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Data Documento", pdfFont))
        oCella.HorizontalAlignment = 1
        oCella.BackgroundColor = colSfondoTab
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Banca d'appoggio:", pdfFont))
        oCella.HorizontalAlignment = 1
        oCella.BackgroundColor = colSfondoTab
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("IBAN", pdfFont))
        oCella.HorizontalAlignment = 1
        oCella.BackgroundColor = colSfondoTab
        pdfIntestazione.AddCell(oCella)
        Dim sTipoDoc As String = String.Empty
        ' Only TD01 and TD04 get a label. Any other TipoDocumento leaves the first value cell
        ' blank.
        If xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<TipoDocumento>.Value = "TD01" Then
            sTipoDoc = "FATTURA DI ACQUISTO"
        End If
        If xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<TipoDocumento>.Value = "TD04" Then
            sTipoDoc = "NOTA DI CREDITO"
        End If
        oCella = New Cell
        oCella.AddElement(New Paragraph(sTipoDoc, pdfFontBold))
        oCella.HorizontalAlignment = 1
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph(sNumFattura, pdfFontBold))
        oCella.HorizontalAlignment = 1
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        ' The XML date is parsed by CDate and printed in the current culture's short date format.
        oCella.AddElement(New Paragraph(FormatDateTime(CDate(xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<Data>.Value), DateFormat.ShortDate), pdfFontBold))
        oCella.HorizontalAlignment = 1
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph(sIstitutoFin.ToUpper, pdfFontBold))
        oCella.HorizontalAlignment = 1
        pdfIntestazione.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph(sIban.ToUpper, pdfFontBold))
        oCella.HorizontalAlignment = 1
        pdfIntestazione.AddCell(oCella)
        myDocument.Add(pdfIntestazione)
        ' These two empty paragraphs only add vertical space before the item table.
        myDocument.Add(New Paragraph("", pdfFont))
        myDocument.Add(New Paragraph("", pdfFont))

        Dim pDetaglioDoc As Table
        ' TableFitsPage asks iTextSharp to keep the table on one page where possible.
        ' AutoFillEmptyCells completes any partial row with blank cells.
        pDetaglioDoc = New Table(4)
        pDetaglioDoc.Cellpadding = 0
        pDetaglioDoc.Cellspacing = 1
        pDetaglioDoc.Widths = New Single() {8, 70, 12, 12}
        pDetaglioDoc.Width = 100
        pDetaglioDoc.BorderColor = colBordoTab
        pDetaglioDoc.BorderWidth = 0.3
        pDetaglioDoc.DefaultCellBorderColor = colBordoTab
        pDetaglioDoc.DefaultCellBorderWidth = 0.3
        pDetaglioDoc.TableFitsPage = True
        pDetaglioDoc.AutoFillEmptyCells = True
        oCella = New Cell
        oCella.AddElement(New Paragraph("Quantità", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pDetaglioDoc.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Descrizione", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pDetaglioDoc.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pDetaglioDoc.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Importo", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pDetaglioDoc.AddCell(oCella)
        Dim oCellUnit As Cell
        For Each dr As DataRow In dtOrdini.Rows
            Dim qIntero As Decimal
            sDescrizione = FormatArticolo(dr("Descrizione").ToString, 300, False, True, False)
            ' The printed quantity falls back to 1 when it is blank or zero. The Importo column
            ' keeps the value computed earlier, so a descriptive line shows quantity 1 with an
            ' amount of 0,00.
            If dr("Quantità").ToString <> String.Empty Then
                qIntero = CDec(dr("Quantità").ToString)
            Else
                qIntero = 1
            End If
            If qIntero = 0 Then qIntero = 1
            ' The lowercase column names still resolve, because DataTable column lookup ignores
            ' case. FormatCurrency applies the current culture's currency symbol with two
            ' decimals.
            sPrezzo = FormatCurrency(dr("prezzo").ToString, 2)
            sImporto = FormatCurrency(dr("importo").ToString, 2)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph("" & qIntero, pdfFont))
            ' Border 8 is Rectangle.RIGHT, so each cell draws only its right edge. This gives
            ' vertical column rules with no horizontal lines between items. Alignment 2 is right
            ' and 0 is left.
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(sDescrizione.ToUpper, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(sPrezzo, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(sImporto, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            i = i + 1
        Next
        If bImponibile Then
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph("", pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(vbCrLf & "OPERAZIONE ASSOGGETTATA A SPLIT PAYMENT CON IVA NON INCASSATA AI SENSI DELL'ART.17 TER DEL DPR 633/1972", pdfFontBold))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph("", pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph("", pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 2
            pDetaglioDoc.AddCell(oCellUnit)
            i = i + 3
        End If

        Dim k As Integer = 0

        ' Blank rows pad the item table to 28 rows, so five items get 23 padding rows. When i is
        ' 28 or more, the end of the range is below 1 and no padding is added.
        For k = 1 To 28 - i
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
            oCellUnit = New Cell
            oCellUnit.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCellUnit.Border = 8
            oCellUnit.HorizontalAlignment = 0
            pDetaglioDoc.AddCell(oCellUnit)
        Next
        myDocument.Add(pDetaglioDoc)
        Dim pPiePagina As Table
        ' This table has a header row and then one row per DatiRiepilogo element. Its fourth
        ' column carries the payment method.
        pPiePagina = New Table(4)
        pPiePagina.Widths = New Single() {18.4F, 18.3, 18.3, 45}
        pPiePagina.Width = 100
        pPiePagina.Offset = 0
        pPiePagina.Cellpadding = 2
        pPiePagina.Alignment = Element.ALIGN_LEFT
        pPiePagina.BorderColor = colBordoTab
        pPiePagina.BorderWidth = 0.3
        pPiePagina.DefaultCellBorderColor = colBordoTab
        pPiePagina.DefaultCellBorderWidth = 0.3
        oCella = New Cell
        oCella.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Imponibile", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Imposta", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)
        Dim lTotaleImponibile As Decimal = 0
        Dim lTotaleImposta As Decimal = 0
        Dim dtRiepilogo As New DataTable
        dtRiepilogo.Columns.Add("Aliquota", Type.GetType("System.Decimal"))
        dtRiepilogo.Columns.Add("Imponibile", Type.GetType("System.Decimal"))
        dtRiepilogo.Columns.Add("Iva", Type.GetType("System.Decimal"))
        dtRiepilogo.Columns.Add("Totale", Type.GetType("System.Decimal"))
        Dim xPathRiepilogoDoc As System.Collections.Generic.IEnumerable(Of System.Xml.Linq.XElement) = System.Xml.Linq.XElement.Parse(sXml).Descendants("DatiRiepilogo")
        For Each dtlRiepilogo In xPathRiepilogoDoc
            ' Each row holds the VAT rate, the taxable amount, the tax, and their sum. The Totale
            ' column is never printed.
            dtRiepilogo.Rows.Add(dtlRiepilogo.Elements("AliquotaIVA").Value.Replace(".", ","), CDec(dtlRiepilogo.Elements("ImponibileImporto").Value.Replace(".", ",")), CDec(dtlRiepilogo.Elements("Imposta").Value.Replace(".", ",")), CDec(dtlRiepilogo.Elements("ImponibileImporto").Value.Replace(".", ",")) + CDec(dtlRiepilogo.Elements("Imposta").Value.Replace(".", ",")))

        Next
        Dim z As Integer = 0
        For Each dr As DataRow In dtRiepilogo.Rows
            z = z + 1
            oCella = New Cell
            oCella.AddElement(New Paragraph("     Aliquota " & dr("aliquota") & " %", pdfFont))
            pPiePagina.AddCell(oCella)
            oCella = New Cell
            oCella.AddElement(New Paragraph(FormatCurrency(dr("imponibile"), 2), pdfFont))
            oCella.HorizontalAlignment = 2
            pPiePagina.AddCell(oCella)
            oCella = New Cell
            oCella.AddElement(New Paragraph(FormatCurrency(dr("iva"), 2), pdfFont))
            oCella.HorizontalAlignment = 2
            pPiePagina.AddCell(oCella)
            ' The payment method goes only in the first summary row. Later rows get an empty
            ' fourth cell so each row still has four cells. With no DatiRiepilogo at all, no
            ' payment method is printed.
            If z = 1 Then
                ' This reads the first ModalitaPagamento under the body's first
                ' DatiPagamento/DettaglioPagamento. A missing element becomes "" before it is
                ' looked up through getSDIPagamento.
                Dim sModalitaPagamento As String = xPathBody.<DatiPagamento>.<DettaglioPagamento>.<ModalitaPagamento>.Value
                If IsNothing(sModalitaPagamento) Then sModalitaPagamento = ""
                oCella = New Cell
                oCella.AddElement(New Paragraph(getSDIPagamento(sModalitaPagamento), pdfFontBold))
                pPiePagina.AddCell(oCella)
            Else
                oCella = New Cell
                oCella.AddElement(New Paragraph(String.Empty, pdfFontBold))
                pPiePagina.AddCell(oCella)
            End If
            ' Totals are summed from the DatiRiepilogo rows, not from the line items. TOTALE
            ' FATTURA below is read straight from ImportoTotaleDocumento, and only an invoice
            ' without that optional element prints these two sums added up.
            lTotaleImponibile = lTotaleImponibile + dr("imponibile")
            lTotaleImposta = lTotaleImposta + dr("iva")

        Next
        myDocument.Add(pPiePagina)
        ' The variable is reused for a three-column totals box. The Causale cell below spans three
        ' rows in the first column, so each following row needs only a label cell and an amount
        ' cell.
        pPiePagina = New Table(3)
        pPiePagina.Widths = New Single() {55, 30, 15}
        pPiePagina.Width = 100
        pPiePagina.Offset = 0
        pPiePagina.Cellpadding = 2
        pPiePagina.BorderColor = colBordoTab
        pPiePagina.BorderWidth = 0.3
        pPiePagina.DefaultCellBorderColor = colBordoTab
        pPiePagina.DefaultCellBorderWidth = 0.3
        oCella = New Cell
        oCella.AddElement(New Paragraph(" Annotazioni", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)

        oCella = New Cell
        oCella.Colspan = 2
        oCella.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        oCella.BackgroundColor = colSfondoTab
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.Rowspan = 3
        ' Only the text of the first Causale element is printed.
        oCella.AddElement(New Paragraph(xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<Causale>.Value, pdfFont))
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
        ' Border 2 is Rectangle.BOTTOM, which underlines each subtotal. The grand-total cells use
        ' Border 1, Rectangle.TOP.
        oCella.Border = 2
        oCella.HorizontalAlignment = 0
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph(FormatCurrency(lTotaleImponibile, 2), pdfFont))
        oCella.Border = 2
        oCella.HorizontalAlignment = 2
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
        oCella.Border = 2
        oCella.HorizontalAlignment = 0
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph(FormatCurrency(lTotaleImposta, 2), pdfFont))
        oCella.Border = 2
        oCella.HorizontalAlignment = 2
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        oCella.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
        oCella.Border = 1
        oCella.HorizontalAlignment = 0
        pPiePagina.AddCell(oCella)
        oCella = New Cell
        ' ImportoTotaleDocumento is written with a dot, so "122.00" becomes "122,00" before
        ' FormatCurrency rounds it to two decimals. The fallback sum is already in the culture's
        ' format.
        oCella.AddElement(New Paragraph(FormatCurrency(If(xPathBody.<DatiGenerali>.<DatiGeneraliDocumento>.<ImportoTotaleDocumento>.Value, CStr(lTotaleImponibile + lTotaleImposta)).Replace(".", ","), 2), pdfFontTotale))
        oCella.Border = 1
        oCella.HorizontalAlignment = 2
        pPiePagina.AddCell(oCella)
        myDocument.Add(pPiePagina)

        ' Closing the document writes out the last page. The file has to be complete before the
        ' viewer below opens it.
        myDocument.Close()
        fsPdf.Close()

        If bolOpenPDF = True Then
            ' Verb "OPEN" with the PDF as the file name hands the file to whatever application the
            ' shell associates with .pdf.
            myProcess.StartInfo.FileName = sNome
            myProcess.StartInfo.Verb = "OPEN"
            myProcess.Start()
        End If
        ' Dispose runs whether or not a viewer was started. It frees only this Process object and
        ' leaves the viewer running.
        myProcess.Dispose()

        ' The path is returned even when the PDF is not opened, so callers can attach or move the
        ' file.
        StampaPDFDaXml = sNome

    End Function

End Module
