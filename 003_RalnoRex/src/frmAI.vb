Imports Newtonsoft.Json.Linq

Public Class frmAI

#Region "Form Events"

    Private Sub frmAI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus; the Static flag, kept per form
        ' instance, limits the styling to the first activation.
        Static bolLoaded As Boolean = False
        If Not bolLoaded Then
            uiFormatForm(Me, True, False)
            ' The selection colors match the normal white background, so a selected cell does not
            ' look highlighted.
            dgView.DefaultCellStyle.SelectionBackColor = Color.White
            dgView.DefaultCellStyle.SelectionForeColor = Color.Black
            lblLicenza.ForeColor = Color.FromArgb(192, 0, 0)
            btnAi_1.Font = New Font("Segoe UI Semibold", 9, FontStyle.Bold)
            bolLoaded = True
        End If
    End Sub
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
    Private Sub txtAiPrompt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAiPrompt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Both arguments are Nothing; the click handler reads only txtAiPrompt, so it works
            ' here as a send action.
            picFilter3_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub picFilter3_Click(sender As Object, e As EventArgs) Handles picFilter3.Click
        Dim objaAi As New clsAI
        Dim i As Integer = 0
        ' The text is copied before txtAiPrompt.Clear below; reading txtAiPrompt.Text at the
        ' aiPrompt call would send an empty string.
        Dim strAi_prompt As String = txtAiPrompt.Text
        Me.Cursor = Cursors.WaitCursor
        picProgress.Visible = True
        picProgress.Refresh()
        'user
        i = dgView.Rows.Add(My.Resources.icon_user_ai, txtAiPrompt.Text)
        dgView.Rows(i).DefaultCellStyle.BackColor = Color.White
        dgView.AutoResizeRow(i)
        dgView.Rows(i).MinimumHeight = 40
        ' Refresh repaints now because aiPrompt blocks the UI thread, and the request row would
        ' otherwise appear only together with the reply.
        dgView.Refresh()
        'txtAiPrompt_box
        txtAiPrompt.Clear()
        txtAiPrompt.Focus()
        txtAiPrompt.Refresh()

        'AI
        Dim strAi_Result As String = objaAi.aiPrompt(strAi_prompt)
        'ai_out
        i = dgView.Rows.Add(Nothing, strAi_Result)
        dgView.Rows(i).DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgView.AutoResizeRow(i)
        dgView.Rows(i).MinimumHeight = 40
        dgView.Refresh()
        dgView.ClearSelection()
        txtAiPrompt.Clear()
        txtAiPrompt.Focus()
        ' Scrolls so that the last row, the reply just added, is the first one displayed.
        dgView.FirstDisplayedScrollingRowIndex = dgView.RowCount - 1
        Me.Cursor = Cursors.Default
        picProgress.Visible = False
    End Sub
    Private Sub frmAI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The greeting becomes the first row, with no icon; every later request and reply pair
        ' follows it.
        Dim i As Integer = dgView.Rows.Add(Nothing, "Benvenuto sono il tuo assistente virtuale RalveRix AI. Come posso assisterti oggi?" & vbCrLf & vbCrLf & "Mi puoi chiedere quello che vuoi ricette, valori nutrizionali di un piatto, idee per la creazione di piatti da ingredienti, traduzioni in tutte le lingue, statistiche e altro ancora :)")
        dgView.AutoResizeRow(i)
        ' The connection is opened at load, before any preset query can run.
        OpenConnection(True, False)
        ApriTastieraRalveRixNew(Me, False, True)
    End Sub
    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        txtAiPrompt.Focus()
        ApriTastieraRalveRixNew(Me, False, True)
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Follows the same flow as picFilter3_Click, except that the caption shown in the request row
    ''' differs from the prompt that is sent, so JSON appended by the presets is sent but not
    ''' displayed. Both parameters are Object, and only ai_prompt is converted with CStr.
    ''' </summary>
    Private Sub fxAI(ai_prompt As Object, ai_prompt_label As Object)
        Dim objaAi As New clsAI
        Dim i As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        picProgress.Visible = True
        picProgress.Refresh()

        'user
        i = dgView.Rows.Add(My.Resources.icon_user_ai, ai_prompt_label)
        dgView.Rows(i).DefaultCellStyle.BackColor = Color.White
        dgView.AutoResizeRow(i)
        dgView.Rows(i).MinimumHeight = 40
        dgView.Refresh()

        'AI
        Dim strAi_Result As String = objaAi.aiPrompt(CStr(ai_prompt))
        'ai_out
        i = dgView.Rows.Add(Nothing, strAi_Result)
        dgView.Rows(i).DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgView.AutoResizeRow(i)
        dgView.Rows(i).MinimumHeight = 40
        dgView.Refresh()
        dgView.ClearSelection()
        txtAiPrompt.Clear()
        txtAiPrompt.Focus()
        dgView.FirstDisplayedScrollingRowIndex = dgView.RowCount - 1
        Me.Cursor = Cursors.Default
        picProgress.Visible = False
    End Sub
    Private Sub btnAi_1_Click(sender As Object, e As EventArgs) Handles btnAi_1.Click
        Try
            ' Disposes frmTastiera before the request; any exception from that call is discarded,
            ' so the request still runs.
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try

        ' The JSON array text from getAIProduct is appended straight after the instruction; an
        ' empty result adds "[]".
        Dim fileJson As String = getAIProduct()
        Dim ai_prompt_label As String = "Analisi top Articoli venduti negli ultimi 30 giorni"
        Dim ai_prompt As String = "Report testuale di questi prodotti più venduti sia in percentuale che in euro ordinati per quantità" & fileJson

        fxAI(ai_prompt, ai_prompt_label)
        txtAiPrompt.Focus()
    End Sub
    Private Sub btnAi_2_Click(sender As Object, e As EventArgs) Handles btnAi_2.Click
        Try
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try

        Dim fileJson As String = getAICategory()
        Dim ai_prompt_label As String = "Analisi top Categorie vendute negli ultimi 30 giorni"
        Dim ai_prompt As String = "Report testuale di queste categorie più vendute sia in percentuale che in euro ordinati per quantità " & fileJson

        fxAI(ai_prompt, ai_prompt_label)
        txtAiPrompt.Focus()
    End Sub
    Private Sub btnAi_3_Click(sender As Object, e As EventArgs) Handles btnAi_3.Click
        Try
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try

        Dim fileJson As String = getAIPayment()
        Dim ai_prompt_label As String = "Analisi top Pagamenti ultimi 30 giorni"
        Dim ai_prompt As String = "Report testuale di questi tipi di pagamenti sia in percentuale che in euro ordinati per quantità, poi fai anche delle considerazioni finali" & fileJson

        fxAI(ai_prompt, ai_prompt_label)
        txtAiPrompt.Focus()
    End Sub
    Private Sub btnAi_4_Click(sender As Object, e As EventArgs) Handles btnAi_4.Click
        Try
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try

        Dim fileJson As String = getAIClient()
        Dim ai_prompt_label As String = "Analisi top Clienti ultimi 30 giorni"
        Dim ai_prompt As String = "Report testuale di questi clienti sia in percentuale che in euro ordinati per euro, poi fai anche delle considerazioni finali" & fileJson

        fxAI(ai_prompt, ai_prompt_label)
        txtAiPrompt.Focus()
    End Sub
    Private Sub btnAi_5_Click(sender As Object, e As EventArgs) Handles btnAi_5.Click
        Dim txtCodice As New TextBox
        Dim txtArticolo = New TextBox
        Try
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try

        ' SceltaArticolo receives two throwaway text boxes. Only txtArticolo.Text is read
        ' afterwards, and if it is still empty no request is sent.
        SceltaArticolo(Me, txtCodice, txtArticolo, "", False, False, False, True)
        If txtArticolo.Text <> String.Empty Then
            ' The item name is lowercased and wrapped in double quotes through Chr(34), both in
            ' the caption and in the prompt.
            Dim ai_prompt_label As String = "Ricetta ed informazioni generali per " & Chr(34) & txtArticolo.Text.ToLower & Chr(34)
            Dim ai_prompt As String = "Ricetta, valori nutrizionali e allergeni per " & Chr(34) & txtArticolo.Text.ToLower & Chr(34)

            fxAI(ai_prompt, ai_prompt_label)
            txtAiPrompt.Focus()
        End If
    End Sub
    Private Sub btnAi_6_Click(sender As Object, e As EventArgs) Handles btnAi_6.Click
        Dim txtCodice As New TextBox
        Dim txtArticolo = New TextBox
        Try
            frmTastiera.Dispose()
        Catch ex As Exception
        End Try
        SceltaArticolo(Me, txtCodice, txtArticolo, "", False, False, False, True)
        If txtArticolo.Text <> String.Empty Then
            ' Here the lowercased item name follows the instruction without quotes.
            Dim ai_prompt As String = "Traduci in italiano, inglese, spagnolo, tedesco, francese, cinese il seguente testo " & txtArticolo.Text.ToLower
            Dim ai_prompt_label As String = "Traduci il seguente prodotto " & txtArticolo.Text.ToLower
            fxAI(ai_prompt, ai_prompt_label)
            txtAiPrompt.Focus()
        End If

    End Sub
#End Region

#Region "Querys"

    Private Function getAIProduct() As String
        Dim strSQL As String
        ' Rows named COPERTO and rows whose id_art is not above zero are excluded. Grouping by the
        ' item text puts the ten largest summed quantities first.
        strSQL = "SELECT TOP 10 Documenti_item.Articolo, SUM(Documenti_item.Quantita) AS Quantità, SUM(Documenti_item.Importo) AS [TotaleVenduto] FROM Documenti INNER JOIN Documenti_Item On Documenti.id_sys = Documenti_Item.id_rif LEFT OUTER JOIN Articoli On Documenti_Item.id_art = Articoli.Id_sys LEFT OUTER JOIN Categorie ON Articoli.id_sca = Categorie.id_sys WHERE Documenti_item.Articolo<>'COPERTO' "
        strSQL += " AND Documenti_item.id_art>0"
        ' setSQLFilter only appends AND conditions, so it must run after the WHERE clause is
        ' started and before GROUP BY is added.
        setSQLFilter(strSQL, False, True)
        strSQL += " GROUP BY Documenti_item.Articolo "
        strSQL += " ORDER BY SUM(Documenti_item.Quantita) DESC"
        Dim mDT As DataTable = getDataTable(strSQL, "Table", Nothing, True)
        Return ConvertDataTableToJson(mDT)
    End Function
    Private Function getAICategory() As String
        Dim strSQL As String
        ' Categorie is LEFT joined, so items without a matching category fall into a single group
        ' with a null Categoria.
        strSQL = "SELECT TOP 10 Categorie.Descrizione AS Categoria, SUM(Documenti_item.Quantita) AS Quantità, SUM(Documenti_item.Importo) AS [TotaleVenduto] FROM Documenti INNER JOIN Documenti_Item On Documenti.id_sys = Documenti_Item.id_rif LEFT OUTER JOIN Articoli On Documenti_Item.id_art = Articoli.Id_sys LEFT OUTER JOIN Categorie ON Articoli.id_sca = Categorie.id_sys WHERE Documenti_item.Articolo<>'COPERTO' "
        strSQL += " AND Documenti_item.id_art>0"
        setSQLFilter(strSQL, False, True)
        strSQL += " GROUP BY Categorie.Descrizione"
        strSQL += " ORDER BY SUM(Documenti_item.Quantita) DESC"
        Dim mDT As DataTable = getDataTable(strSQL, "Table", Nothing, True)
        Return ConvertDataTableToJson(mDT)
    End Function
    Private Function getAIPayment() As String
        Dim strSQL As String
        ' Both joins are INNER, so payments whose code is absent from Tipo_Pagamenti are not
        ' counted. Results are ranked by amount, not by quantity.
        strSQL = "SELECT TOP 10 Tipo_Pagamenti.Descrizione AS Pagamento, SUM(Documenti_Pagamenti.Importo) AS TotaleVenduto FROM Documenti INNER JOIN Documenti_Pagamenti On Documenti.id_sys = Documenti_Pagamenti.id_doc INNER JOIN Tipo_Pagamenti On Documenti_Pagamenti.CodicePagamento = Tipo_Pagamenti.Codice WHERE Documenti.id_sys>0"
        setSQLFilter(strSQL, False, True)
        strSQL += " GROUP BY Tipo_Pagamenti.Descrizione "
        strSQL += " ORDER BY SUM(Documenti_Pagamenti.Importo) DESC"
        Dim mDT As DataTable = getDataTable(strSQL, "Table", Nothing, True)
        Return ConvertDataTableToJson(mDT)
    End Function
    Private Function getAIClient() As String
        Dim strSQL As String
        ' Grouping by Cognome and Nome merges different clients with the same name into one row,
        ' and only documents with a matching client are summed.
        strSQL = "SELECT TOP 10 Clienti.Cognome, Clienti.Nome, SUM(Documenti.Totale) AS TotaleVenduto FROM Documenti INNER JOIN Clienti On Documenti.id_cli = Clienti.id_sys WHERE Documenti.id_sys>0"
        setSQLFilter(strSQL, False, True)
        strSQL += " GROUP BY Clienti.Cognome, Clienti.Nome "
        strSQL += " ORDER BY SUM(Documenti.Totale) DESC"
        Dim mDT As DataTable = getDataTable(strSQL, "Table", Nothing, True)
        Return ConvertDataTableToJson(mDT)
    End Function

    ''' <summary>
    ''' ByRef lets the method extend the caller's SQL text. Every caller here passes False, True, so
    ''' DIV documents are dropped and FAT documents with a non-empty GuidRicevutaFiscale are
    ''' excluded. Passing True as the first argument would keep only those FAT documents instead.
    ''' </summary>
    Private Sub setSQLFilter(ByRef strSQL As String, Optional bolSoloPagamentiSospesi As Boolean = False, Optional bolEscludiDivisioneConti As Boolean = True)
        ' The dates pass through current-culture short-date text and back, which leaves only the
        ' day. With BETWEEN, the range runs from Today minus 30 through Today, covering 31
        ' calendar days.
        Dim dtFrom As Date = CDate(FormatDateTime(Today.AddDays(-30), DateFormat.ShortDate))
        Dim dtTo As Date = CDate(FormatDateTime(Today, DateFormat.ShortDate))
        ' dtFrom is 30 days before Today, so this test is false and the Else branch runs; both
        ' branches append the same clause.
        If dtFrom = Today And dtTo = Today Then
            ' The dates are written as yyyyMMdd text, which the database reads in any date format.
            strSQL = strSQL & " AND Documenti.Data BETWEEN '" & dtFrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dtTo.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        Else
            strSQL = strSQL & " AND Documenti.Data BETWEEN '" & dtFrom.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND  '" & dtTo.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
        End If
        strSQL = strSQL & " AND Documenti.Note<>'NOCONTAB'"
        ' Rows with the Note NOCONTAB and document types DEL, FAC, VER and PRE are excluded in
        ' every call.
        strSQL = strSQL & " AND Documenti.tipoDocumento<>'DEL' AND Documenti.tipoDocumento<>'FAC' AND Documenti.tipoDocumento<>'VER' AND Documenti.tipoDocumento<>'PRE'"
        If bolEscludiDivisioneConti Then strSQL = strSQL & " AND Documenti.tipoDocumento<>'DIV'"
        If Not bolSoloPagamentiSospesi Then
            strSQL = strSQL & "AND NOT (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
        Else
            strSQL = strSQL & "AND (tipoDocumento='FAT' AND LEN(GuidRicevutaFiscale)>0)"
        End If
    End Sub
#End Region

#Region "Validation"
    ''' <summary>
    ''' Each row becomes a JSON object keyed by column name, in column order. For example, a row
    ''' with Articolo "X", Quantità 5 and TotaleVenduto 12.5 gives
    ''' {"Articolo":"X","Quantità":5,"TotaleVenduto":12.5}. An empty table yields "[]".
    ''' </summary>
    Public Function ConvertDataTableToJson(dataTable As DataTable) As String
        Dim json As New JArray()

        For Each row As DataRow In dataTable.Rows
            Dim jObject As New JObject()

            For Each column As DataColumn In dataTable.Columns
                ' JObject.Add throws on a repeated property name, so the column names in each
                ' query must stay distinct.
                jObject.Add(column.ColumnName, JToken.FromObject(row(column)))
            Next

            json.Add(jObject)
        Next

        ' JToken.ToString without arguments produces indented text, so the JSON sent in the prompt
        ' spans several lines.
        Return json.ToString()
    End Function

#End Region

End Class
