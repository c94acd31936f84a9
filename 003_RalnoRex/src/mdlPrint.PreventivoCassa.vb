' Builds a customer quote (preventivo) as an A4 PDF from a table of article rows and returns the
' path of the written file. The document is assembled top to bottom in a fixed order: the header
' from StampaIntestazionePdf, a document-data table, an article table padded to a fixed height, an
' IVA summary built by getDataTableIva from the same article rows, and a totals table whose final
' amount is the caller's nTotalePreventivo. Fonts and colours are module-level members shared with
' the other parts of mdlPrint. The file name comes from the business holder name and today's date,
' and the finished file can be opened in the associated viewer.
Imports RalnoRex.mdlGenerale
Imports System.Printing
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Partial Module mdlPrint

	''' <summary>
	''' Italic font for the indented text-only rows of the article table; this function only reads
	''' it, so it has to be assigned before a quote is printed.
	''' </summary>
	Private pdfFontCorsivo As iTextSharp.text.Font


#Region "PREVENTIVO"



	''' <summary>
	''' Stampa preventivo cliente in PDF
	''' </summary>
	Public Function StampaPreventivoClientePDFByCassa(ByRef id_cli As String, ByRef oTableArticoli As System.Data.DataTable, ByRef nTotalePreventivo As Decimal, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True) As String


		Dim strpath As String = String.Empty ' NomeFile
		Dim nomeattivita As String = String.Empty 'Intestatario attività usato per nome file
		Dim strProgr As String = String.Empty
		Dim data_documento As Date = Date.Today


		' Any runtime error skips the failing statement and execution goes on, so the path is
		' returned even when the PDF was not fully written. Only a file that cannot be created,
		' e.g. still open in a viewer, returns an empty string instead of the path.
		On Error Resume Next

		nomeattivita = getIntestatarioAttivita()
		nomeattivita = nomeattivita.Replace(".", "")

		' Progressive number is today's day of the month padded to five digits, e.g. day 7 gives
		' "00007"; it appears both in the file name and as the document number.
		strProgr = Format(Date.Today.Day, "00000")
		data_documento = Date.Today

		'Controllo se la path in cui devo salvare è vuota
		If sPath = String.Empty Then
			' Example: holder "Example S.r.l." loses its dots and is lowercased, giving
			' m_Local_Dir_Temp & "pre_example srl_<year>_00007.pdf"; sPath is concatenated as is,
			' so a caller-supplied folder must end with a path separator.
			strpath = m_Local_Dir_Temp & "pre_" & nomeattivita.ToLower & "_" & Year(data_documento) & "_" & strProgr & ".pdf"
		Else
			strpath = sPath & "pre_" & nomeattivita.ToLower & "_" & Year(data_documento) & "_" & strProgr & ".pdf"
		End If


		' Created up front but only started when bolOpenPDF is True; it is disposed in both cases.
		Dim prc As Process = New Process


		' A4 page with 20-point left and right margins and 10-point top and bottom margins.
		Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 10, 10)
		' FileMode.Create overwrites an existing file, so a second quote for the same holder on
		' the same day of the month in the same year replaces the first.
		Dim fsPdf As New FileStream(strpath, FileMode.Create)
		If fsPdf Is Nothing Then Return String.Empty
		Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fsPdf)
		Dim oParagraph As Paragraph = New Paragraph


		Dim oCell As New iTextSharp.text.Cell


		Dim nRigheArticoli As Integer = 0
		Dim sTmp As String = String.Empty
		Dim bolDatiCliente As Boolean = True
		Dim sPrezzo As String = String.Empty
		Dim sImporto As String = String.Empty
		Dim nQuantita As Decimal = 0
		Dim sArticoloBase As String = String.Empty
		Dim sUm As String = String.Empty
		Dim nIva As Integer = 0
		Dim sAliquota As String = String.Empty


		Dim cf As String = " "
		' Footer text is a single space; it is assigned before doc.Open so that it applies from
		' the first page onward.
		Dim footer As New HeaderFooter(New Phrase(cf, pdfFontPiePagina), False)
		footer.Alignment = Element.ALIGN_CENTER
		footer.BorderWidth = 0
		doc.Footer = footer
		' Content can only be added after Open, so every doc.Add below depends on this call.
		doc.Open()


		'chiamo subroutine per stampare intestazione
		StampaIntestazionePdf(doc, id_cli, bolDatiCliente)

		getDataTable("SELECT * FROM Attività",
					 "Table",
					 Nothing, True)

		' Creo una tabella con 5 colonne
		Dim tbOutput As New Table(5)
		' Widths are relative weights of the five columns, and Width = 100 makes the table span
		' the full text width.
		tbOutput.Widths = New Single() {14, 12, 12, 25, 25}
		tbOutput.Alignment = Element.ALIGN_RIGHT
		tbOutput.Cellpadding = 1
		tbOutput.Width = 100
		tbOutput.Border = 0

		tbOutput.DefaultCellBorderColor = colBordoTab
		tbOutput.DefaultCellBorderWidth = 0.3

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Tipo Documento", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		'setto nome colonna
		oCell = New Cell()
		oCell.AddElement(New Paragraph("N° Documento", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Data Documento", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Condizioni di  Pagamento", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Riferimento Documento Commerciale", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		' Second row of the five-column table: the values under each label, with payment terms and
		' commercial reference left blank.
		oCell = New Cell()
		oCell.AddElement(New Paragraph("PREVENTIVO", pdfFontBold))
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)


		oCell = New Cell()
		' Document number in the form progressive/year, e.g. "00007/" followed by the current
		' year.
		oCell.AddElement(New Paragraph(strProgr & "/" & Year(data_documento), pdfFontBold))
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph(FormatDateTime(data_documento, DateFormat.ShortDate), pdfFontBold))
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("", pdfFontBold))
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("", pdfFontBold))
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)


		doc.Add(tbOutput)


		''AGGIUNTA INTESTAZIONE ARTICOLI IN TABELLA 
		'' ----------------------------------------

		'aggiunto a capo
		doc.Add(New Paragraph(vbCrLf, pdfFontBold))

		' Article table with six columns: description, UM, quantity, IVA, unit price and amount;
		' the header row below uses the shaded background.
		tbOutput = New Table(6)
		tbOutput.Cellpadding = 1
		tbOutput.Cellspacing = 1
		tbOutput.Widths = New Single() {70, 6, 8, 6, 14, 14}
		tbOutput.Width = 100
		tbOutput.BorderColor = colBordoTab
		tbOutput.BorderWidth = 0.3


		tbOutput.DefaultCellBorderColor = colBordoTab
		tbOutput.DefaultCellBorderWidth = 0.3

		' TableFitsPage asks iText to keep the table on one page, and AutoFillEmptyCells completes
		' any row that has fewer than six cells.
		tbOutput.TableFitsPage = True
		tbOutput.AutoFillEmptyCells = True

		'setto nome colonna
		oCell = New Cell()
		oCell.AddElement(New Paragraph("Descrizione", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)


		oCell = New Cell()
		oCell.AddElement(New Paragraph("UM", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Quantità", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Iva", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("Importo", pdfFont))
		'setto background colonna
		oCell.BackgroundColor = colSfondoTab
		oCell.HorizontalAlignment = 1
		tbOutput.AddCell(oCell)

		' Each printed row adds exactly six cells and increments nRigheArticoli, which later
		' decides how many blank filler rows are added.
		For Each dr As DataRow In oTableArticoli.Rows

			nQuantita = 0 : sPrezzo = String.Empty : sImporto = String.Empty
			' Bang syntax reads the "Articolo" column by name, same as dr("Articolo").
			sArticoloBase = dr!Articolo.ToString
			' Every row shows UM "NM" and IVA 10% regardless of the row's own data.
			sUm = "NM"
			nIva = 10

			If dr.Item("quantita").ToString <> String.Empty Then
				' A value that is not a number makes this assignment fail. The error is skipped,
				' so nQuantita stays 0 and is shown as 1 below.
				nQuantita = CType(dr.Item("quantita").ToString, Decimal)
			Else
				nQuantita = 1 'Qta fissa a 1
			End If

			' A quantity of zero is printed as 1, so an empty cell, "0" and a non-numeric value
			' all show 1.
			If nQuantita = 0 Then
				nQuantita = 1
			End If


			' Price and amount are kept as strings formatted to two decimals with the current
			' culture; the comparisons below convert them back to numbers.
			sPrezzo = FormatNumber(dr.Item("prezzo").ToString, 2, , , )
			sImporto = FormatNumber(dr.Item("importo").ToString, 2, , , )


			'AGGIUNTA RIGHE CON ARTICOLI
			'SE IL PREZZO è diverso da 0 LO SCRIVO ALTRIMENTI no


			If sPrezzo <> 0 Or (sArticoloBase.ToUpper = "COPERTO" Or sArticoloBase.ToUpper = "COPERTI") Then

				' Rows with a non-zero price, and cover-charge rows named COPERTO or COPERTI even
				' at zero price, print with the description in bold; Border = 8 is iText's RIGHT
				' flag, so each cell draws only its right edge and the table shows vertical column
				' lines.
				oCell = New Cell()
				oCell.AddElement(New Paragraph(sArticoloBase.ToUpper, pdfFontBold))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 0
				tbOutput.AddCell(oCell)

				oCell = New Cell()
				oCell.AddElement(New Paragraph(sUm, pdfFont))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 1
				tbOutput.AddCell(oCell)

				oCell = New Cell()
				' Right-aligned (2) like the price and amount columns; description is left-aligned
				' (0) and UM and IVA are centred (1).
				oCell.AddElement(New Paragraph(nQuantita, pdfFont))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 2
				tbOutput.AddCell(oCell)

				oCell = New Cell()
				oCell.AddElement(New Paragraph(nIva & "%", pdfFont))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 1
				tbOutput.AddCell(oCell)


				oCell = New Cell()
				oCell.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , , ), pdfFont))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 2
				tbOutput.AddCell(oCell)

				oCell = New Cell()
				oCell.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , , ), pdfFont))
				oCell.Border = 0 + 8
				oCell.HorizontalAlignment = 2
				tbOutput.AddCell(oCell)


				nRigheArticoli = nRigheArticoli + 1

				'AGGIUNTA RIGA OMAGGIO
			ElseIf Not sArticoloBase.Contains("#") Then

				'Se prezzo < 0
				'Stampa articolo se prezzo è neg es:'SCONTO'
				If sPrezzo < 0 Then
					oCell = New Cell()
					oCell.AddElement(New Paragraph(sArticoloBase.ToUpper, pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 0
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(sUm, pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 1
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(nQuantita, pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 1
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(nIva & "%", pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 1
					tbOutput.AddCell(oCell)


					oCell = New Cell()
					oCell.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , , ), pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 2
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , , ), pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 2
					tbOutput.AddCell(oCell)
					nRigheArticoli = nRigheArticoli + 1

				Else
					'stampa riga testo
					oCell = New Cell()
					' Zero-priced rows whose description has no "#" print as an indented italic
					' text line with the quantity but blank IVA, price and amount; zero-priced
					' rows containing "#" are dropped entirely and do not count toward
					' nRigheArticoli.
					oCell.AddElement(New Paragraph("   " & sArticoloBase.ToUpper, pdfFontCorsivo))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 0
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(sUm, pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 1
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph(nQuantita, pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 2
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph("", pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 1
					tbOutput.AddCell(oCell)


					oCell = New Cell()
					oCell.AddElement(New Paragraph("", pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 2
					tbOutput.AddCell(oCell)

					oCell = New Cell()
					oCell.AddElement(New Paragraph("", pdfFont))
					oCell.Border = 0 + 8
					oCell.HorizontalAlignment = 2
					tbOutput.AddCell(oCell)
					nRigheArticoli = nRigheArticoli + 1

				End If

			End If

		Next

		'AGGIUNTA RIGA SCONTO
		Dim nTotaleSconto As Decimal
		nTotaleSconto = 0
		If nTotaleSconto > 0 Then
			oCell = New Cell()
			oCell.AddElement(New Paragraph("SCONTO", pdfFontBold))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph("", pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph("1", pdfFontBold))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 2
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph("", pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(- Math.Abs(nTotaleSconto), pdfFontBold))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 2
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(- Math.Abs(nTotaleSconto), pdfFontBold))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 2
			tbOutput.AddCell(oCell)
		End If

		' Pads the article table with blank six-cell rows up to 22 rows in total, e.g. 5 printed
		' rows add 17 filler rows; with 22 or more rows the loop does not run and the table just
		' grows.
		Dim i As Integer = 0
		For i = 1 To 22 - nRigheArticoli
			oCell = New Cell()
			' Each filler cell holds a line break so the empty row keeps a line's height and
			' continues the vertical column lines.
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(vbCrLf, pdfFont))
			oCell.Border = 0 + 8
			oCell.HorizontalAlignment = 0
			tbOutput.AddCell(oCell)

		Next


		doc.Add(tbOutput)


		'''''tabella iva
		tbOutput = New Table(4)
		' IVA summary with four columns: rate, taxable amount, tax and a wider due-dates column.
		tbOutput.Widths = New Single() {18.4, 18.3, 18.3, 45}
		tbOutput.Width = 100
		tbOutput.Offset = 0
		tbOutput.Cellpadding = 2
		tbOutput.Alignment = Element.ALIGN_LEFT
		tbOutput.BorderColor = colBordoTab
		tbOutput.BorderWidth = 0.3


		tbOutput.DefaultCellBorderColor = colBordoTab
		tbOutput.DefaultCellBorderWidth = 0.3

		oCell = New Cell()
		oCell.AddElement(New Paragraph("RIEPILOGO IVA", pdfFont))
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("IMPONIBILE", pdfFont))
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("IMPOSTA", pdfFont))
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)


		oCell = New Cell()
		oCell.AddElement(New Paragraph("SCADENZE", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)


		Dim dt_iva As DataTable
		Dim nTot_imponibile As Decimal = 0
		Dim nTot_iva As Decimal = 0
		Dim n_iva As Integer = 0


		' Each returned row supplies aliquota, imponibile and iva for one rate; one table row is
		' printed per rate and the last two values are summed for the totals table.
		dt_iva = getDataTableIva(oTableArticoli, nTotaleSconto, True, 0)
		For Each dri As DataRow In dt_iva.Rows
			n_iva += 1

			oCell = New Cell()
			oCell.AddElement(New Paragraph("     Aliquota " & dri!aliquota & " %", pdfFont))
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(FormatCurrency(dri!imponibile, 2, , , ), pdfFont))
			oCell.HorizontalAlignment = 2
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			oCell.AddElement(New Paragraph(FormatCurrency(dri!iva, 2, , , ), pdfFont))
			oCell.HorizontalAlignment = 2
			tbOutput.AddCell(oCell)

			oCell = New Cell()
			' Due-dates column is left blank for every rate.
			oCell.AddElement(New Paragraph(String.Empty, pdfFont))
			tbOutput.AddCell(oCell)

			' The DataRow values are Object, so these sums rely on late-bound conversion to
			' Decimal.
			nTot_imponibile = nTot_imponibile + dri!imponibile
			nTot_iva = nTot_iva + dri!iva


		Next

		doc.Add(tbOutput)

		''''tabella totale preventivo 
		tbOutput = New Table(3)
		' Totals layout: a 55% signature column on the left and a 30/15 label/value pair on the
		' right; the header row is the signature label plus "TOTALE PREVENTIVO" spanning both
		' right-hand columns.
		tbOutput.Widths = New Single() {55, 30, 15}
		tbOutput.Width = 100
		tbOutput.Offset = 0
		tbOutput.Cellpadding = 2
		tbOutput.BorderColor = colBordoTab
		tbOutput.BorderWidth = 0.3


		tbOutput.DefaultCellBorderColor = colBordoTab
		tbOutput.DefaultCellBorderWidth = 0.3


		oCell = New Cell()
		oCell.AddElement(New Paragraph("DATA E FIRMA PER ACCETTAZIONE", pdfFont))
		oCell.HorizontalAlignment = 1
		oCell.BackgroundColor = colSfondoTab
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.Colspan = 2
		oCell.AddElement(New Paragraph("TOTALE PREVENTIVO", pdfFont))
		oCell.BackgroundColor = colSfondoTab

		tbOutput.AddCell(oCell)

		oCell = New Cell()
		' Spans the three total rows below, leaving an empty box in the left column for date and
		' signature while the label/value pairs fill the other two columns.
		oCell.Rowspan = 3
		oCell.AddElement(New Paragraph(String.Empty, pdfFont))
		tbOutput.AddCell(oCell)


		oCell = New Cell()
		oCell.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
		' Border = 2 is iText's BOTTOM flag, so only a line under each of the first two total rows
		' is drawn.
		oCell.Border = 0 + 2
		oCell.HorizontalAlignment = 0
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph(FormatCurrency(nTot_imponibile, 2, , , ), pdfFont))
		oCell.Border = 0 + 2
		oCell.HorizontalAlignment = 2
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
		oCell.Border = 0 + 2
		oCell.HorizontalAlignment = 0
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		oCell.AddElement(New Paragraph(FormatCurrency(nTot_iva, 2, , , ), pdfFont))
		oCell.Border = 0 + 2
		oCell.HorizontalAlignment = 2
		tbOutput.AddCell(oCell)


		oCell = New Cell()
		oCell.AddElement(New Paragraph("     TOTALE DA PAGARE", pdfFont))
		' Border = 1 is iText's TOP flag, drawing a line above the amount due.
		oCell.Border = 0 + 1
		oCell.HorizontalAlignment = 0
		tbOutput.AddCell(oCell)

		oCell = New Cell()
		' Amount due is the caller's nTotalePreventivo as passed, not nTot_imponibile plus
		' nTot_iva computed above.
		oCell.AddElement(New Paragraph(FormatCurrency(nTotalePreventivo, 2, , , ), pdfFontTotale))
		oCell.Border = 0 + 1
		oCell.HorizontalAlignment = 2
		tbOutput.AddCell(oCell)

		doc.Add(tbOutput)

		' Closing the document writes the remaining PDF content through the writer; the file
		' stream is closed after that.
		doc.Close()
		fsPdf.Close()

		If bolOpenPDF Then

			' Launches the saved PDF with the Open verb so the program associated with the file
			' shows it.
			prc.StartInfo.FileName = strpath

			prc.StartInfo.Verb = "OPEN"
			prc.Start()

		End If
		prc.Dispose()

		' The path is returned whether or not the file was opened, so callers can reuse the saved
		' PDF.
		Return strpath
	End Function

#End Region

End Module
