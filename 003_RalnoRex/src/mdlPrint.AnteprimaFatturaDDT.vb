' Builds a preview of a customer's outstanding items ("sospesi") in two layouts from one DataTable
' whose rows carry Quantita, Articolo, Prezzo and Importo. The PDF routine writes an A4 file to
' the temp folder with a header block, a detail table padded with blank rows, a VAT summary and a
' totals box, then opens the file with the system's associated application. The 80mm routine sends
' the same rows line by line to clsPrint80mm and ends with a total and a signature line. Both sum
' Importo as the grand total, and the PDF routine treats that total as including 10% VAT.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Module mdlPrint

    ''' <summary>
    ''' Shared fonts and colours read by the PDF routine's cells and footer; nothing in this routine
    ''' assigns them, so they must hold usable values before it runs.
    ''' </summary>
    Private pdfFont As iTextSharp.text.Font
    Private pdfFontBold As iTextSharp.text.Font
    Private pdfFontTotale As iTextSharp.text.Font
    Private pdfFontPiePagina As iTextSharp.text.Font
    Private colBordoTab As iTextSharp.text.BaseColor
    Private colSfondoTab As iTextSharp.text.BaseColor

    ''' <summary>
    ''' Lays the PDF out as four blocks added to oDoc in order (header, detail, VAT summary,
    ''' totals), so the order of the oDoc.Add calls is the order on the page; oTableDocumenti is
    ''' only read.
    ''' </summary>
    Public Sub StampaAnteprimaFatturaDDTFormatoPDF(ByVal nIdCliente As Long, ByRef oTableDocumenti As DataTable)

        ' The customer name is lowercased, trimmed, split on every invalid file-name character and
        ' rejoined with "_", then spaces become "_"; date and time have "/" and ":" replaced, so
        ' repeated previews in different seconds get distinct files.
        Dim sPathFile As String = m_Local_Dir_Temp & "sospesi_" & Replace(String.Join("_", getCliente(nIdCliente, False).ToLower.Trim.Split(Path.GetInvalidFileNameChars())), " ", "_") & "_" & Replace(Today, "/", "_") & "_" & Replace(TimeOfDay, ":", "_") & ".pdf"
        Dim oProcess As New Process
        Dim oDoc As New iTextSharp.text.Document(PageSize.A4, 20, 20, 10, 10)
        ' Opening the stream with FileMode.Create overwrites a file of the same name; this and the
        ' lines above run before On Error Resume Next, so a failure here reaches the caller.
        Dim fsPdf As New FileStream(sPathFile, FileMode.Create)
        PdfWriter.GetInstance(oDoc, fsPdf)
        Dim PDFTable As iTextSharp.text.Table
        Dim oCelle As New iTextSharp.text.Cell
        Dim nCounter As Integer = 0
        Dim nTotImportoImponibile As Decimal = 0

        ' From here on, a statement that raises an error is skipped and execution continues with
        ' the next one, so a bad row value or a missing table row leaves a blank or partial cell
        ' instead of stopping the PDF.
        On Error Resume Next

        Dim bFirstPage As Boolean = True

        Dim sPrezzoUnitario As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim nQta As Decimal = 0
        Dim sArticolo As String = String.Empty


        Dim sDescrPiePagina As String = String.Empty
        sDescrPiePagina = "Assolve gli obblighi di cui all'articolo 62, comma 1, del decreto legge 24 gennaio 2012, n.1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27"

        ' The True argument makes the footer append the page number after " - Pag. "; it is
        ' assigned before oDoc.Open() so the first page carries it too.
        Dim ohf As New HeaderFooter(New Phrase(sDescrPiePagina & " - Pag. ", pdfFontPiePagina), True)
        ohf.Alignment = Element.ALIGN_CENTER
        ohf.BorderWidth = 0
        oDoc.Footer = ohf

        oDoc.Open()

        'stampo Intestazione
        StampaIntestazionePdf(oDoc, nIdCliente, bFirstPage)

        ' Only the first row of this table is read below, for the bank name and IBAN shown in the
        ' header block.
        Dim oDtAttivita As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        'tabella tipo documento
        PDFTable = New iTextSharp.text.Table(5)
        ' Relative widths across five columns; with Width = 100 the table spans the full text area
        ' and the widths are taken as proportions (18 of 92 for the first column).
        Dim nWidths() As Single = {18, 12, 12, 25, 25}
        PDFTable.Widths = nWidths
        PDFTable.Alignment = Element.ALIGN_RIGHT
        PDFTable.Cellpadding = 1
        PDFTable.Width = 100


        'Tolgo tutti i bordi alla tabella
        PDFTable.Border = 0
        PDFTable.DefaultCellBorderColor = colBordoTab
        PDFTable.DefaultCellBorderWidth = 0.3

        'Intestazione della tabella
        oCelle = New iTextSharp.text.Cell
        ' Ten cells in a five-column table give two rows: the shaded headings, then the values in
        ' the same order.
        oCelle.AddElement(New Paragraph("Tipo Documento", pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("N° Documento", pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Data Documento", pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Banca d'appoggio:", pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("IBAN", pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("RIEPILOGO SOSPESI", pdfFontBold))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        ' The document-number column is left empty in this preview.
        oCelle.AddElement(New Paragraph("", pdfFontBold))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(Today, pdfFontBold))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(oDtAttivita.Rows(0).Item("Banca").ToString.ToUpper, pdfFontBold))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(oDtAttivita.Rows(0).Item("Iban").ToString.ToUpper, pdfFontBold))
        oCelle.HorizontalAlignment = Element.ALIGN_CENTER
        PDFTable.AddCell(oCelle)


        oDoc.Add(PDFTable)
        ' Two empty paragraphs add vertical space between the header block and the detail table.
        oDoc.Add(New Paragraph("", pdfFont))
        oDoc.Add(New Paragraph("", pdfFont))


        'tabella di dettaglio
        PDFTable = New iTextSharp.text.Table(4)
        PDFTable.Cellpadding = 0
        PDFTable.Cellspacing = 1
        Dim nW(3) As Single
        nW(0) = 8
        nW(1) = 70
        nW(2) = 12
        nW(3) = 12
        PDFTable.Widths = nW
        PDFTable.Width = 100
        PDFTable.BorderColor = colBordoTab
        PDFTable.BorderWidth = 0.3
        PDFTable.DefaultCellBorderColor = colBordoTab
        PDFTable.DefaultCellBorderWidth = 0.3
        ' TableFitsPage keeps the detail table from being split across pages when it fits on one.
        PDFTable.TableFitsPage = True

        ' AutoFillEmptyCells completes any row left short of four cells.
        PDFTable.AutoFillEmptyCells = True


        'NOME DELLE COLONNE
        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Quantità", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Descrizione", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Importo", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        For Each oRow As DataRow In oTableDocumenti.Rows
            ' Resetting each field first means that if a conversion below fails and is skipped,
            ' the row shows empty values rather than the previous row's.
            nQta = 0 : sArticolo = String.Empty : sPrezzoUnitario = String.Empty : sImporto = String.Empty
            nQta = CDec(oRow.Item("Quantita").ToString)
            sArticolo = oRow.Item("Articolo").ToString
            ' FormatNumber rounds Prezzo and Importo to two decimals using the current culture's
            ' separators.
            sPrezzoUnitario = FormatNumber(oRow.Item("Prezzo").ToString, 2)
            sImporto = FormatNumber(oRow.Item("Importo").ToString, 2)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(nQta, pdfFont))
            ' Only a right border per cell, so rows appear as columns separated by vertical lines
            ' without horizontal rules.
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_CENTER
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(sArticolo.ToUpper, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_LEFT
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(sPrezzoUnitario, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(sImporto, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
            PDFTable.AddCell(oCelle)

            nCounter += 1

            ' The formatted string is converted back to Decimal in the current culture, so the
            ' total adds the two-decimal rounded amounts rather than the raw values.
            nTotImportoImponibile += sImporto

        Next

        Dim n As Integer = 0

        ' Pads the table to 29 rows so the totals land at a steady height; with 5 rows the loop
        ' adds 24 blank rows, and with 29 or more rows the range is empty and nothing is added.
        For n = 1 To 29 - nCounter

            oCelle = New iTextSharp.text.Cell
            ' vbCrLf gives each blank cell the height of a text line.
            oCelle.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_LEFT
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_LEFT
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_LEFT
            PDFTable.AddCell(oCelle)

            oCelle = New iTextSharp.text.Cell
            oCelle.AddElement(New Paragraph(vbCrLf, pdfFont))
            oCelle.Border = Rectangle.RIGHT_BORDER
            oCelle.HorizontalAlignment = Element.ALIGN_LEFT
            PDFTable.AddCell(oCelle)

        Next

        ' Added only now, after the data rows and the padding, so the table is placed in one
        ' piece.
        oDoc.Add(PDFTable)
        'tabella di dettaglio fine

        'BOX RIEPILOGATIVO ALIQUOTE
        'Riepilogo aliquote IVA
        PDFTable = New iTextSharp.text.Table(4)
        ' Column widths add up to 100, so they read directly as percentages.
        Dim nWidths6(3) As Single
        nWidths6(0) = 18.4
        nWidths6(1) = 18.3
        nWidths6(2) = 18.3
        nWidths6(3) = 45
        PDFTable.Widths = nWidths6
        PDFTable.Width = 100
        PDFTable.Offset = 0
        PDFTable.Cellpadding = 2
        PDFTable.Alignment = Element.ALIGN_LEFT
        PDFTable.BorderColor = colBordoTab
        PDFTable.BorderWidth = 0.3
        PDFTable.DefaultCellBorderColor = colBordoTab
        PDFTable.DefaultCellBorderWidth = 0.3


        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Imponibile", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Imposta", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        'Dettaglio aliq. IVA 10%

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("     Aliquota 10%", pdfFont))
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        ' Total is taken as VAT-inclusive at 10%: 110.00 / 1.1 gives an imponibile of 100.00.
        oCelle.AddElement(New Paragraph(FormatNumber(CDec(nTotImportoImponibile) / 1.1, 2), pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        ' Imposta is the total minus the imponibile: 110.00 - 100.00 = 10.00, so imponibile plus
        ' imposta rebuild the total before rounding.
        oCelle.AddElement(New Paragraph(FormatNumber(CDec(nTotImportoImponibile) - (CDec(nTotImportoImponibile) / 1.1), 2), pdfFont))
        oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
        PDFTable.AddCell(oCelle)

        Dim sTipoPagamento As String = "BONIFICO"

        ' The check always matches the literal above, so the cell always shows "BONIFICO
        ' BANCARIO".
        If InStr(sTipoPagamento, "BONIFICO") > 0 Then sTipoPagamento = "BONIFICO BANCARIO"

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(sTipoPagamento, pdfFontBold))
        PDFTable.AddCell(oCelle)

        oDoc.Add(PDFTable)

        'BOX DISPOSITIVI A NORMA DATA RETTIFICA
        PDFTable = New iTextSharp.text.Table(3)
        Dim nW2(2) As Single
        nW2(0) = 55
        nW2(1) = 30
        nW2(2) = 15
        PDFTable.Widths = nW2
        PDFTable.Width = 100
        PDFTable.Offset = 0
        PDFTable.Cellpadding = 2
        PDFTable.BorderColor = colBordoTab
        PDFTable.BorderWidth = 0.3
        PDFTable.DefaultCellBorderColor = colBordoTab
        PDFTable.DefaultCellBorderWidth = 0.3

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(" Annotazioni", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.Colspan = 2
        oCelle.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        oCelle.BackgroundColor = colSfondoTab
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.Rowspan = 3
        oCelle.AddElement(New Paragraph("", pdfFont))
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
        oCelle.Border = Rectangle.BOTTOM_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_LEFT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        ' Same figures as the VAT summary, so both boxes agree.
        oCelle.AddElement(New Paragraph(FormatNumber(CDec(nTotImportoImponibile) / 1.1, 2), pdfFont))
        oCelle.Border = Rectangle.BOTTOM_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
        oCelle.Border = Rectangle.BOTTOM_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_LEFT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph(FormatNumber(CDec(nTotImportoImponibile) - (CDec(nTotImportoImponibile) / 1.1), 2), pdfFont))
        oCelle.Border = Rectangle.BOTTOM_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        oCelle.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
        oCelle.Border = Rectangle.TOP_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_LEFT
        PDFTable.AddCell(oCelle)

        oCelle = New iTextSharp.text.Cell
        ' The grand total is the raw sum of Importo, shown with the currency symbol in the larger
        ' total font.
        oCelle.AddElement(New Paragraph(FormatCurrency(CDec(nTotImportoImponibile), 2), pdfFontTotale))
        oCelle.Border = Rectangle.TOP_BORDER
        oCelle.HorizontalAlignment = Element.ALIGN_RIGHT
        PDFTable.AddCell(oCelle)

        oDoc.Add(PDFTable)

        ' The document must be closed before the stream so the PDF is finished before the file
        ' handle is released and the viewer opens it.
        oDoc.Close()
        fsPdf.Close()

        ' Starting the PDF file itself with the OPEN verb hands it to the application associated
        ' with .pdf files; the Process object is disposed right away and does not wait for the
        ' viewer.
        oProcess.StartInfo.FileName = sPathFile
        oProcess.StartInfo.Verb = "OPEN"
        oProcess.Start()
        oProcess.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the same rows on the 80mm printer through clsPrint80mm: company header, title and
    ''' customer name, one sale line per row, then the total and a signature area, sent with the
    ''' closing Print(1).
    ''' </summary>
    Public Sub StampaAnteprimaFatturaDDTFormato80MM(ByVal nIdCliente As Long, ByRef oTableDocumenti As DataTable)

        ' With no On Error here, a row whose values fail to convert raises to the caller before
        ' anything is printed.
        Dim oClsPrint80mm As New clsPrint80mm
        Dim nCounter As Integer = 0
        Dim nTotImportoImponibile As Decimal = 0
        Dim sPrezzoUnitario As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim nQta As Decimal = 0
        Dim sArticolo As String = String.Empty

        'verifico se sulla stampante di preconto è impostata
        If My.Settings.StampantePreconto <> String.Empty Then
            oClsPrint80mm.m_printer_name = My.Settings.StampantePreconto
        End If

        oClsPrint80mm.PrintIntestazioneAzienda(1, 9, False, 0, False, False, False)
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("RIEPILOGO SOSPESI", 1, 10, True, 0, False, "")
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")

        oClsPrint80mm.PrintRow(getCliente(nIdCliente, False).ToUpper, 1, 10, True, 0, False, "")
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")

        For Each oRow As DataRow In oTableDocumenti.Rows
            nQta = CDec(oRow.Item("Quantita").ToString)
            sArticolo = oRow.Item("Articolo").ToString
            sPrezzoUnitario = FormatNumber(oRow.Item("Prezzo").ToString, 2)
            sImporto = FormatNumber(oRow.Item("Importo").ToString, 2)

            ' Rows whose article text contains "DDT." or "DOC." get a blank line before them and
            ' are passed with the seventh argument True, which sets them apart from ordinary item
            ' rows.
            If sArticolo.Contains("DDT.") Or sArticolo.Contains("DOC.") Then

                oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
                ' The two-decimal strings are converted back to Decimal, so the printer receives
                ' the rounded figures.
                oClsPrint80mm.PrintRowVendita(nQta, sArticolo, CDec(sPrezzoUnitario), CDec(sImporto), 0, 9, True, True, 24, 0)

            Else

                oClsPrint80mm.PrintRowVendita(nQta, sArticolo, CDec(sPrezzoUnitario), CDec(sImporto), 0, 9, False, True, 24, 0)

            End If

            nCounter += 1

            ' As in the PDF routine, the total adds the rounded amounts; no VAT split is printed
            ' here.
            nTotImportoImponibile += sImporto

        Next

        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("TOTALE SOSPESI " & FormatNumber(nTotImportoImponibile, 2), 1, 12, True, 0, False, "")
        oClsPrint80mm.PrintRow(" ", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("FIRMA", 0, 10, True, 0, False, "")
        oClsPrint80mm.PrintRow(" ", 0, 10, False, 0, False, "")
        oClsPrint80mm.PrintRow("", 0, 10, False, 0, False, "")
        ' Blank rows above the underscores leave room for the signature under the FIRMA label.
        oClsPrint80mm.PrintRow("___________________________________", 0, 10, False, 0, False, "")
        oClsPrint80mm.Print(1)

    End Sub

End Module
