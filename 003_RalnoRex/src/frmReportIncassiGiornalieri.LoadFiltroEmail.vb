' Drives the daily takings report form and an e-mail helper. On load, the form fills the combos,
' defaults the date range to today, applies the operator and till preselection and an optional
' fixed view date, and hides amounts and print buttons for restricted users. setSQLFilter appends
' AND conditions to a query that the caller has already started, reading the form's controls and
' the form-level fields nNumeroChiusuraFiscale, sDataChiusuraFiscale and bolTraining. It can also
' overwrite the date pickers and cache a closure date. EmailSendExt posts a JSON body with an
' optional base64 attachment to a web API and returns True only when the reply reports success.
Imports System.Data.SqlClient
Imports System.IO
Imports SF20_NET
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports System.Printing
Imports System.Net
Imports System.Web.Script.Serialization
Imports System.Text

Partial Public Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A Static local in an instance method lives for each form instance, so uiFormatForm runs
        ' on the first activation only and not every time the form regains focus.
        Static wf_bolActivated As Boolean
        If wf_bolActivated = False Then
            uiFormatForm(Me)
            wf_bolActivated = True
        End If
    End Sub

    Private Sub frmReportIncassiGiornalieri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setLanguage()
        CompilaComboCassa(cmbCassa)
        CompilaUtenti(cmbOperatore)
        dtData1.Value = Today
        dtData2.Value = Today
        cmbVisualizzaAsporto.SelectedIndex = 0
        cmbTipoReport.SelectedIndex = 2
        cmbChiusuraFiscale.SelectedIndex = 0
        cmbTurno.SelectedIndex = 0
        cmbCassa.SelectedIndex = 0
        ' From midnight up to 04:59 the start date moves back one day, so a report opened after
        ' midnight still covers the previous evening's service.
        If Now.Hour >= 0 And Now.Hour <= 4 Then
            dtData1.Value = DateAdd(DateInterval.Day, -1, Today)
        End If
        ' Non-"A" logins get their own operator preselected; if that fails the selection stays
        ' unset and the check further down falls back to index 0.
        If m_Login_Type <> "A" Then
            Try
                cmbOperatore.SelectedValue = m_Login_Id
            Catch ex As Exception

            End Try
        End If

        If My.Settings.Multicassa = 1 Then      'solo se multicassa attiva
            Try
                ' The setting is used as a list index, which matches setSQLFilter using the
                ' selected index as id_cassa.
                cmbCassa.SelectedIndex = My.Settings.CassaID
            Catch ex As Exception

            End Try

        End If


        ' A valid m_data_view pins both ends of the range to that day and switches the closure
        ' filter to index 1, the documents already included in a closure.
        If IsDate(m_data_view) Then
            dtData1.Value = m_data_view
            dtData2.Value = m_data_view
            cmbChiusuraFiscale.SelectedIndex = 1
        End If

        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If

        ' Index 0 is the entry that setSQLFilter treats as no operator filter, because it filters
        ' only when the index is above 0.
        If cmbOperatore.SelectedIndex = -1 Then
            cmbOperatore.SelectedIndex = 0
        End If

        ' The ADMIN user is exempt whatever the permission says; for others, amounts stay in the
        ' grid but are drawn in a transparent colour.
        If getAutorizzazioneUtente(m_Key_Fun_NascondiIncassiGiornalieri) = True And m_Login_User.ToUpper <> "ADMIN" Then
            dgDati.Columns("Importo").CellTemplate.Style.ForeColor = System.Drawing.Color.Transparent
            dgDati.Columns("Importo").CellTemplate.Style.SelectionForeColor = System.Drawing.Color.Transparent
            btnStampa80m.Visible = False
            btnStampaPdf.Visible = False
            btnRegistroCorrispettivi.Visible = False
            btnLetturaFiscale.Visible = False
        End If

    End Sub


    Private Sub setLanguage()

        getLanguage("key_report_incassi_giornalieri", lblTitolo.Text)
        getLanguage("key_caption_incassi_dal_giorno", lblIncassi.Text)
        getLanguage("key_caption_data_al", lblAl.Text)
        getLanguage("key_caption_operatore", lblUtente.Text)
        getLanguage("key_caption_tipo_report", lblArticoli.Text)
        getLanguage("key_caption_visualizza", lblVisualizza.Text)
        getLanguage("key_caption_chiusura_turno_fiscale", lblChiusuraTurno.Text)
        getLanguage("key_button_chiusura_turno", btnChiusuraTurno.Text, , True)
        getLanguage("key_button_chiusura_cassa", btnChiusuraCassa.Text, , True)

        getLanguage("key_button_stampa_pdf", btnStampaPdf.Text, , True)
        getLanguage("key_button_stampa_80", btnStampa80m.Text, , True)
        getLanguage("key_button_lettura_fiscale", btnLetturaFiscale.Text, , True)
        getLanguage("key_button_registro_corrispettivi", btnRegistroCorrispettivi.Text, , True)

        getLanguage("key_column_tipo_documento", dgDati.Columns("TipoDocumento").HeaderText, "Tipo Documento")
        getLanguage("key_column_data", dgDati.Columns("Data").HeaderText, "Data")
        getLanguage("key_column_ora", dgDati.Columns("Ora").HeaderText, "Ora")
        getLanguage("key_column_numero", dgDati.Columns("Numero").HeaderText, "Numero")
        getLanguage("key_column_importo", dgDati.Columns("Importo").HeaderText, "Importo")
        getLanguage("key_column_descrizione", dgDati.Columns("Utente").HeaderText, "Descrizione")
        getLanguage("key_column_tavolo", dgDati.Columns("Tavolo").HeaderText, "Tavolo")

    End Sub
    ''' <summary>
    ''' Every fragment starts with AND, so strSQL must already end inside a WHERE clause; it is
    ''' ByRef so the caller receives the extended text. By default suspended invoices are kept and
    ''' DIV documents are excluded.
    ''' </summary>
    Private Sub setSQLFilter(ByRef strSQL As String, Optional ByVal bolSoloPagamentiSospesi As Boolean = False, Optional ByVal bolEscludiDivisioneConti As Boolean = True, Optional ByVal bolVisualizzaFattureSospese As Boolean = True)
        Dim dtGiorno1, dtGiorno2 As Date
        ' Converting the short-date string back to Date drops the time part, and the round trip
        ' relies on the current culture.
        dtGiorno1 = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        dtGiorno2 = FormatDateTime(dtData2.Value, DateFormat.ShortDate)
        ' Combo indexes: 0 adds no condition, 1 takeaway, 2 documents with a table, 3 notes
        ' containing CONSEGNA, 4 notes containing RITIRO, 5 documents without a table.
        If cmbVisualizzaAsporto.SelectedIndex = 1 Then
            strSQL = strSQL & " And Documenti.Asporto=1"
        End If
        If cmbVisualizzaAsporto.SelectedIndex = 2 Then
            strSQL = strSQL & " And Documenti.id_tav>0"
        End If
        If cmbVisualizzaAsporto.SelectedIndex = 3 Then
            strSQL = strSQL & " And Documenti.Note Like '%CONSEGNA%' "
        End If
        If cmbVisualizzaAsporto.SelectedIndex = 4 Then
            strSQL = strSQL & " AND Documenti.Note LIKE '%RITIRO%' "
        End If
        If cmbVisualizzaAsporto.SelectedIndex = 5 Then
            strSQL = strSQL & " AND Documenti.id_tav=0"
        End If
        ' There are two modes: a date range when no closure number is set, otherwise a single
        ' fiscal closure. The invariant yyyyMMdd format gives an eight-digit literal whatever the
        ' UI culture.
        If nNumeroChiusuraFiscale <= 0 Then
            strSQL = strSQL & " AND Documenti.Data BETWEEN '" & dtGiorno1.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dtGiorno2.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
            ' Index 0 keeps documents that are in no cash or shift closure, index 1 keeps those in
            ' either kind, and any other index adds no closure condition.
            If cmbChiusuraFiscale.SelectedIndex = 0 Then
                strSQL = strSQL & " AND Documenti.ChiusuraCassa='0' AND Documenti.ChiusuraTurno='0'" 'si cmbChiusuraFiscale=0
            End If
            If cmbChiusuraFiscale.SelectedIndex = 1 Then
                strSQL = strSQL & " AND (Documenti.ChiusuraCassa>'0' OR Documenti.ChiusuraTurno>'0')"
            End If
        Else
            ' In closure mode the pickers are overwritten with the closure date, a visible side
            ' effect of building the filter.
            If IsDate(sDataChiusuraFiscale) Then
                dtData1.Value = sDataChiusuraFiscale
                dtData2.Value = sDataChiusuraFiscale
            End If
            ' A single till matches the closure number directly. With several tills the match is
            ' made on the closure date instead; the date is looked up once and kept in
            ' sDataChiusuraFiscale for later calls.
            If My.Settings.Multicassa = 0 Then
                strSQL = strSQL & " AND Documenti.ChiusuraCassa='" & nNumeroChiusuraFiscale & "'"
            Else
                If sDataChiusuraFiscale = String.Empty Then
                    sDataChiusuraFiscale = getDataChiusura(nNumeroChiusuraFiscale)
                End If
                strSQL = strSQL & " AND (Documenti.ChiusuraCassa>0) AND (Documenti.ChiusuraCassaData='" & sDataChiusuraFiscale & "')"
            End If
        End If


        ' These document types are always excluded; DIV depends on bolEscludiDivisioneConti, and
        ' TIC is kept only in training mode.
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'DEL'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'FAC'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'ODA'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'ODL'"
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'PRI'"
        strSQL = strSQL & " AND Documenti.Note<>'NOCONTAB'"
        If bolEscludiDivisioneConti Then strSQL = strSQL & " AND Documenti.tipoDocumento<>'DIV'"
        If bolTraining = False Then
            strSQL = strSQL & " AND Documenti.tipoDocumento<>'TIC'"
        End If

        If cmbOperatore.SelectedIndex > 0 Then
            ' Val turns a non-numeric value into 0 rather than throwing.
            strSQL = strSQL & " AND Documenti.id_usr='" & Val(cmbOperatore.SelectedValue.ToString) & "'"
        End If

        If cmbTurno.SelectedIndex = 1 Then
            ' Ora is stored with a dot separator, so it is rewritten with a colon before the cast.
            ' With m_OraFinePranzo = 15, a time of 14.30 has hour 14 and falls in the first shift.
            strSQL = strSQL & " AND DATEPART(hh, CAST(Replace(Documenti.Ora,'.',':') AS DATETIME)) BETWEEN 7 AND " & m_OraFinePranzo
        End If

        If cmbTurno.SelectedIndex = 2 Then
            ' This is the exact complement, so hours before 7 also count as the second shift.
            strSQL = strSQL & " AND NOT DATEPART(hh, CAST(Replace(Documenti.Ora,'.',':') AS DATETIME)) BETWEEN 7 AND " & m_OraFinePranzo
        End If


        If cmbCassa.SelectedIndex > 0 Then
            ' The selected index is written as id_cassa, so the combo order must follow the till
            ' ids.
            strSQL = strSQL & " AND Documenti.id_cassa='" & cmbCassa.SelectedIndex & "'"
        End If

        ' There are three outcomes: only suspended invoices (FAT with a non-empty
        ' GuidRicevutaFiscale), everything except them, or no condition at all.
        If bolSoloPagamentiSospesi = False Then
            If bolVisualizzaFattureSospese = False Then
                strSQL = strSQL & " AND NOT (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
            End If
        Else
            strSQL = strSQL & "AND (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
        End If

    End Sub

    ''' <summary>
    ''' Every failure is shown through MsgBoxExt and returns False; True needs a parsed reply whose
    ''' Success is set.
    ''' </summary>
    Public Function EmailSendExt(ByVal sEmail As String,
                             ByVal sOggetto As String,
                             ByVal sTesto As String,
                             Optional ByVal sFileAllegato As String = "",
                             Optional ByVal sAzienda As String = "",
                             Optional ByVal bolFirma As Boolean = True,
                             Optional ByVal sEmailCC As String = "") As Boolean

        Dim apiUrl As String = "https://delivery.example/api/nfdSendEmailExt"

        Try
            ' Forza TLS 1.2 (spesso necessario per .NET 4.0 / VS2010)
            Try
                Net.ServicePointManager.SecurityProtocol = CType(3072, Net.SecurityProtocolType)
            Catch
                ' Ignora se fallisce
            End Try

            ' Crea il body come Dictionary
            Dim oBodyRequest As New System.Collections.Generic.Dictionary(Of String, Object)()
            ' Empty optional values are still sent, as empty fields.
            oBodyRequest("email") = sEmail
            oBodyRequest("emailCC") = sEmailCC
            oBodyRequest("oggetto") = sOggetto
            oBodyRequest("testo") = sTesto
            oBodyRequest("azienda") = sAzienda
            oBodyRequest("firma") = bolFirma

            ' Allegato in base64
            If Not String.IsNullOrEmpty(sFileAllegato) AndAlso System.IO.File.Exists(sFileAllegato) Then
                ' A path that is missing or does not exist sends the mail without an attachment
                ' and raises no error.
                Dim bytes() As Byte = System.IO.File.ReadAllBytes(sFileAllegato)
                oBodyRequest("allegatoBase64") = Convert.ToBase64String(bytes)
                oBodyRequest("allegatoNomeFile") = System.IO.Path.GetFileName(sFileAllegato)
            End If

            ' Serializza in JSON
            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
            ' Base64 makes the attachment about a third larger, so the serializer's default length
            ' limit would throw on bigger files.
            serializer.MaxJsonLength = Integer.MaxValue
            Dim sRequestJson As String = serializer.Serialize(oBodyRequest)

            ' Converte JSON in bytes
            Dim jsonBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sRequestJson)

            ' Prepara la richiesta HTTP
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(apiUrl)
            request.Method = "POST"
            request.ContentType = "application/json; charset=utf-8"
            request.Accept = "application/json"
            ' The length is the UTF-8 byte count, which differs from the string length whenever
            ' there are accented characters.
            request.ContentLength = jsonBytes.Length
            ' The timeout is in milliseconds, so 100 seconds.
            request.Timeout = 100000

            ' Scrive il body
            Using requestStream As System.IO.Stream = request.GetRequestStream()
                requestStream.Write(jsonBytes, 0, jsonBytes.Length)
            End Using

            ' Ottieni la risposta
            Dim sResponse As String = String.Empty

            Try
                Using response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)
                    Using reader As New System.IO.StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8)
                        sResponse = reader.ReadToEnd()
                    End Using
                End Using
            Catch ex As System.Net.WebException
                ' In caso di errore HTTP (es. 400, 500), leggi comunque il body della risposta
                If ex.Response IsNot Nothing Then
                    ' An HTTP error status still carries a body, which is read so that the
                    ' server's JSON error can be parsed below.
                    Using errorResponse As System.Net.HttpWebResponse = CType(ex.Response, System.Net.HttpWebResponse)
                        Using reader As New System.IO.StreamReader(errorResponse.GetResponseStream(), System.Text.Encoding.UTF8)
                            sResponse = reader.ReadToEnd()
                        End Using
                    End Using
                Else
                    ' Errore senza risposta
                    MsgBoxExt(ex.Message)
                    ' A failure with no response at all, such as a timeout or a failed connection,
                    ' stops here without parsing.
                    Return False
                End If
            End Try

            ' Deserializza la risposta
            Dim sResult As ResponseNfdSendEmailExt = Nothing

            Try
                ' Text that is not JSON leaves sResult as Nothing, and the raw response text is
                ' then shown instead.
                sResult = serializer.Deserialize(Of ResponseNfdSendEmailExt)(sResponse)
            Catch
                ' Risposta non valida
            End Try

            ' Verifica risultato
            If sResult IsNot Nothing AndAlso sResult.Success Then
                ' Email inviata con successo
                Return True
            ElseIf sResult IsNot Nothing AndAlso Not String.IsNullOrEmpty(sResult.Error) Then
                ' Errore con messaggio strutturato
                MsgBoxExt(sResult.Error)
            Else
                ' Errore generico (probabilmente errore IIS/server con testo non-JSON)
                MsgBoxExt(sResponse)
            End If

            ' Errore
            Return False

        Catch ex As Exception
            ' This outer handler catches failures from reading the file, serializing, or opening
            ' the request stream.
            MsgBoxExt(ex.Message)
            Return False
        End Try

    End Function
End Class
