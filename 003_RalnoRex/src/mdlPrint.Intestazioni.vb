Imports System.Data.SqlClient
Imports iTextSharp.text

Partial Module mdlPrint

    ''' <summary>
    ''' The fonts and colours that every PDF of this module reads (declared in
    ''' mdlPrint.AnteprimaFatturaDDT.vb).
    ''' </summary>
    Sub New()
        ' As the module's shared constructor, this runs once before any member of mdlPrint is
        ' first used, so every print routine finds these fonts and colours already set.
        pdfFont = FontFactory.GetFont(FontFactory.HELVETICA, 8)
        pdfFontBold = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 8)
        pdfFontTotale = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 10)
        pdfFontPiePagina = FontFactory.GetFont(FontFactory.HELVETICA, 6)
        colBordoTab = New BaseColor(200, 200, 200)
        colSfondoTab = New BaseColor(235, 235, 235)
    End Sub

    ''' <summary>
    ''' Company block on the left and the customer's block on the right; blank lines instead when
    ''' bolStampaIntestazione is False.
    ''' </summary>
    Public Sub StampaIntestazionePdf(ByVal pdfDoc As Document, ByVal nIdCliente As Long, Optional ByVal bolStampaIntestazione As Boolean = True)
        ' Cognome is aliased as Nominativo so the shared layout reads one name column, and Nome is
        ' then appended after it.
        StampaIntestazioneDestinatario(pdfDoc, "CLIENTE", getTabellaStampa("SELECT Cognome AS Nominativo, Nome, Indirizzo, Cap, Citta, Provincia, PartitaIva, CodFiscale FROM Clienti WHERE id_sys=@id", nIdCliente), bolStampaIntestazione)
    End Sub

    Public Sub StampaIntestazioneAcquistoPdf(ByVal pdfDoc As Document, ByVal nIdFornitore As Long, Optional ByVal bolStampaIntestazione As Boolean = True)
        ' The supplier query has no Nome column, so the Columns.Contains check in
        ' StampaIntestazioneDestinatario skips the first-name step.
        StampaIntestazioneDestinatario(pdfDoc, "FORNITORE", getTabellaStampa("SELECT RagioneSociale AS Nominativo, Indirizzo, Cap, Citta, Provincia, PartitaIva, CodFiscale FROM Fornitori WHERE id_sys=@id", nIdFornitore), bolStampaIntestazione)
    End Sub

    Public Sub StampaIntestazioneOrdinePdf(ByVal pdfDoc As Document, ByVal nIdCliente As Long, ByVal dtTestata As DataTable, Optional ByVal bolStampaIntestazione As Boolean = True)
        ' The order header is the same customer block that StampaIntestazionePdf prints.
        StampaIntestazionePdf(pdfDoc, nIdCliente, bolStampaIntestazione)
    End Sub

    Private Sub StampaIntestazioneDestinatario(ByVal pdfDoc As Document, ByVal sEtichetta As String, ByVal dtDestinatario As DataTable, ByVal bolStampaIntestazione As Boolean)
        If bolStampaIntestazione = False Then
            ' The callers have already run their query to build dtDestinatario before this early
            ' exit.
            pdfDoc.Add(New Paragraph(vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf, pdfFont))
            Exit Sub
        End If

        Dim t As New Table(2)
        t.Widths = New Single() {50.0F, 50.0F}
        t.Cellpadding = 2
        t.Width = 100
        t.Border = 0

        Dim c As New Cell
        c.Border = 0
        ' Only the right-hand recipient cell gets the grey background; this left cell stays
        ' unshaded.
        c.AddElement(New Paragraph(getIntestazioneStampePDF(True, True), pdfFontBold))
        t.AddCell(c)

        c = New Cell
        c.Border = 0
        c.BackgroundColor = colSfondoTab
        c.AddElement(New Paragraph(sEtichetta, pdfFontBold))
        ' With no matching record, only the label is printed. Only the first row is read.
        If dtDestinatario.Rows.Count > 0 Then
            Dim r As DataRow = dtDestinatario.Rows(0)
            Dim sDati As String = r("Nominativo").ToString
            ' Trim drops the trailing space when Nome is empty: "ROSSI" & " " & "" gives "ROSSI".
            If dtDestinatario.Columns.Contains("Nome") Then sDati = (sDati & " " & r("Nome").ToString).Trim
            sDati &= vbCrLf & r("Indirizzo").ToString & vbCrLf & r("Cap").ToString & " " & r("Citta").ToString & " (" & r("Provincia").ToString & ")"
            ' An empty tax code adds no line. When both codes are present, each gets its own line.
            If r("PartitaIva").ToString <> String.Empty Then sDati &= vbCrLf & "P. IVA: " & r("PartitaIva").ToString
            If r("CodFiscale").ToString <> String.Empty Then sDati &= vbCrLf & "C. FISCALE: " & r("CodFiscale").ToString
            ' The whole block is uppercased once, labels and data together.
            c.AddElement(New Paragraph(sDati.ToUpper, pdfFont))
        End If
        t.AddCell(c)

        pdfDoc.Add(t)
        ' A one-space paragraph puts a line of space between the table and whatever is added next.
        pdfDoc.Add(New Paragraph(" ", pdfFont))
    End Sub

    ''' <summary>The rows of sSQL for the record whose id is @id.</summary>
    Private Function getTabellaStampa(ByVal sSQL As String, ByVal nId As Long) As DataTable
        Dim dt As New DataTable
        ' Fill opens and closes the connection by itself. Using disposes the connection and the
        ' adapter even when Fill throws.
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter(sSQL, cn)
            ' Every query passed in must name its key parameter @id, because that is the only
            ' parameter supplied.
            da.SelectCommand.Parameters.AddWithValue("@id", nId)
            da.Fill(dt)
        End Using
        Return dt
    End Function

End Module
