' Fills in the accounting entry form from database records. It loads a causal and its linked
' accounts into dgMC, loads client or supplier details, and looks up VAT codes into dgIVA. It also
' carries the total of the chosen due dates into the first dgMC rows. CompilaCausale resets the
' form through CancellaDati, sets the header and the enabled panels from the causal's Tipo, and
' then rebuilds dgMC. Grid clicks and cell validation look up the typed or chosen code and write
' the record back into the same row through SelezionaIva or SelezionaMC. The methods share connDB
' for readers, m_TipoCausale as the causal filter, and dtDataRegistrazione, whose year is used for
' every balance.
Imports System.Data.SqlClient


Partial Public Class frmContabilitaPrimaNota
    Inherits System.Windows.Forms.Form

#Region "Controlli"

    ''' <summary>
    ''' Adds up the due dates in m_dgScadenze and copies that total into the first one or two
    ''' unsaved dgMC rows, on the Dare or Avere side given by each row's Tipo2. For example, a row
    ''' with Paga ticked and Importo 100, plus an unticked row with ImportoPagato 30, gives a total
    ''' of 130.
    ''' </summary>
    Private Sub CompilaPagamenti_Incassi(ByVal sTipoMovimento As String)
        Dim i As Integer = 0
        Dim nTotale As Decimal = 0
        Dim sTipoConto As String = String.Empty

        ' Stops at Rows.Count - 2, so the last grid row is never counted.
        For i = 0 To m_dgScadenze.Rows.Count - 2
            ' A ticked row counts its full Importo. An unticked row counts only a positive
            ' ImportoPagato, so zero or negative partial payments add nothing.
            If m_dgScadenze.Item("Paga", i).Value = True Then
                nTotale += m_dgScadenze.Item("Importo", i).Value
            Else
                If m_dgScadenze.Item("ImportoPagato", i).Value > 0 Then
                    nTotale += m_dgScadenze.Item("ImportoPagato", i).Value
                End If
            End If
        Next i

        ' Index i - 1 walks rows 0 to RowCount - 2, so the last dgMC row is skipped. The loop ends
        ' at the first row that already has an id_mov, which leaves saved movements untouched.
        For i = 1 To dgMC.RowCount - 1
            If Convert.ToString(dgMC.Item("id_mov", i - 1).Value) <> String.Empty Then Exit For
            sTipoConto = dgMC.Item("Tipo2", i - 1).Value
            'Il valore va inserito nella prima riga di media complessità
            If i = 1 Then
                ' Only the first letter of Tipo2 is tested, so the "Avere" and "Dare" values set
                ' elsewhere pick the column. Any other value writes no amount.
                If UCase(Mid(sTipoConto, 1, 1)) = "A" Then
                    dgMC.Item("Avere", 0).Value = FormatNumber(nTotale, 2)
                End If
                If UCase(Mid(sTipoConto, 1, 1)) = "D" Then
                    dgMC.Item("Dare", 0).Value = FormatNumber(nTotale, 2)
                End If
            End If
            ' The second row gets the same total on its own side, so a two-account causal gets one
            ' amount in Dare and one in Avere.
            If i = 2 Then
                If UCase(Mid(sTipoConto, 1, 1)) = "A" Then
                    dgMC.Item("Avere", 1).Value = FormatNumber(nTotale, 2)
                End If
                If UCase(Mid(sTipoConto, 1, 1)) = "D" Then
                    dgMC.Item("Dare", 1).Value = FormatNumber(nTotale, 2)
                End If
            End If
            ' The party id and name are written on every walked row. "F" fills id_for and "C"
            ' fills id_cli; any other type leaves both columns as they are.
            If sTipoMovimento = "F" Then
                'acquisto
                dgMC.Item("id_for", i - 1).Value = txtCodiceDestinatario.Tag
                dgMC.Item("ragione_sociale", i - 1).Value = txtRagioneSociale.Text
            End If
            If sTipoMovimento = "C" Then
                'corrispettivi
                dgMC.Item("id_cli", i - 1).Value = txtCodiceDestinatario.Tag
                dgMC.Item("ragione_sociale", i - 1).Value = txtRagioneSociale.Text
            End If
        Next

    End Sub

#End Region

