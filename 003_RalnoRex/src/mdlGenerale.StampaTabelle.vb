Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports OutlookStorage.Message
Imports OutlookStorage

Partial Module mdlGenerale

    ''' <summary>
    ''' Writes a reservation sheet for oTable to the temp directory, with a logo and title header
    ''' and a numbered footer, and returns the file path. Captions and cell text are upper-cased.
    ''' </summary>
    Function StampaFoglioPrenotazioni(ByRef oTable As DataTable, ByVal sTitle As String, Optional ByVal sTitle2 As String = "", Optional ByVal sFilePdf As String = "", Optional ByVal sWidth() As Single = Nothing, Optional ByVal sAlignVertical As Boolean = False, Optional ByVal bolOpenFile As Boolean = True) As String

        Dim StrFilePdf As String = m_Local_Dir_Temp & "ralverix-prenotazioni.pdf"
        Dim objProc As New Process
        Dim objDocument As Document

        'Setting dei font da utilizzare nel documento
        Dim oFont1 As Font = FontFactory.GetFont("Helvetica", 14, Font.BOLD)
        Dim oFont2 As Font = FontFactory.GetFont("Helvetica", 12, Font.BOLD)
        Dim oFont3 As Font = FontFactory.GetFont("Helvetica", 12, Font.NORMAL)
        Dim oFont4 As Font = FontFactory.GetFont("Helvetica", 11, Font.BOLD)
        Dim oFont5 As Font = FontFactory.GetFont("Helvetica", 8, Font.NORMAL)

        'Setting dei colori da utilizzare nel documento
        Dim oColorGrigio_1 As New iTextSharp.text.BaseColor(235, 235, 235)
        Dim oColorGrigio_2 As New iTextSharp.text.BaseColor(190, 190, 190)

        ' From here on, a failing statement is skipped rather than raised, and execution continues
        ' with the next one. The path is returned whether or not the file was fully written.
        On Error Resume Next

        'Se era stato impostato il nome file, uso questo
        If sFilePdf <> String.Empty Then
            ' sFilePdf is a bare file name appended to m_Local_Dir_Temp with no separator, so the
            ' directory must already end with one. Without sFilePdf this report and
            ' StampaDataTable share the same default file name and overwrite each other.
            StrFilePdf = m_Local_Dir_Temp & sFilePdf
        End If

        'Setting del MarginBox e del LandScape se richiesto
        If sAlignVertical Then
            ' sAlignVertical True selects the rotated, landscape A4 page. The four margins are 20
            ' points each.
            objDocument = New Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        Else
            objDocument = New Document(PageSize.A4, 20, 20, 20, 20)
        End If

        ' FileMode.Create replaces any existing file of the same name, so each call overwrites the
        ' previous report with that name.
        Dim fsPdf As New FileStream(StrFilePdf, FileMode.Create)
        PdfWriter.GetInstance(objDocument, fsPdf)

        '=========================================================
        'Setting della proprietà Footer

        Dim sStringaStampa As String = "Software Gestionale RalveRix - Documento stampato il " & Now & " da " & m_Login_Name
        ' The True argument numbers the footer: iTextSharp appends the page number after the
        ' phrase, so each page ends with "Pag. " followed by its number.
        Dim footer As HeaderFooter = New HeaderFooter(New Phrase(sStringaStampa & " - Pag. ", oFont3), True)
        footer.Alignment = Element.ALIGN_CENTER
        footer.BorderWidth = 0
        objDocument.Footer = footer
        '=========================================================

        'Inizio della stampa
        objDocument.Open()

        'Tabella di intestazione
        Dim oHeader As New iTextSharp.text.Table(1)
        oHeader.Width = 100
        oHeader.Border = 0

        'Primo rigo: Logo + titolo
        Dim imgLogo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(m_Local_Dir_Image & "logo_stampe.png")
        ' The logo is drawn at half its natural size.
        imgLogo.ScalePercent(50)
        Dim oCell = New iTextSharp.text.Cell()
        oCell.Border = 0
        oCell.HorizontalAlignment = 1
        oCell.AddElement(imgLogo)
        oHeader.AddCell(oCell)

        oCell = New iTextSharp.text.Cell()
        oCell.Border = 0
        oCell.HorizontalAlignment = 1
        oCell.AddElement(New Paragraph(sTitle.ToUpper(), oFont1))
        oHeader.AddCell(oCell)

        'Aggiungo la tabella senza bordo
        objDocument.Add(oHeader)

        'Spazio
        objDocument.Add(New Paragraph(ControlChars.CrLf, oFont1))

        'Sottotitolo
        objDocument.Add(New Paragraph(sTitle2, oFont2))

        ' The table has one column per DataTable column, so captions and values line up one to
        ' one.
        Dim oTabella As New iTextSharp.text.Table(oTable.Columns.Count())
        Dim nAlign As Integer = 0

        oTabella.TableFitsPage = True
        oTabella.Cellpadding = 2
        oTabella.Width = 100
        oTabella.BorderColor = oColorGrigio_2

        'Larghezza colonne
        If Not (sWidth Is Nothing) Then
            ' The widths are relative and need one entry per table column. For example, {1, 3, 1}
            ' gives 20%, 60% and 20% of the page width.
            oTabella.Widths = sWidth
        End If

        'Impostazione dell'intestazione
        Dim oCella As Cell
        For Each column As DataColumn In oTable.Columns
            oCella = New Cell
            oCella.HorizontalAlignment = Element.ALIGN_CENTER
            oCella.AddElement(New Paragraph(column.Caption.ToUpper, oFont4))
            oCella.BackgroundColor = oColorGrigio_1
            oCella.BorderColor = oColorGrigio_2
            oTabella.AddCell(oCella)
        Next

        'Popolamento della tabella
        For Each riga As DataRow In oTable.Rows
            For Each colonna As DataColumn In oTable.Columns
                nAlign = 0
                Dim oFontW As iTextSharp.text.Font = oFont3

                'Formattazione particolare
                If colonna.ColumnName.ToLower() = "tavolo" Then : oFontW = oFont4 : End If
                ' Column names are compared in lower case, so the styling depends on the DataTable
                ' column names, not their captions.
                If colonna.ColumnName.ToLower() = "ospiti" Or colonna.ColumnName.ToLower() = "ora" Then : nAlign = 1 : End If                                      'Centrale
                If colonna.ColumnName.ToLower() = "note" Then : oFontW = oFont5 : End If

                oCella = New Cell
                ' A null field (DBNull) converts to an empty string, so it prints as an empty
                ' cell.
                oCella.AddElement(New Paragraph(riga.Item(colonna.ColumnName).ToString.ToUpper, oFontW))
                oCella.HorizontalAlignment = nAlign

                oCella.BorderColor = oColorGrigio_2
                oTabella.AddCell(oCella)
            Next
        Next

        'Stampa del foglio
        objDocument.Add(oTabella)

        'Close del file
        objDocument.Close()
        fsPdf.Close()

        ' The path is opened through the Windows shell, so the PDF opens in whatever viewer is
        ' associated with the extension.
        If bolOpenFile Then
            'Lancio associazione per farlo aprire col Reader, che sarà quello associato di Windows
            objProc.StartInfo.FileName = StrFilePdf
            objProc.StartInfo.Verb = "OPEN"
            objProc.Start()
        End If
        objProc.Dispose()

        Return StrFilePdf

    End Function

    ''' <summary>
    ''' Prints the visible columns of dGrid as a table in the temp directory. Row bold and row
    ''' background colour are carried over into the PDF, and the file path is returned.
    ''' </summary>
    Function StampaGridPresenze(ByRef dGrid As System.Windows.Forms.DataGridView, ByVal sTitle As String, Optional ByVal sTitle2 As String = "", Optional ByVal sWidth() As Single = Nothing, Optional ByVal sAlignVertical As Boolean = False, Optional ByVal StampaPrimaColonna As Boolean = True, Optional ByVal bolOpenFile As Boolean = True, Optional ByVal nFontIncrement As Integer = 0) As String

        'Questa routine esegue la stampa pdf della DataGridView passatagli.
        'In allegato è alquanto "complessa", ma ciò è necessario per avere il pieno controllo della formattazione anche del testo.

        'In differentI gestione no-web ( Es: Gridview + Ireport oppure gridview + datagrid + excel intero etc ), questa procedura è mediamente più efficace.

        'Tornerà in uscita il percorso a cui è stato spostato il file pdf creato

        Dim StrFilePdf As String = m_Local_Dir_Temp & "ralverix-presenze.pdf"
        Dim objProc As New Process
        Dim objDocument As Document
        Dim i As Integer = 0
        Dim c As Integer = 0
        Dim nCount As Integer = 0

        'Setting dei font da utilizzare nel documento
        Dim oFont1 As Font = FontFactory.GetFont("Helvetica", 14, Font.BOLD)
        Dim oFont2 As Font = FontFactory.GetFont("Helvetica", 10, Font.BOLD)
        ' nFontIncrement is added to a 6 point base, so 2 gives 8 point text. The page footer uses
        ' this font too and grows with it.
        Dim oFont3 As Font = FontFactory.GetFont("Helvetica", 6 + nFontIncrement, Font.NORMAL)
        Dim oFont3B As Font = FontFactory.GetFont("Helvetica", 6 + nFontIncrement, Font.BOLD)

        'Setting dei colori da utilizzare nel documento
        Dim oColorGrigio_1 As New iTextSharp.text.BaseColor(200, 200, 200)
        Dim oColorGrigio_2 As New iTextSharp.text.BaseColor(220, 220, 220)
        Dim oColorGrigio_3 As New iTextSharp.text.BaseColor(230, 230, 230)

        On Error Resume Next

        ' The wait cursor is set on the grid's parent and reset only at the end of the function.
        dGrid.Parent.Cursor = Cursors.WaitCursor

        'Setting del MarginBox e del LandScape se richiesto
        If sAlignVertical Then
            objDocument = New Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        Else
            objDocument = New Document(PageSize.A4, 20, 20, 20, 20)
        End If

        Dim fsPdf As New FileStream(StrFilePdf, FileMode.Create)
        PdfWriter.GetInstance(objDocument, fsPdf)

        '=========================================================
        'Setting della proprietà Header
        Dim header As HeaderFooter = New HeaderFooter(New Phrase(ControlChars.CrLf & getIntestazioneStampePDF(False, False), oFont1), False)
        ' The False argument leaves the header unnumbered. The same header text is repeated on
        ' every page.
        header.Alignment = Element.ALIGN_CENTER
        header.BorderWidth = 0
        objDocument.Header = header

        '=========================================================
        'Setting della proprietà Footer

        Dim sStringaStampa As String = "Software Gestionale RalveRix - Documento stampato il " & Now & " da " & m_Login_Name
        Dim footer As HeaderFooter = New HeaderFooter(New Phrase(sStringaStampa & " - Pag. ", oFont3), True)
        footer.Alignment = Element.ALIGN_CENTER
        footer.BorderWidth = 0
        objDocument.Footer = footer

        '=========================================================
        'Inizio della stampa
        objDocument.Open()

        'Inserimento del titolo
        objDocument.Add(New Paragraph(sTitle, oFont1))

        'Inserimento del sottotitolo
        objDocument.Add(New Paragraph(sTitle2, oFont2))

        Dim oTabella As Table
        Dim oCella As Cell
        Dim strStringWrite As String
        Dim nAlign As Integer

        Dim bolBold As Boolean
        Dim bolMark As Boolean

        'Recupero il nr di celle visibili
        For c = 0 To dGrid.ColumnCount - 1
            ' Only visible columns are counted, so sWidth must have one entry per visible column,
            ' not per grid column.
            If dGrid.Columns(c).Visible = True Then
                nCount = nCount + 1
            End If
        Next

        'Inserimento della header della tabella
        'Costruzione della tabella
        oTabella = New iTextSharp.text.Table(nCount)
        oTabella.TableFitsPage = True
        oTabella.Cellpadding = 2
        oTabella.Width = 100
        oTabella.BorderColor = oColorGrigio_2

        'Larghezza colonne
        If Not (sWidth Is Nothing) Then
            oTabella.Widths = sWidth
        End If

        'Impostazione dell'intestazione
        For c = 0 To dGrid.ColumnCount - 1
            If dGrid.Columns(c).Visible = True Then

                'Settaggio dell'intestazione
                oCella = New Cell
                oCella.AddElement(New Paragraph(dGrid.Columns(c).HeaderText.ToUpper(), oFont3B))
                oCella.BackgroundColor = oColorGrigio_1
                oCella.BorderColor = oColorGrigio_2
                oCella.HorizontalAlignment = 1

                'Se è richiesto di escludere la prima colonna per dimensione insufficiente o perchè non di interesse
                If StampaPrimaColonna = False And c = 0 Then

                    ' Only the header cell of grid column 0 is blanked, and only when that column
                    ' is visible. Its data cells are still printed.
                    oCella = New Cell  'La sovrascrivo senza caption per non visualizzarlo ma solo la cella vuota

                End If

                oTabella.AddCell(oCella)
            End If
        Next

        nAlign = 0
        bolBold = False
        bolMark = False

        'Popolamento della tabella
        For i = 0 To dGrid.RowCount - 1

            bolBold = False
            bolMark = False

            ' A null row font means the row inherits its style, so only rows given an explicit
            ' bold font are printed bold.
            If dGrid.Rows(i).DefaultCellStyle.Font IsNot Nothing Then
                bolBold = dGrid.Rows(i).DefaultCellStyle.Font.Bold
            End If

            ' Color.Empty prints as "Color [Empty]", so any row given an explicit BackColor is
            ' shaded in the PDF, even one set to white; rows that inherit their colour are not.
            If dGrid.Rows(i).DefaultCellStyle.BackColor.ToString() <> "Color [Empty]" Then
                bolMark = True
            End If

            For c = 0 To dGrid.ColumnCount - 1

                If dGrid.Columns(c).Visible = True Then

                    'Allineamento Standard
                    strStringWrite = String.Empty
                    nAlign = 0

                    ' FormattedValue is used so the text matches what the grid displays. Image
                    ' cells format to their type name, which the next check blanks.
                    strStringWrite = dGrid.Item(c, i).FormattedValue.ToString

                    'Le immagini non vengono stampate
                    If strStringWrite.Contains("Bitmap") Then
                        strStringWrite = ""
                    End If

                    'Allineamento eventualmente provveduto dal c.
                    If dGrid.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then : nAlign = 1 : End If          'Centrale
                    ' Alignment values follow iTextSharp: 0 left, 1 centre, 2 right. Only the
                    ' column's MiddleCenter and MiddleRight styles are carried over; everything
                    ' else prints left aligned.
                    If dGrid.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then : nAlign = 2 : End If           'Destra

                    'Settaggio booleana True/False
                    If strStringWrite = "True" Then : strStringWrite = "Si" : End If        'Trasformo la booleana in interscambio dei valori
                    ' Boolean and check box values format as "True" or "False"; they are printed
                    ' as Si or No.
                    If strStringWrite = "False" Then : strStringWrite = "No" : End If       'Trasformo la booleana in interscambio dei valori

                    If bolBold Then

                        oCella = New Cell
                        oCella.AddElement(New Paragraph(strStringWrite, oFont3B))
                        oCella.HorizontalAlignment = nAlign

                    Else
                        oCella = New Cell
                        oCella.AddElement(New Paragraph(strStringWrite, oFont3))
                        oCella.HorizontalAlignment = nAlign

                    End If

                    oCella.BorderColor = oColorGrigio_2
                    If bolMark Then oCella.BackgroundColor = oColorGrigio_3

                    oTabella.AddCell(oCella)
                End If
            Next
        Next

        'Stampa del foglio
        objDocument.Add(oTabella)

        'Close del file
        objDocument.Close()
        fsPdf.Close()

        If bolOpenFile Then

            'Lancio associazione per farlo aprire col Reader, che sarà quello associato di Windows
            objProc.StartInfo.FileName = StrFilePdf
            objProc.StartInfo.Verb = "OPEN"
            objProc.Start()

        End If
        objProc.Dispose()

        ' The cursor is restored only after the file has been opened.
        dGrid.Parent.Cursor = Cursors.Default
        Return StrFilePdf

    End Function
