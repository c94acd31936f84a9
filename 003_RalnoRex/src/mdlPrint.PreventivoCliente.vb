' Builds a customer quote as an A4 PDF with iTextSharp and returns the path of the written file.
' It reads the quote header row and its item rows, joined with the article VAT rate, from the
' database. It then writes the business header through StampaIntestazionePdf, followed by a
' document-info table, an item table padded to a fixed number of rows, a VAT summary built from
' getDataTableIva, and a totals and signature table. The footer must be set before the document is
' opened, and every content table is added between Open and Close. Fonts, colours and the temp
' folder are module-level values shared with the rest of mdlPrint.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Module mdlPrint


    ''' <summary>
    ''' id_preventivo is matched against Preventivi.id_sys. sPath is used as a bare prefix to the
    ''' file name, so it must already end with a folder separator. The result is the full PDF path,
    ''' or an empty string when the quote does not exist or the file cannot be created.
    ''' </summary>
    Public Function StampaPreventivoClientePDF(ByVal id_preventivo As Long, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True) As String
        Dim m_pha_Pdf_Stampa As String = String.Empty
        Dim m_numero_descrizione As String = String.Empty
        Dim m_numero As String = String.Empty
        Dim sFileName As String
        'fine dichiarazione variabili

        On Error Resume Next

        ' With On Error Resume Next active, a failing query, conversion or PDF call does not stop
        ' the method; execution continues with the next statement. Only a file that cannot be
        ' created, e.g. still open in a viewer, returns an empty string instead of the path.
        Dim rspreventivo As DataTable = getDataTable("SELECT Preventivi.* FROM Preventivi WHERE Preventivi.id_sys=" & id_preventivo, "Table", Nothing, True)

        ' A missing quote exits before any FileStream is opened, so no empty PDF is left behind.
        If rspreventivo.Rows.Count = 0 Then
            MsgBox("Attenzione, il preventivo da stampare non esiste!", MsgBoxStyle.Exclamation)
            Return String.Empty
        End If

        'recupero intestatario attivita
        m_numero_descrizione = getIntestatarioAttivita()

        'tolgo gli eventuali punti dai termini sociale e commediale
        m_numero_descrizione = m_numero_descrizione.Replace(".", "")

        ' The number is zero-padded to five digits for the file name only, e.g. 42 becomes
        ' "00042". The header table prints it unpadded.
        m_numero = Format(CInt(rspreventivo.Rows(0)("numero").ToString), "00000")

        ' Both branches build the same file name and differ only in the folder prefix. The name is
        ' the holder name without dots, lowercased, then the quote year and the padded number,
        ' giving for example pre_<name>_<year>_00042.pdf. Printing the same quote again produces
        ' the same name and overwrites the previous file.
        If sPath = String.Empty Then
            m_pha_Pdf_Stampa = m_Local_Dir_Temp & "pre_" & m_numero_descrizione.ToLower & "_" & Year(CDate(rspreventivo.Rows(0)("data").ToString)) & "_" & m_numero & ".pdf"
        Else
            'salvo preventivo in pdf nella cartella clienti del cliente assegnato
            m_pha_Pdf_Stampa = sPath & "pre_" & m_numero_descrizione.ToLower & "_" & Year(CDate(rspreventivo.Rows(0)("data").ToString)) & "_" & m_numero & ".pdf"
        End If

        ' The Process object is created up front and disposed at the end, whether or not it is
        ' ever started.
        Dim spfd As New Process
        ' Margins are given in points in the order left, right, top, bottom.
        Dim myDoc = New Document(PageSize.A4, 20.0F, 20.0F, 10.0F, 10.0F)
        ' FileMode.Create truncates any existing file of the same name.
        Dim fsPdf As New FileStream(m_pha_Pdf_Stampa, FileMode.Create)
        If fsPdf Is Nothing Then Return String.Empty
        ' The writer must be bound to the document and stream before myDoc.Open, or nothing is
        ' written to the file.
        Dim docWriter = PdfWriter.GetInstance(myDoc, fsPdf)
        Dim myParagraph = New Paragraph
        Dim myCell = New Cell

        Dim cnt As Integer = 0
        Dim sDest As String = String.Empty

        ' This flag is only passed on to StampaIntestazionePdf; nothing else in this method reads
        ' it.
        Dim bolMoreprice As Boolean = True
        Dim strPrice As String = String.Empty
        Dim strWithDrawal As String = String.Empty
        Dim sngQta As Decimal = Decimal.Zero
        Dim strDescrizione As String = String.Empty
        Dim strUM As String = String.Empty
        Dim iPercIva As Integer = 0
        Dim strAliquota As String = String.Empty

        ' The LEFT JOIN keeps item rows whose article no longer exists; their Aliquota is then
        ' null. Ordering by Posizione and then id_sys keeps the output stable when two items share
        ' a position. The printed per-line VAT comes from the item's own Iva column, while this
        ' whole joined table is also handed to getDataTableIva.
        Dim rsPreventivoItem = getDataTable("SELECT Preventivi_Item.*, Articoli.Iva AS Aliquota " &
                                         " FROM Preventivi_Item LEFT JOIN Articoli ON Preventivi_Item.id_art = Articoli.Id_sys" &
                                         " WHERE Preventivi_Item.id_pre=" & id_preventivo & " ORDER BY Preventivi_Item.Posizione, Preventivi_Item.id_sys", "Table", Nothing, True)

        'numerazione pagine
        Dim footerFirstPage As String = " "
        ' The footer text is a single space and the False argument disables automatic page
        ' numbering, so the footer reserves space but prints nothing visible.
        Dim footer As HeaderFooter = New HeaderFooter(New Phrase(footerFirstPage, pdfFontPiePagina), False)
        footer.Alignment = Element.ALIGN_CENTER
        footer.BorderWidth = 0
        ' The footer has to be assigned before Open so that it also applies to the first page.
        myDoc.Footer = footer

        myDoc.Open()

        ' The header block is drawn first, for the customer referenced by the quote's id_cli.
        StampaIntestazionePdf(myDoc, CLng(rspreventivo.Rows(0)("id_cli").ToString), bolMoreprice)

        ' Only the first row of this table is read, for the IBAN shown in the header table.
        Dim rsAttivita = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        'ITEM

        'tabella intestazione documento
        Dim tabInts As New Table(5)
        ' These widths are relative proportions across the five columns, and Width = 100 makes the
        ' table span the full text width. iText fills cells left to right, so the five header
        ' cells below must keep the same order as the five value cells that follow them.
        tabInts.Widths = New Single() {14.0F, 12.0F, 12.0F, 25.0F, 25.0F}
        tabInts.Alignment = Element.ALIGN_RIGHT
        tabInts.Cellpadding = 1
        tabInts.Width = 100
        tabInts.Border = 0
        tabInts.DefaultCellBorderColor = colBordoTab
        tabInts.DefaultCellBorderWidth = 0.3

        'riga intestazione
        myCell = New Cell
        myCell.AddElement(New Paragraph("Tipo Documento", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("N° Documento", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Data Documento", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Modalita Pagamento", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("IBAN", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabInts.AddCell(myCell)
        'seconda riga impostazioni

        myCell = New Cell
        myCell.AddElement(New Paragraph("PREVENTIVO", pdfFontBold))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabInts.AddCell(myCell)
        myCell = New Cell
        ' This prints the raw number and the year, e.g. "42/<year>", without the five-digit
        ' padding used in the file name.
        myCell.AddElement(New Paragraph(rspreventivo.Rows(0)("Numero").ToString & "/" & Year(CDate(rspreventivo.Rows(0)("data").ToString)), pdfFontBold))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabInts.AddCell(myCell)
        myCell = New Cell
        ' ShortDate follows the current culture's date pattern.
        myCell.AddElement(New Paragraph(FormatDateTime(CDate(rspreventivo.Rows(0)("Data").ToString), DateFormat.ShortDate), pdfFontBold))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph(rspreventivo.Rows(0)("ModalitaPagamento").ToString.ToUpper, pdfFontBold))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabInts.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph(rsAttivita.Rows(0)("Iban").ToString.ToUpper, pdfFontBold))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabInts.AddCell(myCell)

        myDoc.Add(tabInts)

        ' The subject line is added only when it is non-empty; the leading vbCrLf puts a blank
        ' line between it and the header table.
        If rspreventivo.Rows(0)("Oggetto").ToString <> String.Empty Then
            myDoc.Add(New Paragraph(vbCrLf & "OGGETTO: " & rspreventivo.Rows(0)("Oggetto").ToString, pdfFontBold))
        End If

        'tabella item
        Dim tabPrevItem As New Table(6)
        tabPrevItem.Cellpadding = 1
        tabPrevItem.Cellspacing = 1
        ' There are six relative widths, one for each column: description, quantity, UM, VAT, unit
        ' price and amount. Every body row must therefore add exactly six cells.
        tabPrevItem.Widths = New Single() {70.0F, 8.0F, 6.0F, 6.0F, 14.0F, 14.0F}
        tabPrevItem.Width = 100
        tabPrevItem.BorderColor = colBordoTab
        tabPrevItem.BorderWidth = 0.3
        tabPrevItem.DefaultCellBorderColor = colBordoTab
        tabPrevItem.DefaultCellBorderWidth = 0.3
        ' TableFitsPage asks iText to keep the table together rather than split it.
        ' AutoFillEmptyCells completes any row left short of six cells.
        tabPrevItem.TableFitsPage = True
        tabPrevItem.AutoFillEmptyCells = True

        'header tabella item
        myCell = New Cell
        myCell.AddElement(New Paragraph("Descrizione", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Quantità", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("UM", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Iva", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("Importo", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        tabPrevItem.AddCell(myCell)

        ' Each item row yields one six-cell table row or nothing at all. A row whose price is
        ' nonzero, or whose description is a cover charge, prints bold. Any other row is printed
        ' only if its description has no "#".
        For Each dr As DataRow In rsPreventivoItem.Rows

            ' The values are reset on every row so that, under Resume Next, a failed conversion
            ' cannot carry the previous row's values into this one.
            sngQta = Decimal.Zero : strPrice = String.Empty : strWithDrawal = String.Empty
            strDescrizione = dr.Item("Descrizione").ToString
            strUM = dr.Item("UM").ToString
            ' Val reads the leading numeric part with "." as the decimal sign, e.g. "22" gives 22
            ' and an empty or text value gives 0, which prints as "0%".
            iPercIva = Val(dr.Item("Iva").ToString)
            ' An empty, zero or non-numeric quantity is shown as 1. This only changes the printed
            ' quantity; the amount column comes from importo as stored, not from quantity times price.
            If dr.Item("quantita").ToString <> String.Empty Then
                sngQta = CDec(dr.Item("quantita").ToString)
            Else
                sngQta = 1
            End If
            If sngQta = Decimal.Zero Then
                sngQta = 1
            End If
            ' Both values are formatted with two decimals in the current culture. CDbl and
            ' FormatCurrency below parse them back in that same culture. A null or non-numeric one
            ' stays empty and its cell prints blank; an empty price prints the line in full.
            strPrice = FormatNumber(dr.Item("prezzoV").ToString, 2)
            strWithDrawal = FormatNumber(dr.Item("importo").ToString, 2)

            ' The upper-case comparison catches COPERTO or COPERTI in any letter case. Such a row
            ' prints in bold even at a price of 0, and a negative price also takes this branch
            ' because the test is for any nonzero value.
            If CDbl(strPrice) <> 0 Or strDescrizione.ToUpper = "COPERTO" Or strDescrizione.ToUpper = "COPERTI" Then
                myCell = New Cell
                myCell.AddElement(New Paragraph(strDescrizione.ToUpper, pdfFontBold))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_LEFT
                tabPrevItem.AddCell(myCell)
                myCell = New Cell
                myCell.AddElement(New Paragraph(CType(sngQta, String), pdfFont))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                tabPrevItem.AddCell(myCell)
                myCell = New Cell
                myCell.AddElement(New Paragraph(strUM, pdfFont))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_CENTER
                tabPrevItem.AddCell(myCell)
                myCell = New Cell
                myCell.AddElement(New Paragraph(CType(iPercIva, String) & "%", pdfFont))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_CENTER
                tabPrevItem.AddCell(myCell)
                myCell = New Cell
                myCell.AddElement(New Paragraph(FormatCurrency(strPrice, 2), pdfFont))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                tabPrevItem.AddCell(myCell)
                myCell = New Cell
                myCell.AddElement(New Paragraph(FormatCurrency(strWithDrawal, 2), pdfFont))
                myCell.Border = Rectangle.RIGHT_BORDER
                myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                tabPrevItem.AddCell(myCell)
                ' cnt counts the item rows actually printed. The filler loop below uses it to
                ' decide how many blank rows to add.
                cnt += 1
            Else
                ' A zero-price row whose description contains "#" adds no cells and does not count
                ' in cnt, so it is hidden from the PDF.
                If Not strDescrizione.Contains("#") Then
                    If CDbl(strPrice) < 0 Then
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(strDescrizione.ToUpper, pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_LEFT
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(CType(sngQta, String), pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_CENTER
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(strUM, pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_CENTER
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(CType(iPercIva, String) & "%", pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_CENTER
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(FormatCurrency(strPrice, 2), pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(FormatCurrency(strWithDrawal, 2), pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        tabPrevItem.AddCell(myCell)
                        cnt += 1
                    Else
                        ' A zero-price text row is indented with three spaces and set in italics.
                        ' It keeps its quantity and UM but leaves the VAT, price and amount cells
                        ' blank.
                        myCell = New Cell
                        myCell.AddElement(New Paragraph("   " & strDescrizione.ToUpper, pdfFontCorsivo))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_LEFT
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(CType(sngQta, String), pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph(strUM, pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_CENTER
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph("", pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_CENTER
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph("", pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        tabPrevItem.AddCell(myCell)
                        myCell = New Cell
                        myCell.AddElement(New Paragraph("", pdfFont))
                        myCell.Border = Rectangle.RIGHT_BORDER
                        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
                        tabPrevItem.AddCell(myCell)
                        cnt += 1
                    End If
                End If
            End If
        Next dr

        'calcolo eventuale sconto
        Dim sngTotSconto As Decimal = Decimal.Zero
        ' IsNumeric guards against a null or text discount, which leaves the discount at zero and
        ' skips the discount row.
        If IsNumeric(rspreventivo.Rows(0)("sconto")) Then
            sngTotSconto = CDec(rspreventivo.Rows(0)("sconto"))
        End If
        ' A discount row appears only for a positive header discount. It is not counted in cnt, so
        ' with 5 items and a discount the table gets 5 + 1 + 17 = 23 body rows.
        If sngTotSconto > Decimal.Zero Then
            myCell = New Cell
            myCell.AddElement(New Paragraph("SCONTO", pdfFontBold))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph("1", pdfFontBold))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_RIGHT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph("", pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph("", pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            ' Taking Abs and then negating always shows the discount as negative, e.g. 15.5 prints
            ' as "-15.5". CStr applies no currency symbol and no fixed decimals, unlike the item
            ' amounts.
            myCell.AddElement(New Paragraph(CStr(-Math.Abs(sngTotSconto)), pdfFontBold))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_RIGHT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(CStr(-Math.Abs(sngTotSconto)), pdfFontBold))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_RIGHT
            tabPrevItem.AddCell(myCell)
        End If

        'COMPLETO TABELLA CON RIGHE VUOTE
        Dim i As Integer = 0
        ' Blank rows bring the printed items up to 22, e.g. cnt = 5 gives 17 blank rows. When cnt
        ' is 22 or more, iMaxRows is 0 or negative, the loop does not run, and the table simply
        ' grows.
        Dim iMaxRows As Integer = 22 - cnt
        For i = 1 To iMaxRows
            myCell = New Cell
            ' The vbCrLf paragraph gives each blank row roughly one line of height. With only
            ' right borders, the blanks read as empty lines continuing the column rules.
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            myCell.Border = Rectangle.RIGHT_BORDER
            myCell.HorizontalAlignment = Element.ALIGN_LEFT
            tabPrevItem.AddCell(myCell)
        Next
        ' The item table is added only after all its rows are built, including the discount and
        ' filler rows.
        myDoc.Add(tabPrevItem)

        'tabella piede documento
        tabPrevItem = New Table(4)
        ' These are relative widths for aliquota, taxable amount, tax and the wide due-dates
        ' column, which holds the deposit text.
        tabPrevItem.Widths = New Single() {18.4, 18.3, 18.3, 45}
        tabPrevItem.Width = 100
        tabPrevItem.Offset = 0
        tabPrevItem.Cellpadding = 2
        tabPrevItem.Alignment = Element.ALIGN_LEFT
        tabPrevItem.BorderColor = colBordoTab
        tabPrevItem.BorderWidth = 0.3
        tabPrevItem.DefaultCellBorderColor = colBordoTab
        tabPrevItem.DefaultCellBorderWidth = 0.3

        myCell = New Cell
        myCell.AddElement(New Paragraph("RIEPILOGO IVA", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("IMPONIBILE", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("IMPOSTA", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("SCADENZE", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)


        'secondo riga calcolo riepilogo IVA
        Dim dIva As Decimal = Decimal.Zero
        Dim dImp As Decimal = Decimal.Zero
        Dim dTot As Decimal = Decimal.Zero

        ' Only the aliquota, imponibile and iva columns of the returned table are read here. The
        ' discount is passed in along with the items, so any effect it has on the summary comes
        ' from getDataTableIva.
        Dim dsIva As DataTable = getDataTableIva(rsPreventivoItem, sngTotSconto, True, 0)
        Dim cntIva As Integer = 0
        For Each dr As DataRow In dsIva.Rows
            cntIva += 1
            myCell = New Cell
            myCell.AddElement(New Paragraph("     Aliquota " & dr("aliquota") & " %", pdfFont))
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(FormatCurrency(dr("imponibile"), 2), pdfFont))
            myCell.HorizontalAlignment = Element.ALIGN_RIGHT
            tabPrevItem.AddCell(myCell)
            myCell = New Cell
            myCell.AddElement(New Paragraph(FormatCurrency(dr("iva"), 2), pdfFont))
            myCell.HorizontalAlignment = Element.ALIGN_RIGHT
            tabPrevItem.AddCell(myCell)
            ' Only the first VAT row carries the deposit text in the fourth column; later rows add
            ' an empty cell to keep four cells per row. If the summary has no rows, no deposit is
            ' printed at all.
            If cntIva = 1 Then
                ' A deposit above zero prints as "ACCONTO DI" followed by the amount formatted as
                ' currency; zero or negative leaves the cell empty.
                If CDbl(rspreventivo.Rows(0)("Acconto").ToString) > 0 Then
                    myCell = New Cell
                    myCell.AddElement(New Paragraph("ACCONTO DI " & FormatCurrency(rspreventivo.Rows(0)("Acconto").ToString, 2), pdfFontBold))
                    tabPrevItem.AddCell(myCell)
                Else
                    myCell = New Cell
                    myCell.AddElement(New Paragraph(String.Empty, pdfFontBold))
                    tabPrevItem.AddCell(myCell)
                End If
            Else
                myCell = New Cell
                myCell.AddElement(New Paragraph(String.Empty, pdfFontBold))
                tabPrevItem.AddCell(myCell)
            End If

            ' These running sums across all VAT rows feed the IMPONIBILE and IMPOSTA IVA lines of
            ' the totals table. The DataRow values are added late-bound into Decimal.
            dImp += dr("imponibile")
            dIva += dr("iva")
        Next dr

        myDoc.Add(tabPrevItem)

        'tabella scadenze documento
        tabPrevItem = New Table(3)
        ' There are three relative columns. The first header cell takes column 1 and "TOTALE
        ' PREVENTIVO" spans columns 2 and 3, so the first row is complete with two cells.
        tabPrevItem.Widths = New Single() {55, 30, 15}
        tabPrevItem.Width = 100
        tabPrevItem.Offset = 0
        tabPrevItem.Cellpadding = 2
        tabPrevItem.BorderColor = colBordoTab
        tabPrevItem.BorderWidth = 0.3
        tabPrevItem.DefaultCellBorderColor = colBordoTab
        tabPrevItem.DefaultCellBorderWidth = 0.3

        myCell = New Cell
        myCell.AddElement(New Paragraph("DATA E FIRMA PER ACCETTAZIONE", pdfFont))
        myCell.HorizontalAlignment = Element.ALIGN_CENTER
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.Colspan = 2
        myCell.AddElement(New Paragraph("TOTALE PREVENTIVO", pdfFont))
        myCell.BackgroundColor = colSfondoTab
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        ' Rowspan 3 leaves an empty signature box on the left beside the three total rows, so each
        ' of those rows adds only a label and a value.
        myCell.Rowspan = 3
        myCell.AddElement(New Paragraph(String.Empty, pdfFont))
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
        myCell.Border = Rectangle.BOTTOM_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_LEFT
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        ' The taxable amount and the tax shown here are the sums from the VAT summary loop above.
        myCell.AddElement(New Paragraph(FormatCurrency(dImp, 2), pdfFont))
        myCell.Border = Rectangle.BOTTOM_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
        myCell.Border = Rectangle.BOTTOM_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_LEFT
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph(FormatCurrency(dIva, 2), pdfFont))
        myCell.Border = Rectangle.BOTTOM_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        myCell.AddElement(New Paragraph("     TOTALE DA PAGARE", pdfFont))
        myCell.Border = Rectangle.TOP_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_LEFT
        tabPrevItem.AddCell(myCell)
        myCell = New Cell
        ' The amount to pay is read from the stored quote total, not computed as dImp + dIva, so
        ' it shows whatever the header row holds.
        myCell.AddElement(New Paragraph(FormatCurrency(rspreventivo.Rows(0)("totale"), 2), pdfFontTotale))
        myCell.Border = Rectangle.TOP_BORDER
        myCell.HorizontalAlignment = Element.ALIGN_RIGHT
        tabPrevItem.AddCell(myCell)

        myDoc.Add(tabPrevItem)


        ' The document is closed first, which writes the final page and the PDF trailer through
        ' the writer; the stream is closed only afterwards.
        myDoc.Close()
        fsPdf.Close()

        If bolOpenPDF = True Then
            ' The PDF is opened through the shell by file name with the OPEN verb, so whatever
            ' application is associated with .pdf shows it.
            spfd.StartInfo.FileName = m_pha_Pdf_Stampa
            spfd.StartInfo.Verb = "OPEN"
            spfd.Start()
        End If
        ' Dispose releases only the Process object; it does not wait for or close the viewer that
        ' was started.
        spfd.Dispose()

        ' The full path is returned whether or not the PDF was opened, so callers can use the file
        ' further.
        Return m_pha_Pdf_Stampa

    End Function


End Module
