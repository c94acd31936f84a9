' Reads supplier, customer and transmission fields out of invoice XML whose elements are named
' DatiTrasmissione, CedentePrestatore and CessionarioCommittente, and stores a new supplier row in
' the Fornitori table from them. getXMLValue does the lookups: it takes the first element with a
' fixed tag name and passes that element's children to getValueNode along with up to three further
' names. SalvaNuovoFornitore parses the XML once and calls getXMLValue several times on that one
' document. getSDITipoPagamento turns payment codes into integers. The event handlers open detail
' forms on grid double-clicks, start the invoice import, and rerun Compila when the timer fires or
' the end date is validated.
Imports System.Xml
Partial Public Class frmReportControlloGestione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sKeyValue picks one fixed tag path. A key that no Case matches falls through the Select, so
    ''' the function returns the empty string set on the next line.
    ''' </summary>
    Private Function getXMLValue(ByRef xmlDoc As XmlDocument, ByVal sKeyValue As String, Optional ByVal nItem As Integer = 0) As String
        getXMLValue = String.Empty

        ' If a tag is absent, Item(0) returns Nothing and reading ChildNodes on it raises. With
        ' Resume Next that error never reaches the caller: each failing statement is skipped and
        ' the result keeps the value it already had.
        On Error Resume Next
        With xmlDoc
            Dim lNodes As XmlNodeList
            Dim DataNodo As XmlNodeList
            Select Case sKeyValue
                '//Carica Dati Cliente
                Case "ProgressivoInvio"
                    ' Only the first matching element (index 0) is read, even when the document
                    ' holds several.
                    lNodes = xmlDoc.GetElementsByTagName("DatiTrasmissione")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "ProgressivoInvio", "", "")

                Case "CessionarioCommittente"
                    lNodes = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "Anagrafica", "Denominazione")

                Case "CedentePrestatore"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "Anagrafica", "Denominazione")
                    ' If Denominazione is blank, the name is built as Cognome, a space, then Nome.
                    ' For example, Cognome "A" and Nome "B" give "A B". If both are empty, the
                    ' result is a single space.
                    If Trim(getXMLValue) = String.Empty Then
                        lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                        DataNodo = lNodes.Item(0).ChildNodes
                        getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "Anagrafica", "Cognome") & " " & getValueNode(DataNodo, "DatiAnagrafici", "Anagrafica", "Nome")
                    End If

                Case "CedentePrestatorePiva"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "IdFiscaleIVA", "IdCodice")

                Case "CedentePrestatoreCodiceFiscale"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    ' The tag name here goes in the second argument with the third left empty. The
                    ' customer tax code lookup below uses the opposite layout.
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "CodiceFiscale", "")


                Case "CedentePrestatoreIndirizzo"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "Sede", "", "Indirizzo")

                Case "CedentePrestatoreCap"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "Sede", "", "CAP")

                Case "CedentePrestatoreComune"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "Sede", "", "Comune")

                Case "CedentePrestatoreProvincia"
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "Sede", "", "Provincia")

                Case "Codice"
                    lNodes = xmlDoc.GetElementsByTagName("DatiTrasmissione")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "IdTrasmittente", "", "IdCodice")

                Case "CodiceCliente"
                    lNodes = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                    DataNodo = lNodes.Item(0).ChildNodes
                    ' Here the tag name goes in the last argument and the middle one is empty.
                    ' This is the reverse of the supplier tax code lookup above.
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "", "CodiceFiscale")


                Case "PIvaCliente"
                    lNodes = xmlDoc.GetElementsByTagName("CessionarioCommittente")
                    DataNodo = lNodes.Item(0).ChildNodes
                    getXMLValue = getValueNode(DataNodo, "DatiAnagrafici", "IdFiscaleIVA", "IdCodice")

                Case "RiferimentoAmministrazione" 'Estraggo il flag per sapere se è amministrazione
                    lNodes = xmlDoc.GetElementsByTagName("CedentePrestatore")
                    DataNodo = lNodes.Item(0).ChildNodes
                    ' This reads a child directly under CedentePrestatore with both further names
                    ' empty, the same pattern as ProgressivoInvio.
                    getXMLValue = getValueNode(DataNodo, "RiferimentoAmministrazione", "", "")

            End Select

        End With

    End Function
    ''' <summary>
    ''' PagamentoSDI starts at 1, and only six codes change it. Any other code, including an empty
    ''' one, returns 1. For example, "MP05" gives 8, "MP03" gives 2 like "MP02", and "MP12" gives 1.
    ''' </summary>
    Public Function getSDITipoPagamento(ByVal CodicePagamento As String) As Integer
        '//Contanti Immediato;
        '//Assegno;
        '//Assegno circolare;
        '//Contanti presso Tesoreria; '
        '//Bonifico;
        '//Vaglia cambiario;
        '//Bollettino bancario;
        '//Carta di pagamento;
        '//RID;
        '//RID utenze;
        '//RID veloce;
        '//MAV;
        '//Quietanza erario;
        '//Giroconto su conti di contabilità speciale;
        '//Domiciliazione bancaria;
        '//Domiciliazione postale;
        '//Bollettino di c/c postale;
        '//SEPA Direct Debit;
        '//SEPA Direct Debit CORE;
        '//SEPA Direct Debit B2B;
        '//Trattenuta su somme già riscosse;
        '//Bonifico ESTERO;
        Dim PagamentoSDI As Long = 1 'CONTANTI IMMEDIATO
        Select Case CodicePagamento
            Case "MP01"
                PagamentoSDI = 1
            Case "MP02"
                PagamentoSDI = 2
            Case "MP03"
                PagamentoSDI = 2
            Case "MP04"
                PagamentoSDI = 1
            Case "MP05"
                PagamentoSDI = 8
            Case "MP08"
                PagamentoSDI = 3
        End Select

        ' Every value assigned is small, so narrowing the Long to Integer here cannot overflow.
        Return CInt(PagamentoSDI)

    End Function
    ''' <summary>
    ''' The row must have an sdi_xml column holding the invoice XML and a partita_iva_fornitore
    ''' column. LoadXml raises on malformed XML, and this method has no handler for that.
    ''' </summary>
    Public Function SalvaNuovoFornitore(ByVal RowInvoice As DataRow) As String
        Dim xmlDoc As New XmlDocument
        Dim Id_Fornitore As String = String.Empty
        xmlDoc.LoadXml(CStr(RowInvoice("sdi_xml")))
        Dim sRagioneSociale As String = getXMLValue(xmlDoc, "CedentePrestatore")
        Dim sIndirizzo As String = getXMLValue(xmlDoc, "CedentePrestatoreIndirizzo")
        Dim sCap As String = getXMLValue(xmlDoc, "CedentePrestatoreCap")
        Dim sCitta As String = getXMLValue(xmlDoc, "CedentePrestatoreComune")
        Dim sProv As String = getXMLValue(xmlDoc, "CedentePrestatoreProvincia")
        Dim sCodiceFiscale As String = getXMLValue(xmlDoc, "CedentePrestatoreCodiceFiscale")


        Dim SQL As New clsSqlDB
        SQL.sqlConnection = connDB
        SQL.sqlTable = "Fornitori"
        ' Only the company name is uppercased; all other fields are stored as read. The VAT number
        ' is taken from the row, not from the XML.
        SQL.sqlSetField("RagioneSociale", sRagioneSociale.ToUpper, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Indirizzo", sIndirizzo, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Cap", sCap, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Citta", sCitta, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Provincia", sProv, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("PartitaIva", CStr(RowInvoice("partita_iva_fornitore")), clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("CodFiscale", sCodiceFiscale, clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Telefono", "", clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlSetField("Note", "IMPORT SDI FATTURE PA", clsSqlDB.sqlTipoDati.Testo)
        SQL.sqlInsert(False)
        ' On a nonzero error number the user sees the description, and the method returns an empty
        ' string. Callers must treat "" as a failed insert.
        If SQL.sqlErrorNumber <> 0 Then
            MsgBox(SQL.sqlErrorDescription, vbOKOnly + vbCritical)

            Return Id_Fornitore
        End If

        ' sqlID is read only after a successful insert and becomes the returned supplier id.
        Id_Fornitore = CStr(SQL.sqlID)
        SQL = Nothing
        Return Id_Fornitore
    End Function

    ''' <summary>
    ''' One handler serves both grids, so the clicked grid is taken from sender. A row index of -1
    ''' means the header was clicked, and that is ignored.
    ''' </summary>
    Private Sub dgFA_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCostiPos.CellDoubleClick, DataGridView1.CellDoubleClick
        Dim id_doc As String = String.Empty
        If e.RowIndex >= 0 Then
            ' Val turns the id_fac cell into a number, which is then tested as a Boolean. A
            ' nonzero id opens the form; zero or non-numeric text gives 0 and nothing happens.
            If Val(DirectCast(sender, System.Windows.Forms.DataGridView).Item("id_fac", e.RowIndex).Value) Then

                Dim frmTmp As New frmFornitoriFatturaManuale
                frmTmp.m_Id_DOC = CLng(DirectCast(sender, System.Windows.Forms.DataGridView).Item("id_fac", e.RowIndex).Value)
                frmTmp.ShowDialog()
                ' Forms shown with ShowDialog are not disposed when they close, so each one is
                ' disposed here.
                frmTmp.Dispose()

            End If


        End If
    End Sub

    Private Sub btnImportFa_Click(sender As Object, e As EventArgs) Handles btnImportFa.Click
        XmlImportFattureAcquisto()
    End Sub

    Private Sub tTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTimer.Tick
        ' The timer is disabled first so that Compila runs once each time the timer is enabled.
        tTimer.Enabled = False
        Compila()
    End Sub

    Private Sub txtDataAl_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDataAl.Validating
        ' Compila runs each time txtDataAl is validated, which usually happens when focus leaves
        ' the box.
        Compila()
    End Sub

    Private Sub dgCorrispettivi_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFatturatoPos.CellDoubleClick

        If e.RowIndex <> -1 Then

            Dim xTmp As String = CStr(dgFatturatoPos.Item("DataF", e.RowIndex).Value)
            If xTmp <> String.Empty Then
                ' IsDate is checked first so that CDate below cannot fail on text that is not a
                ' date.
                If IsDate(xTmp) Then
                    Dim nChiusuraFiscale As Long = getNumeroChiusura(xTmp)


                    Dim frmTMP As New frmReportIncassiGiornalieri
                    ' Converting through CDate and back to text rewrites the cell's date in the
                    ' current culture's date format before it is passed on.
                    frmTMP.m_data_view = CStr(CDate(xTmp))
                    frmTMP.nNumeroChiusuraFiscale = CInt(nChiusuraFiscale)
                    frmTMP.bolTraining = True
                    frmTMP.ShowDialog()
                    frmTMP.Dispose()

                End If
            End If

        End If


    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click, lblLog.Click

    End Sub
End Class