#Region "Funzioni Globali"

    ''' <summary>
    ''' The two temporary text boxes only receive the chosen code and description from the lookup
    ''' dialog. The dialog is limited by m_TipoCausale and starts from the code already typed. The
    ''' returned code is converted to Long for CompilaCausale, which matches it against Id_sys.
    ''' </summary>
    Private Sub btnRicercaCausale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaCausale.Click
        Dim ctCodice As New TextBox
        Dim ctDescrizione As New TextBox

        'SceltaCausaleContabile in mdlGenerale
        If SceltaCausaleContabile(Me, ctCodice, ctDescrizione, m_TipoCausale, False, txtCausaleCodice.Text) = True Then
            CompilaCausale(ctCodice.Text)
            txtDescrizioneMC.Focus()
        Else
            txtCausaleCodice.Focus()
        End If
        ctCodice.Dispose()
        ctDescrizione.Dispose()
    End Sub

    ''' <summary>
    ''' Loads one causal by id. It sets the header fields and enables the panels that the causal
    ''' type needs, then rebuilds dgMC from the causal's accounts in their stored order, each with
    ''' its current balance and default side.
    ''' </summary>
    Public Sub CompilaCausale(ByVal id_cau As Long)
        Dim sColonna As String = ""

        Dim dt, dtC As DataTable
        Dim sSQL As String = String.Empty

        ' Any runtime error skips to the next statement, so a failed query or a missing column
        ' leaves the form partly filled instead of raising.
        On Error Resume Next

        dt = New DataTable
        sSQL = "SELECT Id_sys, Codice, Causale, Tipo, Registro FROM Causali_Contabili WHERE Id_sys='" & id_cau & "'"
        ' When m_TipoCausale is set, a causal of another type finds no row. The header is then
        ' left as it was, but dgMC below is still rebuilt from id_cau.
        If m_TipoCausale <> String.Empty Then
            sSQL = sSQL & " AND Tipo='" & Replace(m_TipoCausale, "'", "''") & "'"
        End If
        dt = getDataTable(sSQL, "Table", Nothing, True)

        ' CancellaDati(False) runs before the new values are written, so data from the previous
        ' entry never mixes with this causal.
        For Each dwC As DataRow In dt.Rows
            CancellaDati(False)
            txtCausaleCodice.Tag = dwC("id_sys").ToString
            txtCausaleCodice.Text = dwC("Codice").ToString
            txtCausaleDescrizione.Text = dwC("Causale").ToString
            ' Maps the one-letter Tipo to its label. An unknown letter leaves txtTipoMovimento
            ' unchanged.
            Select Case dwC("Tipo").ToString
                Case "A"
                    txtTipoMovimento.Text = "Acquisti"
                Case "V"
                    txtTipoMovimento.Text = "Vendite"
                Case "C"
                    txtTipoMovimento.Text = "Corrispettivi"
                Case "I"
                    txtTipoMovimento.Text = "Incassi"
                Case "P"
                    txtTipoMovimento.Text = "Pagamenti"
                Case "N"
                    txtTipoMovimento.Text = "Nessuno"
            End Select
            txtNumRegistro.Text = dwC("Registro").ToString

            ' "A" enables the supplier section with an editable document number. "V" enables the
            ' client section with a read-only, yellow number. "C" and "N" disable all three
            ' sections. "I" and "P" enable only gbDati and leave gbIva in its previous state.
            Select Case dwC("Tipo").ToString
                Case "A"
                    gbDati.Enabled = True
                    pnlDatiFattura.Enabled = True
                    gbIva.Enabled = True
                    txtNumero.ReadOnly = False
                    txtNumero.BackColor = Color.White
                    gbDati.Text = "Dati Fornitore"
                Case "V"
                    gbDati.Enabled = True
                    pnlDatiFattura.Enabled = True
                    gbIva.Enabled = True
                    txtNumero.ReadOnly = True
                    txtNumero.BackColor = Color.FromArgb(255, 255, 192)
                    gbDati.Text = "Dati Cliente"
                Case "C"
                    gbDati.Enabled = False
                    pnlDatiFattura.Enabled = False
                    gbIva.Enabled = False
                    gbDati.Text = "Dati"
                Case "I"
                    gbDati.Enabled = True
                    pnlDatiFattura.Enabled = False
                    gbDati.Text = "Dati Cliente"
                Case "P"
                    gbDati.Enabled = True
                    pnlDatiFattura.Enabled = False
                    gbDati.Text = "Dati Fornitore"
                Case "N"
                    gbDati.Enabled = False
                    pnlDatiFattura.Enabled = False
                    gbIva.Enabled = False
                    gbDati.Text = "Dati"
            End Select
        Next

        ' Rows are cleared and rebuilt on every call, so edits made to dgMC before a causal is
        ' chosen are lost.
        dgMC.Rows.Clear()
        Dim nSaldo As Decimal = 0
        ' Joins each account linked to the causal with its chart-of-accounts record. ORDER BY
        ' Ordine fixes the row order, which CompilaPagamenti_Incassi relies on when it fills rows
        ' 0 and 1.
        sSQL = "SELECT Causali_Contabili_Conti.id_sys, Causali_Contabili_Conti.id_con,Conti_Economici.Tipo, Conti_Economici.Codice, " & _
        "Conti_Economici.Descrizione AS Sottoconto, Causali_Contabili_Conti.Movimento " & _
        "FROM Causali_Contabili_Conti, Conti_Economici " & _
        "WHERE Causali_Contabili_Conti.id_con=Conti_Economici.id_sys " & _
        "AND Causali_Contabili_Conti.id_cau='" & id_cau & "' " & _
        "ORDER BY Ordine"
        dtC = getDataTable(sSQL, "Table", Nothing, True)

        For Each dwrow As DataRow In dtC.Rows
            ' The balance is for the calendar year of dtDataRegistrazione. If that text is not a
            ' date, the statement is skipped and nSaldo keeps the value set before it.
            nSaldo = getSaldoConto(dwrow("Codice"), Year(CDate(dtDataRegistrazione.Text)))
            ' A Movimento other than "D" or "A" falls back to the Dare side.
            Select Case dwrow("Movimento")
                Case "D"
                    sColonna = "Dare"
                Case "A"
                    sColonna = "Avere"
                Case Else
                    sColonna = "Dare"
            End Select
            ' The values are positional and must stay in step with the grid's column order. Saldo
            ' is the current balance and the Dare/Avere choice comes from Movimento. The image
            ' column takes no text: Mono can't paint a string there and ends the program.
            dgMC.Rows.Add(Nothing, "", dwrow("id_con"), dwrow("Codice"), dwrow("Sottoconto"), dwrow("Tipo"), "", nSaldo, sColonna, "", "")
            ' Resetting to zero means a skipped balance lookup on the next account shows 0 rather
            ' than this account's balance.
            nSaldo = 0
        Next
    End Sub

    ''' <summary>
    ''' Loads one client by id. The id goes into both Tag and Text, and the name is built as
    ''' Cognome, a space, then Nome. The fields are cleared only when a row is found, so an unknown
    ''' id leaves the previous client visible. Focus then moves to the document date.
    ''' </summary>
    Public Sub CompilaCliente(ByVal id_cli As Long)
        Dim dt As DataTable
        Dim sSQL As String = String.Empty

        On Error Resume Next

        dt = New DataTable
        sSQL = "SELECT * FROM clienti " & _
        " WHERE Id_sys='" & id_cli & "'"

        dt = getDataTable(sSQL, "Table", Nothing, True)

        For Each dwCliente As DataRow In dt.Rows

            txtCodiceDestinatario.Clear()
            txtRagioneSociale.Clear()
            txtPartitaIva.Clear()

            txtCodiceDestinatario.Tag = dwCliente("id_sys").ToString
            txtCodiceDestinatario.Text = dwCliente("id_sys").ToString
            txtRagioneSociale.Text = dwCliente("Cognome").ToString & " " & dwCliente("Nome").ToString
            txtPartitaIva.Text = dwCliente("PartitaIva").ToString
            dtDataDocumento.Focus()
        Next
    End Sub

    ''' <summary>
    ''' Same flow as CompilaCliente but for the fornitori table, using RagioneSociale as the name.
    ''' Focus then moves to the document number, which is editable for purchase causals.
    ''' </summary>
    Public Sub CompilaFornitore(ByVal id_for As Long)
        Dim dt As DataTable
        Dim sSQL As String = String.Empty

        On Error Resume Next

        dt = New DataTable
        sSQL = "SELECT * FROM fornitori " & _
        " WHERE Id_sys='" & id_for & "'"

        dt = getDataTable(sSQL, "Table", Nothing, True)

        For Each dwFornitore As DataRow In dt.Rows

            txtCodiceDestinatario.Clear()
            txtRagioneSociale.Clear()
            txtPartitaIva.Clear()

            txtCodiceDestinatario.Tag = dwFornitore("id_sys").ToString
            txtCodiceDestinatario.Text = dwFornitore("id_sys").ToString
            txtRagioneSociale.Text = dwFornitore("RagioneSociale").ToString
            txtPartitaIva.Text = dwFornitore("PartitaIva").ToString
            txtNumero.Focus()
        Next
    End Sub

    ''' <summary>
    ''' On a confirmed choice, copies the payment code and description, then moves focus to the
    ''' CodiceIva cell of the first dgIVA row so the VAT lines come next.
    ''' </summary>
    Private Sub btnRicercaPagamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaPagamento.Click
        Dim ctCodice As New TextBox
        Dim ctDescrizione As New TextBox

        'SceltaPagamenti in mdlGenerale
        If SceltaPagamenti(Me, ctCodice, ctDescrizione, "") = True Then
            txtPagamentoCodice.Clear()
            txtPagamentoDescrizione.Clear()
            txtPagamentoCodice.Text = ctCodice.Text
            txtPagamentoDescrizione.Text = ctDescrizione.Text

            dgIVA.Focus()
            dgIVA.Item(dgIVA.Columns("CodiceIva").Index, 0).Selected = True
        Else
            btnRicercaPagamento.Focus()
        End If
        ctCodice.Dispose()
        ctDescrizione.Dispose()
    End Sub

#End Region

#Region "Dettagli Fattura"
    ''' <summary>
    ''' Only clicks on the imgScelta column open the VAT lookup. When the clicked row is the grid's
    ''' last row, a row is added first, then the chosen VAT record fills the clicked row. Afterwards
    ''' the Imponibile cell is selected.
    ''' </summary>
    Private Sub dgIVA_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgIVA.CellClick
        If e.ColumnIndex = dgIVA.Columns("imgScelta").Index Then
            Dim ctCodice As New TextBox
            Dim ctDescrizione As New TextBox

            If SceltaIva(Me, ctCodice, ctDescrizione) = True Then
                If e.RowIndex = dgIVA.RowCount - 1 Then
                    dgIVA.Rows.Add()
                    SelezionaIva(e.RowIndex, CInt(ctCodice.Text))
                Else
                    SelezionaIva(e.RowIndex, CInt(ctCodice.Text))
                End If
                dgIVA.Item(dgIVA.Columns("Imponibile").Index, e.RowIndex).Selected = True
            End If
            ctCodice.Dispose()
            ctDescrizione.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads one Reparti_Iva record by id_sys through the shared connDB, which must already be
    ''' open. It copies the id, code, description and rate (Iva into Aliquota) into row nRow. When
    ''' no record matches, the row is left unchanged.
    ''' </summary>
    Private Sub SelezionaIva(ByVal nRow As Integer, ByVal id_iva As Integer)
        Dim comm As New SqlCommand
        Dim legg As SqlDataReader

        On Error Resume Next
        comm.Connection = connDB
        comm.CommandText = "SELECT * FROM Reparti_Iva WHERE id_sys='" & id_iva & "'"
        legg = comm.ExecuteReader

        If legg.Read = True Then
            dgIVA.Item(dgIVA.Columns("id_sys").Index, nRow).Value = legg("id_sys")
            dgIVA.Item(dgIVA.Columns("CodiceIva").Index, nRow).Value = legg("Codice")
            dgIVA.Item(dgIVA.Columns("Descrizione").Index, nRow).Value = legg("Descrizione")
            dgIVA.Item(dgIVA.Columns("Aliquota").Index, nRow).Value = legg("Iva")
        End If

        ' SqlConnection allows only one open reader at a time unless MARS is enabled, so the
        ' reader is closed before the next lookup uses connDB.
        legg.Close()
        comm.Dispose()
    End Sub

    ''' <summary>
    ''' For CodiceIva, a typed code is resolved to its id_sys through getRecord, and an empty sKey
    ''' is treated as "not found". An unknown code shows a warning, CancelEdit restores the old
    ''' value, and e.Cancel keeps focus on the cell. A known code fills the row the same way as the
    ''' lookup button.
    ''' </summary>
    Private Sub dgIVA_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgIVA.CellValidating
        Dim sKey As String = String.Empty

        On Error Resume Next

        If e.ColumnIndex = dgIVA.Columns("CodiceIva").Index Then
            If dgIVA.IsCurrentRowDirty Then
                If dgIVA.EditingControl.Text <> String.Empty Then
                    getRecord("Reparti_Iva", "Codice", dgIVA.EditingControl.Text, "id_sys", sKey)
                    If sKey = String.Empty Then
                        MsgBoxExt("Attenzione, il Codice non esiste nella banca dati.", True, False, False, Nothing, "")
                        dgIVA.CancelEdit()
                        e.Cancel = True
                    Else
                        SelezionaIva(e.RowIndex, CInt(sKey))
                        dgIVA.Item(dgIVA.Columns("CodiceIva").Index, e.RowIndex).Selected = True
                    End If
                End If
            End If
        End If

        ' For the amount columns, the result of ValidateControl decides whether the edit is
        ' refused. Empty text becomes a zero formatted with two decimals, so the cell never stays
        ' blank.
        If e.ColumnIndex = dgIVA.Columns("imponibile").Index Then
            e.Cancel = ValidateControl(ValidateTipoDati.Valute, dgIVA.EditingControl, -1)
            If dgIVA.EditingControl.Text = String.Empty Then dgIVA.EditingControl.Text = FormatNumber(0, 2)
        End If

        If e.ColumnIndex = dgIVA.Columns("importo").Index Then
            e.Cancel = ValidateControl(ValidateTipoDati.Valute, dgIVA.EditingControl, -1)
            If dgIVA.EditingControl.Text = String.Empty Then dgIVA.EditingControl.Text = FormatNumber(0, 2)
        End If

    End Sub

#End Region

#Region "Media Complessita"
    ''' <summary>
    ''' Clicks on the header row are ignored. A click on the row header makes the whole grid
    ''' read-only, and a click on any cell makes it editable again.
    ''' </summary>
    Private Sub dgMC_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMC.CellClick
        Dim ctCodice As TextBox
        Dim ctDescrizione As TextBox

        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = -1 Then
            dgMC.ReadOnly = True
        Else
            dgMC.ReadOnly = False
        End If

        ' The imgScelta2 button opens the account lookup without filters. On the last row a new
        ' row is added and filled with the Dare defaults. On an existing row only the account data
        ' is replaced, and the side and amount cells are kept.
        If e.ColumnIndex = dgMC.Columns("imgScelta2").Index Then
            ctCodice = New TextBox
            ctDescrizione = New TextBox

            If SceltaPDCSottoconto(Me, ctCodice, ctDescrizione, String.Empty, String.Empty, String.Empty, False) = True Then
                If e.RowIndex = dgMC.RowCount - 1 Then
                    dgMC.Rows.Add()
                    SelezionaMC(e.RowIndex, ctCodice.Text)
                Else
                    SelezionaMC(e.RowIndex, ctCodice.Text, True)
                End If
                dgMC.Item(dgMC.Columns("Tipo2").Index, e.RowIndex).Selected = True
            End If
            ctCodice.Dispose()
            ctDescrizione.Dispose()
        End If

        ' Clicking the account description on an existing row reopens the lookup, filtered by the
        ' current Conto. Nothing happens on the last row.
        If e.ColumnIndex = dgMC.Columns("DescrizioneConto").Index Then
            ctCodice = New TextBox
            ctDescrizione = New TextBox
            Dim sTipo As String = String.Empty
            Dim sSottoconto As String = String.Empty

            If e.RowIndex <> dgMC.RowCount - 1 Then
                ' The first two characters of Conto are passed as the type filter and the next two
                ' as the sub-account filter. For example, "0102" gives "01" and "02".
                sTipo = Mid(dgMC.Item("Conto", e.RowIndex).Value, 1, 2)
                sSottoconto = Mid(dgMC.Item("Conto", e.RowIndex).Value, 3, 2)
                If SceltaPDCSottoconto(Me, ctCodice, ctDescrizione, sTipo, sSottoconto, String.Empty, False) = True Then
                    SelezionaMC(e.RowIndex, ctCodice.Text, True)
                End If
                dgMC.Item(dgMC.Columns("Tipo2").Index, e.RowIndex).Selected = True
            End If
            ctCodice.Dispose()
            ctDescrizione.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reads one account by Codice using a parameter; a null code is sent as an empty string. It
    ''' fills the account columns, clears Note_Conto and recalculates Saldo for the registration
    ''' year. Only when AggiornaRiga is False does it also set the row to Dare: Dare becomes
    ''' editable and white, and Avere becomes read-only and grey.
    ''' </summary>
    Private Sub SelezionaMC(ByVal nRow As Integer, ByVal sCodice As String, Optional ByVal AggiornaRiga As Boolean = False)
        Dim comm As New SqlCommand
        Dim legg As SqlDataReader

        On Error Resume Next
        comm.Connection = connDB
        comm.CommandText = "SELECT id_sys, Tipo, Codice, Descrizione AS Sottoconto " & _
        " FROM Conti_Economici " & _
        " WHERE Codice=@Codice"
        comm.Parameters.AddWithValue("@Codice", If(sCodice, String.Empty))
        legg = comm.ExecuteReader

        If legg.Read = True Then
            dgMC.Item(dgMC.Columns("id_con").Index, nRow).Value = legg("id_sys")
            dgMC.Item(dgMC.Columns("Conto").Index, nRow).Value = legg("Codice")
            dgMC.Item(dgMC.Columns("DescrizioneConto").Index, nRow).Value = legg("Sottoconto")
            dgMC.Item(dgMC.Columns("Tipo").Index, nRow).Value = legg("Tipo")
            dgMC.Item(dgMC.Columns("Note_Conto").Index, nRow).Value = String.Empty
            dgMC.Item(dgMC.Columns("Saldo").Index, nRow).Value = getSaldoConto(legg("Codice"), Year(CDate(dtDataRegistrazione.Text)))

            If AggiornaRiga = False Then
                dgMC.Item(dgMC.Columns("Tipo2").Index, nRow).Value = "Dare"
                dgMC.Item(dgMC.Columns("Dare").Index, nRow).ReadOnly = False
                dgMC.Item(dgMC.Columns("Dare").Index, nRow).Style.BackColor = Color.White
                dgMC.Item(dgMC.Columns("Avere").Index, nRow).ReadOnly = True
                dgMC.Item(dgMC.Columns("Avere").Index, nRow).Style.BackColor = Color.Gainsboro
            End If
        End If

        legg.Close()
        comm.Dispose()
    End Sub

    ''' <summary>
    ''' For Conto, getRecord returns the code itself into sKey, and an empty sKey means the code is
    ''' unknown, which is handled as in dgIVA. Amount columns get the same checks and zero default
    ''' as in dgIVA.
    ''' </summary>
    Private Sub dgMC_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgMC.CellValidating
        Dim sKey As String = String.Empty

        On Error Resume Next

        If e.ColumnIndex = dgMC.Columns("Conto").Index Then
            If dgMC.IsCurrentRowDirty Then
                If dgMC.EditingControl.Text <> String.Empty Then
                    getRecord("Conti_Economici", "Codice", dgMC.EditingControl.Text, "Codice", sKey)
                    If sKey = String.Empty Then
                        MsgBoxExt("Attenzione, il Codice non esiste nella banca dati.", True, False, False, Nothing, "")
                        dgMC.CancelEdit()
                        e.Cancel = True
                    Else
                        ' A row counts as new when it sits just above the grid's last row and has
                        ' no id_con yet. For example, with three rows, editing row 1 with an empty
                        ' id_con adds a row and fills row 1 with the Dare defaults. Any other row
                        ' only has its account updated.
                        If e.RowIndex = dgMC.RowCount - 2 AndAlso Convert.ToString(dgMC.Item("id_con", e.RowIndex).Value) = String.Empty Then
                            dgMC.Rows.Add()
                            SelezionaMC(e.RowIndex, sKey)
                        Else
                            SelezionaMC(e.RowIndex, sKey, True)
                        End If
                        dgMC.Item(dgMC.Columns("Conto").Index, e.RowIndex).Selected = True
                    End If
                End If
            End If
        End If

        If e.ColumnIndex = dgMC.Columns("Dare").Index Then
            e.Cancel = ValidateControl(ValidateTipoDati.Valute, dgMC.EditingControl, -1)
            If dgMC.EditingControl.Text = String.Empty Then dgMC.EditingControl.Text = FormatNumber(0, 2)
        End If

        If e.ColumnIndex = dgMC.Columns("Avere").Index Then
            e.Cancel = ValidateControl(ValidateTipoDati.Valute, dgMC.EditingControl, -1)
            If dgMC.EditingControl.Text = String.Empty Then dgMC.EditingControl.Text = FormatNumber(0, 2)
        End If

    End Sub


#End Region

End Class
