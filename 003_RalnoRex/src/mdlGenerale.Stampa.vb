Imports System.Data.SqlClient

Partial Module mdlGenerale

    ''' <summary>
    ''' The grid as a PDF (StampaGridPresenze does the work); returns the file. The callers pass
    ''' False for the two row options, as the register print takes them (StampaContabRegistriIva).
    ''' </summary>
    Public Function StampaGrid(ByRef dGrid As System.Windows.Forms.DataGridView, ByVal sTitle As String, Optional ByVal sTitle2 As String = "", Optional ByVal sWidth() As Single = Nothing, Optional ByVal sAlignVertical As Boolean = False, Optional ByVal StampaPrimaColonna As Boolean = True, Optional ByVal bolOpenFile As Boolean = True, Optional ByVal nFontIncrement As Integer = 0, Optional ByVal bolDoubleHeight As Boolean = False, Optional ByVal bolWhiteCellColor As Boolean = False, Optional ByVal bolIntestazione As Boolean = True) As String
        Return StampaGridPresenze(dGrid, sTitle, sTitle2, sWidth, sAlignVertical, StampaPrimaColonna, bolOpenFile, nFontIncrement)
    End Function

    ''' <summary>The takings grid as a PDF, copied to sFile when one is given; returns the file.</summary>
    Public Function StampaGridIncassi(ByRef dGrid As System.Windows.Forms.DataGridView, ByVal sTitle As String, ByVal sTitle2 As String, ByVal sWidth() As Single, ByVal sAlignVertical As Boolean, ByVal StampaPrimaColonna As Boolean, ByVal bolOpenFile As Boolean, ByVal nFontIncrement As Integer, ByVal bolDoubleHeight As Boolean, ByVal bolWhiteCellColor As Boolean, ByVal sFile As String) As String
        Dim sPdf As String = StampaGridPresenze(dGrid, sTitle, sTitle2, sWidth, sAlignVertical, StampaPrimaColonna, bolOpenFile, nFontIncrement)
        If sFile = String.Empty Then Return sPdf
        IO.File.Copy(sPdf, sFile, True)
        Return sFile
    End Function

    ''' <summary>The VAT inside a VAT-inclusive amount, unrounded: callers round each rate's sum.</summary>
    Public Function getIvaDaPrezzo(ByVal nImporto As Decimal, ByVal nAliquota As Decimal) As Decimal
        Return nImporto - nImporto * 100 / (100 + nAliquota)
    End Function

    ''' <summary>A net price with its VAT added, to the cent.</summary>
    Public Function AggiungiIva(ByVal nPrezzo As Decimal, ByVal nAliquota As Decimal) As Decimal
        Return Math.Round(nPrezzo * (100 + nAliquota) / 100, 2)
    End Function

    ''' <summary>
    ''' The instalments of a document in the schedule (Scadenziario), one line each, or empty when
    ''' it has none.
    ''' </summary>
    Public Function getPagamentiPersonalizzati(ByVal nIdDocumento As Long) As String
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT data, Importo FROM Scadenziario WHERE id_rif=@id ORDER BY data", cn)
            da.SelectCommand.Parameters.AddWithValue("@id", nIdDocumento)
            da.Fill(dt)
        End Using
        Dim sTesto As String = String.Empty
        For Each r As DataRow In dt.Rows
            If sTesto <> String.Empty Then sTesto &= vbCrLf
            sTesto &= "SCADENZA " & CDate(r("data")).ToShortDateString & " " & FormatCurrency(r("Importo"), 2)
        Next
        Return sTesto
    End Function

    ''' <summary>The supplier's address on one line, or empty.</summary>
    Public Function getIndirizzoFornitore(ByVal nIdFornitore As Long) As String
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT Indirizzo, Cap, Citta, Provincia FROM Fornitori WHERE id_sys=@id", cn)
            da.SelectCommand.Parameters.AddWithValue("@id", nIdFornitore)
            da.Fill(dt)
        End Using
        If dt.Rows.Count = 0 Then Return String.Empty
        Dim r As DataRow = dt.Rows(0)
        Return r("Indirizzo").ToString & " - " & r("Cap").ToString & " " & r("Citta").ToString & " (" & r("Provincia").ToString & ")"
    End Function

    ''' <summary>The description of an e-invoice payment mode (MP01-MP23).</summary>
    Public Function getSDIPagamento(ByVal sCodice As String) As String
        Select Case sCodice
            Case "MP01" : Return "CONTANTI"
            Case "MP02" : Return "ASSEGNO"
            Case "MP03" : Return "ASSEGNO CIRCOLARE"
            Case "MP04" : Return "CONTANTI PRESSO TESORERIA"
            Case "MP05" : Return "BONIFICO"
            Case "MP06" : Return "VAGLIA CAMBIARIO"
            Case "MP07" : Return "BOLLETTINO BANCARIO"
            Case "MP08" : Return "CARTA DI PAGAMENTO"
            Case "MP09" : Return "RID"
            Case "MP10" : Return "RID UTENZE"
            Case "MP11" : Return "RID VELOCE"
            Case "MP12" : Return "RIBA"
            Case "MP13" : Return "MAV"
            Case "MP14" : Return "QUIETANZA ERARIO"
            Case "MP15" : Return "GIROCONTO SU CONTI DI CONTABILITA' SPECIALE"
            Case "MP16" : Return "DOMICILIAZIONE BANCARIA"
            Case "MP17" : Return "DOMICILIAZIONE POSTALE"
            Case "MP18" : Return "BOLLETTINO DI C/C POSTALE"
            Case "MP19" : Return "SEPA DIRECT DEBIT"
            Case "MP20" : Return "SEPA DIRECT DEBIT CORE"
            Case "MP21" : Return "SEPA DIRECT DEBIT B2B"
            Case "MP22" : Return "TRATTENUTA SU SOMME GIA' RISCOSSE"
            Case "MP23" : Return "PAGOPA"
        End Select
        Return sCodice
    End Function

    ''' <summary>
    ''' The driver of a department printer (Stampanti.stampante: a Windows printer or the IP of a
    ''' network receipt printer); a name that is no department is a printer name itself.
    ''' </summary>
    Public Function getDriverStampante(ByVal sReparto As String) As String
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT stampante FROM Stampanti WHERE reparto=@p0", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", sReparto)
            da.Fill(dt)
        End Using
        If dt.Rows.Count = 0 OrElse dt.Rows(0)(0).ToString = String.Empty Then Return sReparto
        Return dt.Rows(0)(0).ToString
    End Function

    ''' <summary>Empty when the printer (the default one for an empty name) is installed, else the error.</summary>
    Public Function getStatusPrint(ByVal sStampante As String) As String
        Dim ps As New System.Drawing.Printing.PrinterSettings
        If sStampante <> String.Empty Then ps.PrinterName = sStampante
        If ps.IsValid Then Return String.Empty
        Return "Stampante non disponibile: " & If(sStampante = String.Empty, "predefinita", sStampante)
    End Function

    ''' <summary>VAT summary of the lines (the rate of each article, no invoice rate).</summary>
    Public Function getDataTableIva(ByRef oTableArticoli As DataTable, Optional ByVal nSconto As Decimal = 0, Optional ByVal bolPrezziInclusiIva As Boolean = True, Optional ByVal nTipoFatturazione As Integer = 0) As DataTable
        Return getDataTableIvaFatturaManuale(oTableArticoli, nSconto, bolPrezziInclusiIva, nTipoFatturazione, 0)
    End Function

    ''' <summary>
    ''' The customer's name (Cognome Nome), empty for no customer; with bolTessera, as printed
    ''' beside a fidelity card balance, followed by the card number.
    ''' </summary>
    Public Function getCliente(ByVal nIdCliente As Long, Optional ByVal bolTessera As Boolean = False) As String
        Dim dt As New DataTable
        Using cn As New SqlConnection(m_ConnectionString), da As New SqlDataAdapter("SELECT Cognome, Nome, NTessera FROM Clienti WHERE id_sys=@p0", cn)
            da.SelectCommand.Parameters.AddWithValue("@p0", nIdCliente)
            da.Fill(dt)
        End Using
        If dt.Rows.Count = 0 Then Return String.Empty
        Dim sCliente As String = Trim(dt.Rows(0)("Cognome").ToString & " " & dt.Rows(0)("Nome").ToString)
        If bolTessera AndAlso dt.Rows(0)("NTessera").ToString <> String.Empty Then sCliente &= " - CARD " & dt.Rows(0)("NTessera").ToString
        Return sCliente
    End Function

    ''' <summary>The name of an article, empty when there is none.</summary>
    Public Function getArticolo(ByVal nIdArticolo As Long) As String
        Return If(EseguiComandoFornitori("SELECT Articolo FROM Articoli WHERE id_sys=@p0", True, nIdArticolo), String.Empty).ToString
    End Function

    ''' <summary>The selling price of an article in price list nListino (1 to 5), 0 when unset.</summary>
    Public Function getArticoloPrezzo(ByVal nIdArticolo As Long, ByVal nListino As Integer) As Decimal
        Dim o As Object = EseguiComandoFornitori("SELECT Listino" & CInt(nListino) & " FROM Articoli WHERE id_sys=@p0", True, nIdArticolo)
        If o Is Nothing OrElse IsDBNull(o) Then Return 0
        Return CDec(o)
    End Function

    ''' <summary>
    ''' An article description fitted to a print line of nLunghezza characters: with bolPulisci
    ''' without quotes and line breaks (they would end a printer command or a line), cut to the
    ''' length, upper case with bolMaiuscolo, padded with spaces to the length with bolRiempi.
    ''' </summary>
    Public Function FormatArticolo(ByVal sArticolo As String, ByVal nLunghezza As Integer, ByVal bolMaiuscolo As Boolean, ByVal bolPulisci As Boolean, ByVal bolRiempi As Boolean) As String
        Dim s As String = If(sArticolo, String.Empty)
        If bolPulisci Then s = s.Replace("'", "").Replace("’", "").Replace("""", "").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ").Trim
        If s.Length > nLunghezza Then s = s.Substring(0, nLunghezza)
        If bolMaiuscolo Then s = s.ToUpper
        If bolRiempi Then s = s.PadRight(nLunghezza)
        Return s
    End Function

    ''' <summary>
    ''' The driver of a network fiscal register (1 or 2) for its model (m_RegCassaName,
    ''' m_RegCassa2Name), as the program's fiscal code creates it; Nothing for the serial models.
    ''' </summary>
    Public Function getRegistratoreCassa(nCassa As Integer) As Object
        Select Case UCase(If(nCassa = 1, m_RegCassaName, m_RegCassa2Name))
            Case "XON/XOFF ETHERNET" : Return New clsRegXonXoff(nCassa)
            Case "RCH ETHERNET" : Return New clsRegRCH(nCassa)
            Case "EPSON ETHERNET" : Return New clsRegEpsonPos(nCassa)
            Case "CUSTOM ETHERNET" : Return New clsRegCustomPos(nCassa)
            Case "MICRELEC ETHERNET", "MICRELEC ETHERNET 2.0" : Return New clsRegMicrelec(nCassa, 0)
            Case "DITRON WINECR" : Return New clsDitronWinEcr(nCassa)
        End Select
        Return Nothing
    End Function
End Module