#Region "IText"

    ''' <summary>
    ''' Prints oTable with the logo, a repeated page header and a numbered footer. Unlike the
    ''' reservation sheet, captions keep their case and dates are shortened.
    ''' </summary>
    Function StampaDataTable(ByRef oTable As DataTable, ByVal sTitle As String, Optional ByVal sTitle2 As String = "", Optional ByVal sFilePdf As String = "", Optional ByVal sWidth() As Single = Nothing, Optional ByVal sAlignVertical As Boolean = False, Optional ByVal bolOpenFile As Boolean = True) As String
        'Converte la datatable in pdf utilizzando IText


        Dim StrFilePdf As String = m_Local_Dir_Temp & "ralverix-prenotazioni.pdf"
        Dim objProc As New Process
        Dim objDocument As Document

        'Setting dei font da utilizzare nel documento
        Dim oFont1 As Font = FontFactory.GetFont("Helvetica", 14, Font.BOLD)
        Dim oFont2 As Font = FontFactory.GetFont("Helvetica", 10, Font.BOLD)
        Dim oFont3 As Font = FontFactory.GetFont("Helvetica", 10, Font.NORMAL)
        Dim oFont3B As Font = FontFactory.GetFont("Helvetica", 10, Font.BOLD)

        'Setting dei colori da utilizzare nel documento
        Dim oColorGrigio_1 As New iTextSharp.text.BaseColor(235, 235, 235)
        Dim oColorGrigio_2 As New iTextSharp.text.BaseColor(200, 200, 200)

        On Error Resume Next

        'Se era stato impostato il nome file, uso questo
        If sFilePdf <> String.Empty Then
            StrFilePdf = m_Local_Dir_Temp & sFilePdf
        End If

        'Setting del MarginBox e del LandScape se richiesto
        If sAlignVertical Then
            objDocument = New Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        Else
            objDocument = New Document(PageSize.A4, 20, 20, 20, 20)
        End If

        Dim fsPdf As New FileStream(StrFilePdf, FileMode.Create)
        PdfWriter.GetInstance(objDocument, fsPdf)

        '=========================================================
        'Setting della proprietà Header
        Dim header As HeaderFooter = New HeaderFooter(New Phrase(ControlChars.CrLf & getIntestazioneStampePDF(True, False), oFont1), False)
        header.Alignment = Element.ALIGN_CENTER
        header.BorderWidth = 0
        objDocument.Header = header

        '=========================================================
        'Setting della proprietà Footer

        Dim sStringaStampa As String = "Software Gestionale RalveRix - Documento stampato il " & Now & " da " & m_Login_Name
        Dim footer As HeaderFooter = New HeaderFooter(New Phrase(sStringaStampa & " - Pag. ", oFont3), True)
        footer.Alignment = Element.ALIGN_CENTER
        footer.BorderWidth = 0
        objDocument.Footer = footer
        '=========================================================

        'Inizio della stampa
        objDocument.Open()

        'Tabella di intestazione
        Dim oHeader As New iTextSharp.text.Table(1)
        oHeader.Width = 100
        oHeader.Border = 0

        'Primo rigo: Logo
        Dim imgLogo As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(m_Local_Dir_Image & "logo_stampe.png")
        imgLogo.ScalePercent(60)
        Dim oCell = New iTextSharp.text.Cell()
        oCell.Border = 0
        oCell.HorizontalAlignment = 1
        oCell.AddElement(imgLogo)
        oHeader.AddCell(oCell)

        'Aggiungo la tabella senza bordo
        objDocument.Add(oHeader)

        'Sottotitolo
        objDocument.Add(New Paragraph(sTitle, oFont1))

        '2do Sottotitolo
        objDocument.Add(New Paragraph(sTitle2, oFont2))

        Dim oTabella As New iTextSharp.text.Table(oTable.Columns.Count())
        Dim nAlign As Integer = 0

        oTabella.TableFitsPage = True
        oTabella.Cellpadding = 2
        oTabella.Width = 100
        oTabella.BorderColor = oColorGrigio_2

        'Larghezza colonne
        If Not (sWidth Is Nothing) Then
            oTabella.Widths = sWidth
        End If

        'Impostazione dell'intestazione
        Dim oCella As Cell
        For Each column As DataColumn In oTable.Columns
            oCella = New Cell
            oCella.AddElement(New Paragraph(column.Caption, oFont3))
            oCella.BackgroundColor = oColorGrigio_1
            oCella.BorderColor = oColorGrigio_2
            oTabella.AddCell(oCella)

        Next

        'Popolamento della tabella
        For Each riga As DataRow In oTable.Rows
            For Each colonna As DataColumn In oTable.Columns
                nAlign = 0
                Dim oFontW As iTextSharp.text.Font = oFont3
                Dim sWriteString As String = String.Empty

                'Formattazione particolare
                If colonna.ColumnName.ToLower() = "tavolo" Then : oFontW = oFont3B : End If
                If colonna.ColumnName.ToLower() = "ospiti" Or colonna.ColumnName.ToLower() = "ora" Then : nAlign = 1 : End If
                ' Numeric columns, recognised by name, are right aligned.
                If colonna.ColumnName.ToLower() = "totale" Or colonna.ColumnName.ToLower() = "numero" Or colonna.ColumnName.ToLower() = "quantita" Or colonna.ColumnName.ToLower() = "prezzov" Or colonna.ColumnName.ToLower() = "importov" Then : nAlign = 2 : End If

                sWriteString = riga.Item(colonna.ColumnName).ToString
                ' Booleans are centred, overriding any right alignment chosen from the column
                ' name.
                If sWriteString = "True" Then : sWriteString = "Si" : nAlign = 1 : End If        'Trasformo la booleana in interscambio dei valori
                If sWriteString = "False" Then : sWriteString = "No" : nAlign = 1 : End If       'Trasformo la booleana in interscambio dei valori

                If IsDate(sWriteString) Then
                    ' Any cell whose text parses as a date, whatever its column, is printed as a
                    ' short date in the current culture. A time part is discarded.
                    sWriteString = FormatDateTime(CDate(sWriteString), vbShortDate)
                End If

                oCella = New Cell
                oCella.AddElement(New Paragraph(sWriteString, oFontW))
                oCella.HorizontalAlignment = nAlign

                oCella.BorderColor = oColorGrigio_2
                oTabella.AddCell(oCella)
            Next
        Next

        'Stampa del foglio
        objDocument.Add(oTabella)

        'Close del file
        objDocument.Close()
        fsPdf.Close()

        If bolOpenFile Then
            'Lancio associazione per farlo aprire col Reader, che sarà quello associato di Windows
            objProc.StartInfo.FileName = StrFilePdf
            objProc.StartInfo.Verb = "OPEN"
            objProc.Start()
        End If
        objProc.Dispose()

        Return StrFilePdf

    End Function

    ''' <summary>
    ''' Builds an iTextSharp table from the query result for the caller to add to its own document.
    ''' Nothing is written to disk, and strSQL is not changed.
    ''' </summary>
    Function StampaDataTableT(ByRef strSQL As String, Optional ByVal sWidth() As Single = Nothing) As iTextSharp.text.Table
        'Converte il risultato della query in una tabella IText

        Dim oFont1 As Font = FontFactory.GetFont("Helvetica", 14, Font.BOLD)
        Dim oFont2 As Font = FontFactory.GetFont("Helvetica", 10, Font.BOLD)
        Dim oFont3 As Font = FontFactory.GetFont("Helvetica", 8, Font.NORMAL)
        Dim oFont3B As Font = FontFactory.GetFont("Helvetica", 8, Font.BOLD)

        Dim oColorGrigio_1 As New iTextSharp.text.BaseColor(200, 200, 200)
        Dim oColorGrigio_2 As New iTextSharp.text.BaseColor(220, 220, 220)
        Dim oColorGrigio_3 As New iTextSharp.text.BaseColor(230, 230, 230)

        On Error Resume Next

        'Inserisco nella datable i dati della query
        Dim oTableWork As DataTable = getDataTable(strSQL, "Table", Nothing, True)

        ' The column count comes from the query result, so sWidth must match the number of columns
        ' the query returns.
        Dim oTabella As New iTextSharp.text.Table(oTableWork.Columns.Count())
        Dim nAlign As Integer = 0

        oTabella.TableFitsPage = True
        oTabella.Cellpadding = 2
        oTabella.Width = 100
        oTabella.BorderColor = oColorGrigio_2

        'Evidenzio che l'header andrà replicato in ogni pagina di stampa
        oTabella.LastHeaderRow = 0

        'Larghezza colonne
        If Not (sWidth Is Nothing) Then
            oTabella.Widths = sWidth
        End If

        'Impostazione dell'intestazione
        Dim oCella As Cell
        For Each column As DataColumn In oTableWork.Columns
            oCella = New Cell
            oCella.AddElement(New Paragraph(column.Caption.ToUpper(), oFont3B))
            oCella.BackgroundColor = oColorGrigio_1
            oCella.BorderColor = oColorGrigio_2
            oCella.HorizontalAlignment = 1
            oTabella.AddCell(oCella)

        Next

        'Popolamento della tabella
        For Each riga As DataRow In oTableWork.Rows
            For Each colonna As DataColumn In oTableWork.Columns
                nAlign = 0
                Dim oFontW As iTextSharp.text.Font = oFont3
                Dim sWriteString As String = String.Empty

                'Formattazione particolare
                If colonna.ColumnName.ToLower() = "numero" Or colonna.ColumnName.ToLower() = "quantita" Then : nAlign = 2 : End If

                sWriteString = riga.Item(colonna.ColumnName).ToString
                If sWriteString = "True" Then : sWriteString = "Si" : nAlign = 1 : End If        'Trasformo la booleana in interscambio dei valori
                If sWriteString = "False" Then : sWriteString = "No" : nAlign = 1 : End If       'Trasformo la booleana in interscambio dei valori

                If colonna.ColumnName.ToLower() = "totale" Or colonna.ColumnName.ToLower() = "prezzo" Or colonna.ColumnName.ToLower() = "importo" Then
                    ' Money columns, recognised by name, are right aligned and formatted as
                    ' currency, overriding the Si/No centring.
                    nAlign = 2
                    ' FormatCurrency uses the current culture's symbol and separators with two
                    ' decimals, so 12.5 becomes 12.50 with that symbol. A null value reads as "",
                    ' the conversion fails, and under Resume Next the cell is left blank.
                    sWriteString = FormatCurrency(sWriteString, 2)
                End If
                ' This runs after the currency step, so any other cell whose text parses as a date
                ' is cut to a short date in the current culture. The time of day is dropped.
                If IsDate(sWriteString) Then
                    sWriteString = FormatDateTime(CDate(sWriteString), vbShortDate)
                End If

                oCella = New Cell
                oCella.AddElement(New Paragraph(sWriteString, oFontW))
                oCella.HorizontalAlignment = nAlign
                oCella.BorderColor = oColorGrigio_2
                oTabella.AddCell(oCella)

            Next
        Next

        'Rerstituisco la tabella
        Return oTabella

    End Function
#End Region

End Module
