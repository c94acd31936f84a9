Imports System.Data.SqlClient

''' <summary>
''' Back office lookups and small writers the item, category, customer, stock, invoice and
''' accounting screens call: one query each over the tables the callers read and write.
''' </summary>
Partial Module mdlGenerale

    ''' <summary>
    ''' First column of the first row of sSQL run with the given @p0, @p1... values; Nothing when
    ''' no row comes back.
    ''' </summary>
    Private Function getScalareBO(sSQL As String, ParamArray aValori() As Object) As Object
        Using cn As New SqlConnection(If(connDB.ConnectionString = String.Empty, m_ConnectionString, connDB.ConnectionString)), cmd As New SqlCommand(sSQL, cn)
            For i As Integer = 0 To aValori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(aValori(i), DBNull.Value))
            Next
            cn.Open()
            Dim oValore As Object = cmd.ExecuteScalar()
            If oValore Is DBNull.Value Then Return Nothing
            Return oValore
        End Using
    End Function

    Private Function EseguiBO(sSQL As String, ParamArray aValori() As Object) As Boolean
        Try
            Using cn As New SqlConnection(If(connDB.ConnectionString = String.Empty, m_ConnectionString, connDB.ConnectionString)), cmd As New SqlCommand(sSQL, cn)
                For i As Integer = 0 To aValori.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(aValori(i), DBNull.Value))
                Next
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A decimal field or cell as a number in the program's culture: 0 when null or empty.
    ''' </summary>
    Public Function DecimaleDB(oValore As Object) As Decimal
        If oValore Is Nothing OrElse IsDBNull(oValore) OrElse oValore.ToString = String.Empty Then Return 0
        Return CDec(oValore)
    End Function

#Region "Articoli e magazzino"
    ''' <summary>
    ''' Components of an item's bill of materials, with their purchase price and first price list.
    ''' </summary>
    Public Function getDistintaBaseTable(id_art As Long) As DataTable
        Dim cmd As New SqlCommand("SELECT Articoli_Legami_Scarico.id_art, Articoli.Articolo, Articoli.PrezzoA, Articoli.Listino1, Articoli_Legami_Scarico.Quantita FROM Articoli_Legami_Scarico INNER JOIN Articoli ON Articoli_Legami_Scarico.id_art=Articoli.id_sys WHERE Articoli_Legami_Scarico.id_rif=@id_art")
        cmd.Parameters.AddWithValue("@id_art", id_art)
        Dim dt As New DataTable
        Using cn As New SqlConnection(connDB.ConnectionString)
            cmd.Connection = cn
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Stock of an item: the sum of its signed movements (loads positive, unloads negative).
    ''' </summary>
    Public Sub AggiornaQntArticoli(id_art As Long)
        EseguiBO("UPDATE Articoli SET Disponibilita=(SELECT ISNULL(SUM(quantita),0) FROM Magazzino_Articoli WHERE id_art=@p0) WHERE id_sys=@p0", id_art)
    End Sub

    Public Function getArticoloByBarcode(sBarcode As String, Optional bolMessage As Boolean = True) As Long
        If sBarcode = String.Empty Then Return 0
        Dim oId As Object = getScalareBO("SELECT TOP 1 id_sys FROM Articoli WHERE barcode=@p0", sBarcode)
        If oId Is Nothing Then oId = getScalareBO("SELECT TOP 1 id_art FROM Articoli_Barcode WHERE Barcode=@p0", sBarcode)
        If oId Is Nothing Then
            If bolMessage Then MsgAlert("Articolo con barcode " & sBarcode & " non trovato!", "info", False, False)
            Return 0
        End If
        Return CLng(oId)
    End Function

    Public Function getArticoloByCodice(sCodice As String) As Long
        Dim oId As Object = getScalareBO("SELECT TOP 1 id_sys FROM Articoli WHERE Codice=@p0", sCodice)
        Return If(oId Is Nothing, 0, CLng(oId))
    End Function

    ''' <summary>
    ''' How many items carry the barcode, on the item itself or in its barcode list.
    ''' </summary>
    Public Function getBarcodeCount(sBarcode As String) As Long
        Return CLng(getScalareBO("SELECT (SELECT COUNT(*) FROM Articoli WHERE barcode=@p0) + (SELECT COUNT(*) FROM Articoli_Barcode WHERE Barcode=@p0)", sBarcode))
    End Function

    Public Sub UpdatePrezzoDistintaBase(id_legame As Long, nPrezzo As Decimal)
        EseguiBO("UPDATE Articoli_Legami_Scarico SET Prezzo=@p0 WHERE id_sys=@p1", nPrezzo, id_legame)
    End Sub

    Public Sub UpdatePrezzoAcquisto(id_art As Long, sPrezzo As String, nDecimali As Integer)
        EseguiBO("UPDATE Articoli SET PrezzoA=@p0 WHERE id_sys=@p1", DecimaleDB(sPrezzo), id_art)
    End Sub

    Public Function getCountCategoriaArticoli(id_cat As Long) As Long
        Return CLng(getScalareBO("SELECT COUNT(*) FROM Articoli WHERE id_cat=@p0 OR id_cat IN (SELECT id_sys FROM Categorie WHERE id_rif=@p0)", id_cat))
    End Function

    Public Function getCountSottoCategoriaArticoli(id_cat As Long) As Long
        Return CLng(getScalareBO("SELECT COUNT(*) FROM Articoli WHERE id_sca=@p0", id_cat))
    End Function

    ''' <summary>
    ''' Fills the department printer combo: value the printer id, text its department; a printer
    ''' already chosen stays chosen.
    ''' </summary>
    Public Sub CompilaComboCategorie(cmb As ComboBox)
        Dim oScelta As Object = cmb.SelectedValue
        cmb.DataSource = getDataTable("SELECT id_sys, reparto FROM Stampanti ORDER BY reparto", "Table", Nothing, True)
        cmb.ValueMember = "id_sys"
        cmb.DisplayMember = "reparto"
        If oScelta IsNot Nothing Then cmb.SelectedValue = oScelta
    End Sub

    ''' <summary>Purchase price of an article (Articoli.PrezzoA), 0 when it has none.</summary>
    Public Function getArticoloPrezzoAcquisto(id_art As Long) As Decimal
        Dim o As Object = getScalareBO("SELECT PrezzoA FROM Articoli WHERE id_sys=@p0", id_art)
        Return If(o Is Nothing OrElse IsDBNull(o), 0D, CDec(o))
    End Function
#End Region

#Region "Fornitori e clienti"
    Public Function getFornitore(id_for As Long) As String
        Dim oNome As Object = getScalareBO("SELECT RagioneSociale FROM Fornitori WHERE id_sys=@p0", id_for)
        Return If(oNome Is Nothing, String.Empty, oNome.ToString)
    End Function

    ''' <summary>
    ''' Supplier id by its code; the supplier table keys its code in id_sys.
    ''' </summary>
    Public Function getFornitoreByCodice(sCodice As String) As Long
        Dim oId As Object = getScalareBO("SELECT id_sys FROM Fornitori WHERE CAST(id_sys AS nvarchar(255))=@p0", sCodice.Trim)
        Return If(oId Is Nothing, 0, CLng(oId))
    End Function

    Public Function SceltaFornitore(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Fornitori", "SELECT id_sys, RagioneSociale AS Fornitore, PartitaIva, Citta FROM Fornitori ORDER BY RagioneSociale", "id_sys", "Fornitore")
    End Function

    ''' <summary>
    ''' Customer quotes; nIdCliente above zero keeps that customer's only.
    ''' </summary>
    Public Function SceltaPreventivo(frmOwner As Form, ctlId As Object, ctlText As Object, nIdCliente As Long) As Boolean
        Dim sSQL As String = "SELECT Preventivi.id_sys, Preventivi.Numero, Preventivi.Data, (Clienti.Cognome + ' ' + Clienti.Nome) AS Cliente, Preventivi.Oggetto, Preventivi.Stato, Preventivi.Totale " &
                             "FROM Preventivi LEFT JOIN Clienti ON Preventivi.id_cli = Clienti.id_sys"
        If nIdCliente > 0 Then sSQL &= " WHERE Preventivi.id_cli = " & CLng(nIdCliente)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Preventivi", sSQL & " ORDER BY Preventivi.Data DESC", "id_sys", "Numero")
    End Function

    Public Function getClienteByFidelityCard(sCard As String) As Long
        Dim oId As Object = getScalareBO("SELECT TOP 1 id_sys FROM Clienti WHERE NTessera=@p0 ORDER BY id_sys DESC", sCard)
        Return If(oId Is Nothing, 0, CLng(oId))
    End Function

    ''' <summary>
    ''' The customer's card with its balance: credit, points and minutes are the sums of the
    ''' card movements (top-ups positive, payments negative). By id, or by card number when the
    ''' id is 0.
    ''' </summary>
    Public Function getClienteFidelityCard(id_cliente As Long, sCard As String) As oDatiFidelityCard
        Dim oCard As New oDatiFidelityCard
        Dim dt As DataTable
        Using cmd As New SqlCommand("SELECT * FROM Clienti WHERE id_sys=@id OR (@id=0 AND NTessera=@card AND NTessera<>'')")
            cmd.Parameters.AddWithValue("@id", id_cliente)
            cmd.Parameters.AddWithValue("@card", sCard)
            dt = getTabellaBO(cmd)
        End Using
        If dt.Rows.Count = 0 Then Return oCard
        Dim r As DataRow = dt.Rows(0)
        oCard.id_cliente = r("id_sys")
        oCard.cognome = r("Cognome").ToString
        oCard.nome = r("Nome").ToString
        oCard.cliente = (oCard.cognome & " " & oCard.nome).Trim
        oCard.email = r("Email").ToString
        oCard.password = r("Password").ToString
        oCard.fidelity_card = r("NTessera").ToString
        oCard.fidelity_card_tipo = r("TipoFidelityCard").ToString
        If Not IsDBNull(r("ScadenzaFidelityCard")) Then oCard.fidelity_data_scadenza = r("ScadenzaFidelityCard")
        Using cmd As New SqlCommand("SELECT ISNULL(SUM(Importo),0) AS Credito, ISNULL(SUM(punti),0) AS Punti, ISNULL(SUM(Minuti),0) AS Minuti FROM Clienti_Movimenti WHERE id_cli=@id")
            cmd.Parameters.AddWithValue("@id", oCard.id_cliente)
            Dim rSaldo As DataRow = getTabellaBO(cmd).Rows(0)
            oCard.fidelity_card_credito = rSaldo("Credito")
            oCard.fidelity_card_punti = CLng(rSaldo("Punti"))
            oCard.fidelity_card_minuti = CLng(rSaldo("Minuti"))
        End Using
        Return oCard
    End Function

    ''' <summary>
    ''' A card movement: a top-up (R) when the amounts are positive, a use (S) when negative.
    ''' </summary>
    Public Function setClienteFidelityCardRicarica(id_cliente As Long, nEuro As Decimal, nPunti As Decimal, nMinuti As Decimal) As Boolean
        Dim objSql As New clsSqlDB
        objSql.sqlConnection = connDB
        objSql.sqlTable = "clienti_movimenti"
        objSql.sqlSetField("GuidMovimento", System.Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)
        objSql.sqlSetField("id_cli", id_cliente, clsSqlDB.sqlTipoDati.Numerico)
        objSql.sqlSetField("tipo", If(nEuro + nPunti + nMinuti >= 0, "R", "S"), clsSqlDB.sqlTipoDati.Testo)
        objSql.sqlSetField("data", Now, clsSqlDB.sqlTipoDati.Testo)
        objSql.sqlSetField("importo", nEuro, clsSqlDB.sqlTipoDati.Numerico)
        objSql.sqlSetField("punti", nPunti, clsSqlDB.sqlTipoDati.Numerico)
        objSql.sqlSetField("minuti", nMinuti, clsSqlDB.sqlTipoDati.Numerico)
        objSql.sqlInsert(False)
        If objSql.sqlErrorNumber <> 0 Then
            MsgAlert(objSql.sqlErrorDescription, "error", False, False)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' E-mails the card credentials to the customer through the SMTP server of the program's
    ''' configuration (system.net/mailSettings); the sender is the business's report address.
    ''' </summary>
    Public Function wsEmailFidelity(sCliente As String, sCard As String, sEmail As String, sPassword As String, Optional sCategoria As String = "", Optional nCredito As Decimal = 0D) As Boolean
        Try
            Dim sMittente As String = getAttivitaReportEmail()
            Using oMail As New System.Net.Mail.MailMessage(If(sMittente = String.Empty, sEmail, sMittente), sEmail), oSmtp As New System.Net.Mail.SmtpClient()
                oMail.Subject = "Fidelity Card " & getNomeAttivita(False)
                oMail.Body = "Gentile " & sCliente & "," & vbCrLf & "Fidelity Card: " & sCard & vbCrLf & "Password: " & sPassword &
                    If(sCategoria = String.Empty, "", vbCrLf & "Categoria: " & sCategoria) & If(nCredito = 0, "", vbCrLf & "Credito: " & FormatCurrency(nCredito, 2))
                oSmtp.Send(oMail)
            End Using
            Return True
        Catch ex As Exception
            MsgAlert(ex.Message, "error", False, False)
            Return False
        End Try
    End Function

    Private Function getTabellaBO(cmd As SqlCommand) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlConnection(connDB.ConnectionString)
            cmd.Connection = cn
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function
#End Region

#Region "Pagamenti, IVA, documenti, contabilità"
    ''' <summary>
    ''' Description of a payment type by its code.
    ''' </summary>
    Public Function getPagamento(sCodice As Object, Optional bolMessage As Boolean = True) As String
        Dim oDescr As Object = getScalareBO("SELECT Descrizione FROM Tipo_Pagamenti WHERE Codice=@p0", CStr(sCodice))
        Return If(oDescr Is Nothing, String.Empty, oDescr.ToString)
    End Function

    ''' <summary>
    ''' Code of the payment type whose description or device driver is sName; 0 when none.
    ''' </summary>
    Public Function getPagamentoByCodice(sName As String, Optional bolMessage As Boolean = True) As Integer
        Dim oCodice As Object = getScalareBO("SELECT TOP 1 Codice FROM Tipo_Pagamenti WHERE UPPER(Descrizione)=@p0 OR UPPER(Driver)=@p0", sName.ToUpper)
        If oCodice Is Nothing AndAlso bolMessage Then MsgAlert("Tipo pagamento " & sName & " assente!", "info", False, False)
        Return If(oCodice Is Nothing, 0, CInt(Val(oCodice.ToString)))
    End Function

    ''' <summary>
    ''' Text of a document type code, as the statements show it.
    ''' </summary>
    Public Function getDescrizionePagamento(sTipoDocumento As String) As String
        Select Case sTipoDocumento.ToUpper
            Case "SCO" : Return "SCONTRINO"
            Case "FAT" : Return "FATTURA"
            Case "RIC" : Return "RICEVUTA"
            Case "TIC" : Return "TRAINING"
            Case "NCV" : Return "NOTA CREDITO"
            Case "NDV" : Return "NOTA DI DEBITO"
            Case "SOS" : Return "SOSPESO"
            Case "ODL" : Return "ORDINE"
            Case "DEL" : Return "ELIMINATO"
            Case "FAQ" : Return "FATTURA ACQUISTO"
            Case "NCA" : Return "NOTA CREDITO ACQUISTO"
            Case "DIV" : Return "DIVISIONE CONTO"
            Case "PRE" : Return "PRELIEVO"
            Case "VER" : Return "VERSAMENTO"
        End Select
        Return sTipoDocumento.ToUpper
    End Function

    Public Function ScorporaIva(nImporto As Decimal, nAliquota As Decimal, nDecimali As Integer) As Decimal
        Return Math.Round(nImporto / (1 + nAliquota / 100), nDecimali, MidpointRounding.AwayFromZero)
    End Function

    Public Function PrezzoIvato(nImporto As Decimal, nAliquota As Decimal, nDecimali As Integer) As Decimal
        Return Math.Round(nImporto * (1 + nAliquota / 100), nDecimali, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Takes nSconto per cent off a document's taxable, VAT and total.
    ''' </summary>
    Public Sub UpdateTotaleDocumento(id_doc As Long, nSconto As Decimal)
        EseguiBO("UPDATE Documenti SET Sconto=@p0, Imponibile=ROUND(Imponibile*(100-@p0)/100,2), Iva=ROUND(Iva*(100-@p0)/100,2), Totale=ROUND(Totale*(100-@p0)/100,2) WHERE id_sys=@p1", nSconto, id_doc)
    End Sub

    ''' <summary>
    ''' Next accounting registration number of the year.
    ''' </summary>
    Public Function getNumeroMC(oConn As SqlConnection, nAnno As Integer) As Integer
        Return CInt(getScalareBO("SELECT ISNULL(MAX(Reg_Numero),0)+1 FROM Movimenti_Contabili WHERE Reg_Anno=@p0", nAnno))
    End Function

    ''' <summary>
    ''' Balance (debit less credit) of an account in a year.
    ''' </summary>
    Public Function getSaldoConto(sConto As String, nAnno As Integer) As Decimal
        Return CDec(getScalareBO("SELECT ISNULL(SUM(ISNULL(Dare,0)-ISNULL(Avere,0)),0) FROM Movimenti_Contabili WHERE Conto=@p0 AND Reg_Anno=@p1", sConto, nAnno))
    End Function

    ''' <summary>
    ''' The e-invoice XML of a document, written to the e-invoice folder when bolCreateFile.
    ''' </summary>
    Public Function getXmlFatturaElettronica(sIdFattura As String, bolCreateFile As Boolean, bolShowFile As Boolean) As String
        Dim dtDoc As New DataTable
        Try
            dtDoc = getDataTableParametri("SELECT CUP, CIG FROM Documenti WHERE id_sys=@p0", Val(sIdFattura))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dtDoc.Rows.Count = 0 Then Return String.Empty
        Return New clsFatturaPA().CreaFattura(sIdFattura, dtDoc.Rows(0)("CUP").ToString, dtDoc.Rows(0)("CIG").ToString, bolCreateFile, bolShowFile)
    End Function

    ''' <summary>
    ''' Saves the visible columns of a grid as a semicolon-separated file that Excel opens,
    ''' in a file the user picks (sName is the proposed name).
    ''' </summary>
    Public Sub ExportGridToExcel(frmOwner As Form, dg As DataGridView, sName As String, bolHeader As Boolean, bolMessage As Boolean)
        Using dlg As New SaveFileDialog
            dlg.Filter = "Excel (*.csv)|*.csv"
            dlg.FileName = If(sName = String.Empty, "export", sName) & ".csv"
            If dlg.ShowDialog(frmOwner) <> DialogResult.OK Then Exit Sub
            Dim oColonne = dg.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso Not TypeOf c Is DataGridViewImageColumn).OrderBy(Function(c) c.DisplayIndex).ToList
            Using sw As New IO.StreamWriter(dlg.FileName, False, System.Text.Encoding.UTF8)
                If bolHeader Then sw.WriteLine(String.Join(";", oColonne.Select(Function(c) c.HeaderText)))
                For Each r As DataGridViewRow In dg.Rows
                    If r.IsNewRow Then Continue For
                    sw.WriteLine(String.Join(";", oColonne.Select(Function(c) If(r.Cells(c.Index).FormattedValue, "").ToString.Replace(";", ","))))
                Next
            End Using
            If bolMessage Then MsgAlert("Esportazione eseguita con successo!", "success", False, False)
        End Using
    End Sub

    ''' <summary>
    ''' Fills a payment combo with the payment types in use (Stato not D): value the code, text the
    ''' description. Its callers (till, bill split, fidelity card) all pass the same five flags, and
    ''' the files don't say what each one selects, so they choose nothing here.
    ''' </summary>
    Public Sub CompilaComboPagamenti(cmb As ComboBox, ParamArray aOpzioni() As Boolean)
        cmb.DataSource = getDataTableParametri("SELECT Codice, Descrizione FROM Tipo_Pagamenti WHERE (Stato IS NULL OR Stato<>'D') ORDER BY Codice")
        cmb.ValueMember = "Codice"
        cmb.DisplayMember = "Descrizione"
    End Sub
#End Region

End Module
