Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.ServiceProcess
Imports System.IO
Imports System.Net.Mail
Imports System.Printing
Imports System.Web
Imports System.Security.Cryptography


Partial Module mdlGenerale

    'Cartella temporanea locale

    'funzione che genera un registro iva
    Public Function StampaContabRegistriIva(ByRef dGrid As System.Windows.Forms.DataGridView, _
                                sTitle As String, _
                                Optional sTitle2 As String = "", _
                                Optional ByVal sWidth As Single() = Nothing, _
                                Optional sAlignVertical As Boolean = False, _
                                Optional StampaPrimaColonna As Boolean = True, _
                                Optional bolOpenFile As Boolean = True, _
                                Optional nFontIncrement As Integer = 0, _
                                Optional ByVal bolDoubleHeight As Boolean = False, _
                                Optional ByVal bolWhiteCellColor As Boolean = False) As String



        ' The name is fixed, so each call overwrites the register produced by the previous one.
        Dim filename As String = m_Local_Dir_Temp & "ralverix_reg_iva.pdf"
        Dim MyProcess As New Process
        Dim riga As Integer = 0
        Dim indice_c As Integer = 0
        Dim NumColonne As Integer = 0
        Dim myDoc As Document

        'dichiaro i font che utilizzerò
        Dim fontTitle As Font = FontFactory.GetFont("Helvetica", 12, Font.BOLD)
        Dim fontTitle2 As Font = FontFactory.GetFont("Helvetica", 10, Font.BOLD)
        ' nFontIncrement raises only the body and totals sizes. For example, 2 gives 9pt cells and
        ' 11pt totals, while both titles keep 12pt and 10pt.
        Dim fontNormale As Font = FontFactory.GetFont("Helvetica", 7 + nFontIncrement, Font.NORMAL)
        Dim fontBold As Font = FontFactory.GetFont("Helvetica", 7 + nFontIncrement, Font.BOLD)
        Dim fontTotali As Font = FontFactory.GetFont("Helvetica", 9 + nFontIncrement, Font.BOLD)

        Dim Grigio As New BaseColor(200, 200, 200)
        Dim Bianco As New BaseColor(255, 255, 255)

        'aggiungiamo il giallo più bianco che piace sempre nelle gridview
        Dim Giallo As New BaseColor(230, 230, 230)

        ' With this in force, a failing statement is skipped and the next one runs. A missing
        ' column or a value that will not convert does not stop the printout; the affected cell or
        ' total is simply not written. Only a file that cannot be created, e.g. still open in a
        ' viewer, ends the print with an empty path.
        On Error Resume Next

        'cursore clessidra
        dGrid.Parent.Cursor = Cursors.WaitCursor

        'SE SCELTO ALLINEATO ORIZZONTALE
        If sAlignVertical Then
            'definiamo il doc come pdf
            myDoc = New Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        Else
            'definiamo il doc come pdf
            myDoc = New Document(PageSize.A4, 20, 20, 20, 20)
        End If

        'settiamo il writer
        Dim fsPdf As New FileStream(filename, FileMode.Create)
        If fsPdf Is Nothing Then
            dGrid.Parent.Cursor = Cursors.Default
            Return String.Empty
        End If
        PdfWriter.GetInstance(myDoc, fsPdf)
        'settiamo intestazione e pié di pagina

        'inseriamo qui la grafica e il suffisso.
        Dim HF As New HeaderFooter(New Phrase(vbNewLine & getIntestazioneStampePDF(True, True), fontTitle), False)
        HF.Alignment = Element.ALIGN_CENTER
        HF.BorderWidth = 0
        myDoc.Header = HF

        'pie di pagina
        Dim HF2 As New HeaderFooter(New Phrase(sTitle & " - Pagina N. ", fontNormale), True)
        HF2.Alignment = Element.ALIGN_CENTER
        HF2.BorderWidth = 0
        myDoc.Footer = HF2
        myDoc.Open()


        'aggiungiamo titolo
        myDoc.Add(New Paragraph(sTitle, fontTitle))
        myDoc.Add(New Paragraph(sTitle2, fontTitle2))

        'stabiliamo le dimensioni in colonne
        For indice_c = 0 To dGrid.ColumnCount - 1
            ' Only visible columns are counted, and every loop below adds exactly one cell per
            ' visible column. This keeps the header and each row the same width as the table.
            If dGrid.Columns(indice_c).Visible Then NumColonne = NumColonne + 1
        Next

        Dim myTable As New Table(NumColonne)
        myTable.TableFitsPage = True
        myTable.Cellpadding = 2
        myTable.Width = 100
        myTable.BorderColor = Bianco
        'setta qui, sennò mette anche il cell padding
        myTable.LastHeaderRow = 0

        'se lo sweith si è discostato da quello nullo
        If Not sWidth Is Nothing Then myTable.Widths = sWidth

        Dim cell As Cell


        'scorriamo le intestazioni controllando di banda
        For indice_c = 0 To dGrid.ColumnCount - 1
            'se la colonna è visibile
            If dGrid.Columns(indice_c).Visible Then
                'AGGIUNGIAMO L'HEADER
                cell = New Cell
                cell.AddElement(New Paragraph(dGrid.Columns(indice_c).HeaderText.ToUpper, fontBold))
                cell.BackgroundColor = Grigio
                cell.BorderColor = Bianco
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                'verifichiamo se è stata spuntata la visibiltà della prima colonna
                If StampaPrimaColonna = False And indice_c = 0 Then
                    ' The first header is replaced by an empty cell rather than dropped, so the
                    ' column count stays aligned with the data rows.
                    cell = New Cell
                End If
                myTable.AddCell(cell)
            End If
        Next

        'inseriamo le righe calcolando il totale di banda
        Dim Tipo_Allineamento As Integer = 0
        Dim bolBold As Boolean = False
        Dim bolRigaGialla As Boolean = False

        'creiamo una tabella
        Dim tbl As New DataTable
        tbl.Columns.Add("CodIva")
        tbl.Columns.Add("Imponibile")
        tbl.Columns.Add("Imposta")

        For riga = 0 To dGrid.RowCount - 1


            'ripeti intestazione
            myTable.LastHeaderRow = 0

            bolBold = False
            bolRigaGialla = False

            'formattazione in grassetto
            If dGrid.Rows(riga).DefaultCellStyle.Font IsNot Nothing Then
                bolBold = dGrid.Rows(riga).DefaultCellStyle.Font.Bold
            End If

            'se il rowdefault è uguale a null
            If dGrid.Rows(riga).DefaultCellStyle.BackColor.ToString <> "Color [Empty]" And bolWhiteCellColor = False Then
                bolRigaGialla = True
            End If

            'scorriamo tutte le colonne
            For indice_c = 0 To dGrid.ColumnCount - 1
                'se è visibile
                If dGrid.Columns(indice_c).Visible Then
                    Dim testo As String = String.Empty
                    Tipo_Allineamento = 0
                    testo = dGrid.Item(indice_c, riga).FormattedValue.ToString

                    ' Image cells format to a type name containing "Bitmap", so they print blank.
                    If testo.Contains("Bitmap") Then
                        testo = ""
                    End If

                    ' The values 0, 1 and 2 match iText's left, centre and right alignment
                    ' constants, and are used directly as HorizontalAlignment.
                    If dGrid.Columns(indice_c).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter Then
                        Tipo_Allineamento = 1
                    End If
                    If dGrid.Columns(indice_c).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight Then
                        Tipo_Allineamento = 2
                    End If
                    If testo = "True" Then
                        testo = "Si"
                    End If
                    If testo = "False" Then
                        testo = "No"
                    End If

                    'doppia riga
                    If bolDoubleHeight Then testo = testo & vbNewLine & vbNewLine

                    If bolBold Then
                        cell = New Cell
                        cell.AddElement(New Paragraph(testo, fontBold))
                        cell.HorizontalAlignment = Tipo_Allineamento
                    Else
                        cell = New Cell
                        cell.AddElement(New Paragraph(testo, fontNormale))
                        cell.HorizontalAlignment = Tipo_Allineamento
                    End If
                    cell.BorderColor = Bianco
                    If bolRigaGialla Then
                        cell.BackgroundColor = Giallo
                    End If
                    'qui doveva aggiungere la cella anche se visibile->falso, sennò non si vede la barra di separazione.
                    myTable.AddCell(cell)

                End If

            Next

            ' Empty cells are filled with an empty string so the ToString calls below do not fail.
            ' This writes back into the on-screen grid.
            If dGrid.Item("Imponibile", riga).Value Is Nothing Then
                dGrid.Item("Imponibile", riga).Value = String.Empty
            End If
            If dGrid.Item("CodIva", riga).Value Is Nothing Then
                dGrid.Item("CodIva", riga).Value = String.Empty
            End If
            If dGrid.Item("Imposta", riga).Value Is Nothing Then
                dGrid.Item("Imposta", riga).Value = String.Empty
            End If
            If dGrid.Item("Destinatario", riga).Value Is Nothing Then
                dGrid.Item("Destinatario", riga).Value = String.Empty
            End If


            'se non siamo sulla riga del totale accumuliamo i valori per codice iva
            If dGrid.Item("Destinatario", riga).Value.ToString.ToUpper.Contains("TOTALE REGISTRO") = False Then

                Dim sCodIva As String = String.Empty, dblImponibile As Decimal = 0, dblImposta As Decimal = 0

                ' Only rows with a numeric Imponibile are accumulated. Imposta is converted to
                ' Decimal without its own check.
                If IsNumeric(dGrid.Item("Imponibile", riga).Value) Then
                    If tbl.Rows.Count = 0 Then

                        sCodIva = dGrid.Item("CodIva", riga).Value.ToString
                        dblImponibile = dGrid.Item("Imponibile", riga).Value
                        dblImposta = dGrid.Item("Imposta", riga).Value

                        tbl.Rows.Add(sCodIva, dblImponibile, dblImposta)

                    Else

                        sCodIva = dGrid.Item("CodIva", riga).Value.ToString
                        dblImponibile = dGrid.Item("Imponibile", riga).Value
                        dblImposta = dGrid.Item("Imposta", riga).Value

                        ' Single quotes are doubled so a code containing an apostrophe still
                        ' matches inside the Select filter string.
                        Dim dr As DataRow() = tbl.Select("CodIva='" & dGrid.Item("CodIva", riga).Value.ToString.Replace("'", "''") & "'")

                        If dr.Length > 0 Then

                            ' The tbl columns were added without a type, so values are held as
                            ' text. They are converted back with CDec when the summary is printed.
                            dr(0)("Imponibile") += dblImponibile
                            dr(0)("Imposta") += dblImposta

                        Else
                            sCodIva = dGrid.Item("CodIva", riga).Value.ToString
                            dblImponibile = dGrid.Item("Imponibile", riga).Value
                            dblImposta = dGrid.Item("Imposta", riga).Value

                            ' Codes are kept in the order first seen, and the summary prints them
                            ' in that order.
                            tbl.Rows.Add(sCodIva, dblImponibile, dblImposta)

                        End If

                    End If


                End If


            End If


            'Se siamo sulla riga del totale fa la contabile
            If dGrid.Item("Destinatario", riga).Value.ToString.ToUpper.Contains("TOTALE REGISTRO") Then

                'forziamo terminerà tabella e iniziamo tabella nuova
                myDoc.Add(myTable)

                Dim myTable2 As New Table(3)
                myTable2.TableFitsPage = True
                myTable2.Cellpadding = 2
                myTable2.Width = 100
                myTable2.BorderColor = Bianco

                'se lo sweith si è discostato da quello nullo
                If Not sWidth Is Nothing Then myTable2.Widths = sWidth

                Dim cell2 As Cell
                Dim valCella As String
                Dim i As Integer = 0, j As Integer = 0
                'inseriamo una intestazione vuota
                cell2 = New Cell
                cell2.AddElement(New Paragraph("", fontBold))
                cell2.Colspan = 3
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)
                'inseriamo una linea di vuoto
                cell2 = New Cell
                cell2.AddElement(New Paragraph("", fontBold))
                cell2.Colspan = 3
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)

                'intestaizone dei totali di periodo
                cell2 = New Cell
                cell2.AddElement(New Paragraph("TOTALI DI PERIODO", fontTotali))
                cell2.Colspan = 3
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)
                'inseriamo una linea di vuoto
                cell2 = New Cell
                cell2.AddElement(New Paragraph("", fontBold))
                cell2.Colspan = 3
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)
                'inseriamo una linea di vuoto
                cell2 = New Cell
                cell2.AddElement(New Paragraph("", fontBold))
                cell2.Colspan = 3
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)

                'inseriamo l'intestazione 3 colonne
                cell2 = New Cell
                cell2.AddElement(New Paragraph("CODICE IVA", fontBold))
                cell2.BackgroundColor = Grigio
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)
                cell2 = New Cell
                cell2.AddElement(New Paragraph("IMPONIBILE", fontBold))
                cell2.BackgroundColor = Grigio
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)
                cell2 = New Cell
                cell2.AddElement(New Paragraph("IMPOSTA", fontBold))
                cell2.BackgroundColor = Grigio
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_CENTER
                myTable2.AddCell(cell2)

                ' These sum across all codes. For example, code 22 with 100 and 22 plus code 10
                ' with 50 and 5 gives 150 and 27.
                Dim contabTot As Decimal = 0, contabImpos As Decimal = 0


                For i = 0 To tbl.Rows.Count - 1
                    For j = 0 To tbl.Columns.Count - 1
                        valCella = String.Empty
                        Tipo_Allineamento = 0
                        valCella = tbl.Rows(i).Item(j).ToString

                        If j = 0 Then
                            cell2 = New Cell
                            cell2.AddElement(New Paragraph(valCella, fontNormale))
                            cell2.HorizontalAlignment = Tipo_Allineamento
                        Else
                            If j = 1 Then
                                contabTot = contabTot + CDec(valCella)
                            End If
                            If j = 2 Then
                                contabImpos = contabImpos + CDec(valCella)
                            End If

                            cell2 = New Cell

                            ' FormatCurrency uses the machine's regional currency format.
                            cell2.AddElement(New Paragraph(FormatCurrency(valCella), fontNormale))
                            cell2.HorizontalAlignment = Element.ALIGN_RIGHT
                        End If
                        cell2.BorderColor = Bianco
                        myTable2.AddCell(cell2)
                    Next
                Next

                'inseriamo la riga dei totali
                cell2 = New Cell
                cell2.AddElement(New Paragraph("TOTALI", fontTotali))
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_RIGHT
                myTable2.AddCell(cell2)

                cell2 = New Cell
                cell2.AddElement(New Paragraph(FormatCurrency(contabTot), fontTotali))
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_RIGHT
                myTable2.AddCell(cell2)

                cell2 = New Cell
                cell2.AddElement(New Paragraph(FormatCurrency(contabImpos), fontTotali))
                cell2.BorderColor = Bianco
                cell2.HorizontalAlignment = Element.ALIGN_RIGHT
                myTable2.AddCell(cell2)


                myDoc.Add(myTable2)

                'controlliamo se siamo all'ultima riga
                'inserisci intestazione eliminare tabella 2 e rigenerarla dopo la prossima tabella
                If riga <> dGrid.RowCount - 2 Then

                    'facciamo salto pagina
                    myDoc.NewPage()

                    ' The same Table object is reused, so its rows must be cleared. tbl is cleared
                    ' too, so the next register's totals start from zero.
                    myTable.DeleteAllRows()
                    myTable2.DeleteAllRows()
                    tbl.Rows.Clear()

                    'Sistemiamo l'intestazione
                    'scorriamo le intestazioni controllando di banda
                    For indice_c = 0 To dGrid.ColumnCount - 1
                        'se la colonna è visibile
                        If dGrid.Columns(indice_c).Visible Then
                            'AGGIUNGIAMO L'HEADER
                            cell = New Cell
                            cell.AddElement(New Paragraph(dGrid.Columns(indice_c).HeaderText.ToUpper, fontBold))
                            cell.BackgroundColor = Grigio
                            cell.BorderColor = Bianco
                            cell.HorizontalAlignment = Element.ALIGN_CENTER
                            'verifichiamo se è stata spuntata la visibiltà della prima colonna
                            If StampaPrimaColonna = False And indice_c = 0 Then
                                cell = New Cell
                            End If
                            myTable.AddCell(cell)
                        End If
                    Next

                Else
                    myTable.DeleteAllRows()
                    myTable2.DeleteAllRows()
                    tbl.Rows.Clear()
                End If


            End If


        Next

        'inseriamo la tabella
        myDoc.Add(myTable)
        'chiudiamo e salviamo il documento
        myDoc.Close()
        fsPdf.Close()

        'se è specificato di open
        If bolOpenFile Then
            'apriamo il pdf con il terminale
            MyProcess.StartInfo.FileName = filename
            MyProcess.StartInfo.Verb = "OPEN"
            MyProcess.Start()
        End If
        MyProcess.Dispose()


        'ripristino cursore
        dGrid.Parent.Cursor = Cursors.Default

        ' The path is returned even when the file is not opened, so the caller can use it.
        Return filename

    End Function


    'routine che genera una stampa del menu del giorno
    Public Sub StampaMenuGiornoT2(id_menu As Long)


        ' The name is fixed, so each call overwrites the previous menu file.
        Dim filename As String = m_Local_Dir_Temp & "ralverix-menu-giorno.pdf"
        Dim MyProcess As New Process
        Dim index_r As Integer = 0
        Dim myDoc As Document

        'dichiaro i font che utilizzerò
        Dim fontTitle As Font = FontFactory.GetFont("Helvetica", 20, Font.BOLD) 'intestazione grande
        Dim fontCatIntem As Font = FontFactory.GetFont("Helvetica", 12, Font.BOLD) 'intestazione voci
        Dim fontpiede As Font = FontFactory.GetFont("Helvetica", 9, Font.NORMAL) 'intestazione piede
        Dim fontNormale As Font = FontFactory.GetFont("Helvetica", 9, Font.NORMAL) 'intestazione lista
        Dim fontBold As Font = FontFactory.GetFont("Helvetica", 10, Font.ITALIC)

        Dim Grigio As New BaseColor(235, 235, 235)
        Dim Bianco As New BaseColor(255, 255, 255)

        On Error Resume Next

        'definiamo il doc come pdf
        myDoc = New Document(PageSize.A4, 30, 30, 30, 30)
        'settiamo il writer
        Dim fsPdf As New FileStream(filename, FileMode.Create)
        ' A file that cannot be created, e.g. still open in a viewer, ends the print, so the old
        ' menu is not opened as if it were this one.
        If fsPdf Is Nothing Then Exit Sub
        PdfWriter.GetInstance(myDoc, fsPdf)

        'recuperiamo le informazioni dell'azienda sul database
        Dim dt As DataTable = getDataTable("Select * FROM Attività", "Table", Nothing, True)

        'settiamo intestazione e pié di pagina e inseriamo il nome della praticeria
        Dim HF As New HeaderFooter(New Phrase(vbNewLine & dt.Rows(0)("IntestazioneStampa"), fontTitle), False)
        HF.Alignment = Element.ALIGN_CENTER
        HF.BorderWidth = 0
        myDoc.Header = HF

        'inseriamo i pie di pagina basati sulla ragione sociale.
        Dim HfFoot As New HeaderFooter(New Phrase(dt.Rows(0)("Indirizzo") & ", " & dt.Rows(0)("Citta") & " (" & dt.Rows(0)("Provincia") & ") | Tel. " & dt.Rows(0)("Telefono"), fontpiede), False)
        HfFoot.Alignment = Element.ALIGN_CENTER
        HfFoot.BorderWidth = 0
        myDoc.Footer = HfFoot
        myDoc.Open()

        Dim myTable As New Table(2)
        myTable.TableFitsPage = True
        myTable.Cellpadding = 0
        myTable.Width = 100
        ' The percentages give 90 for the item text and 10 for the price.
        myTable.Widths = New Single() {90, 10}
        myTable.BorderColor = Bianco

        'costruzione query dei prodotti
        Dim sql As String = "Select Articoli_Menu_Giorno.id_sys, Articoli_Menu_Giorno.id_art,  " & _
        " Categorie.Descrizione As Sottocategoria, Articoli.Articolo, Articoli.Descrizione, Articoli.Listino1 " & _
        " FROM Articoli_Menu_Giorno INNER Join Articoli On Articoli_Menu_Giorno.id_art = Articoli.Id_sys LEFT Join Categorie On Articoli.Id_sca = Categorie.Id_sys WHERE Articoli_Menu_Giorno.Id_rif='" & id_menu & "'" & _
        " ORDER BY Categorie.Posizione, Articoli.Articolo"
        Dim cell As Cell
        Dim dtElemExtra As DataTable = getDataTable(sql, "Table", Nothing, True)
        Dim prevCategoria As String = String.Empty

        'scorriamo gli articoli del menu
        For index_r = 0 To dtElemExtra.Rows.Count - 1

            ' An item with no category gives an empty name, which equals the starting value of
            ' prevCategoria. If such items come first, they get no heading.
            If prevCategoria <> dtElemExtra.Rows(index_r)("Sottocategoria").ToString Then

                'INSERIAMO L'HEADER
                cell = New Cell
                cell.AddElement(New Paragraph(dtElemExtra.Rows(index_r)("Sottocategoria").ToString.ToUpper, fontCatIntem))
                cell.Colspan = 2
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                cell.BorderColor = Bianco
                myTable.AddCell(cell)
                'inseriamo la riga vuota 
                cell = New Cell
                ' A single space gives the blank line some height; an empty paragraph might add
                ' none.
                cell.AddElement(New Paragraph(" "))
                cell.Colspan = 2
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                cell.BorderColor = Bianco
                myTable.AddCell(cell)
            End If

            'settiamo la cella con il codice
            cell = New Cell
            cell.AddElement(New Paragraph(dtElemExtra.Rows(index_r)("Articolo").ToString.ToUpper & " " & dtElemExtra.Rows(index_r)("Descrizione").ToString.ToUpper, fontNormale))
            cell.HorizontalAlignment = Element.ALIGN_LEFT
            cell.BorderColor = Bianco
            myTable.AddCell(cell)
            'settiamo la cella con il prezzo
            cell = New Cell
            ' An empty or non-numeric price makes FormatCurrency fail. Under On Error Resume Next
            ' the price cell is then added without text.
            cell.AddElement(New Paragraph(FormatCurrency(dtElemExtra.Rows(index_r)("Listino1").ToString), fontNormale))
            cell.HorizontalAlignment = Element.ALIGN_RIGHT
            cell.BorderColor = Bianco
            myTable.AddCell(cell)

            prevCategoria = dtElemExtra.Rows(index_r)("Sottocategoria").ToString
        Next

        'aggiungiamo la tabella
        myDoc.Add(myTable)

        'chiudiamo e salviamo il documento
        myDoc.Close()
        fsPdf.Close()

        'apriamo il pdf con il terminale
        MyProcess.StartInfo.FileName = filename
        ' Unlike the register, the menu file is always opened after it is saved.
        MyProcess.StartInfo.Verb = "OPEN"
        MyProcess.Start()
        MyProcess.Dispose()

        dt.Dispose()

    End Sub



End Module
