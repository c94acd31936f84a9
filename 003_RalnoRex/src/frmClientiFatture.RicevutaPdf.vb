' Builds a customer receipt as an A5 PDF with iTextSharp, saves it under a fixed name in the local
' temp folder and opens it with the program the shell associates with PDF files.
' StampaRicevutaClienti drives the flow. It first calls StampaIntestazione, which reads the
' Attività table and puts the letterhead (logo, name, address) at the top. It then adds a
' document-number table, the customer block read from the clienti table, the article lines from
' mDataTableOrdine, and a notes-and-totals table filled from the form's text boxes. If no customer
' row matches txtIdCliente, the PDF is closed without lines or totals and is not opened.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    '******************************************************
    '* Procedure..: StampaRicevutaClienti()
    '* Scopo......: Il seguente codice stampa una Ricevuta
    '******************************************************
    Public Sub StampaRicevutaClienti()

        ' Writes the receipt top to bottom in one pass, because iTextSharp lays out elements in
        ' the order they are added, so the sequence of pdfDoc.Add calls below is the order on the
        ' page.
        Dim rs As System.Data.SqlClient.SqlDataReader
        Dim sqlCmd As New System.Data.SqlClient.SqlCommand
        Dim totimp As Double
        Dim p1 As New Process
        Dim myFile As String

        ' The path is plain concatenation, so m_Local_Dir_Temp must end with a path separator.
        ' FileMode.Create truncates the file, so every print overwrites the previous receipt, and
        ' the FileStream constructor throws if another program still holds the file locked.
        myFile = m_Local_Dir_Temp & "ric_cli.pdf"

        Dim Righe As Integer = 0
        Dim fontdef2 As Font = Nothing
        Dim fontdef3 As Font = Nothing
        Dim fontdef4 As Font = Nothing
        Dim fontdef5 As Font = Nothing

        Dim intBaseColor As New BaseColor(175, 184, 207)
        Dim intBaseColorBack As New BaseColor(235, 235, 235)

        Dim numfatt As New String("")
        Dim bolStampaIntestazione As Boolean = True
        ' A5 page with 10-point left and right margins and no top or bottom margin.
        Dim pdfDoc As New Document(PageSize.A5, 10, 10, 0, 0)
        Dim p As New Paragraph()
        Dim tablet As iTextSharp.text.Table
        'Creo un font definition
        Dim cell As New iTextSharp.text.Cell
        fontdef2 = FontFactory.GetFont("Helvetica", 10)
        fontdef3 = FontFactory.GetFont("Helvetica", 8)
        fontdef4 = FontFactory.GetFont("Helvetica-Bold", 10)
        fontdef5 = FontFactory.GetFont("Helvetica", 6)

        'Creo il documento a mia volta.
        Dim fsPdf As New FileStream(myFile, FileMode.Create)
        ' The writer must be bound to the document and stream before Open, or nothing is written
        ' to fsPdf.
        PdfWriter.GetInstance(pdfDoc, fsPdf)


        ' With the numbered flag True, iTextSharp appends the page number after the phrase, giving
        ' " - Pag. 1" in 6-point text at the bottom right.
        Dim footer As HeaderFooter = New HeaderFooter(New Phrase(" - Pag. ", fontdef5), True)
        footer.Alignment = Element.ALIGN_RIGHT
        footer.BorderWidth = 0
        pdfDoc.Footer = footer

        ' Open must come after the writer and footer setup and before any Add.
        ' bolStampaIntestazione is still True at the next call, so StampaIntestazione takes its
        ' letterhead branch.
        pdfDoc.Open()

        'Stampo la pagina con il bordo predefinito
        StampaIntestazione(pdfDoc, bolStampaIntestazione)
        ' A three-column table at 80% of the page width. Alignment 2 is ALIGN_RIGHT in iTextSharp,
        ' so it sits at the right edge. Its first row holds grey captions and its second row holds
        ' the values.
        tablet = New iTextSharp.text.Table(3)
        tablet.Widths = New Single() {42, 28, 30}
        tablet.Alignment = 2
        tablet.Cellpadding = 1
        tablet.Width = 80
        tablet.Border = 00
        tablet.DefaultCellBorderColor = intBaseColor
        tablet.DefaultCellBorderWidth = 0.3

        cell = New iTextSharp.text.Cell
        cell.AddElement(New Paragraph("Tipo Documento", fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.BackgroundColor = intBaseColorBack
        tablet.AddCell(cell)

        cell = New iTextSharp.text.Cell
        cell.AddElement(New Paragraph("N° Documento", fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.BackgroundColor = intBaseColorBack
        tablet.AddCell(cell)

        cell = New iTextSharp.text.Cell
        cell.AddElement(New Paragraph("Data Documento", fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.BackgroundColor = intBaseColorBack
        tablet.AddCell(cell)

        cell = New iTextSharp.text.Cell
        cell.AddElement(New Paragraph("Ricevuta Fiscale", fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        tablet.AddCell(cell)

        cell = New iTextSharp.text.Cell
        cell.AddElement(New Paragraph(Me.txtNumero.Text, fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        tablet.AddCell(cell)

        cell = New iTextSharp.text.Cell
        ' txtData must hold text that CDate can parse, otherwise an exception is raised here after
        ' the PDF file has already been created.
        cell.AddElement(New Paragraph(FormatDateTime(CDate(Me.txtData.Text), DateFormat.ShortDate), fontdef3))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        tablet.AddCell(cell)

        pdfDoc.Add(tablet)
        ' An empty paragraph adds vertical space between the tables.
        pdfDoc.Add(New Paragraph("", fontdef3))
        'destinatario cliente

        tablet = New iTextSharp.text.Table(2)

        tablet.Cellpadding = 1
        ' The left half gets only borderless empty cells, so the customer block appears in the
        ' right half: the caption in the first row and the address in the second.
        tablet.Widths = New Single() {50, 50}
        tablet.Width = 100
        tablet.Alignment = 2
        tablet.Border = 00
        tablet.DefaultCellBorderColor = intBaseColor
        tablet.DefaultCellBorderWidth = 0.3

        sqlCmd.Connection = connDB
        ' Val turns the text box into a number before it goes into the query, so "12abc" becomes
        ' 12 and an empty box becomes 0. The query runs on the shared connDB after
        ' StampaIntestazione has closed its own reader.
        sqlCmd.CommandText = "SELECT *  FROM clienti WHERE  id_sys='" & Val(Me.txtIdCliente.Text) & "'"
        rs = sqlCmd.ExecuteReader

        ' Only the first matching customer row is used. Everything up to the final Open of the PDF
        ' depends on a row being found.
        If rs.Read() Then

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("", fontdef3))
            cell.Border = iTextSharp.text.Rectangle.NO_BORDER
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Destinatario Cliente", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            tablet.AddCell(cell)

            ' Address layout: surname and name, street, postcode, city and province in brackets, a
            ' blank line, then VAT number and tax code.
            Dim strDestinatario As String = rs("Cognome") & " " & _
                                            rs("Nome") & vbNewLine & _
                                            rs("indirizzo") & vbNewLine & _
                                            rs("cap") & " " & _
                                            rs("citta") & " (" & _
                                            rs("provincia") & ")" & vbNewLine & _
                                            vbNewLine & _
                                            "Partita Iva: " & rs("PartitaIva") & vbNewLine & _
                                            "Codice Fiscale: " & rs("CodFiscale")

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("", fontdef3))
            cell.Border = iTextSharp.text.Rectangle.NO_BORDER
            tablet.AddCell(cell)

            tablet.AddCell(New Paragraph(strDestinatario, fontdef3))

            pdfDoc.Add(tablet)


            ' The reader is closed as soon as the customer fields have been read, because the rest
            ' of the receipt uses only the in-memory DataTable and the form's text boxes.
            rs.Close()
            sqlCmd.Dispose()

            pdfDoc.Add(New Paragraph("", fontdef3))

            'Dettaglio Articoli
            tablet = New iTextSharp.text.Table(5)
            tablet.Cellpadding = 0
            tablet.Cellspacing = 0
            tablet.Widths = New Single() {10, 60, 10, 10, 10}
            tablet.Width = 100
            ' Border 2 is the bottom edge in iTextSharp's border flags. Inner rows draw their own
            ' left and right edges below, which gives an open column grid.
            tablet.Border = 2
            tablet.BorderColor = intBaseColor
            tablet.BorderWidth = 0.3
            tablet.DefaultCellBorderColor = intBaseColor
            tablet.DefaultCellBorderWidth = 0.3

            ' TableFitsPage tries to keep the table on a single page. AutoFillEmptyCells completes
            ' any partial row with empty cells.
            tablet.TableFitsPage = True
            tablet.AutoFillEmptyCells = True

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Codice", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            cell.HorizontalAlignment = Element.ALIGN_CENTER
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Descrizione", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            cell.HorizontalAlignment = Element.ALIGN_CENTER
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Q.tà", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            cell.HorizontalAlignment = Element.ALIGN_CENTER
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Prezzo", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            cell.HorizontalAlignment = Element.ALIGN_CENTER
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Importo", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            cell.HorizontalAlignment = Element.ALIGN_CENTER
            tablet.AddCell(cell)

            Dim intRowIndex As Integer = 0

            ' Each DataTable row becomes five cells. Righe ends equal to the row count, which
            ' drives the padding loop below. id_art, quantita, prezzo and importo must all convert
            ' with CDbl, or the loop throws on that row.
            For intRowIndex = 0 To mDataTableOrdine.Rows.Count - 1
                Righe = Righe + 1

                ' Rows whose id_art is 0 get a blank code cell, so a description-only line has no
                ' "C" code. A newline rather than an empty string keeps the cell one text line
                ' tall.
                If CDbl(mDataTableOrdine.Rows(intRowIndex)("id_art").ToString()) = 0 Then
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.LEFT_BORDER + iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_LEFT
                    tablet.AddCell(cell)

                Else
                    cell = New iTextSharp.text.Cell
                    ' The article code is printed as "C" followed by id_art, for example id 57
                    ' prints as C57.
                    cell.AddElement(New Paragraph("C" & mDataTableOrdine.Rows(intRowIndex)("id_art").ToString(), fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.LEFT_BORDER + iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_LEFT
                    tablet.AddCell(cell)
                End If

                cell = New iTextSharp.text.Cell
                ' Every capital X is removed from the description, because Replace compares binary
                ' by default. For example, "VITE X2" prints as "VITE 2".
                cell.AddElement(New Paragraph(Replace(mDataTableOrdine.Rows(intRowIndex)("articolo").ToString(), "X", ""), fontdef3))
                cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)


                ' Zero quantities, prices and amounts are left blank. Non-zero values print
                ' exactly as ToString returns them, with no currency formatting.
                If CDbl(mDataTableOrdine.Rows(intRowIndex)("quantita").ToString()) = 0 Then
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph("", fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                Else
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph(mDataTableOrdine.Rows(intRowIndex)("quantita").ToString(), fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                End If

                If CDbl(mDataTableOrdine.Rows(intRowIndex)("prezzo").ToString()) = 0 Then
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph("", fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                Else
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph(mDataTableOrdine.Rows(intRowIndex)("prezzo").ToString(), fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                End If
                If CDbl(mDataTableOrdine.Rows(intRowIndex)("importo").ToString()) = 0 Then
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph("", fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                Else
                    cell = New iTextSharp.text.Cell
                    cell.AddElement(New Paragraph(mDataTableOrdine.Rows(intRowIndex)("importo").ToString(), fontdef3))
                    cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                    cell.HorizontalAlignment = Element.ALIGN_RIGHT
                    tablet.AddCell(cell)
                End If

            Next
            ' Pads the table to at least 18 body rows so the totals sit at a steady height. With 5
            ' article rows the loop adds 13 empty rows. With 18 or more rows, the upper bound is 0
            ' or less and the loop adds none.
            For intRowIndex = 1 To 18 - Righe
                cell = New iTextSharp.text.Cell
                cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                cell.Border = iTextSharp.text.Rectangle.LEFT_BORDER + iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)

                cell = New iTextSharp.text.Cell
                cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)

                cell = New iTextSharp.text.Cell
                cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)

                cell = New iTextSharp.text.Cell
                cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)

                cell = New iTextSharp.text.Cell
                cell.AddElement(New Paragraph(vbNewLine, fontdef3))
                cell.Border = iTextSharp.text.Rectangle.RIGHT_BORDER
                cell.HorizontalAlignment = Element.ALIGN_LEFT
                tablet.AddCell(cell)
            Next
            pdfDoc.Add(tablet)

            rs.Close()
            sqlCmd.Dispose()

            'Stampo le note
            tablet = New iTextSharp.text.Table(3)
            ' Three columns at 55/30/15 percent. The header row has "Annotazioni" plus "Totali
            ' Ricevuta" spanning two columns.
            tablet.Widths = New Single() {55, 30, 15}
            tablet.Width = 100
            tablet.Offset = 0
            tablet.Cellpadding = 1
            tablet.BorderColor = intBaseColor
            tablet.BorderWidth = 0.3
            tablet.DefaultCellBorderColor = intBaseColor
            tablet.DefaultCellBorderWidth = 0.3

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("Annotazioni", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.Colspan = 2
            cell.AddElement(New Paragraph("Totali Ricevuta", fontdef3))
            cell.BackgroundColor = intBaseColorBack
            tablet.AddCell(cell)


            cell = New iTextSharp.text.Cell
            ' The notes cell spans three rows. The next three rows therefore put only a label and
            ' an amount in columns two and three, pairing with the three totals below.
            cell.Rowspan = 3
            cell.AddElement(New Paragraph(Me.txtNote.Text, fontdef3))
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("     Corrispettivo Pagato", fontdef3))
            cell.Border = iTextSharp.text.Rectangle.BOTTOM_BORDER
            cell.HorizontalAlignment = Element.ALIGN_LEFT
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            ' txtCorrispettivo must be numeric text. FormatCurrency uses the current culture's
            ' currency symbol and shows 2 decimals.
            cell.AddElement(New Paragraph(FormatCurrency(Me.txtCorrispettivo.Text, 2), fontdef3))
            cell.Border = iTextSharp.text.Rectangle.BOTTOM_BORDER
            cell.HorizontalAlignment = Element.ALIGN_RIGHT
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("     Corrispettivo Non Pagato", fontdef3))
            cell.Border = iTextSharp.text.Rectangle.BOTTOM_BORDER
            cell.HorizontalAlignment = Element.ALIGN_LEFT
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            ' The unpaid amount is total minus paid. With txtTotale 120 and txtCorrispettivo 50,
            ' this prints 70.00 as currency. A payment above the total gives a negative figure.
            cell.AddElement(New Paragraph(FormatCurrency(CDbl(Me.txtTotale.Text) - CDbl(Me.txtCorrispettivo.Text), 2), fontdef3))
            cell.Border = iTextSharp.text.Rectangle.BOTTOM_BORDER
            cell.HorizontalAlignment = Element.ALIGN_RIGHT
            tablet.AddCell(cell)

            cell = New iTextSharp.text.Cell
            cell.AddElement(New Paragraph("     Totale Documento", fontdef3))
            cell.Border = iTextSharp.text.Rectangle.TOP_BORDER
            cell.HorizontalAlignment = Element.ALIGN_LEFT
            tablet.AddCell(cell)


            cell = New iTextSharp.text.Cell
            ' Only the document total uses the bold 10-point font.
            cell.AddElement(New Paragraph(FormatCurrency(Me.txtTotale.Text, 2), fontdef4))
            cell.Border = iTextSharp.text.Rectangle.TOP_BORDER
            cell.HorizontalAlignment = Element.ALIGN_RIGHT
            tablet.AddCell(cell)

            pdfDoc.Add(tablet)

            ' Closing the document flushes the last page and the PDF trailer to the stream. The
            ' file must be complete before the viewer is started.
            pdfDoc.Close()
            fsPdf.Close()

            ' The "OPEN" verb hands the file path to the shell, which launches the application
            ' registered for .pdf.
            p1.StartInfo.FileName = myFile
            p1.StartInfo.Verb = "OPEN"
            p1.Start()
            ' Disposing the Process component releases its resources without closing the started
            ' viewer.
            p1.Dispose()
        Else
            ' No customer found: the PDF is closed holding only the letterhead and the
            ' document-number table, and it is not shown.
            rs.Close()
            sqlCmd.Dispose()
            pdfDoc.Close()
            fsPdf.Close()
        End If

    End Sub


    '******************************************************
    '* Procedure..: StampaIntestazione()                   *
    '* Scopo......: Stampo l'intestazione
    '******************************************************

    Public Sub StampaIntestazione(ByVal pdfDoc As Document, Optional ByVal bolStampaIntestazione As Boolean = True)

        ' Adds the letterhead to an already-open document. With bolStampaIntestazione False it
        ' only leaves blank space. Under On Error Resume Next, any failing statement, such as a
        ' missing Logo or a bad image, is skipped and execution continues with the next line.
        Dim p As New Paragraph()
        Dim tablet As iTextSharp.text.Table
        Dim cell As New iTextSharp.text.Cell
        Dim arial16B As Font = FontFactory.GetFont("Helvetica-Bold", 16)
        Dim arial10 As Font = FontFactory.GetFont("Helvetica", 9)
        Dim arial8N As Font = FontFactory.GetFont("Helvetica", 8)
        Dim arial11 As Font = FontFactory.GetFont("Helvetica", 11)

        Dim rs As SqlDataReader
        Dim sqlCmd As New SqlCommand
        Dim tmpFile As String
        Dim fs As FileStream


        'Recupero il logo

        On Error Resume Next

        If bolStampaIntestazione = False Then

            ' Five blank 8-point lines take the place of the letterhead, keeping the rest of the
            ' page at about the same height.
            pdfDoc.Add(New Paragraph(vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine, arial8N))

        Else

            sqlCmd.Connection = connDB
            ' Only the first row returned is used for the letterhead.
            sqlCmd.CommandText = "SELECT * FROM Attività "
            rs = sqlCmd.ExecuteReader

            If rs.Read() Then

                ' Two columns at 20/80 percent: the logo on the left spans both rows, the business
                ' name sits top right and the address block bottom right.
                tablet = New iTextSharp.text.Table(2)
                tablet.Widths = New Single() {20.0F, 80.0F}
                tablet.Cellpadding = 2
                tablet.Width = 100
                tablet.Border = 00

                'Devo caricare in una variabile di memoria il file in formato binary (Memory Stream)
                'Creo un file temporaneo
                tmpFile = My.Computer.FileSystem.GetTempFileName()

                ' GetTempFileName creates a new empty file, so writing from offset 0 leaves
                ' exactly the logo bytes in it.
                fs = New FileStream(tmpFile, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                ' Logo must be a byte array. Both the Write call and .length are late-bound, so a
                ' different type fails only at run time and is then skipped by the error handler.
                fs.Write(rs("Logo"), 0, rs("Logo").length)
                fs.Close()

                Dim image As iTextSharp.text.Image

                'Carico l'immagine
                image = iTextSharp.text.Image.GetInstance(tmpFile)

                cell = New iTextSharp.text.Cell
                ' Rowspan 2 lets the logo cover the name row and the address row.
                cell.Rowspan = 2
                cell.Add(image)

                cell.Border = 0

                cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                tablet.AddCell(cell)

                cell = New iTextSharp.text.Cell
                ' Border 2 draws only a bottom line, 0.5 wide, under the name block, in the same
                ' blue-grey used for the receipt's tables.
                cell.Border = 2
                cell.BorderWidth = 0.5
                cell.BorderColor = New BaseColor(175, 184, 207)

                cell.AddElement(New Paragraph(rs("ragione").ToString(), arial16B))
                cell.VerticalAlignment = Element.ALIGN_TOP

                ' The holder line is added only when it is not empty. Both branches add the same
                ' cell, so the table always gets its second cell.
                If rs("intestatario").ToString() <> String.Empty Then
                    cell.AddElement(New Paragraph(rs("intestatario").ToString() & vbNewLine, arial8N))
                    cell.VerticalAlignment = Element.ALIGN_TOP

                    tablet.AddCell(cell)
                Else
                    tablet.AddCell(cell)
                End If


                cell = New iTextSharp.text.Cell
                cell.Border = 0
                cell.VerticalAlignment = Element.ALIGN_TOP

                ' The address block has three lines: street, postcode, city, province and country;
                ' phone and fax; e-mail and website. It ends with the VAT number.
                cell.AddElement(New Paragraph(rs("indirizzo").ToString() & " - " & _
                                              rs("cap").ToString() & " " & _
                                              rs("citta").ToString() & " (" & _
                                              rs("provincia").ToString() & ")  - " & _
                                              rs("nazione").ToString() & vbNewLine & _
                                              "Tel. " & rs("Telefono").ToString() & _
                                              "   Fax " & rs("Fax").ToString() & vbNewLine & _
                                              "e-mail: " & rs("Email").ToString() & _
                                              "   Internet: " & rs("Web").ToString() & vbNewLine & _
                                              "P.Iva " & rs("PartitaIva").ToString(), arial10))


                tablet.AddCell(cell)

                pdfDoc.Add(tablet)
                ' A JPEG logo is read from the file only when the table is added.
                File.Delete(tmpFile)
                ' An empty paragraph separates the letterhead from the first receipt table.
                pdfDoc.Add(New Paragraph("", arial8N))

            End If
            ' Closing the reader here lets StampaRicevutaClienti run its own query on connDB
            ' afterwards.
            rs.Close()
            sqlCmd.Dispose()
        End If
    End Sub

    Private Sub txtCorrispettivo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCorrispettivo.Validating
        ' When ValidateControl returns True, Cancel keeps the focus in txtCorrispettivo. The text
        ' is later converted with CDbl and FormatCurrency in the receipt totals.
        e.Cancel = ValidateControl(ValidateTipoDati.adCurrency, txtCorrispettivo, 2)

    End Sub


End Class
