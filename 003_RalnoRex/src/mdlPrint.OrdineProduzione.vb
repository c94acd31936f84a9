' Builds an A4 PDF sheet for one customer order with iTextSharp and returns where it was written.
' The header record from Documenti and its rows from Documenti_Item, joined to Articoli, feed a
' fixed run of tables: document data, bank and delivery, article rows padded to a set height, VAT
' summary with payment terms, totals beside the notes, carrier and signature, and a barcode.
' Fonts, colours, the temp folder and the business VAT number and name come from module-level
' state shared with the rest of mdlPrint. The document must be bound to its writer and opened
' before any table is added, and closed before the file is opened or printed.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp

Partial Module mdlPrint

    ''' <summary>
    ''' Builds the PDF sheet for order nIdOrdine and returns its full path, or an empty string when
    ''' the order does not exist or its file can't be written. bolODL switches the total label to
    ''' TOTALE ORDINE. bolPrice False prints zero prices, VAT summary and total. bolOpenPDF and
    ''' bolPrint hand the finished file to the shell.
    ''' </summary>
    Public Function StampaOrdineProduzionePDF(ByVal nIdOrdine As Long, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True, Optional ByVal bolODL As Boolean = False, Optional ByVal bolPrint As Boolean = False, Optional ByVal bolPrice As Boolean = True) As String
        ' Full path of the generated file. It is built from the header data once the order is
        ' known to exist, and it is the function's return value on success.
        Dim sNomePDF As String = String.Empty
        ' Business name from getIntestatarioAttivita with every dot removed, so that it can sit
        ' inside the file name.
        Dim sNomeFatturaAttuale As String = String.Empty
        Dim sNumeroDoc As String = String.Empty
        ' Read from the header's SplitPayment column. When True, a fixed legal note is appended
        ' below the article rows.
        Dim bolSplitPayment As Boolean = False
        ' With On Error Resume Next, any statement that raises an error is skipped and execution
        ' carries on. A variable whose assignment fails keeps its previous value, and the function
        ' still returns the file path once the file is created.
        On Error Resume Next
        ''TestataDoc 
        Dim rsTestataDoc As DataTable = getDataTable("SELECT Documenti.* FROM Documenti WHERE Documenti.id_sys=" & nIdOrdine, "Table", Nothing, True)
        ' An unknown id ends the function after a warning box, before any file is created.
        If rsTestataDoc.Rows.Count = 0 Then
            MsgBox("Attenzione, l'ordine da stampare non esiste!", MsgBoxStyle.Exclamation)
            Return String.Empty
        End If
        sNomeFatturaAttuale = getIntestatarioAttivita()
        sNomeFatturaAttuale = sNomeFatturaAttuale.Replace(".", "")
        ' Zero-pads the document number to five digits for the file name. For example, numero 42
        ' gives "00042".
        sNumeroDoc = Format(CInt(rsTestataDoc.Rows(0)("numero").ToString), "00000")
        ' CBool on the text of the column accepts "True" or "False".
        bolSplitPayment = CBool(rsTestataDoc.Rows(0)("SplitPayment").ToString)

        ' The name follows the pattern odl_<business name lowercased>_<year of data>_<five-digit
        ' number>.pdf. For example, a business named "Ab.Cd" and order 42 give
        ' odl_abcd_<year>_00042.pdf in the temp folder.
        If sPath = String.Empty Then
            sNomePDF = m_Local_Dir_Temp & "odl_" & sNomeFatturaAttuale.ToLower & "_" & Year(CDate(rsTestataDoc.Rows(0)("data").ToString)) & "_" & sNumeroDoc & ".pdf"
        Else
            ' sPath is concatenated as given, so it must end with a directory separator or the
            ' prefix merges into the folder name.
            sNomePDF = sPath & "odl_" & sNomeFatturaAttuale.ToLower & "_" & Year(CDate(rsTestataDoc.Rows(0)("data").ToString)) & "_" & sNumeroDoc & ".pdf"
        End If
        If bolODL Then sNomePDF = sNomePDF.Replace("fve_", "odl_")
        ' One Process object serves both the open and the print requests at the end. Only its
        ' StartInfo is changed between the two.
        Dim rptProcess As New Process
        ' A4 page with 20-point left and right margins, a 10-point top margin and no bottom
        ' margin.
        Dim documento As Document = New Document(PageSize.A4, 20, 20, 10, 0)
        Dim fsPdf As New FileStream(sNomePDF, FileMode.Create)
        ' A file that can't be written, e.g. still open in a viewer, is no sheet to return, open
        ' or print.
        If fsPdf Is Nothing Then Return String.Empty
        ' Binding the writer to the document and stream has to happen before documento.Open. Its
        ' DirectContent is used later to draw the barcode.
        Dim writer As PdfWriter = PdfWriter.GetInstance(documento, fsPdf)
        Dim pdfParagraph As New Paragraph
        Dim pdfTable As Table
        Dim pdfCell As New Cell
        Dim iRow As Integer = 0
        Dim iPage As Integer = 0
        Dim stringaRiga As String = String.Empty
        Dim primaPaginaDaStampare As Boolean = True
        Dim sTotBolla As String = String.Empty
        Dim sImpIvaAcq As String = String.Empty
        Dim sTotIvaAcq As String = String.Empty
        Dim iIVA As Integer = 0
        Dim totaleDaPagare As Decimal = 0


        ''------------------RIGHE DOC******************************************
        Dim rsArticoli As DataTable = getDataTable("SELECT Documenti_Item.*, Articoli.Iva AS Aliquota, Articoli.UM, Articoli.Codice  FROM Documenti_Item LEFT JOIN Articoli ON Documenti_Item.id_art = Articoli.Id_sys WHERE Documenti_Item.id_rif=" & nIdOrdine, "Table", Nothing, True)
        Dim sPiePagina As String = " "
        ' The footer phrase is a single space and the False argument leaves out page numbers, so
        ' the footer only reserves an empty band.
        Dim Footer As HeaderFooter = New HeaderFooter(New Phrase(sPiePagina, pdfFontPiePagina), False)
        Footer.Alignment = Element.ALIGN_CENTER
        Footer.BorderWidth = 0
        ' The footer has to be assigned before Open so that it applies from the first page.
        documento.Footer = Footer
        documento.Open()
        Dim StrUSoloBase As String = String.Empty
        Dim sUMBase As String
        Dim sStampaCodInt As String = String.Empty
        Dim sNumeroODL As String = String.Empty
        Dim iIVAArticolo As Integer = 0
        Dim strIstruzioniOrdine As String = String.Empty
        Dim totaleBolla As Decimal = 0

        ' The customer/header block is drawn first, right after Open, so it comes before every
        ' table added below.
        StampaIntestazioneOrdinePdf(documento, CLng(rsTestataDoc.Rows(0)("id_cli").ToString), rsTestataDoc, primaPaginaDaStampare)
        'Banca
        Dim tableBanca As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)
        ' Four equal columns. Cells fill left to right, so the four labels form the first row and
        ' the four values added after them form the second.
        pdfTable = New Table(4)
        pdfTable.Widths = New Single() {25.0F, 25.0F, 25.0F, 25.0F}
        pdfTable.Alignment = Element.ALIGN_RIGHT
        pdfTable.Cellpadding = 2
        pdfTable.Width = 100
        pdfTable.Border = Rectangle.NO_BORDER
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Tipo Documento", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("N° Documento", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Data Documento", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Data Consegna", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        Dim sTipoDoc As String = String.Empty
        ' Only the ODL type gets a caption. Any other TipoDocumento leaves the first value cell
        ' empty.
        If rsTestataDoc.Rows(0)("TipoDocumento").ToString = "ODL" Then sTipoDoc = "ORDINE CLIENTE"
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(sTipoDoc.ToUpper, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        ' Number and register are joined with no separator. For example, 42 and "A" print as
        ' "42A".
        pdfCell.AddElement(New Paragraph(rsTestataDoc.Rows(0)("Numero").ToString & rsTestataDoc.Rows(0)("Registro").ToString, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        ' The date is shown in the short date format of the current culture.
        pdfCell.AddElement(New Paragraph(FormatDateTime(CDate(rsTestataDoc.Rows(0)("Data").ToString), DateFormat.ShortDate), pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(FormatDateTime(CDate(rsTestataDoc.Rows(0)("Data_Consegna").ToString), DateFormat.ShortDate), pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        documento.Add(pdfTable)
        'BANCA
        pdfTable = New Table(4)
        pdfTable.Widths = New Single() {25.0F, 25.0F, 26.0F, 24.0F}
        pdfTable.Offset = 0
        pdfTable.Alignment = Element.ALIGN_RIGHT
        pdfTable.Cellpadding = 2
        pdfTable.Width = 100
        pdfTable.Border = Rectangle.NO_BORDER
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Riferimento Ordine", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Banca d'appoggio:", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("IBAN", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Tipo Consegna", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(rsTestataDoc.Rows(0)("nome_ordine").ToString, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(tableBanca.Rows(0)("Banca").ToString.ToUpper, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(tableBanca.Rows(0)("Iban").ToString.ToUpper, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(rsTestataDoc.Rows(0)("tipo_consegna").ToString.ToUpper, pdfFontBold))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfTable.AddCell(pdfCell)
        documento.Add(pdfTable)

        'ARTICOLI
        documento.Add(New Paragraph("", pdfFont))
        documento.Add(New Paragraph("", pdfFont))
        ' Seven columns: quantity, unit, code, description, VAT, unit price and amount. The widths
        ' are relative, so description takes 60 of the 110 total units.
        pdfTable = New Table(7)
        pdfTable.Cellpadding = 1
        pdfTable.Cellspacing = 1
        pdfTable.Widths = New Single() {5.0F, 5.0F, 8.0F, 60.0F, 8.0F, 12.0F, 12.0F}
        pdfTable.Width = 100
        pdfTable.BorderColor = colBordoTab
        pdfTable.BorderWidth = 0.3
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        ' TableFitsPage asks iTextSharp to keep the table on one page where it can.
        ' AutoFillEmptyCells completes a row that received fewer cells than columns.
        pdfTable.TableFitsPage = True
        pdfTable.AutoFillEmptyCells = True
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Quantità", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Um", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Codice", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Descrizione", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Iva", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Importo", pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        Dim sStampaPrezzo As String = String.Empty
        Dim TStampaImporto As String = String.Empty
        Dim strArticolo As String = String.Empty
        Dim incidenzaSconto As Decimal
        Dim sQta As String = String.Empty
        Dim sUM As String = String.Empty
        Dim sCodArt As String = String.Empty
        Dim nQta As Decimal = 0
        Dim iIva2 As Integer = 0
        Dim sMotivoEsi As String = String.Empty
        Dim iCodEsi As Integer = 0
        ' For this one business VAT number, each row's price is turned into a VAT-inclusive price
        ' and its importo is recomputed as price times quantity. These are in-memory edits to
        ' rsArticoli, so getDataTableIva later sees the altered values too.
        If m_Attivita_Piva = "07269751215" Then
            For Each rigaOrd As DataRow In rsArticoli.Rows
                rigaOrd("prezzo") = AggiungiIva(rigaOrd("prezzo"), rigaOrd("iva"))
                rigaOrd("importo") = rigaOrd("prezzo") * rigaOrd("quantita")
            Next
        End If
        ' Each row adds either seven cells or none, which keeps the columns aligned. iRow counts
        ' the printed rows for the padding loop below.
        For Each pRow As DataRow In rsArticoli.Rows
            sCodArt = pRow("Codice").ToString
            strArticolo = FormatArticolo(pRow("articolo").ToString, 300, False, True, False)

            sUM = pRow("Um").ToString.ToUpper
            ' A row with no unit of measure is shown as PZ.
            If sUM = String.Empty Then sUM = "PZ"
            ' The VAT rate is chosen in order: the linked article's Aliquota, then the row's own
            ' iva if above zero. iIva2 starts at 0 on each row, so a row that supplies neither
            ' goes by the rules below, not by the rate of the row before it.
            iIva2 = 0
            If Val(pRow("id_art").ToString) > 0 Then
                iIva2 = Val(pRow("Aliquota").ToString)
            End If
            If Val(pRow("iva").ToString) > 0 Then
                iIva2 = Val(pRow("iva").ToString)
            End If
            ' For businesses whose name contains either of these two words, a header Aliquota
            ' above zero makes the row's own iva win outright, even when it is 0. In every other
            ' case, a row with no linked article and no rate found gets 10. For example, id_art 0
            ' with iva 0 prints 10%.
            If InStr(m_Attivita_Nome.ToUpper, "DALRADEX") > 0 Or InStr(m_Attivita_Nome.ToUpper, "ESCA") > 0 Then
                If Val(rsTestataDoc.Rows(0)("Aliquota").ToString) > 0 Then
                    iIva2 = Val(pRow("iva").ToString)
                ElseIf pRow("id_art").ToString < 1 And iIva2 = 0 Then
                    iIva2 = 10
                End If
            Else
                If pRow("id_art").ToString < 1 And iIva2 = 0 Then
                    iIva2 = 10
                End If
            End If


            ' An empty or zero quantity is printed and used as 1. For example, "" gives 1, "0"
            ' gives 1 and "2.5" stays 2.5.
            If pRow("quantita").ToString <> String.Empty Then
                nQta = CDec(pRow("quantita").ToString)
            Else
                nQta = 1
            End If
            If nQta = 0 Then nQta = 1
            ' These billing types run after the rules above, so they override them: types 2, 3 and
            ' 5 force 0% and type 4 forces 22%. Other values keep the computed rate.
            If rsTestataDoc.Rows(0)("TipoFatturazione").ToString = "2" Then iIva2 = 0
            If rsTestataDoc.Rows(0)("TipoFatturazione").ToString = "3" Then iIva2 = 0
            If rsTestataDoc.Rows(0)("TipoFatturazione").ToString = "4" Then iIva2 = 22
            If rsTestataDoc.Rows(0)("TipoFatturazione").ToString = "5" Then iIva2 = 0
            ' The price and amount are carried as formatted text. They start at "0", which is what
            ' stays if a conversion below raises and is skipped.
            sStampaPrezzo = "0"
            TStampaImporto = "0"
            ' When the header says article prices are not VAT-exclusive, the stored price goes
            ' through ScorporaIva at the row rate to 5 decimals. The amount is then recomputed
            ' from it. For example, quantity 3 and a result of 10.00000 give 30.00000, printed
            ' later rounded to 2 decimals.
            If rsTestataDoc.Rows(0)("IvaArticoli") = False Then
                sStampaPrezzo = FormatNumber(ScorporaIva(CDec(pRow("prezzo").ToString), iIva2, 5), -1)
                TStampaImporto = FormatNumber(nQta * CDbl(sStampaPrezzo), 5)
            Else
                ' Otherwise the stored price and importo are printed with 2 decimals as they are,
                ' without recomputing the amount.
                If m_Attivita_Piva = "07497571211" Then
                    sStampaPrezzo = FormatNumber(pRow("prezzo").ToString, 2)
                    TStampaImporto = FormatNumber(pRow("importo").ToString, 2)
                Else
                    sStampaPrezzo = FormatNumber(pRow("prezzo").ToString, 2)
                    TStampaImporto = FormatNumber(pRow("importo").ToString, 2)
                End If
            End If

            ' With prices hidden, both values become "0". Zero prices also change the branch
            ' chosen below, because the non-zero price test no longer holds.
            If bolPrice = False Then
                sStampaPrezzo = 0
                TStampaImporto = 0
            End If
            ' Rows whose Variante text is "False" go through a three-way choice. A non-zero price,
            ' a linked article or a COPERTO/COPERTI description prints a full row. A description
            ' containing "#" prints text only. The rest print only under the negative-price test.
            ' Any other Variante text, including empty from a null, always prints a full row.
            If pRow("Variante").ToString = "False" Then
                If CDbl(sStampaPrezzo) <> 0 Or CDbl(pRow("id_art").ToString) > 0 Or strArticolo.ToUpper = "COPERTO" Or strArticolo.ToUpper = "COPERTI" Then
                    pdfCell = New Cell
                    ' Decimal quantity is passed straight to the Paragraph and shown as text.
                    pdfCell.AddElement(New Paragraph(nQta, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(sUM, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(sCodArt, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(strArticolo.ToUpper, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(iIva2 & "%", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    ' FormatCurrency uses the current culture's currency symbol and separators,
                    ' with 2 decimals.
                    pdfCell.AddElement(New Paragraph(FormatCurrency(sStampaPrezzo, 2), pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(FormatCurrency(TStampaImporto, 2), pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                    pdfTable.AddCell(pdfCell)
                    iRow = iRow + 1
                ElseIf strArticolo.Contains("#") Then
                    ' The marker is stripped so it never reaches the page.
                    strArticolo = Replace(strArticolo, "#", "")
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph("", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(sUM, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph("", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph(strArticolo.Trim.ToUpper, pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph("", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph("", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                    pdfTable.AddCell(pdfCell)
                    pdfCell = New Cell
                    pdfCell.AddElement(New Paragraph("", pdfFont))
                    pdfCell.Border = Rectangle.RIGHT_BORDER
                    pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                    pdfTable.AddCell(pdfCell)
                    iRow = iRow + 1
                Else
                    If CDbl(sStampaPrezzo) < 0 Then
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(nQta, pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(sUM, pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(sCodArt, pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(strArticolo.ToUpper, pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(iIva2 & "%", pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(FormatCurrency(sStampaPrezzo, 2), pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        pdfTable.AddCell(pdfCell)
                        pdfCell = New Cell
                        pdfCell.AddElement(New Paragraph(FormatCurrency(TStampaImporto, 2), pdfFont))
                        pdfCell.Border = Rectangle.RIGHT_BORDER
                        pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        pdfTable.AddCell(pdfCell)
                        iRow = iRow + 1
                    End If
                End If
            Else
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(nQta, pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(sUM, pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(sCodArt, pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(strArticolo.ToUpper, pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(iIva2 & "%", pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(FormatCurrency(sStampaPrezzo, 2), pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                pdfTable.AddCell(pdfCell)
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(FormatCurrency(TStampaImporto, 2), pdfFont))
                pdfCell.Border = Rectangle.RIGHT_BORDER
                pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
                pdfTable.AddCell(pdfCell)
                iRow = iRow + 1
            End If
        Next
        Dim rigaBarrata As Boolean = False
        Dim impBarrato As Decimal = 0
        ' The split-payment note is appended as an extra row of the article table after all the
        ' items. Its first cell is blank and the note goes in the second.
        If bolSplitPayment Then
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("", pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf & "OPERAZIONE ASSOGGETTATA A SPLIT PAYMENT CON IVA NON INCASSATA AI SENSI DELL'ART.17 TER DEL DPR 633/1972", pdfFontBold))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("", pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("", pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("", pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("", pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            ' The long note wraps, so it counts as three rows toward the padding budget rather
            ' than one.
            iRow = iRow + 3
        End If
        ' Pads the article table with blank rows up to 17, so the footer tables sit at a steady
        ' height. For example, 5 printed rows give 12 blank rows of 7 cells. With 17 or more rows
        ' the range is empty and nothing is added.
        For I As Integer = 1 To (17 - iRow)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)

            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            pdfCell.Border = Rectangle.RIGHT_BORDER
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
        Next
        ' The article table is added only after all rows and padding are in place.
        documento.Add(pdfTable)

        'Piede Bolla
        'Nuova Tabella----------------------------------------
        pdfTable = New Table(4)
        pdfTable.Widths = New Single() {18.4, 18.3, 18.3, 45}
        pdfTable.Width = 100
        pdfTable.Offset = 0
        pdfTable.Cellpadding = 2
        pdfTable.Alignment = Element.ALIGN_LEFT
        pdfTable.BorderColor = colBordoTab
        pdfTable.BorderWidth = 0.3
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Imponibile", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Imposta", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        '------------------------------------------------------
        Dim nTotImponibile, nTotIva As Decimal
        Dim nProgr As Integer = 0
        nTotImponibile = 0
        nTotIva = 0
        Dim rsIVA As New DataTable
        ' Built from rsArticoli after any in-memory price rewrite above, together with the
        ' header's IvaArticoli flag and the numeric TipoFatturazione. Each returned row supplies
        ' aliquota, imponibile and iva.
        rsIVA = getDataTableIva(rsArticoli, totaleBolla, rsTestataDoc.Rows(0)("IvaArticoli"), Val(rsTestataDoc.Rows(0)("TipoFatturazione").ToString))
        Dim nScontoTotBolla As Decimal = 0
        ' Each VAT row adds four cells and feeds the running totals printed in the next table. If
        ' no rows come back, no payment cell is printed and both totals stay 0.
        For Each rigaIva As DataRow In rsIVA.Rows
            nProgr = nProgr + 1
            ' With prices hidden, every VAT row and the header's in-memory totale are set to 0
            ' before printing. The header total is only cleared when at least one VAT row exists.
            If bolPrice = False Then
                rigaIva("aliquota") = 0
                rigaIva("imponibile") = 0
                rigaIva("iva") = 0
                rsTestataDoc.Rows(0)("totale") = 0
            End If
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("     Aliquota " & rigaIva("aliquota") & " %", pdfFont))
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(rigaIva("imponibile"), 2), pdfFont))
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(rigaIva("iva"), 2), pdfFont))
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            ' The payment terms are printed once, on the first VAT row. Later rows get an empty
            ' cell in that column so the table stays four wide.
            If nProgr = 1 Then
                ' Order-specific payment text takes priority. When it is empty, the description
                ' for the header's TipoPagamento code is used instead.
                Dim nPagamento As String = getPagamentiPersonalizzati(nIdOrdine)
                If nPagamento = String.Empty Then nPagamento = getPagamento(Val(rsTestataDoc.Rows(0)("TipoPagamento").ToString), True)
                ' Any payment text containing BONIFICO, matched case-sensitively, is shortened to
                ' the plain wording BONIFICO BANCARIO.
                If InStr(nPagamento, "BONIFICO") > 0 Then nPagamento = "BONIFICO BANCARIO"
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(nPagamento.ToUpper, pdfFontBold))
                pdfTable.AddCell(pdfCell)
            Else
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph(String.Empty, pdfFontBold))
                pdfTable.AddCell(pdfCell)
            End If

            ' Accumulates the taxable amount and VAT across all rates for the IMPONIBILE and
            ' IMPOSTA IVA lines.
            nTotImponibile = nTotImponibile + rigaIva("imponibile")
            nTotIva = nTotIva + rigaIva("iva")
        Next
        documento.Add(pdfTable)

        ' Totals table: notes on the left, and label and amount pairs in the two right columns
        ' under a header that spans both.
        pdfTable = New Table(3)
        pdfTable.Widths = New Single() {55.0F, 30.0F, 15.0F}
        pdfTable.Width = 100
        pdfTable.Offset = 0
        pdfTable.Cellpadding = 2
        pdfTable.BorderColor = colBordoTab
        pdfTable.BorderWidth = 0.3
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(" Annotazioni", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.Colspan = 2
        pdfCell.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)

        pdfCell = New Cell
        pdfCell.Rowspan = 5
        ' A null note makes CStr raise. The error is skipped, so the cell is still added but stays
        ' empty.
        pdfCell.AddElement(New Paragraph(CStr(rsTestataDoc.Rows(0)("note")), pdfFont))
        pdfTable.AddCell(pdfCell)
        ' For this business VAT number the totals block is built in its own branch. Both branches
        ' print imponibile, VAT, transport and total in the same order.
        If m_Attivita_Piva = "07497571211" Then
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
            ' Border value 2 draws only the bottom edge of the cell. The total row below uses 1,
            ' which draws only the top edge.
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(nTotImponibile, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(nTotIva, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("    COSTO TRASPORTO", pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            ' Transport cost is always printed as zero.
            pdfCell.AddElement(New Paragraph(FormatCurrency(0, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            ' bolODL only picks the label, ordine rather than fattura. The amount is the same
            ' either way.
            If bolODL Then
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph("     TOTALE ORDINE", pdfFont))
                pdfCell.Border = 1
                pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                pdfTable.AddCell(pdfCell)
            Else
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
                pdfCell.Border = 1
                pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                pdfTable.AddCell(pdfCell)
            End If

            pdfCell = New Cell
            ' The grand total comes from the header's totale column, not from the imponibile plus
            ' VAT summed above. With prices hidden it reads 0 only if a VAT row cleared it.
            pdfCell.AddElement(New Paragraph(FormatCurrency(rsTestataDoc.Rows(0)("totale"), 2), pdfFontTotale))
            pdfCell.Border = 1
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
        Else
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(nTotImponibile, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(nTotIva, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph("    COSTO TRASPORTO", pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
            pdfTable.AddCell(pdfCell)
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(0, 2), pdfFont))
            pdfCell.Border = 2
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
            If bolODL Then
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph("     TOTALE ORDINE", pdfFont))
                pdfCell.Border = 1
                pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                pdfTable.AddCell(pdfCell)
            Else
                pdfCell = New Cell
                pdfCell.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
                pdfCell.Border = 1
                pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
                pdfTable.AddCell(pdfCell)
            End If
            pdfCell = New Cell
            pdfCell.AddElement(New Paragraph(FormatCurrency(rsTestataDoc.Rows(0)("totale"), 2), pdfFontTotale))
            pdfCell.Border = 1
            pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
            pdfTable.AddCell(pdfCell)
        End If

        documento.Add(pdfTable)


        'trasporto
        pdfTable = New Table(2)
        pdfTable.Widths = New Single() {55.0F, 45.0F}
        pdfTable.Width = 100
        pdfTable.Offset = 0
        pdfTable.Cellpadding = 2
        pdfTable.Alignment = Element.ALIGN_LEFT
        pdfTable.BorderColor = colBordoTab
        pdfTable.BorderWidth = 0.3
        pdfTable.DefaultCellBorderColor = colBordoTab
        pdfTable.DefaultCellBorderWidth = 0.3
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(" Vettore", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(" Firma per Ricevuta", pdfFont))
        pdfCell.BackgroundColor = colSfondoTab
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        ' As with the notes, a null Vettore leaves the cell empty.
        pdfCell.AddElement(New Paragraph(CStr(rsTestataDoc.Rows(0)("Vettore")), pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph(vbCrLf, pdfFont))
        pdfCell.HorizontalAlignment = Element.ALIGN_LEFT
        pdfTable.AddCell(pdfCell)
        documento.Add(pdfTable)

        ' Borderless two-column strip: the left cell is empty and the barcode sits in the right
        ' one.
        pdfTable = New Table(2)
        pdfTable.Widths = New Single() {55.0F, 45.0F}
        pdfTable.Offset = 3
        pdfTable.Cellpadding = 1
        pdfTable.Width = 100
        pdfTable.Border = Rectangle.NO_BORDER

        Dim objBarCode As New Barcode128
        ' Code 128 content is "odl_" plus id_sys zero-padded to six digits. For example, id 1234
        ' encodes odl_001234. Ids longer than six digits are printed in full.
        objBarCode.Code = "odl_" & Format(Val(rsTestataDoc.Rows(0)("id_sys")), "000000")

        ' The barcode is drawn as vector bars on the page (a template image).
        Dim iTextImg As iTextSharp.text.Image = objBarCode.CreateImageWithBarcode(writer.DirectContent, Nothing, Nothing)
        pdfCell = New Cell
        pdfCell.AddElement(New Paragraph("", pdfFont))
        pdfCell.Border = Rectangle.NO_BORDER
        pdfCell.VerticalAlignment = Element.ALIGN_RIGHT
        pdfCell.HorizontalAlignment = Element.ALIGN_RIGHT
        pdfTable.AddCell(pdfCell)
        pdfCell = New Cell
        pdfCell.Border = Rectangle.NO_BORDER
        pdfCell.VerticalAlignment = Element.ALIGN_RIGHT
        pdfCell.HorizontalAlignment = Element.ALIGN_CENTER
        pdfCell.AddElement(iTextImg)
        pdfTable.AddCell(pdfCell)

        documento.Add(pdfTable)
        ' The document is closed first so the PDF is finished before the stream is released and
        ' before the file is handed to another program.
        documento.Close()
        fsPdf.Close()
        ' The OPEN verb asks the shell to show the finished file in its default application.
        If bolOpenPDF Then
            rptProcess.StartInfo.FileName = sNomePDF
            rptProcess.StartInfo.Verb = "OPEN"
            rptProcess.Start()
        End If
        ' The same Process object is started again with the PRINT verb. When both flags are set,
        ' the file is both opened and sent to the printer.
        If bolPrint = True Then
            rptProcess.StartInfo.FileName = sNomePDF
            rptProcess.StartInfo.Verb = "PRINT"
            rptProcess.Start()
        End If
        ' Disposing releases this Process object. The program started to open or print the file is
        ' not stopped by it.
        rptProcess.Dispose()
        ' The path returned is the one actually written, for callers that attach or archive the
        ' file.
        Return sNomePDF
    End Function


End Module
