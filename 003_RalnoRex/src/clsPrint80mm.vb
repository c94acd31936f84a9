Imports System.Drawing.Printing
Imports System.Net.Sockets

''' <summary>
''' An 80 mm receipt: rows are collected, then printed through the Windows printer m_printer_name
''' (Print) or sent as ESC/POS to the network printer m_esc_pos_ip, "host" or "host:port", port
''' 9100 by default (PrintEscPos).
''' </summary>
Public Class clsPrint80mm

    ''' <summary>
    ''' Name of the Windows printer used by Print; left empty, the PrintDocument keeps the system's
    ''' default printer.
    ''' </summary>
    Public m_printer_name As String = String.Empty
    ''' <summary>
    ''' Address for the ESC/POS path: "printer" connects to port 9100 and "printer:9101" to port
    ''' 9101, and any text after a second colon is ignored by ConnettiStampante.
    ''' </summary>
    Public m_esc_pos_ip As String = String.Empty

    ''' <summary>
    ''' One queued receipt row. Allineamento is 0, 1 or 2 for left, centre or right. FontSize is the
    ''' Courier New size in points on the Windows path, while ESC/POS only checks whether it reaches
    ''' 14. With QrCode set, Testo is the QR payload, not printable text.
    ''' </summary>
    Private Class Riga
        Public Testo As String
        Public Allineamento As Integer
        Public FontSize As Single
        Public Grassetto As Boolean
        Public QrCode As Boolean
    End Class

    ''' <summary>
    ''' Rows in print order. Nothing in this class empties the list, so Print and PrintEscPos can
    ''' both output the same receipt, and every later PrintRow-style call appends to it.
    ''' </summary>
    Private ReadOnly m_righe As New List(Of Riga)
    ''' <summary>
    ''' Index of the next row StampaPagina draws; Print resets it to 0, so a second Print call
    ''' starts again from the first row.
    ''' </summary>
    Private m_indice_stampa As Integer
    ''' <summary>
    ''' Characters per line for the column layout: the fixed columns take 5 + 9 + 10 = 24, leaving
    ''' at most 18 for the description.
    ''' </summary>
    Private Const CARATTERI_RIGA As Integer = 42

    ''' <summary>Company name, address, VAT number and phone from Attività, one row each.</summary>
    Public Sub PrintIntestazioneAzienda(ByVal nAllineamento As Integer, ByVal nFontSize As Integer, Optional ByVal bolGrassetto As Boolean = False, Optional ByVal nOffset As Integer = 0, Optional ByVal bolLogo As Boolean = False, Optional ByVal bolNascondiTelefono As Boolean = False, Optional ByVal bolPartitaIva As Boolean = False)
        ' Only the first row of Attività is used, and with no row the header adds nothing; DBNull
        ' fields become empty strings through ToString.
        Dim dt As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, False)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' The name is always bold and two points larger than the other header rows.
        PrintRow(r("Ragione").ToString, nAllineamento, nFontSize + 2, True)
        PrintRow(r("Indirizzo").ToString, nAllineamento, nFontSize, bolGrassetto)
        PrintRow(r("Cap").ToString & " " & r("Citta").ToString & " (" & r("Provincia").ToString & ")", nAllineamento, nFontSize, bolGrassetto)
        ' The VAT row appears whenever the column has a value; bolPartitaIva forces it even when
        ' the column is empty, printing the bare label "P.IVA ".
        If bolPartitaIva Or r("PartitaIva").ToString <> String.Empty Then PrintRow("P.IVA " & r("PartitaIva").ToString, nAllineamento, nFontSize, bolGrassetto)
        ' The phone row is skipped when the caller hides it or when the column is empty.
        If Not bolNascondiTelefono And r("Telefono").ToString <> String.Empty Then PrintRow("Tel. " & r("Telefono").ToString, nAllineamento, nFontSize, bolGrassetto)
    End Sub

    ''' <summary>One row for each line of the text: alignment 0 left, 1 centre, 2 right.</summary>
    Public Sub PrintRow(ByVal sTesto As String, ByVal nAllineamento As Integer, ByVal nFontSize As Integer, Optional ByVal bolGrassetto As Boolean = False, Optional ByVal nOffset As Integer = 0, Optional ByVal bolSottolineato As Boolean = False, Optional ByVal sFont As String = "")
        ' vbCrLf is listed before vbLf, so a Windows line break splits without leaving a trailing
        ' carriage return. An empty text still adds one empty row, and every piece shares the same
        ' alignment, size and weight.
        For Each sRiga As String In sTesto.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            m_righe.Add(New Riga With {.Testo = sRiga, .Allineamento = nAllineamento, .FontSize = nFontSize, .Grassetto = bolGrassetto})
        Next
    End Sub

    ''' <summary>A heading of four columns: quantity, description, price, amount.</summary>
    Public Sub PrintColumn(ByVal sQuantita As String, ByVal sDescrizione As String, ByVal sPrezzo As String, ByVal sImporto As String, ByVal nAllineamento As Integer, ByVal nFontSize As Integer, Optional ByVal bolGrassetto As Boolean = False, Optional ByVal nOffset As Integer = 0)
        ' Colonne clamps the width 20 to 18, so headings line up with PrintRowVendita rows at
        ' their default width.
        PrintRow(Colonne(sQuantita, sDescrizione, sPrezzo, sImporto, 20), nAllineamento, nFontSize, bolGrassetto)
    End Sub

    ''' <summary>A sale line; the description is cut to nLarghezza characters.</summary>
    Public Sub PrintRowVendita(ByVal nQuantita As Decimal, ByVal sDescrizione As String, ByVal nPrezzo As Decimal, ByVal nImporto As Decimal, ByVal nAllineamento As Integer, ByVal nFontSize As Integer, Optional ByVal bolGrassetto As Boolean = False, Optional ByVal bolPrezzo As Boolean = True, Optional ByVal nLarghezza As Integer = 20, Optional ByVal nOffset As Integer = 0)
        ' With bolPrezzo False, the price column stays as nine blanks, which keeps the amount in
        ' its place.
        Dim sPrezzo As String = If(bolPrezzo, FormatNumber(nPrezzo, 2), String.Empty)
        ' In an Italian culture, quantity 2, "Cappuccino grande con panna", price 1.5 and amount 3
        ' give "2    " + "Cappuccino grande " + "     1,50" + "      3,00", exactly 42 characters.
        PrintRow(Colonne(CStr(nQuantita), sDescrizione, sPrezzo, FormatNumber(nImporto, 2), nLarghezza), nAllineamento, nFontSize, bolGrassetto)
    End Sub

    Public Sub PrintQRCode(ByVal sTesto As String)
        ' A QR row is always centred, and at size 9 it never switches ESC/POS to double size;
        ' StampaPagina and getEscPos each encode Testo themselves.
        m_righe.Add(New Riga With {.Testo = sTesto, .Allineamento = 1, .FontSize = 9, .QrCode = True})
    End Sub

    Private Function Colonne(ByVal sQuantita As String, ByVal sDescrizione As String, ByVal sPrezzo As String, ByVal sImporto As String, ByVal nLarghezza As Integer) As String
        ' The description width is held between 1 and 18 (CARATTERI_RIGA - 24), so a requested 20
        ' becomes 18 and 0 or less becomes 1.
        nLarghezza = Math.Max(1, Math.Min(nLarghezza, CARATTERI_RIGA - 24))
        If sDescrizione.Length > nLarghezza Then sDescrizione = sDescrizione.Substring(0, nLarghezza)
        ' Only the description is cut: a quantity over 5, a price over 9 or an amount over 10
        ' characters pushes the row past 42 characters.
        Return sQuantita.PadRight(5) & sDescrizione.PadRight(nLarghezza) & sPrezzo.PadLeft(9) & sImporto.PadLeft(10)
    End Function

    ''' <summary>Prints the rows through the Windows driver (the default printer when no name is set).</summary>
    Public Sub Print(Optional ByVal nCopie As Integer = 1)
        ' The PrintDocument and its PrintPage handler live only for this call; the Using disposes
        ' the document after Print returns.
        Using doc As New PrintDocument
            If m_printer_name <> String.Empty Then doc.PrinterSettings.PrinterName = m_printer_name
            ' Copies is a Short: at least 1 copy is sent, and a count above 32767 makes CShort
            ' throw an OverflowException.
            doc.PrinterSettings.Copies = CShort(Math.Max(1, nCopie))
            m_indice_stampa = 0
            AddHandler doc.PrintPage, AddressOf StampaPagina
            doc.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Draws every queued row on the single page it is given, top to bottom from y = 0; y is never
    ''' compared with the page height.
    ''' </summary>
    Private Sub StampaPagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim y As Single = 0
        Dim larghezza As Single = e.PageBounds.Width
        ' Mono draws a printer page in points, while it gives the page bounds in hundredths of an inch.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then larghezza = larghezza * 72 / 100
        While m_indice_stampa < m_righe.Count
            Dim r As Riga = m_righe(m_indice_stampa)
            If r.QrCode Then
                Dim writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.QR_CODE}
                ' The QR bitmap is 150 by 150 with no quiet zone. It is centred at (larghezza -
                ' 150) / 2, so x = 75 on a page 300 wide, and the next row starts 5 units below
                ' it.
                writer.Options = New ZXing.Common.EncodingOptions With {.Width = 150, .Height = 150, .Margin = 0}
                Using bmp As Bitmap = writer.Write(r.Testo)
                    e.Graphics.DrawImage(bmp, (larghezza - 150) / 2, y)
                End Using
                y += 155
            Else
                ' Courier New is monospaced, so the 42-character column rows from Colonne line up.
                Using f As New Font("Courier New", r.FontSize, If(r.Grassetto, FontStyle.Bold, FontStyle.Regular))
                    ' The integer casts straight to StringAlignment: 0 Near (left), 1 Center, 2
                    ' Far (right). NoClip lets text wider than the rectangle still show.
                    Dim sf As New StringFormat With {.Alignment = CType(r.Allineamento, StringAlignment), .FormatFlags = StringFormatFlags.NoClip}
                    e.Graphics.DrawString(r.Testo, f, Brushes.Black, New RectangleF(0, y, larghezza, f.GetHeight(e.Graphics) + 1), sf)
                    ' Each row advances by the line height of its own font, so larger rows push
                    ' the rest further down.
                    y += f.GetHeight(e.Graphics)
                End Using
            End If
            m_indice_stampa += 1
        End While
        ' Every row has been drawn on this page, so the job always ends after it.
        e.HasMorePages = False
    End Sub

    ''' <summary>The rows as ESC/POS bytes, cut at the end of each copy when bolTaglio.</summary>
    Public Function getEscPos(Optional ByVal nCopie As Integer = 1, Optional ByVal bolTaglio As Boolean = True) As Byte()
        Dim b As New List(Of Byte)
        ' Code page 858 is the OEM Multilingual Latin 1 page with the euro sign; the ESC t 19
        ' below selects the matching table on the printer.
        Dim enc As Text.Encoding = Text.Encoding.GetEncoding(858)
        For copia As Integer = 1 To Math.Max(1, nCopie)
            ' ESC @ resets the printer at the start of each copy, clearing any bold, size or
            ' alignment left from the previous copy; ESC t 19 selects character table 19 (PC858).
            b.AddRange({&H1B, &H40, &H1B, &H74, 19})
            For Each r As Riga In m_righe
                ' ESC a sets the alignment, with values outside 0 to 2 clamped into that range.
                b.AddRange({&H1B, &H61, CByte(Math.Max(0, Math.Min(2, r.Allineamento)))})
                b.AddRange({&H1B, &H45, CByte(If(r.Grassetto, 1, 0))})
                ' GS ! &H11 sets double width and height. A size of 14 or more prints large, such
                ' as the name row from PrintIntestazioneAzienda with base 12, while 9 or 12 prints
                ' normal.
                b.AddRange({&H1D, &H21, CByte(If(r.FontSize >= 14, &H11, 0))})
                If r.QrCode Then
                    Dim dati As Byte() = enc.GetBytes(r.Testo)
                    ' The QR code is built with GS ( k in four steps: select model 2, set module
                    ' size 6, store the data, then print the stored symbol.
                    b.AddRange({&H1D, &H28, &H6B, 4, 0, &H31, &H41, &H32, 0})
                    b.AddRange({&H1D, &H28, &H6B, 3, 0, &H31, &H43, 6})
                    ' The length is the data plus 3 bytes (cn, fn, m), low byte then high byte: 20
                    ' bytes give 23 and 0, and 300 bytes give 47 and 1. Past 65532 data bytes,
                    ' CByte overflows and throws.
                    b.AddRange({&H1D, &H28, &H6B, CByte((dati.Length + 3) Mod 256), CByte((dati.Length + 3) \ 256), &H31, &H50, &H30})
                    b.AddRange(dati)
                    b.AddRange({&H1D, &H28, &H6B, 3, 0, &H31, &H51, &H30})
                Else
                    b.AddRange(enc.GetBytes(r.Testo))
                End If
                ' Every row ends with a line feed, QR rows included.
                b.Add(&HA)
            Next
            ' Three feeds move the last row past the cutter, then GS V 66 0 feeds to the cutting
            ' position and makes a partial cut.
            If bolTaglio Then b.AddRange({&HA, &HA, &HA, &H1D, &H56, 66, 0})
        Next
        Return b.ToArray
    End Function

    ''' <summary>Sends the rows to the network printer.</summary>
    Public Sub PrintEscPos(Optional ByVal nCopie As Integer = 1, Optional ByVal bolTaglio As Boolean = True)
        ' The connection opens before the bytes are built. A failure to connect is not caught
        ' here, so the exception reaches the caller; the Using closes the socket after the single
        ' write.
        Using client As TcpClient = ConnettiStampante()
            Dim dati As Byte() = getEscPos(nCopie, bolTaglio)
            client.GetStream.Write(dati, 0, dati.Length)
        End Using
    End Sub

    ''' <summary>True when the network printer answers its status request (DLE EOT 1) online.</summary>
    Public Function escposSendGetStatus() As Boolean
        Try
            Using client As TcpClient = ConnettiStampante()
                ' A printer that never answers ends the read after 3 seconds with an exception,
                ' which the Catch turns into False.
                client.ReceiveTimeout = 3000
                client.GetStream.Write({&H10, &H4, 1}, 0, 3)
                Dim stato As Integer = client.GetStream.ReadByte
                ' ReadByte gives -1 when the printer closes without answering; otherwise a set bit
                ' 3 (&H8) in the status byte means offline.
                Return stato >= 0 AndAlso (stato And &H8) = 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function ConnettiStampante() As TcpClient
        ' A host without a port uses 9100. A non-numeric port makes CInt throw, and the TcpClient
        ' constructor connects at once, throwing when the host can't be reached.
        Dim parti() As String = m_esc_pos_ip.Split(":"c)
        Return New TcpClient(parti(0), If(parti.Length > 1, CInt(parti(1)), 9100))
    End Function

End Class
