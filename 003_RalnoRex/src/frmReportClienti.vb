Public Class frmReportClienti
    Dim m_TotaleGrid As Decimal = 0
    Dim bolFirstOpen As Boolean = False

    Private Sub frmReportClienti_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Not bolFirstOpen Then
            uiFormatForm(Me, True, False)
            Compila()
        End If
        bolFirstOpen = True
    End Sub

    Private Sub frmReportClienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Caricamento della form: formattazione della griglia
        setLanguage()
        uiFormatGrid(dgDati)

        If MSQL_Name <> String.Empty Then
            lblConnection.Text = MSQL_Name
        End If
    End Sub

    ''' <summary>
    ''' SetLanguage (IMPOSTA LA LINGUA DEI MESSAGGI ALL'INTERNO DELLA FORM)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setLanguage()
    End Sub

    ''' <summary>
    ''' Compila: richiama le funzioni che compilano i dati del cliente una volta selezionato nel risultato della ricerca.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Compila()
        Dim sBaseSQL As String = String.Empty
        Dim dttbl As New DataTable
        Dim dtMovimenti As New DataTable

        Dim decFatturatoTotal As Decimal = 0
        Dim decMinutiTotal As Decimal = 0
        Dim decPuntiTotal As Decimal = 0
        Dim decCreditoTotal As Decimal = 0

        ' Se le caselle delle date sono piene chiama la funzione Compila con i filtri date
        If IsDate(txtDataDal.Text) And IsDate(txtDataAl.Text) Then
            CompilaDate()
            Return
        End If

        ' Query di base
        sBaseSQL = "SELECT Clienti.id_sys, Clienti.NTessera AS FidelityCard, Clienti.Password, Clienti.ScadenzaFidelityCard, (Clienti.Cognome + ' ' + Clienti.Nome) AS Cliente, UPPER(Clienti.Citta) AS Citta, UPPER(Clienti.Provincia) AS Provincia, " & _
                    " Clienti.PartitaIva, " & _
                    " SUM(Documenti.Totale) AS Fatturato, 0 AS Credito " & _
                    "FROM Clienti LEFT JOIN Documenti ON Clienti.id_sys = Documenti.id_cli " & _
                    "WHERE Clienti.NTessera<>'' "
        If txtFidelityCard.Text <> String.Empty Then    ' aggiunta condizione per la ricerca della tessera
            sBaseSQL = sBaseSQL & " AND Clienti.NTessera LIKE '%" & Replace(txtFidelityCard.Text, "'", "''") & "%'"
        End If
        If txtCliente.Text <> String.Empty Then         ' aggiunta condizione per la ricerca cognome/nome
            sBaseSQL = sBaseSQL & " AND (Clienti.Cognome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%' OR Clienti.Nome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%')"
        End If
        sBaseSQL = sBaseSQL & " GROUP BY Clienti.id_sys, Clienti.cognome, Clienti.Nome, Clienti.Citta, Clienti.Provincia, Clienti.Telefono, Clienti.PartitaIva, Clienti.NTessera, Clienti.Password, Clienti.ScadenzaFidelityCard"
        sBaseSQL = sBaseSQL & " ORDER BY SUM(Documenti.Totale) DESC, Clienti.Cognome, Clienti.Nome"

        ' Recupera la lista clienti fidelizzati
        dttbl = getDataTable(sBaseSQL, "Table", Nothing, True)

        ' Recupera il credito clienti
        dtMovimenti = getDataTable("SELECT id_cli, SUM(Punti) AS Punti, SUM(Minuti) AS Minuti, SUM(Importo) AS Credito " & _
                                        " FROM Clienti_Movimenti" & _
                                        " GROUP BY Clienti_Movimenti.id_cli", "Table", Nothing, True)

        dgDati.Rows.Clear()   ' Svuota la griglia

        ' Aggiunge alla griglia i record della Datable estratti in base alle read regions
        For Each dtrow As DataRow In dttbl.Rows
            Dim sScaden As String = String.Empty
            Dim decPunti As Decimal = 0
            Dim decMinuti As Decimal = 0
            Dim decCredito As Decimal = 0
            Dim bolEvidenzia As Boolean = False

            ' Gestione anomalia inserimento
            If Not IsNumeric(dtrow("Fatturato").ToString) Then dtrow("Fatturato") = 0

            ' Gestione vaolre scadenza
            If IsDate(dtrow("ScadenzaFidelityCard").ToString) Then
                sScaden = CDate(dtrow("ScadenzaFidelityCard").ToString).ToShortDateString
                If CDate(dtrow("ScadenzaFidelityCard")) < Today Then
                    bolEvidenzia = True ' La scadenza è oltre il dilmite di tempo
                End If
            End If

            ' Cerca nella Datatable dei movimenti
            Dim drMovimenti As DataRow() = dtMovimenti.Select(filterExpression:="id_cli=" & dtrow("id_sys").ToString)
            If drMovimenti.Length > 0 Then
                ' Recupera i valori dalla query
                If IsNumeric(drMovimenti(0)("Credito").ToString) Then decCredito = drMovimenti(0)("Credito")
                If IsNumeric(drMovimenti(0)("Punti").ToString) Then decPunti = drMovimenti(0)("Punti")
                If IsNumeric(drMovimenti(0)("Minuti").ToString) Then decMinuti = drMovimenti(0)("Minuti")
            End If

            ' Aggiunge elementi nella griglia
            Dim nIdxNewRow As Long = dgDati.Rows.Add({dtrow("id_sys").ToString, dtrow("FidelityCard").ToString, dtrow("Password").ToString, sScaden,
                                                              dtrow("Cliente").ToString, FormatCurrency(dtrow("Fatturato").ToString, 2), FormatNumber(decMinuti, 0),
                                                              FormatNumber(decPunti, 0), FormatCurrency(decCredito, 2)})

            ' Evidenzia le scadenze sforate
            If bolEvidenzia Then
                dgDati.Rows(nIdxNewRow).DefaultCellStyle.BackColor = Color.FromArgb(red:=192, green:=0, blue:=0)
                dgDati.Rows(nIdxNewRow).DefaultCellStyle.ForeColor = Color.White
            End If

            ' Aggiunge al totale globale la cifra pagata
            decFatturatoTotal = decFatturatoTotal + FormatNumber(dtrow("Fatturato").ToString, 2)
            ' Aggiunta minuti al totale
            decMinutiTotal = decMinutiTotal + decMinuti
            ' Aggiunta punti al totale
            decPuntiTotal = decPuntiTotal + decPunti
            ' Aggiunta credito al totale
            decCreditoTotal = decCreditoTotal + decCredito
        Next
        lblCount.Text = "FidelityCard N." & CStr(dttbl.Rows.Count)
        dgDati.Rows.Add()
        dgDati.Rows.Add({"", "", "", "", "TOTALI", FormatCurrency(decFatturatoTotal, 2), FormatNumber(decMinutiTotal, 0), FormatNumber(decPuntiTotal, 0), FormatCurrency(decCreditoTotal, 2)})

        dttbl.Dispose()
        dgDati.ClearSelection()

        ' Ripristina lo stato del puntatore a default
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' CompilaDate (COMPILA I DATI DEL CLIENTE SE DATA.DAL E DATA.AL SONO COMPILATI)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CompilaDate()
        Dim sBaseSQL As String = String.Empty
        Dim dttbl As New DataTable
        Dim dtMovimenti As New DataTable

        Dim decFatturatoTotal As Decimal = 0
        Dim decMinutiTotal As Decimal = 0
        Dim decPuntiTotal As Decimal = 0
        Dim decCreditoTotal As Decimal = 0

        ' Query di base
        sBaseSQL = "SELECT Clienti.id_sys, Clienti.NTessera AS FidelityCard, Clienti.Password, Clienti.ScadenzaFidelityCard, (Clienti.Cognome + ' ' + Clienti.Nome) AS Cliente, UPPER(Clienti.Citta) AS Citta, UPPER(Clienti.Provincia) AS Provincia, " & _
                    " Clienti.PartitaIva, " & _
                    " SUM(Documenti.Totale) AS Fatturato, 0 AS Credito " & _
                    "FROM Clienti LEFT JOIN Documenti ON Clienti.id_sys = Documenti.id_cli " & _
                   "WHERE Clienti.NTessera<>'' "
        If txtFidelityCard.Text <> String.Empty Then    ' aggiunta condizione per la ricerca della tessera
            sBaseSQL = sBaseSQL & " AND Clienti.NTessera LIKE '%" & Replace(txtFidelityCard.Text, "'", "''") & "%'"
        End If
        If txtCliente.Text <> String.Empty Then
            sBaseSQL = sBaseSQL & " AND (Clienti.Cognome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%' OR Clienti.Nome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%')"
        End If
        ' Aggiunta condizione per ricerca in range date
        If IsDate(txtDataDal.Text) And IsDate(txtDataAl.Text) Then
            sBaseSQL = sBaseSQL.Replace("ON Clienti.id_sys = Documenti.id_cli ", "ON Clienti.id_sys = Documenti.id_cli AND Documenti.Data BETWEEN " & "'" & txtDataDal.Text & " 00:00:00" & "'" & " AND " & "'" & txtDataAl.Text & " 23:59:59" & "' ")
        End If
        sBaseSQL = sBaseSQL & " GROUP BY Clienti.id_sys, Clienti.cognome, Clienti.Nome, Clienti.Citta, Clienti.Provincia, Clienti.Telefono, Clienti.PartitaIva, Clienti.NTessera, Clienti.Password, Clienti.ScadenzaFidelityCard"
        sBaseSQL = sBaseSQL & " ORDER BY SUM(Documenti.Totale) DESC, Clienti.Cognome, Clienti.Nome"

        ' Recupera la lista clienti fidelizzati
        dttbl = getDataTable(sBaseSQL, "Table", Nothing, True)

        ' Recupera il credito clienti
        If IsDate(txtDataDal.Text) And IsDate(txtDataAl.Text) Then
            dtMovimenti = getDataTable("SELECT id_cli, SUM(Punti) AS Punti, SUM(Minuti) AS Minuti, SUM(Importo) AS Credito " & _
                                        " FROM Clienti_Movimenti" & _
                                        " WHERE Clienti_Movimenti.Data BETWEEN " & "'" & txtDataDal.Text & " 00:00:00" & "'" & " AND " & "'" & txtDataAl.Text & " 23:59:59" & "' " & _
                                        " GROUP BY Clienti_Movimenti.id_cli", "Table", Nothing, True)
        End If

        dgDati.Rows.Clear()   ' Svuota la griglia

        ' Aggiunge alla griglia i record della Datable estratti in base alle read regions
        For Each dtrow As DataRow In dttbl.Rows
            Dim sScaden As String = String.Empty
            Dim decPunti As Decimal = 0
            Dim decMinuti As Decimal = 0
            Dim decCredito As Decimal = 0
            Dim bolEvidenzia As Boolean = False

            ' Gestione anomalia inserimento
            If Not IsNumeric(dtrow("Fatturato").ToString) Then dtrow("Fatturato") = 0

            ' Gestione vaolre scadenza
            If IsDate(dtrow("ScadenzaFidelityCard").ToString) Then
                sScaden = CDate(dtrow("ScadenzaFidelityCard").ToString).ToShortDateString
                If CDate(dtrow("ScadenzaFidelityCard")) < Today Then
                    bolEvidenzia = True ' La scadenza è oltre il dilmite di tempo
                End If
            End If

            ' Cerca nella Datatable dei movimenti 
            If dtMovimenti.Rows.Count > 0 Then
                Dim drMovimenti As DataRow() = dtMovimenti.Select(filterExpression:="id_cli=" & dtrow("id_sys").ToString)
                If drMovimenti.Length > 0 Then
                    ' Recupera i valori dalla query
                    If IsNumeric(drMovimenti(0)("Credito").ToString) Then decCredito = drMovimenti(0)("Credito")
                    If IsNumeric(drMovimenti(0)("Punti").ToString) Then decPunti = drMovimenti(0)("Punti")
                    If IsNumeric(drMovimenti(0)("Minuti").ToString) Then decMinuti = drMovimenti(0)("Minuti")
                End If
            End If

            ' Aggiunge elementi nella griglia
            Dim nIdxNewRow As Long = dgDati.Rows.Add({dtrow("id_sys").ToString, dtrow("FidelityCard").ToString, dtrow("Password").ToString, sScaden,
                                                              dtrow("Cliente").ToString, FormatCurrency(dtrow("Fatturato").ToString, 2), FormatNumber(decMinuti, 0),
                                                              FormatNumber(decPunti, 0), FormatCurrency(decCredito, 2)})

            ' Evidenzia le scadenze sforate
            If bolEvidenzia Then
                dgDati.Rows(nIdxNewRow).DefaultCellStyle.BackColor = Color.FromArgb(red:=192, green:=0, blue:=0)
                dgDati.Rows(nIdxNewRow).DefaultCellStyle.ForeColor = Color.White
            End If

            ' Aggiunge al totale globale la cifra pagata
            decFatturatoTotal = decFatturatoTotal + FormatNumber(dtrow("Fatturato").ToString, 2)
            ' Aggiunta minuti al totale
            decMinutiTotal = decMinutiTotal + decMinuti
            ' Aggiunta punti al totale
            decPuntiTotal = decPuntiTotal + decPunti
            ' Aggiunta credito al totale
            decCreditoTotal = decCreditoTotal + decCredito
        Next

        lblCount.Text = "FidelityCard N." & CStr(dttbl.Rows.Count)
        dgDati.Rows.Add()
        dgDati.Rows.Add({"", "", "", "", "TOTALI", FormatCurrency(decFatturatoTotal, 2), FormatNumber(decMinutiTotal, 0), FormatNumber(decPuntiTotal, 0), FormatCurrency(decCreditoTotal, 2)})

        dttbl.Dispose()
        dgDati.ClearSelection()

        ' Ripristina lo stato del puntatore a default
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' VALIDATION (INIZIO SEZIONE VALIDAZIONE INPUT UTENTE)
    ''' </summary>
    ''' <remarks></remarks>
    ''' <summary>
    ''' btnChiudi_Click: chiude la Form di visualizzazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' dtData1_Validating (VALIDA DATA 1 E NE RESTITUISCE IL ERRORE)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dtData1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Compila()
    End Sub

    ''' <summary>
    ''' dtData2_Validating (VALIDA DATA 2 E NE RESTITUISCE IL ERRORE)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dtData2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Compila()
    End Sub

    ''' <summary>
    ''' dtData1_KeyDown (premendo invio permette la validazione dell'oggetto)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dtData1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Compila()
    End Sub

    ''' <summary>
    ''' dtData2_KeyDown (premendo invio permette la validazione dell'oggetto)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dtData2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Compila()
    End Sub

    ''' <summary>
    ''' VIEWER (INIZIO DELLA SEZIONE DI GESTIONE DEL RISULTATO NEL VIEWER)
    ''' </summary>
    ''' <remarks></remarks>
    ''' <summary>
    ''' btnStampaPDF_Click (EVENTO PER STAMPA IN PDF I RISULTATI ESTRATTI NELLA VIEWER)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnStampaPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampaPDF.Click

        ' Stampa la griglia risultante nel formato PDF
        StampaGrid(dgDati, lblTitolo.Text, "", Nothing, True, True, True, 0, False, False)

    End Sub

    ''' <summary>
    ''' txtFidelityCard_TextChanged: ricerca cliente al cambio del testo nella casella
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtFidelityCard_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFidelityCard.TextChanged
        Compila()
    End Sub

    ''' <summary>
    ''' txtCliente_TextChanged: ricerca cliente al cambio del testo nella casella
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtCliente_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCliente.TextChanged
        Compila()
    End Sub

    ''' <summary>
    ''' dgDati_CellDoubleClick: Richiama la form per modificare il dato della riga 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dgDati_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        Dim id_cliente As Long = 0

        If e.RowIndex <> -1 Then ' Controlla che sia stato cliccato un elemento della griglia
            id_cliente = Val(dgDati.Item("id_cli", e.RowIndex).Value) ' Recupera l'id del cliente selezionato

            ' Se è stato individuato un cliente apre la form per modificare il record
            If id_cliente <> 0 Then
                frmClienti.m_id_cliente = id_cliente
                frmClienti.ShowDialog()
                frmClienti.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' btnEsporta_Click: esporta la griglia nel formato excel
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        ExportGridToExcel(Me, dgDati, "", True, True)
    End Sub

    ''' <summary>
    ''' btnTastiera_Click: apre la tastiera per la compilazione dei dati
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnTastiera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTastiera.Click
        txtFidelityCard.Focus()
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub
    ''' <summary>
    ''' InviaFidelityPassword: invia le credenziali dei clienti fidelizzati filtrate
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InviaFidelityPassword()
        Dim n As Integer = 0
        Dim sQuery As String = String.Empty
        Dim dtClie As DataTable
        If MsgBoxExt("Vuoi inviare le password dei clienti via email?", False, False, False, Nothing) = Windows.Forms.DialogResult.OK Then
            ' Cambia lo stato del puntatore in attesa
            Me.Cursor = Cursors.WaitCursor

            sQuery = "SELECT Clienti.id_sys, Clienti.NTessera, Clienti.ScadenzaFidelityCard, " & _
                   " Clienti.Cognome, Clienti.Nome, UPPER(Clienti.Citta) AS Citta, UPPER(Clienti.Provincia) AS Provincia, " & _
                   " Clienti.PartitaIva, Clienti.Email, Clienti.Password " & _
                   "FROM Clienti WHERE Clienti.NTessera<>'' "
            If txtFidelityCard.Text <> String.Empty Then    ' aggiunta condizione per la ricerca della tessera
                sQuery = sQuery & " AND Clienti.NTessera LIKE '%" & Replace(txtFidelityCard.Text, "'", "''") & "%'"
            End If
            If txtCliente.Text <> String.Empty Then
                sQuery = sQuery & " AND (Clienti.Cognome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%' OR Clienti.Nome LIKE '%" & Replace(txtCliente.Text, "'", "''") & "%')"
            End If
            sQuery = sQuery & " ORDER BY Clienti.Cognome, Clienti.Nome"

            ' Estrae l'elenco clienti
            dtClie = getDataTable(sQuery, "Table", Nothing, True)
            For Each drClie As DataRow In dtClie.Rows
                ' Procede con l'invio delle credenziali solo se è stata inserita e validata l'email
                If drClie("email").ToString <> String.Empty Then
                    If wsEmailFidelity(drClie("Cognome").ToString & " " & drClie("Nome").ToString,
                                            drClie("NTessera").ToString, drClie("Email").ToString,
                                            drClie("Password").ToString) Then
                        n = n + 1
                    End If
                End If
            Next
            dtClie.Dispose()

            ' Ripristina lo stato del puntatore in default
            Me.Cursor = Cursors.Default

            ' Mostra il messaggio del numero totale delle email inviate
            MsgBoxExt("Sono state inviati n. " & n & " email!", False, False, False, Nothing)
        End If
    End Sub

    Private Sub btnInviaCredenziali_Click(sender As System.Object, e As System.EventArgs) Handles btnInviaCredenziali.Click
        InviaFidelityPassword()
    End Sub

    Private Sub txtDataDal_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtDataDal.Validating, txtDataAl.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.Data, sender, 2)

        ' Se le caselle delle date sono piene chiama la funzione Compila con i filtri date
        If IsDate(txtDataDal.Text) And IsDate(txtDataAl.Text) Then
            CompilaDate()
        Else
            Compila()
        End If
    End Sub

    Private Sub btnReportRicaricheWeb_Click(sender As System.Object, e As System.EventArgs) Handles btnReportRicaricheWeb.Click
        frmReportRicaricheCard.bolWebAppFilter = True
        frmReportRicaricheCard.ShowDialog()
        frmReportRicaricheCard.Dispose()
    End Sub
End Class
