' Builds an A4 PDF statement of a customer's outstanding documents, saves it under the local temp
' folder and then opens it with the program the system associates with the file. The single
' routine fills the document in a fixed order: a page footer, the header from
' StampaIntestazionePdf, a summary table with the business's bank details, a lines table with one
' row per document (optionally followed by its priced items), a VAT summary and a totals block.
' The running total gathered while the lines are written feeds both closing tables, so the lines
' must be written before them.
Imports System.Drawing.Printing
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml
Partial Module mdlPrint


    ''' <summary>
    ''' oTableDocumenti rows must supply id_doc, Totale, Numero, Data and Card. When bolDettaglio is
    ''' True, each document row is followed by its item rows read from Documenti_Item.
    ''' </summary>
    Public Sub StampaAnteprimaFatturaFormatoPDF(ByVal nIdCliente As Long, ByRef oTableDocumenti As DataTable, Optional bolDettaglio As Boolean = False)

        ' Spaces and characters not allowed in a file name in the customer name become underscores,
        ' and so do the "/" and ":" from the date and time, because those characters cannot appear
        ' in a Windows file name. The time part keeps the names of repeated prints distinct.
        Dim strFilePdf As String = m_Local_Dir_Temp & "sospesi_" & Replace(String.Join("_", getCliente(nIdCliente, False).ToLower.Trim.Split(Path.GetInvalidFileNameChars())), " ", "_") & "_" & Replace(Today, "/", "_") & "_" & Replace(TimeOfDay, ":", "_") & ".pdf"
        ' Used only at the end, to open the finished file.
        Dim myProcess As New Process()

        Dim objDoc As iTextSharp.text.Document, objPara As iTextSharp.text.Paragraph
        Dim objTable As iTextSharp.text.Table, objCell As iTextSharp.text.Cell

        ' A4 page with 20-point left and right margins and 10-point top and bottom margins.
        objDoc = New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 10, 10)
        Dim fsPdf As New FileStream(strFilePdf, FileMode.Create)
        ' Binds the document to the file stream, so every element added after Open is written into
        ' strFilePdf.
        PdfWriter.GetInstance(objDoc, fsPdf)

        objPara = New iTextSharp.text.Paragraph

        objCell = New iTextSharp.text.Cell

        ' Counts every row written to the lines table, item rows included, so the table can later
        ' be padded to a fixed height.
        Dim nRig As Integer = 0
        Dim nTotaleDoc As Decimal = 0

        ' From here on, a statement that raises a run-time error is skipped and execution goes on
        ' with the next one. A bad value in a row therefore leaves that cell or that addition
        ' undone instead of stopping the print.
        On Error Resume Next

        Dim strIdDoc As String = String.Empty
        ' Passed to the header routine and always True in this method.
        Dim bolScorpora As Boolean = True
        Dim strPrezzo As String = String.Empty
        Dim strImporto As String = String.Empty

        Dim nQuantita As Decimal = 0
        Dim strDescrizione As String = String.Empty

        Dim strRiepilogoIva As String = "Assolve gli obblighi di cui all'articolo 62, comma 1, del decreto legge 24 gennaio 2012, n.1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27"
        ' The True argument makes iTextSharp number the pages, appending the page number after the
        ' "Pag. " text on every page.
        Dim objHeaderFooter = New iTextSharp.text.HeaderFooter(New Phrase(strRiepilogoIva & " - Pag. ", pdfFontPiePagina), True)
        objHeaderFooter.Alignment = 1
        objHeaderFooter.BorderWidth = 0
        ' The footer is assigned before Open so that it is already in place when the first page
        ' starts.
        objDoc.Footer = objHeaderFooter
        objDoc.Open()
        ' Called after Open because content can only be added to an opened document.
        StampaIntestazionePdf(objDoc, nIdCliente, bolScorpora)


        ' Only the first row of Attività is read below, for the bank name and the IBAN.
        Dim oDtAttivita As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        ' Creazione della tabella con intestazione
        objTable = New iTextSharp.text.Table(5)
        ' Widths are relative shares of the table width; Alignment 2 places the table to the
        ' right.
        objTable.Widths = New Single() {18, 12, 12, 25, 25}
        objTable.Alignment = 2
        objTable.Cellpadding = 1
        objTable.Width = 100.0F
        objTable.Border = iTextSharp.text.Rectangle.NO_BORDER

        objTable.DefaultCellBorderColor = colBordoTab
        objTable.DefaultCellBorderWidth = 0.3


        ' With five columns, these five cells form the label row and the next five form the value
        ' row beneath it.
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Tipo Documento", pdfFont))
        objCell.HorizontalAlignment = 1
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("N° Documento", pdfFont))
        objCell.HorizontalAlignment = 1
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Data Documento", pdfFont))
        objCell.HorizontalAlignment = 1
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Banca d'appoggio:", pdfFont))
        objCell.HorizontalAlignment = 1
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("IBAN", pdfFont))
        objCell.HorizontalAlignment = 1
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("RIEPILOGO SOSPESI", pdfFontBold))
        objCell.HorizontalAlignment = 1
        objTable.AddCell(objCell)

        ' The document number column is left blank because the statement covers several documents.
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("", pdfFontBold))
        objCell.HorizontalAlignment = 1
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(Today, pdfFontBold))
        objCell.HorizontalAlignment = 1
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(oDtAttivita.Rows(0)("Banca").ToString.ToUpper, pdfFontBold))
        objCell.HorizontalAlignment = 1
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(oDtAttivita.Rows(0)("Iban").ToString.ToUpper, pdfFontBold))
        objCell.HorizontalAlignment = 1
        objTable.AddCell(objCell)

        objDoc.Add(objTable)

        ' Two empty paragraphs separate the summary table from the lines table.
        objDoc.Add(New Paragraph("", pdfFont))
        objDoc.Add(New Paragraph("", pdfFont))

        objTable = New iTextSharp.text.Table(4)
        objTable.Cellpadding = 0
        objTable.Cellspacing = 1
        objTable.Widths = New Single() {8, 70, 12, 12}
        objTable.Width = 100.0F
        objTable.BorderColor = colBordoTab
        objTable.BorderWidth = 0.3
        objTable.DefaultCellBorderColor = colBordoTab
        objTable.DefaultCellBorderWidth = 0.3
        ' TableFitsPage asks iTextSharp to move the whole table to a new page rather than split
        ' it. AutoFillEmptyCells completes any partial row with empty cells.
        objTable.TableFitsPage = True
        objTable.AutoFillEmptyCells = True


        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Quantità", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Descrizione", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Importo", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        For Each oRow As DataRow In oTableDocumenti.Rows
            ' The first row with an empty id_doc ends the loop, so any rows after it are never
            ' printed or totalled.
            If oRow("id_doc").ToString = String.Empty Then Exit For
            strDescrizione = String.Empty
            strPrezzo = String.Empty
            strImporto = String.Empty
            ' Rows with a positive Totale are described as a numbered, dated document. Zero or
            ' negative rows take their text from FormatArticolo applied to Numero.
            If CDec(oRow("Totale").ToString) > 0 Then

                ' The "DDT" label is used only when the business name contains ELSALIA
                ' (case-insensitive); every other business gets "DOC.".
                If m_Attivita_Nome.ToUpper.Contains("ELSALIA") Then
                    strDescrizione = "DDT N." & oRow("Numero").ToString & " del " & FormatDateTime(CDate(oRow("Data").ToString), DateFormat.ShortDate)
                Else
                    strDescrizione = "DOC. N." & oRow("Numero").ToString & " del " & FormatDateTime(CDate(oRow("Data").ToString), DateFormat.ShortDate)
                End If
                ' When Card contains "FC", its value is put in front of the description, giving
                ' for example "<Card> - DOC. N.5 del <date>".
                If oRow("Card").ToString.Contains("FC") Then
                    strDescrizione = oRow("Card").ToString & " - " & strDescrizione
                End If
            Else

                strDescrizione = FormatArticolo(oRow("Numero").ToString, 300, False, True, False)

            End If

            ' Each document counts as one unit, so the unit price and the amount are both its
            ' Totale, rounded to two decimals.
            nQuantita = 1
            strPrezzo = FormatNumber(oRow("Totale").ToString, 2)
            strImporto = FormatNumber(oRow("Totale").ToString, 2)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(nQuantita, pdfFont))
            ' Border 8 is iTextSharp's right edge only, which draws vertical column separators
            ' without horizontal lines between rows.
            objCell.Border = 8
            objCell.HorizontalAlignment = 1
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(strDescrizione.ToUpper, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 0
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(strPrezzo, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 2
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(strImporto, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 2
            objTable.AddCell(objCell)

            nRig += 1
            ' The two-decimal text is converted back to a number and added, so the totals further
            ' down match the rounded amounts printed in the rows.
            nTotaleDoc += strImporto

            If bolDettaglio Then
                ' CLng makes sure only a numeric id is placed into the query text.
                Dim oDtItem As DataTable = getDataTable("SELECT * FROM Documenti_Item WHERE id_rif=" & CLng(oRow("id_doc").ToString), "Table", Nothing, True)
                For Each oRowItem As DataRow In oDtItem.Rows
                    ' Items with a zero price are left out. Items that are printed are never added
                    ' to nTotaleDoc, because their document's Totale already counts toward it.
                    If CDec(oRowItem("prezzo").ToString) <> 0 Then
                        objCell = New iTextSharp.text.Cell()
                        objCell.AddElement(New Paragraph("", pdfFont))
                        objCell.Border = 8
                        objCell.HorizontalAlignment = 1
                        objTable.AddCell(objCell)

                        objCell = New iTextSharp.text.Cell()
                        objCell.AddElement(New Paragraph("   " & oRowItem("quantita").ToString & "x " & oRowItem("articolo").ToString.ToUpper, pdfFont))
                        objCell.Border = 8
                        objCell.HorizontalAlignment = 0
                        objTable.AddCell(objCell)

                        objCell = New iTextSharp.text.Cell()
                        objCell.AddElement(New Paragraph(FormatNumber(oRowItem("prezzo").ToString, 2), pdfFont))
                        objCell.Border = 8
                        objCell.HorizontalAlignment = 2
                        objTable.AddCell(objCell)

                        objCell = New iTextSharp.text.Cell()
                        objCell.AddElement(New Paragraph(FormatNumber(oRowItem("importo").ToString, 2), pdfFont))
                        objCell.Border = 8
                        objCell.HorizontalAlignment = 2
                        objTable.AddCell(objCell)

                        ' Item rows count toward the padding limit just like document rows.
                        nRig += 1
                    End If
                Next
                oDtItem.Dispose()
            End If

        Next

        Dim i As Integer = 0
        ' Pads the lines table with blank rows up to 29 in total. For example, 5 written rows give
        ' 24 blank rows. At 29 or more rows the loop does not run.
        For i = 1 To 29 - nRig

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 0
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 0
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 0
            objTable.AddCell(objCell)

            objCell = New iTextSharp.text.Cell()
            objCell.AddElement(New Paragraph(vbCrLf, pdfFont))
            objCell.Border = 8
            objCell.HorizontalAlignment = 0
            objTable.AddCell(objCell)

        Next
        objDoc.Add(objTable)


        objTable = New iTextSharp.text.Table(4)
        objTable.Widths = New Single() {18.4, 18.3, 18.3, 45}
        objTable.Width = 100.0F
        objTable.Offset = 0
        objTable.Cellpadding = 2
        objTable.Alignment = 0
        objTable.BorderColor = colBordoTab
        objTable.BorderWidth = 0.3
        objTable.DefaultCellBorderColor = colBordoTab
        objTable.DefaultCellBorderWidth = 0.3
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Imponibile", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Imposta", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("     Aliquota 10%", pdfFont))
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        ' Totals are treated as including 10% VAT. For example, a total of 110.00 gives a taxable
        ' amount of 100.00 here and a tax of 10.00 in the next cell.
        objCell.AddElement(New Paragraph(FormatNumber(nTotaleDoc / 1.1, 2), pdfFont))
        objCell.HorizontalAlignment = 2
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(FormatNumber(nTotaleDoc - nTotaleDoc / 1.1, 2), pdfFont))
        objCell.HorizontalAlignment = 2
        objTable.AddCell(objCell)
        Dim strPagamento As String = "BONIFICO"
        If InStr(strPagamento, "BONIFICO") > 0 Then
            strPagamento = "BONIFICO BANCARIO"
        End If
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(strPagamento, pdfFontBold))
        objTable.AddCell(objCell)

        objDoc.Add(objTable)

        objTable = New iTextSharp.text.Table(3)
        objTable.Widths = New Single() {55, 30, 15}
        objTable.Width = 100.0F
        objTable.Offset = 0
        objTable.Cellpadding = 2
        objTable.BorderColor = colBordoTab
        objTable.BorderWidth = 0.3
        objTable.DefaultCellBorderColor = colBordoTab
        objTable.DefaultCellBorderWidth = 0.3

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(" Annotazioni", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        ' Spans the two right-hand columns, so the heading covers both the label column and the
        ' value column of the totals.
        objCell.Colspan = 2
        objCell.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        objCell.BackgroundColor = colSfondoTab
        objTable.AddCell(objCell)


        objCell = New iTextSharp.text.Cell()
        ' This blank annotations cell fills the first column for the next three rows, so each
        ' following label and value pair lands in columns two and three.
        objCell.Rowspan = 3
        objCell.AddElement(New Paragraph("", pdfFont))
        objTable.AddCell(objCell)


        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
        ' Border 2 draws only the bottom edge; the final row uses 1, the top edge, to set the
        ' grand total apart.
        objCell.Border = 2
        objCell.HorizontalAlignment = 0
        objTable.AddCell(objCell)
        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(FormatNumber(nTotaleDoc / 1.1, 2), pdfFont))
        objCell.Border = 2
        objCell.HorizontalAlignment = 2
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
        objCell.Border = 2
        objCell.HorizontalAlignment = 0
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph(FormatNumber(nTotaleDoc - nTotaleDoc / 1.1, 2), pdfFont))
        objCell.Border = 2
        objCell.HorizontalAlignment = 2
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        objCell.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
        objCell.Border = 1
        objCell.HorizontalAlignment = 0
        objTable.AddCell(objCell)

        objCell = New iTextSharp.text.Cell()
        ' FormatCurrency formats the grand total with the currency symbol and separators of the
        ' current culture.
        objCell.AddElement(New Paragraph(FormatCurrency(nTotaleDoc, 2), pdfFontTotale))
        objCell.Border = 1
        objCell.HorizontalAlignment = 2
        objTable.AddCell(objCell)

        objDoc.Add(objTable)

        ' The document is closed first so iTextSharp writes out the last page before the stream is
        ' closed; the file is complete only after both calls.
        objDoc.Close()
        fsPdf.Close()

        ' Starting the process with the PDF path opens the file in the application the system
        ' associates with it.
        myProcess.StartInfo.FileName = strFilePdf
        myProcess.StartInfo.Verb = "OPEN"
        myProcess.Start()
        myProcess.Dispose()
    End Sub

End Module
