' Renders one sales document stored in the Documenti table (invoice, credit or debit note,
' receipt, order and other types) as an A4 PDF with iTextSharp, writes it to the temp folder or a
' given folder, and can open it in the default viewer. StampaFatturaVenditaPDF reads the document
' row, its item rows joined to Articoli, and the business row from Attività. It then adds four
' tables in a fixed order: document conditions, an item grid padded to a fixed height, a VAT
' summary with the payment method, and notes with totals. The VAT rate printed on each item row
' and the VAT summary follow the same business-name and billing-type rules, so a change to one
' must be mirrored in the other. Because of On Error Resume Next, a failing statement is skipped
' and the PDF is built from whatever succeeded.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Imports RalnoRex.NfmSchede.Scheda
Imports System.IO

Imports System.Runtime.InteropServices
Imports System.Security.Cryptography


Partial Module mdlPrint

    ''' <summary>
    ''' Builds the PDF for the document with id_sys = nIdFattura and returns its full path, or an
    ''' empty string when no such document exists or its file can't be written. sPath is used as a
    ''' plain prefix, so it must end with a folder separator. bolODL switches the file prefix to
    ''' "odl_" and the total label to "TOTALE ORDINE".
    ''' </summary>
    Public Function StampaFatturaVenditaPDF(ByVal nIdFattura As Long, Optional ByVal sPath As String = "", Optional ByVal bolOpenPDF As Boolean = True, Optional ByVal bolODL As Boolean = False) As String
        Dim sNomeFile As String = String.Empty
        Dim sIntestatario As String = String.Empty
        Dim sNumeroFattura As String = String.Empty
        Dim bolSplitPayment As Boolean = False

        ' From here on, a runtime error skips only the failing statement and execution continues.
        ' A bad field, a missing row or an unwritable file therefore leaves variables at their
        ' defaults instead of ending the method, and the explicit empty-string returns below cover
        ' the failures that must stop it.
        On Error Resume Next

        ' The id is concatenated into the SQL as a number. Only the first returned row is used as
        ' the document header everywhere below.
        Dim dtb As DataTable = getDataTable("SELECT Documenti.* FROM Documenti WHERE Documenti.id_sys=" & nIdFattura, "Table", Nothing, True)
        ' With no matching document, the user is warned and no file is created, so callers must
        ' treat an empty string as "nothing printed".
        If dtb.Rows.Count = 0 Then
            MsgBox("Attenzione, la fattura da stampare non esiste!", MsgBoxStyle.Exclamation)
            Return String.Empty
        End If

        ' Dots are stripped from the business name because it becomes part of the file name. For
        ' example, "A.B. Srl" becomes "AB Srl" and then "ab srl" after ToLower below.
        sIntestatario = getIntestatarioAttivita()
        sIntestatario = sIntestatario.Replace(".", "")

        ' The document number is zero-padded to five digits for the file name, so 42 becomes
        ' "00042". Numbers of six or more digits are kept whole.
        sNumeroFattura = Format(CInt(dtb.Rows(0)("numero").ToString), "00000")


        ' Split payment is read once from the header and only adds the legal note row after the
        ' items.
        bolSplitPayment = CBool(dtb.Rows(0)("SplitPayment").ToString)
        ' The file name is "fve_<business>_<year of data>_<number>.pdf", for example "fve_ab
        ' srl_<year>_00042.pdf". Rebuilding the same document therefore overwrites the same file.
        If sPath = String.Empty Then
            sNomeFile = m_Local_Dir_Temp & "fve_" & sIntestatario.ToLower & "_" & Year(CDate(dtb.Rows(0)("data").ToString)) & "_" & sNumeroFattura & ".pdf"
        Else
            sNomeFile = sPath & "fve_" & sIntestatario.ToLower & "_" & Year(CDate(dtb.Rows(0)("data").ToString)) & "_" & sNumeroFattura & ".pdf"
        End If

        ' Orders reuse the whole layout and differ only in this prefix and in the total label at
        ' the bottom.
        If bolODL Then
            sNomeFile = sNomeFile.Replace("fve_", "odl_")
        End If

        ' The process is created up front but is started only when bolOpenPDF is set. It is
        ' disposed at the end in both cases.
        Dim proc As New Process
        ' A4 page with margins of 20 points left and right and 10 points top and bottom. The
        ' tables below use Width = 100, so they span the area between these margins.
        Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 10, 10)
        Dim fsPdf As New FileStream(sNomeFile, FileMode.Create)
        ' A file that can't be written, e.g. still open in a viewer, is no PDF to return or open.
        If fsPdf Is Nothing Then Return String.Empty
        ' Binding the writer to doc sends everything later added to doc into fsPdf. This must
        ' happen before doc.Open.
        PdfWriter.GetInstance(doc, fsPdf)

        Dim par As New Paragraph()
        Dim tab As Table


        Dim cel As New Cell()
        ' nRighe counts the grid rows actually printed, so the blank-row padding after the item
        ' loop can keep the grid at a fixed height.
        Dim nRighe As Integer = 0
        Dim sTestoCella As String = String.Empty

        ' Passed to the header routine. It stays True for the whole call.
        Dim bolPrimaStampa As Boolean = True

        Dim sPrezzo As String = String.Empty
        Dim sImporto As String = String.Empty
        Dim nQta As Decimal = 0
        Dim sDescrizione As String = String.Empty
        Dim sUni As String = String.Empty
        Dim nIva As Integer = 0
        Dim sTIpoDocumentoPerStampa As String = String.Empty

        ' The LEFT JOIN keeps item rows whose article is missing; their Aliquota and UM then read
        ' as empty strings through ToString. Ordering by Id_sys prints lines in the order they
        ' were stored.
        Dim dtbArt As DataTable = getDataTable("SELECT Documenti_Item.*, Articoli.Iva AS Aliquota, Articoli.UM  FROM Documenti_Item LEFT JOIN Articoli ON Documenti_Item.id_art = Articoli.Id_sys WHERE Documenti_Item.id_rif=" & nIdFattura & " ORDER BY Documenti_Item.Id_sys", "Table", Nothing, True)


        Dim sNonValida As String = "  *** NON VALIDA AI FINI FISCALE SEGUE FATTURA ELETTRONICA ***  "
        ' The footer text is set before doc.Open so it applies from the first page. The False
        ' argument means no page number is appended.
        Dim HeaderFooter As New iTextSharp.text.HeaderFooter(New Phrase(sNonValida, pdfFontPiePagina), False)
        HeaderFooter.Alignment = Element.ALIGN_CENTER
        HeaderFooter.BorderWidth = 0
        doc.Footer = HeaderFooter

        'Scrivo l'intestazione
        doc.Open()
        ' The header is written right after doc.Open, because iTextSharp accepts content only on
        ' an open document. The customer id comes from the document's id_cli.
        StampaIntestazionePdf(doc, CLng(dtb.Rows(0)("id_cli").ToString), bolPrimaStampa)

        ' Only the first row of Attività is read, for the bank and IBAN cells of the conditions
        ' table.
        Dim dtbAtt As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        'Tabella con le condizioni
        tab = New Table(5)
        ' The widths are relative weights (18:12:12:25:25). The five header cells added next and
        ' the five value cells after them fill exactly one row each, in this order.
        tab.Widths = New Single() {18, 12, 12, 25, 25}
        tab.Alignment = Element.ALIGN_RIGHT
        tab.Cellpadding = 1
        tab.Width = 100
        tab.Border = 0

        ' The cells inherit these defaults: a thin 0.3 border in the shared table border colour.
        tab.DefaultCellBorderColor = colBordoTab
        tab.DefaultCellBorderWidth = 0.3

        'Condizioni
        cel = New Cell()
        ' The header labels must stay in the same order as the value cells added after the
        ' document-type mapping.
        cel.AddElement(New Paragraph("Tipo Documento", pdfFont))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("N° Documento", pdfFont))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Data Documento", pdfFont))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Banca d'appoggio:", pdfFont))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)


        cel = New Cell()
        cel.AddElement(New Paragraph("IBAN", pdfFont))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        'CONTENUTO CONDIZIONI
        If dtb.Rows(0)("TipoDocumento").ToString = "FAT" Then
            ' The stored type code is mapped to a printed label. A code that matches none of the
            ' seven cases leaves the label empty unless RiferimentoAmministrazione supplies one.
            sTIpoDocumentoPerStampa = "FATTURA DI VENDITA"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "NCV" Then
            sTIpoDocumentoPerStampa = "NOTA DI CREDITO"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "NDV" Then
            sTIpoDocumentoPerStampa = "NOTA DI DEBITO"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "SCO" Then
            sTIpoDocumentoPerStampa = "SCONTRINO FISCALE"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "TIC" Then
            sTIpoDocumentoPerStampa = "TRAINING"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "SOS" Then
            sTIpoDocumentoPerStampa = "SOSPESO"
        End If
        If dtb.Rows(0)("TipoDocumento").ToString = "ODL" Then
            sTIpoDocumentoPerStampa = "ORDINE CLIENTE"
        End If

        ' A reference containing "TD" replaces the label entirely, in upper case. Any other
        ' non-empty reference is appended in brackets, so "FAT" with reference "X1" prints
        ' "FATTURA DI VENDITA (X1)".
        If dtb.Rows(0)("RiferimentoAmministrazione").ToString <> String.Empty Then
            If dtb.Rows(0)("RiferimentoAmministrazione").ToString.Contains("TD") Then
                sTIpoDocumentoPerStampa = dtb.Rows(0)("RiferimentoAmministrazione").ToString.ToUpper
            Else
                sTIpoDocumentoPerStampa = sTIpoDocumentoPerStampa & " (" & dtb.Rows(0)("RiferimentoAmministrazione").ToString & ")"
            End If

        End If
        cel = New Cell()
        cel.AddElement(New Paragraph(sTIpoDocumentoPerStampa.ToUpper, pdfFontBold))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        tab.AddCell(cel)

        cel = New Cell()
        ' The number and the Registro text are joined with no separator. For example, 42 and "/A"
        ' print as "42/A", and an empty register prints just the number.
        cel.AddElement(New Paragraph(dtb.Rows(0)("Numero").ToString & dtb.Rows(0)("Registro").ToString, pdfFontBold))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        tab.AddCell(cel)

        cel = New Cell()
        ' The date is printed in the system's short date format, so the same document can look
        ' different on machines with different regional settings.
        cel.AddElement(New Paragraph(FormatDateTime(CDate(dtb.Rows(0)("Data").ToString), DateFormat.ShortDate), pdfFontBold))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        tab.AddCell(cel)

        cel = New Cell()
        ' Bank and IBAN are taken from the business record, not from the document, so every
        ' document shows the current values.
        cel.AddElement(New Paragraph(dtbAtt.Rows(0)("Banca").ToString.ToUpper, pdfFontBold))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph(dtbAtt.Rows(0)("Iban").ToString.ToUpper, pdfFontBold))
        cel.HorizontalAlignment = Element.ALIGN_CENTER
        tab.AddCell(cel)


        doc.Add(tab)

        'Spazio prima della griglia
        doc.Add(New Paragraph("", pdfFont))
        ' Two empty paragraphs add vertical space between the conditions table and the item grid.
        doc.Add(New Paragraph("", pdfFont))


        ' The item grid has six columns: quantity, description, unit, VAT, unit price and amount.
        ' Every printed row must add exactly six cells, or the following cells shift into the
        ' wrong columns.
        tab = New Table(6)
        tab.Cellpadding = 1
        tab.Cellspacing = 1
        ' Relative widths give the description 60 of 106 parts, which leaves the number columns
        ' narrow.
        tab.Widths = New Single() {8, 60, 5, 5, 14, 14}
        tab.Width = 100
        tab.BorderColor = colBordoTab
        tab.BorderWidth = 0.3
        tab.DefaultCellBorderColor = colBordoTab
        tab.DefaultCellBorderWidth = 0.3
        ' TableFitsPage asks iTextSharp to keep the grid on one page when it fits.
        ' AutoFillEmptyCells completes a short last row with empty cells.
        tab.TableFitsPage = True
        tab.AutoFillEmptyCells = True


        ' This header row is not counted in nRighe, so the padding target below counts only body
        ' rows.
        cel = New Cell()
        cel.AddElement(New Paragraph("Quantità", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Descrizione", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Um", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Iva", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Prezzo Unitario", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Importo", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)


        ' Never changed by the loop. It is reset to zero before it is passed to the VAT summary
        ' routines.
        Dim nImportoScontoStornoVoce As Decimal
        Dim i As Integer

        ' Each item row goes through three steps: resolve its VAT rate, resolve its quantity, and
        ' format its price and amount. Only then is it decided whether and how the row is printed.
        For Each dtr As DataRow In dtbArt.Rows
            ' The first row with an empty id_art ends the whole loop, so no item stored after it
            ' is printed. Those items can still reach the VAT summary, which receives the full
            ' dtbArt.
            If dtr("id_art").ToString = String.Empty Then Exit For

            sDescrizione = FormatArticolo(dtr("articolo").ToString, 300, False, True, False)
            ' The unit comes from the joined article. It is empty for rows whose article is
            ' missing.
            sUni = dtr("Um").ToString.ToUpper


            ' The rate starts from the article's rate, and a rate stored on the row overrides it.
            ' When both are zero, nIva stays 0 for the rules below.
            nIva = 0
            If Val(dtr("id_art").ToString) > 0 Then
                nIva = CInt(Val(dtr("Aliquota").ToString))
            End If
            If Val(dtr("iva").ToString) > 0 Then
                nIva = CInt(Val(dtr("iva").ToString))
            End If

            ' When the business name contains either tested word and the document has its own
            ' Aliquota above zero, the row's stored iva is used as it is, even when it is zero.
            ' Otherwise a row with id_art below 1 and no rate found above defaults to 10%.
            ' getDataTableIvaFatturaManuale and getDataTableIva below are chosen by the same test.
            If InStr(m_Attivita_Nome.ToUpper, "DALRADEX") > 0 Or InStr(m_Attivita_Nome.ToUpper, "ESCA") > 0 Then
                If Val(dtb.Rows(0)("Aliquota").ToString) > 0 Then
                    nIva = CInt(Val(dtr("iva").ToString))
                Else
                    If CDbl(dtr("id_art").ToString) < 1 And nIva = 0 Then nIva = 10
                End If
            Else
                ' For all other businesses, only rows with id_art below 1 and no rate get the 10%
                ' default. Rows with an article keep the article rate or the row rate.
                If CDbl(dtr("id_art").ToString) < 1 And nIva = 0 Then nIva = 10
            End If

            ' An empty quantity prints and multiplies as 1.
            If dtr("quantita").ToString <> String.Empty Then
                nQta = CDec(dtr("quantita").ToString)
            Else
                nQta = 1
            End If
            ' A stored quantity of zero is also treated as 1, so a zero-quantity row still shows
            ' its full unit price as its amount.
            If nQta = 0 Then nQta = 1

            'TUTTE FATTURE CON IVA COMPRESA
            If dtb.Rows(0)("TipoFatturazione").ToString = "2" Then
                ' The billing type overrides every rate resolved above. Types 2, 3 and 5 print 0%
                ' and type 4 prints 22%. Any other type keeps the row's resolved rate, and these
                ' forced rates also feed ScorporaIva below.
                nIva = 0
            End If
            If dtb.Rows(0)("TipoFatturazione").ToString = "3" Then
                nIva = 0
            End If
            If dtb.Rows(0)("TipoFatturazione").ToString = "4" Then
                nIva = 22
            End If
            If dtb.Rows(0)("TipoFatturazione").ToString = "5" Then
                nIva = 0
            End If

            ' When the document's IvaArticoli flag is False, the stored price is passed to
            ' ScorporaIva with the resolved rate and 5. The amount is then recomputed as quantity
            ' × that price and formatted to five decimals, for example 3 × 10 = 30.00000. The
            ' stored importo is not used in that case.
            If dtb.Rows(0)("IvaArticoli") = False Then
                sPrezzo = FormatNumber(ScorporaIva(CDec(dtr("prezzo").ToString), nIva, 5), , TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                ' sPrezzo is a formatted string, so CDbl parses it back under the current culture.
                ' The grouping and decimal separators produced by FormatNumber must match the ones
                ' CDbl expects.
                sImporto = FormatNumber(CDbl(nQta) * CDbl(sPrezzo), 5, , TriState.UseDefault, TriState.UseDefault)
            Else
                ' When prices include VAT, the stored price and stored importo are printed as they
                ' are, formatted to two decimals.
                If m_Attivita_Piva = "07497571211" Then
                    sPrezzo = FormatNumber(dtr("prezzo").ToString, 2, , TriState.UseDefault, TriState.UseDefault)
                    sImporto = FormatNumber(dtr("importo").ToString, 2, , TriState.UseDefault, TriState.UseDefault)
                Else
                    sPrezzo = FormatNumber(dtr("prezzo").ToString, 2, , TriState.UseDefault, TriState.UseDefault)
                    sImporto = FormatNumber(dtr("importo").ToString, 2, , TriState.UseDefault, TriState.UseDefault)
                End If

            End If

            ' Variante is compared as text, so only a stored Boolean False reads as "False". Any
            ' other value, including an empty field, goes to the variant branch.
            If dtr("Variante").ToString = "False" Then

                ' A normal row with a price other than zero is printed in full. A row described
                ' exactly as COPERTO or COPERTI is printed even at zero price.
                If CDbl(sPrezzo) <> 0 Or sDescrizione.ToUpper = "COPERTO" Or sDescrizione.ToUpper = "COPERTI" Then

                    cel = New Cell()
                    cel.AddElement(New Paragraph(CStr(nQta), pdfFont))
                    ' In iTextSharp, border value 8 is the right border only, so each cell draws
                    ' just a vertical column separator and the body rows have no horizontal lines.
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_CENTER
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(sDescrizione.ToUpper, pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_LEFT
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(sUni, pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_CENTER
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(nIva & "%", pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_CENTER
                    tab.AddCell(cel)

                    If m_Attivita_Piva = "07497571211" Then
                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)
                    Else
                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)
                    End If
                    ' Only rows that actually add six cells increase nRighe. Rows that are skipped
                    ' leave no gap in the grid.
                    nRighe += 1

                Else
                    ' A zero-price description containing "#" is printed as a text-only line.
                    ' Every "#" is removed, and only the description and unit are shown. A
                    ' zero-price row without "#" prints nothing.
                    If sDescrizione.Contains("#") Then
                        sDescrizione = Replace(sDescrizione, "#", "")

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_CENTER
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(sDescrizione.Trim.ToUpper, pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_LEFT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(sUni, pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_CENTER
                        tab.AddCell(cel)


                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_CENTER
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        ' Text-only lines take up grid height, so they count toward the 22-row
                        ' target just like priced rows.
                        nRighe += 1

                    Else
                        If CDbl(sPrezzo) < 0 Then

                            cel = New Cell()
                            cel.AddElement(New Paragraph(CStr(nQta), pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_CENTER
                            tab.AddCell(cel)

                            cel = New Cell()
                            cel.AddElement(New Paragraph(sDescrizione.ToUpper, pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_LEFT
                            tab.AddCell(cel)

                            cel = New Cell()
                            cel.AddElement(New Paragraph(sUni, pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_LEFT
                            tab.AddCell(cel)

                            cel = New Cell()
                            cel.AddElement(New Paragraph(nIva & "%", pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_CENTER
                            tab.AddCell(cel)

                            cel = New Cell()
                            cel.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_RIGHT
                            tab.AddCell(cel)

                            cel = New Cell()
                            cel.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                            cel.Border = 8
                            cel.HorizontalAlignment = Element.ALIGN_RIGHT
                            tab.AddCell(cel)
                            nRighe += 1
                        End If
                    End If
                End If

            Else 'Variante
                ' Variant rows follow the same rules as normal rows, except that the COPERTO
                ' exception does not apply. A zero-price variant appears only as a "#" text line.
                If CDbl(sPrezzo) <> 0 Then
                    cel = New Cell()
                    cel.AddElement(New Paragraph(CStr(nQta), pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_CENTER
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(sDescrizione.ToUpper, pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_LEFT
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(sUni, pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_LEFT
                    tab.AddCell(cel)

                    cel = New Cell()
                    cel.AddElement(New Paragraph(nIva & "%", pdfFont))
                    cel.Border = 8
                    cel.HorizontalAlignment = Element.ALIGN_CENTER
                    tab.AddCell(cel)

                    ' For the single tax number tested, variant prices and amounts are shown with
                    ' five decimals instead of two.
                    If m_Attivita_Piva = "07497571211" Then
                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sPrezzo, 5, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sImporto, 5, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)
                    Else
                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sPrezzo, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(FormatCurrency(sImporto, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)
                    End If
                    nRighe += 1
                Else
                    If sDescrizione.Contains("#") Then
                        sDescrizione = Replace(sDescrizione, "#", "")

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_CENTER
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(sDescrizione.Trim.ToUpper, pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_LEFT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph(sUni, pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_LEFT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_CENTER
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        cel = New Cell()
                        cel.AddElement(New Paragraph("", pdfFont))
                        cel.Border = 8
                        cel.HorizontalAlignment = Element.ALIGN_RIGHT
                        tab.AddCell(cel)

                        nRighe += 1
                    End If

                End If

            End If

        Next
        ' The VAT summary routines receive a discount amount of zero.
        nImportoScontoStornoVoce = 0
        ' The split-payment legal note is added as one extra grid row, with the text in the
        ' description column and five empty cells to keep six per row.
        If bolSplitPayment = True Then
            cel = New Cell()
            cel.AddElement(New Paragraph("", pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine & "OPERAZIONE ASSOGGETTATA A SPLIT PAYMENT CON IVA NON INCASSATA AI SENSI DELL'ART.17 TER DEL DPR 633/1972", pdfFontBold))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("", pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("", pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("", pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("", pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            ' The note counts as three rows because its text starts with a line break and wraps
            ' over more than one line. This keeps the padded grid at about the same height.
            nRighe += 3
        End If

        ' Blank rows bring the grid up to 22 body rows. For example, 5 printed items plus the
        ' split-payment note give nRighe = 8, so 14 blank rows are added. When nRighe is 22 or
        ' more, the loop does not run and the grid simply grows.
        For i = 1 To 22 - nRighe

            cel = New Cell()
            ' Each blank cell holds a line break, so the blank row has the same height as a
            ' one-line item row.
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(vbNewLine, pdfFont))
            cel.Border = 8
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

        Next


        ' The grid is added only after the loop and the padding, because cells added to tab after
        ' doc.Add would not be rendered.
        doc.Add(tab)

        tab = New Table(4)
        ' Four columns: rate label, taxable amount, tax, and a wide payment-method column. The
        ' relative widths add up to 100.
        tab.Widths = New Single() {18.4, 18.3, 18.3, 45}
        tab.Width = 100
        tab.Offset = 0
        tab.Cellpadding = 2
        tab.Alignment = Element.ALIGN_LEFT
        tab.BorderColor = colBordoTab
        tab.BorderWidth = 0.3
        tab.DefaultCellBorderColor = colBordoTab
        tab.DefaultCellBorderWidth = 0.3

        cel = New Cell()
        cel.AddElement(New Paragraph("Riepilogo Iva", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Imponibile", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Imposta", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        cel.AddElement(New Paragraph("Tipo Pagamento", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        ' The summary rows are summed into these totals for the IMPONIBILE and IMPOSTA IVA cells
        ' below.
        Dim nTotImponibile As Decimal = 0
        Dim nTotIva As Decimal = 0
        Dim nRigaIva As Integer = 0
        Dim dtbIva As New DataTable

        ' The same business-name and Aliquota test as in the item loop picks the summary routine.
        ' Only getDataTableIvaFatturaManuale also receives the document's Aliquota. Both routines
        ' get the billing type and the IvaArticoli flag, so the summary follows the same inputs as
        ' the printed rows.
        If InStr(m_Attivita_Nome.ToUpper, "DALRADEX") > 0 Or InStr(m_Attivita_Nome.ToUpper, "ESCA") > 0 Then
            If Val(dtb.Rows(0)("Aliquota").ToString) > 0 Then
                dtbIva = getDataTableIvaFatturaManuale(dtbArt, nImportoScontoStornoVoce, CBool(dtb.Rows(0)("IvaArticoli")), CInt(Val(dtb.Rows(0)("TipoFatturazione").ToString)), CInt(Val(dtb.Rows(0)("Aliquota").ToString)))
            Else
                dtbIva = getDataTableIva(dtbArt, nImportoScontoStornoVoce, CBool(dtb.Rows(0)("IvaArticoli")), CInt(Val(dtb.Rows(0)("TipoFatturazione").ToString)))
            End If
        Else
            dtbIva = getDataTableIva(dtbArt, nImportoScontoStornoVoce, CBool(dtb.Rows(0)("IvaArticoli")), CInt(Val(dtb.Rows(0)("TipoFatturazione").ToString)))
        End If


        ' Each returned row is read through its aliquota, imponibile and iva columns, and produces
        ' one four-cell row of the summary table.
        For Each dtr As DataRow In dtbIva.Rows
            nRigaIva = nRigaIva + 1

            cel = New Cell()
            cel.AddElement(New Paragraph("     Aliquota " & dtr("aliquota") & " %", pdfFont))
            tab.AddCell(cel)

            If m_Attivita_Piva = "07497571211" Then
                cel = New Cell()
                cel.AddElement(New Paragraph(FormatCurrency(dtr("imponibile"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                cel.HorizontalAlignment = Element.ALIGN_RIGHT
                tab.AddCell(cel)

                cel = New Cell()
                cel.AddElement(New Paragraph(FormatCurrency(dtr("iva"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                cel.HorizontalAlignment = Element.ALIGN_RIGHT
                tab.AddCell(cel)
            Else
                cel = New Cell()
                cel.AddElement(New Paragraph(FormatCurrency(dtr("imponibile"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                cel.HorizontalAlignment = Element.ALIGN_RIGHT
                tab.AddCell(cel)

                cel = New Cell()
                cel.AddElement(New Paragraph(FormatCurrency(dtr("iva"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
                cel.HorizontalAlignment = Element.ALIGN_RIGHT
                tab.AddCell(cel)
            End If
            ' The payment method is printed only next to the first rate. Later rates get an empty
            ' fourth cell so each row still has four cells.
            If nRigaIva = 1 Then
                ' Payment terms entered specifically for this document take priority. Without
                ' them, the document's TipoPagamento code is resolved through getPagamento.
                Dim sPagamPersonalizzati As String = mdlGenerale.getPagamentiPersonalizzati(nIdFattura)
                If sPagamPersonalizzati = String.Empty Then
                    sPagamPersonalizzati = mdlGenerale.getPagamento(CStr(Val(dtb.Rows(0)("TipoPagamento").ToString)), True)
                End If
                ' Any payment text containing "BONIFICO" is shortened to "BONIFICO BANCARIO",
                ' which drops any extra detail such as due dates from that text.
                If InStr(sPagamPersonalizzati, "BONIFICO") > 0 Then sPagamPersonalizzati = "BONIFICO BANCARIO"

                cel = New Cell()
                cel.AddElement(New Paragraph(sPagamPersonalizzati.ToUpper, pdfFontBold))
                tab.AddCell(cel)
            Else
                cel = New Cell()
                cel.AddElement(New Paragraph(String.Empty, pdfFontBold))
                tab.AddCell(cel)
            End If

            ' The fields are added as Object values through late binding. A DBNull in either
            ' column would make this statement fail, and the error is skipped under On Error
            ' Resume Next.
            nTotImponibile = nTotImponibile + dtr("imponibile")
            nTotIva = nTotIva + dtr("iva")
        Next

        ' If dtbIva has no rows, only the header row of the summary table is printed, and both
        ' totals stay at zero.
        doc.Add(tab)

        'Stampo la tabella con le note
        tab = New Table(3)
        ' The notes and totals table has three columns. The notes cell takes the wide first
        ' column, and each total takes a label cell plus an amount cell.
        tab.Widths = New Single() {55, 30, 15}
        tab.Width = 100
        tab.Offset = 0
        tab.Cellpadding = 2

        tab.BorderColor = colBordoTab
        tab.BorderWidth = 0.3

        tab.DefaultCellBorderColor = colBordoTab
        tab.DefaultCellBorderWidth = 0.3

        cel = New Cell()
        cel.AddElement(New Paragraph(" Annotazioni", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        ' The header spans the label and amount columns, so the two header cells fill exactly
        ' three columns.
        cel.Colspan = 2
        cel.AddElement(New Paragraph("TOTALI DOCUMENTO", pdfFont))
        cel.BackgroundColor = colSfondoTab
        tab.AddCell(cel)

        cel = New Cell()
        ' The notes cell spans the three total rows below it. Each of those rows then needs only
        ' its two label and amount cells.
        cel.Rowspan = 3
        cel.AddElement(New Paragraph(CStr(dtb.Rows(0)("note")), pdfFont))
        tab.AddCell(cel)

        ' Both branches build the same three total rows: taxable amount, tax, and the document
        ' total.
        If m_Attivita_Piva = "07497571211" Then
            cel = New Cell()
            cel.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
            ' Border value 2 is the bottom border in iTextSharp, which draws a line under the
            ' taxable and tax rows.
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(FormatCurrency(nTotImponibile, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(FormatCurrency(nTotIva, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            ' The total label depends on bolODL, not on the document's TipoDocumento.
            If bolODL Then
                cel = New Cell()
                cel.AddElement(New Paragraph("     TOTALE ORDINE", pdfFont))
                cel.Border = 1
                cel.HorizontalAlignment = Element.ALIGN_LEFT
                tab.AddCell(cel)
            Else
                cel = New Cell()
                cel.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
                cel.Border = 1
                cel.HorizontalAlignment = Element.ALIGN_LEFT
                tab.AddCell(cel)
            End If


            ' The printed total is the document's stored totale, not nTotImponibile + nTotIva. The
            ' two may differ when rounding or the summary rules disagree with the stored value.
            cel = New Cell()
            'Stampo il totale della fattura
            cel.AddElement(New Paragraph(FormatCurrency(dtb.Rows(0)("totale"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFontTotale))
            ' A top border sets the final total apart from the tax row above it.
            cel.Border = Cell.TOP_BORDER
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)
        Else  'ALTRI CLIENTI
            cel = New Cell()
            cel.AddElement(New Paragraph("     IMPONIBILE", pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(FormatCurrency(nTotImponibile, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph("     IMPOSTA IVA", pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_LEFT
            tab.AddCell(cel)

            cel = New Cell()
            cel.AddElement(New Paragraph(FormatCurrency(nTotIva, 2, , TriState.UseDefault, TriState.UseDefault), pdfFont))
            cel.Border = 2
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)

            If bolODL Then
                cel = New Cell()
                cel.AddElement(New Paragraph("     TOTALE ORDINE", pdfFont))
                cel.Border = 1
                cel.HorizontalAlignment = Element.ALIGN_LEFT
                tab.AddCell(cel)
            Else
                cel = New Cell()
                cel.AddElement(New Paragraph("     TOTALE FATTURA", pdfFont))
                cel.Border = 1
                cel.HorizontalAlignment = Element.ALIGN_LEFT
                tab.AddCell(cel)
            End If

            cel = New Cell()
            'Stampo il totale della fattura
            cel.AddElement(New Paragraph(FormatCurrency(dtb.Rows(0)("totale"), 2, , TriState.UseDefault, TriState.UseDefault), pdfFontTotale))
            cel.Border = Cell.TOP_BORDER
            cel.HorizontalAlignment = Element.ALIGN_RIGHT
            tab.AddCell(cel)


        End If

        ' The last table is added before the document is closed, because content added after
        ' doc.Close is not written.
        doc.Add(tab)

        ' Closing the document finishes the PDF in fsPdf. The stream is closed afterwards, so the
        ' file is complete before a viewer tries to open it.
        doc.Close()
        fsPdf.Close()
        ' Starting the process with the PDF path and the OPEN verb lets the shell open the file
        ' with the default PDF application. A failure here is skipped and the path is still
        ' returned.
        If bolOpenPDF Then
            proc.StartInfo.FileName = sNomeFile
            proc.StartInfo.Verb = "OPEN"
            proc.Start()
        End If
        ' Disposing the Process object releases only its handle. It does not close a viewer that
        ' was started.
        proc.Dispose()

        ' The path is returned whether or not the file was opened, so callers can attach or move
        ' it.
        Return sNomeFile
    End Function
End Module
