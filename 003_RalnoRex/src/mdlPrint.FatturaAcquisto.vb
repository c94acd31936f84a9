' Builds a PDF of a purchase invoice, or of a purchase order when bolODA is set, from one
' Documenti header row and its Documenti_Item lines. It saves the file to a folder and can open it
' in the system viewer. The single function runs top to bottom: it reads the header, derives the
' file name and binds an iTextSharp document to a file stream. It then adds four tables in page
' order (document data, item lines padded with blank rows, VAT summary with payment type, totals
' with notes) and closes the document and the stream. Module-level fonts and colours such as
' pdfFont, colBordoTab and colSfondoTab style every cell.
Imports System.IO
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.Mail

Partial Module mdlPrint


    '*******************************'
    '*** STAMPA FATTURA IN PDF    ***'
    '*******************************'
    Public Function StampaFatturaAcquistoPDF(ByVal nIdFattura As Long, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True, Optional ByVal bolODA As Boolean = False) As String

        ' Under the On Error Resume Next below, a statement that fails is skipped and execution
        ' goes on with the next one, so a single bad field doesn't stop the print; the
        ' empty-string returns come only from the two explicit checks.
        Dim sDir As String = String.Empty
        Dim sIntestazione As String = String.Empty
        Dim sCodClifor As String = String.Empty
        Dim sNFattura As String = String.Empty
        Dim bolSplitPayment As Boolean = False

        'errore generico
        On Error Resume Next

        Dim dtb As DataTable
        dtb = getDataTable("SELECT Documenti.* FROM Documenti WHERE Documenti.id_sys=" & nIdFattura, "Table", Nothing, True)
        ' A missing document returns an empty string and creates no file, as does a file that
        ' can't be written. Otherwise the path is returned.
        If dtb.Rows.Count = 0 Then
            MsgBox("Attenzione, la fattura da stampare non esiste!", MsgBoxStyle.Exclamation)
            Return String.Empty
        End If

        'recupero intestatario
        sIntestazione = getIntestatarioAttivita()
        ' Dots are removed because the company name becomes part of the file name; e.g. "Ditta
        ' S.n.c." gives "Ditta Snc", lower-cased to "ditta snc" when the path is built below.
        sIntestazione = sIntestazione.Replace(".", "")

        sCodClifor = Format(CInt(dtb.Rows(0).Item("id_sys").ToString()), "00000")

        'recupero il numero fattura e la data
        If CDbl(dtb.Rows(0).Item("autofattura").ToString()) = 0 Then
            ' For an ordinary invoice the header's note field, when filled, is printed as the
            ' invoice number in place of the internal numero; a self-invoice always uses numero
            ' with "/AUT" appended, e.g. 15 becomes "15/AUT".
            sNFattura = dtb.Rows(0).Item("note").ToString().Trim()

            'è specificato un numero fattura?
            If sNFattura = String.Empty Then sNFattura = dtb.Rows(0).Item("numero").ToString().Trim()
        Else
            'è un'autofattura
            sNFattura = dtb.Rows(0).Item("numero").ToString().Trim() & "/AUT"
        End If

        '*** SPLIT PAYMENT ***'
        bolSplitPayment = CBool(dtb.Rows(0).Item("SplitPayment").ToString())

        'determino il nome e il percorso del pdf
        If sPath = String.Empty Then
            ' Name pattern is fac_<company>_<year of data>_<number>.pdf; with an empty sPath it
            ' goes in the local temp folder, otherwise sPath is prefixed as is, so it must already
            ' end with a path separator.
            sDir = mdlGenerale.m_Local_Dir_Temp & "fac_" & sIntestazione.ToLower & "_" & Year(CDate(dtb.Rows(0).Item("data").ToString())) & "_" & sNFattura & ".pdf"
        Else
            sDir = sPath & "fac_" & sIntestazione.ToLower & "_" & Year(CDate(dtb.Rows(0).Item("data").ToString())) & "_" & sNFattura & ".pdf"
        End If

        ' A slash in the number, such as the "/AUT" suffix, would be read as a folder separator,
        ' so every slash of the file name, after the folder, becomes a dash: "15/AUT" ends up as
        ' "15-AUT".
        Dim nCartella As Integer = Len(If(sPath = String.Empty, mdlGenerale.m_Local_Dir_Temp, sPath))
        sDir = Left(sDir, nCartella) & Replace(Mid(sDir, nCartella + 1), "/", "-") 'per evitare errori nel nome del documento

        '**************'
        '*** newPDF ***'
        '**************'
        Dim fileFatturaPDF As System.Diagnostics.Process = New System.Diagnostics.Process()
        'apro il documento
        Dim myDoc As New Document(PageSize.A4, 20, 20, 10, 10) 'left,right,top,bottom
        ' FileMode.Create overwrites an existing file of the same name, so printing the same
        ' invoice again replaces the earlier PDF.
        Dim fsPdf As New FileStream(sDir, FileMode.Create)
        ' A file that can't be written, e.g. still open in a viewer, is no PDF to return or open.
        If fsPdf Is Nothing Then Return String.Empty
        ' The writer ties the document to the file stream; it has to be attached before myDoc.Open
        ' so that everything added afterwards is written to sDir.
        PdfWriter.GetInstance(myDoc, fsPdf)

        'variabili
        Dim Intestazione As New Paragraph
        ' The same tabella and cella variables are reused for all four tables and every cell; each
        ' table is added to myDoc before tabella is replaced by the next one.
        Dim tabella As Table
        Dim cella As New Cell()
        ' Counts item rows, plus three for the split-payment note, and decides how many blank
        ' filler rows pad the items table.
        Dim contatore As Integer = 0
        Dim sDescrizione As String = String.Empty
        Dim bolRiepilogo As Boolean = True
        Dim sPrezzoUnitario As String = String.Empty
        Dim sTotaleRiga As String = String.Empty
        Dim dQtaRiga As Decimal = 0.0
        Dim dIvaRiga As Decimal = 0
        Dim tabellaArticoli As String = String.Empty


        ' All item rows of the document, linked by id_rif to the header's id_sys.
        Dim dtbItem As DataTable = getDataTable("SELECT * FROM Documenti_Item WHERE id_rif=" & nIdFattura, "Table", Nothing, True)

        Dim sHeadTesto As String = "Assolve gli obblighi di cui all'articolo 62, comma 1, del decreto legge 24 gennaio 2012, n.1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27"
        ' The True argument makes iText append the page number after the phrase, so every page
        ' ends with the legal text followed by "Pag. n".
        Dim footerTable As HeaderFooter = New HeaderFooter(New Phrase(sHeadTesto & " - Pag. ", pdfFontPiePagina), True)
        footerTable.Alignment = Element.ALIGN_CENTER
        footerTable.BorderWidth = 0
        ' The footer is assigned before myDoc.Open so that it applies from the first page on.
        myDoc.Footer = footerTable

        myDoc.Open()

        'intestazione
        StampaIntestazioneAcquistoPdf(myDoc, CLng(dtb.Rows(0).Item("id_for").ToString()), bolRiepilogo)
        Dim dtbAttivita As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        ' The five header cells and the five value cells below are added in the same order, so the
        ' table fills as two rows of five; widths are relative weights, not percentages, and Width
        ' = 100 stretches the table across the page.
        tabella = New Table(5) 'TIPO DOCUMENTO - N DOCUMENTO - DATA DOCUMENTO - DATA RICEZIONE SDI - RIF BANCARIO
        tabella.Widths = New Single() {20, 20, 14, 18, 45}
        tabella.Alignment = Element.ALIGN_RIGHT
        tabella.Cellpadding = 1
        tabella.Width = 100
        tabella.Border = 0
        tabella.DefaultCellBorderColor = colBordoTab
        tabella.DefaultCellBorderWidth = 0.3

        cella = New Cell()
        cella.AddElement(New Paragraph("Tipo Documento", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("N° Documento", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Data Documento", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Data Ricezione SDI", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Riferimento Bancario", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        If Not bolODA Then
            cella = New Cell()
            cella.AddElement(New Paragraph("FATTURA DI ACQUISTO", pdfFontBold))
            cella.HorizontalAlignment = Element.ALIGN_CENTER
            tabella.AddCell(cella)
        Else
            cella = New Cell()
            cella.AddElement(New Paragraph("ORDINE DI ACQUISTO", pdfFontBold))
            cella.HorizontalAlignment = Element.ALIGN_CENTER
            tabella.AddCell(cella)

            ' In order mode the printed number is the raw numero field, without the note-field
            ' override or trimming; the file name was already built from the earlier value and
            ' doesn't change.
            sNFattura = dtb.Rows(0).Item("numero").ToString() 'il numero protocollo è l'ordine
        End If

        cella = New Cell()
        cella.AddElement(New Paragraph(sNFattura, pdfFontBold))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph(FormatDateTime(CDate(dtb.Rows(0).Item("Data").ToString()), DateFormat.ShortDate), pdfFontBold))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        tabella.AddCell(cella)

        ' The SDI date prints only if it parses as a date with a year after 2000; an unparseable
        ' value or an old placeholder year such as 1900 prints "-", which still keeps the row at
        ' five cells.
        If IsDate(dtb.Rows(0).Item("Sdi_Data").ToString()) Then
            Dim dataSdi As Date = CDate(dtb.Rows(0).Item("Sdi_Data").ToString())
            If dataSdi.Year > 2000 Then
                cella = New Cell()
                cella.AddElement(New Paragraph(FormatDateTime(CDate(dtb.Rows(0).Item("Sdi_Data").ToString()), DateFormat.ShortDate), pdfFontBold))
                cella.HorizontalAlignment = Element.ALIGN_CENTER
                tabella.AddCell(cella)
            Else
                cella = New Cell()
                cella.AddElement(New Paragraph("-", pdfFontBold))
                cella.HorizontalAlignment = Element.ALIGN_CENTER
                tabella.AddCell(cella)
            End If
        Else
            cella = New Cell()
            cella.AddElement(New Paragraph("-", pdfFontBold))
            cella.HorizontalAlignment = Element.ALIGN_CENTER
            tabella.AddCell(cella)
        End If

        cella = New Cell()
        cella.AddElement(New Paragraph(dtb.Rows(0).Item("Banca").ToString().ToUpper, pdfFontBold))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        tabella.AddCell(cella)
        myDoc.Add(tabella)

        'blank line
        myDoc.Add(New Paragraph("", pdfFont))
        myDoc.Add(New Paragraph("", pdfFont))

        'tabella articoli
        tabella = New Table(5)
        ' TableFitsPage asks iText to move the items table to a new page rather than split it, and
        ' AutoFillEmptyCells completes any partial last row with empty cells.
        tabella.Cellpadding = 0
        tabella.Cellspacing = 1
        tabella.Widths = New Single() {8, 70, 6, 12, 12}
        tabella.Width = 100
        tabella.BorderColor = colBordoTab
        tabella.BorderWidth = 0.3
        tabella.DefaultCellBorderColor = colBordoTab
        tabella.DefaultCellBorderWidth = 0.3
        tabella.TableFitsPage = True
        tabella.AutoFillEmptyCells = True

        cella = New Cell()
        cella.AddElement(New Paragraph("Quantità", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Descrizione", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Iva", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Importo", pdfFont))
        cella.HorizontalAlignment = Element.ALIGN_CENTER
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        ' Rows are read in the order the query returns them; the first row with an empty id_art
        ' ends the loop, so any rows after it are not printed either.
        For Each r As DataRow In dtbItem.Rows

            'controllo se la riga contiene dei dati
            If r.Item("id_art").ToString() = String.Empty Then Exit For

            'articolo
            tabellaArticoli = mdlGenerale.FormatArticolo(r.Item("articolo").ToString(), 300, False, True, False)

            'aggiunta note se utilizzo un ODA
            If bolODA And r.Item("note").ToString() <> String.Empty Then tabellaArticoli = tabellaArticoli & " (" & r.Item("note").ToString() & ")"

            'ricalcolo prezzi con iva, quantità ecc..
            If r.Item("quantita").ToString() <> String.Empty Then
                dQtaRiga = CDec(r.Item("quantita").ToString())
            Else
                dQtaRiga = 1
            End If

            If r.Item("iva").ToString() <> String.Empty Then
                dIvaRiga = CDec(r.Item("iva").ToString())
            Else
                dIvaRiga = 0
            End If
            ' A zero quantity is shown as 1, the same as an empty one; e.g. quantity "" and iva ""
            ' print "1" and "0%". Quantity affects only the printed column, since prices come from
            ' prezzo and importo as stored.
            If dQtaRiga = 0 Then dQtaRiga = 1

            ' Unit price and line amount both pass through mdlGenerale.ScorporaIva with the row's
            ' rate and 2, then FormatCurrency with two decimals; the quantity is never multiplied
            ' in here.
            sPrezzoUnitario = FormatCurrency(mdlGenerale.ScorporaIva(CDec(r.Item("prezzo").ToString()), dIvaRiga, 2), 2)
            sTotaleRiga = FormatCurrency(mdlGenerale.ScorporaIva(CDec(r.Item("importo").ToString()), dIvaRiga, 2), 2)


            'quantità
            cella = New Cell()
            cella.AddElement(New Paragraph(dQtaRiga, pdfFont))
            ' Border 8 is iText's right-border flag, so each item cell draws only its right edge:
            ' the columns get vertical dividers and no horizontal rules appear between rows.
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_CENTER
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(tabellaArticoli.ToUpper(), pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(dIvaRiga & "%", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_CENTER
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(sPrezzoUnitario, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(sTotaleRiga, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)

            ' Only item rows are counted here; the discount row added below doesn't raise
            ' contatore.
            contatore = contatore + 1
        Next

        'scrivo eventuale sconto
        Dim dSconto As Decimal = 0
        ' IsNumeric guards against a null or non-numeric sconto, which leaves the discount at 0 so
        ' no discount row is printed.
        If IsNumeric(dtb.Rows(0).Item("sconto")) Then dSconto = CDec(dtb.Rows(0).Item("sconto"))

        'SCONTO
        If dSconto > 0 Then
            '1
            cella = New Cell()
            cella.AddElement(New Paragraph("1", pdfFontBold))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)
            '2
            cella = New Cell()
            cella.AddElement(New Paragraph("SCONTO", pdfFontBold))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)
            '3
            cella = New Cell()
            cella.AddElement(New Paragraph("", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)
            '4
            cella = New Cell()
            ' The discount prints as a negative plain decimal, not as currency: a stored 50 shows
            ' -50 in both the unit price and amount columns, with quantity "1".
            cella.AddElement(New Paragraph(CDec(-Math.Abs(dSconto)), pdfFontBold))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)
            '5
            cella = New Cell()
            cella.AddElement(New Paragraph(CDec(-Math.Abs(dSconto)), pdfFontBold))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)
        End If

        'righe di split payment se presente
        If bolSplitPayment Then
            ' The split-payment note fills a full row of five cells, with the legal text in the
            ' description column; the vbCrLf before the text adds an empty line above it.
            cella = New Cell()
            cella.AddElement(New Paragraph("", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)
            '2
            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf & "OPERAZIONE ASSOGGETTATA A SPLIT PAYMENT CON IVA NON INCASSATA AI SENSI DELL'ART.17 TER DEL DPR 633/1972", pdfFontBold))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)
            '3
            cella = New Cell()
            cella.AddElement(New Paragraph("", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)
            '4
            cella = New Cell()
            cella.AddElement(New Paragraph("", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)
            '5
            cella = New Cell()
            cella.AddElement(New Paragraph("", pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)

            ' The note counts as three rows of the 28-row budget, so three fewer blank rows are
            ' added below.
            contatore = contatore + 3
        End If


        'blank lines (controllo quanto riempire la pagina)
        Dim k As Integer = 0
        ' Pads the items table to 28 counted rows with blank five-cell rows; e.g. 5 items plus
        ' split payment give 28 - 8 = 20 blank rows, and at 28 or more counted rows the loop body
        ' never runs.
        For k = 1 To (28 - contatore) Step 1
            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(vbCrLf, pdfFont))
            cella.Border = 8
            cella.HorizontalAlignment = Element.ALIGN_LEFT
            tabella.AddCell(cella)
        Next

        myDoc.Add(tabella)

        ' One header row, then one row per VAT rate from dtbIvaFattura; the payment type appears
        ' only in the last column of the first data row.
        tabella = New Table(4)
        tabella.Widths = New Single() {18.4F, 18.3F, 18.3F, 45}
        tabella.Width = 100
        tabella.Offset = 0
        tabella.Cellpadding = 2
        tabella.Alignment = Element.ALIGN_LEFT
        tabella.BorderColor = colBordoTab
        tabella.BorderWidth = 0.3
        tabella.DefaultCellBorderColor = colBordoTab
        tabella.DefaultCellBorderWidth = 0.3

        cella = New Cell()
        cella.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Imponibile", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Imposta", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        'riepilogo iva fattura
        Dim dtbImporto As Decimal = 0 'sommatoria di tutti gli importi scorporati
        Dim dtbImposta As Decimal = 0 'sommatoria di tutte le iva
        ' The inner query returns each item's rate (NULL as 0) and its amount without VAT,
        ' importo*100/(100+rate) rounded to 2 decimals, e.g. 122 at 22% gives 100.00; that table
        ' and the discount go to getDataTableIvaFatturaPrimaNota, whose rows must carry the
        ' aliquota, imponibile and iva columns read below.
        Dim dtbIvaFattura As DataTable = getDataTableIvaFatturaPrimaNota(getDataTableParametri("SELECT ISNULL(iva,0) AS aliquota, ROUND(importo*100.0/(100+ISNULL(iva,0)),2) AS importo FROM Documenti_Item WHERE id_rif=@p0", nIdFattura), dSconto)
        Dim contariga As Integer = 0

        For Each r As DataRow In dtbIvaFattura.Rows

            contariga = contariga + 1

            cella = New Cell()
            cella.AddElement(New Paragraph("     Aliquota " & r.Item("aliquota") & " %", pdfFont))
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(FormatCurrency(r.Item("imponibile"), 2), pdfFont))
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)

            cella = New Cell()
            cella.AddElement(New Paragraph(FormatCurrency(r.Item("iva"), 2), pdfFont))
            cella.HorizontalAlignment = Element.ALIGN_RIGHT
            tabella.AddCell(cella)

            'tipo pagamento
            If contariga = 1 Then
                ' Custom payment terms for this document take precedence; only when they are empty
                ' is TipoPagamento looked up, and any text containing "BONIFICO" is shortened to
                ' "BONIFICO BANCARIO".
                Dim sPagamento As String = mdlGenerale.getPagamentiPersonalizzati(nIdFattura)

                If sPagamento = String.Empty Then sPagamento = mdlGenerale.getPagamento(dtb.Rows(0).Item("TipoPagamento").ToString(), True)
                If InStr(sPagamento, "BONIFICO") > 0 Then sPagamento = "BONIFICO BANCARIO"
                cella = New Cell()
                cella.AddElement(New Paragraph(sPagamento.ToUpper(), pdfFontBold))
                tabella.AddCell(cella)
            Else
                cella = New Cell()
                cella.AddElement(New Paragraph(String.Empty, pdfFontBold))
                tabella.AddCell(cella)
            End If

            ' The IMPONIBILE and IMPOSTA IVA amounts printed in the totals table are these running
            ' sums over the summary rows, not over the item lines above.
            dtbImporto = dtbImporto + r.Item("imponibile")
            dtbImposta = dtbImposta + r.Item("iva")
        Next

        myDoc.Add(tabella)

        ' Header row: Annotazioni plus a TOTALI DOCUMENTO cell spanning two columns; the note
        ' cell's Rowspan 3 then sits beside the three label and amount rows that follow.
        tabella = New Table(3)
        tabella.Widths = New Single() {55, 30, 15}
        tabella.Width = 100
        tabella.Offset = 0
        tabella.Cellpadding = 2
        tabella.BorderColor = colBordoTab
        tabella.BorderWidth = 0.3
        tabella.DefaultCellBorderColor = colBordoTab
        tabella.DefaultCellBorderWidth = 0.3

        cella = New Cell()
        cella.AddElement(New Paragraph(" Annotazioni", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.Colspan = 2
        cella.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        cella.BackgroundColor = colSfondoTab
        tabella.AddCell(cella)

        cella = New Cell()
        cella.Rowspan = 3
        ' The same note field that may have supplied the invoice number at the top is printed here
        ' as free text.
        cella.AddElement(New Paragraph(CStr(dtb.Rows(0).Item("note")), pdfFont))
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
        ' Border 2 and Border 1 are iText's bottom and top border flags, so the imponibile and
        ' imposta rows carry a line below and the total row a line above.
        cella.Border = 2
        cella.HorizontalAlignment = Element.ALIGN_LEFT
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph(FormatCurrency(CDec(dtbImporto), 2), pdfFont))
        cella.Border = 2
        cella.HorizontalAlignment = Element.ALIGN_RIGHT
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
        cella.Border = 2
        cella.HorizontalAlignment = Element.ALIGN_LEFT
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph(FormatCurrency(CDec(dtbImposta), 2), pdfFont))
        cella.Border = 2
        cella.HorizontalAlignment = Element.ALIGN_RIGHT
        tabella.AddCell(cella)

        cella = New Cell()
        cella.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
        cella.Border = 1
        cella.HorizontalAlignment = Element.ALIGN_LEFT
        tabella.AddCell(cella)

        cella = New Cell()
        ' The grand total is the stored totale field, printed with pdfFontTotale, not the sum of
        ' the two amounts above it.
        cella.AddElement(New Paragraph(FormatCurrency(dtb.Rows(0).Item("totale"), 2), pdfFontTotale))
        cella.Border = 1
        cella.HorizontalAlignment = Element.ALIGN_RIGHT
        tabella.AddCell(cella)
        myDoc.Add(tabella)

        ' myDoc.Close writes the end of the PDF through the writer; fsPdf.Close then releases the
        ' file so the viewer below can open it.
        myDoc.Close()
        fsPdf.Close()

        'apro il pdf
        If bolOpenPDF Then
            ' The "OPEN" verb goes through the shell, so the file opens in whatever program is
            ' associated with .pdf; the Process object created before the document is used only
            ' here.
            fileFatturaPDF.StartInfo.FileName = sDir
            fileFatturaPDF.StartInfo.Verb = "OPEN"
            fileFatturaPDF.Start()
        End If

        ' The returned path is the one after slash replacement, i.e. the file actually written.
        Return sDir
    End Function


End Module
