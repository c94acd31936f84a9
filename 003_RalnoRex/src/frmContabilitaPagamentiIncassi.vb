' Lets the user settle the open installments of one customer ("C") or one supplier ("F"), chosen
' through m_Tipo and m_IdDestinatario before the form loads. Load fills the header boxes and then
' the grid of installments that still have an amount left, with one extra blank row at the bottom
' that holds the sum of those amounts. In the grid, ticking Paga and typing in ImportoPagato keep
' each other in step, and every change recomputes the total shown in lblTotale. On confirmation
' the grid itself is handed to frmContabilitaPrimaNota.m_dgScadenze, and the dialog closes with
' OK.
Imports System.Data.SqlClient

Public Class frmContabilitaPagamentiIncassi
    Public m_Tipo As String = ""
    Public m_IdDestinatario As Long = 0
    ''' <summary>
    ''' Set only while ImportoPagato drives the Paga checkbox, so that the Paga branch of
    ''' CellValueChanged does not then overwrite the amount just typed.
    ''' </summary>
    Private m_bSincronizzaPaga As Boolean = False

    Private Sub frmCassaPrelievi_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCassaPrelievi_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        txtCodiceDestinatario.Clear()
        txtDestinatario.Clear()
    End Sub

    Private Sub frmCassaPrelievi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        uiFormatForm(Me, True, False)
        ' Si allinea al linguaggio del programma
        SetLanguage()
        ' Every way of closing clears these boxes, so the next Load on the same instance runs the
        ' setup and the queries again.
        If txtCodiceDestinatario.Text = "" Then
            txtCodiceDestinatario.Clear()
            txtDestinatario.Clear()
            ' The window runs from 1 January five years back to 31 December five years ahead; in
            ' 2024 it is 01/01/2019 to 31/12/2029.
            dtData1.Value = "01/01/" & (Today.Year - 5)
            dtData2.Value = "31/12/" & (Today.Year + 5)
            ' The labels and button text are set only for "C" or "F"; any other value leaves the
            ' designer text in place.
            If UCase(m_Tipo) = "C" Then
                lblTitolo.Text = "Incasso Cliente"
                lblDestinatario.Text = "Dati Cliente"
                lblCodiceDestinatario.Text = "Codice Cliente"
                lblDestinatario.Text = "Cliente"
                btnOK.Text = "INCASSA RATE"
            End If
            If UCase(m_Tipo) = "F" Then
                lblTitolo.Text = "Pagamento Fornitore"
                lblDestinatario.Text = "Dati Fornitore"
                lblCodiceDestinatario.Text = "Codice Fornitore"
                lblDestinatario.Text = "Fornitore"
                btnOK.Text = "PAGA RATE"
            End If
            lblTotale.Text = String.Empty
            CompilaDestinatario()
            CompilaScadenze()
        End If
    End Sub

    Private Sub CompilaDestinatario()
        Dim cmdTmp As New SqlCommand
        ' With On Error Resume Next, any failing step is skipped, so a missing record or query
        ' error leaves both boxes empty.
        On Error Resume Next
        cmdTmp.Connection = connDB
        If m_Tipo = "C" Then
            cmdTmp.CommandText = "SELECT id_sys AS Codice, (Cognome + ' ' + Nome) AS Denominazione FROM clienti " _
            & " WHERE Id_sys=@IdDestinatario"
        End If
        If m_Tipo = "F" Then
            cmdTmp.CommandText = "SELECT id_sys AS Codice, RagioneSociale AS Denominazione FROM fornitori " _
            & " WHERE Id_sys=@IdDestinatario"
        End If
        ' The id is passed as a string and left to SQL Server to convert to the column type.
        cmdTmp.Parameters.AddWithValue("@IdDestinatario", CStr(m_IdDestinatario))
        Dim oDR As SqlDataReader = cmdTmp.ExecuteReader
        If oDR.Read Then
            txtCodiceDestinatario.Text = oDR.Item("Codice").ToString
            txtDestinatario.Text = oDR.Item("Denominazione").ToString
        End If
        oDR.Close()
        cmdTmp.Dispose()
    End Sub

    Private Sub CompilaScadenze()
        Dim sSQL As String = String.Empty
        Dim daTemp As New SqlDataAdapter
        Dim DsTemp As New DataSet

        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        If m_Tipo = "C" Then
            ' The Importo column is what is still owed on each installment, and only installments
            ' with something left (positive or negative) are listed. ImportoPagato and Paga start
            ' at 0 and false as input columns for the user; both variants expose a Numero column,
            ' which the supplier query takes from Documenti.Note.
            sSQL = "SELECT scadenziario.id_sys , scadenziario.id_rif, scadenziario.data AS [Data Scadenza], " _
                & "scadenziario.rata AS [Rata], " _
                & " Documenti.data AS [Data Fattura], Documenti.Numero, " _
                & " (scadenziario.Importo- scadenziario.ImportoPagato) AS [Importo], 0.00 AS ImportoPagato, scadenziario.Note AS [Note], " _
                & "CONVERT(BIT, 0) AS [Paga] " _
                & "FROM scadenziario, Documenti, clienti " _
                & "WHERE scadenziario.id_rif=Documenti.id_sys AND Documenti.id_cli=clienti.id_sys " _
                & "AND (scadenziario.tab_rif='FATVEN' OR scadenziario.tab_rif='NCVVEN') " _
                & " AND scadenziario.data BETWEEN @Data1 AND @Data2" _
                & " AND (scadenziario.Importo - scadenziario.ImportoPagato) <> 0 " _
                & " AND clienti.id_sys=@IdDestinatario"
            sSQL &= " ORDER BY scadenziario.data"
        End If

        If m_Tipo = "F" Then
            sSQL = "SELECT scadenziario.id_sys, scadenziario.id_rif, scadenziario.data AS [Data Scadenza], scadenziario.rata AS [Rata], " _
            & " Documenti.data AS [Data Fattura], Documenti.Protocollo, Documenti.Note AS Numero, " _
            & " (scadenziario.Importo - scadenziario.ImportoPagato) AS [Importo], 0.00 AS ImportoPagato, scadenziario.Note AS [Note], " _
            & "CONVERT(BIT, 0) AS [Paga] " _
            & "FROM scadenziario, Documenti, fornitori " _
            & "WHERE scadenziario.id_rif=Documenti.id_sys AND Documenti.id_for=fornitori.id_sys " _
            & "AND (scadenziario.tab_rif='FATACQ' OR scadenziario.tab_rif='NCAACQ') " _
            & " AND scadenziario.data BETWEEN @Data1 AND @Data2" _
            & " AND (scadenziario.Importo - scadenziario.ImportoPagato) <> 0 " _
            & " AND fornitori.id_sys=@IdDestinatario"
            sSQL &= " ORDER BY scadenziario.data"
        End If

        ' Dates and the recipient id go in as parameters; the date range comes from dtData1 and
        ' dtData2, set in Load.
        daTemp = New SqlDataAdapter(sSQL, connDB)
        daTemp.SelectCommand.Parameters.AddWithValue("@Data1", dtData1.Value)
        daTemp.SelectCommand.Parameters.AddWithValue("@Data2", dtData2.Value)
        daTemp.SelectCommand.Parameters.AddWithValue("@IdDestinatario", CStr(m_IdDestinatario))
        daTemp.Fill(DsTemp, "Table")
        ' The DataSource is cleared first so that the grid rebuilds its columns from the new
        ' table.
        dgScadenziario.DataSource = Nothing
        dgScadenziario.DataSource = DsTemp.Tables(0)

        '  INIZIALIZZA GRIGLIA 
        dgScadenziario.Columns.Item("id_sys").Visible = False
        dgScadenziario.Columns.Item("id_rif").Visible = False

        dgScadenziario.Columns.Item("Data Scadenza").ReadOnly = True
        dgScadenziario.Columns.Item("Data Scadenza").Width = 120

        dgScadenziario.Columns.Item("Rata").Width = 70
        dgScadenziario.Columns.Item("Rata").ReadOnly = True

        dgScadenziario.Columns.Item("Data Fattura").Width = 120
        dgScadenziario.Columns.Item("Data Fattura").ReadOnly = True

        ' Only the supplier query returns Protocollo, so touching that column for customers would
        ' fail.
        If UCase(m_Tipo) = "F" Then
            dgScadenziario.Columns.Item("Protocollo").ReadOnly = True
            dgScadenziario.Columns.Item("Protocollo").Width = 80
        End If

        dgScadenziario.Columns.Item("Numero").Width = 120
        dgScadenziario.Columns.Item("Numero").ReadOnly = True

        dgScadenziario.Columns.Item("Importo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgScadenziario.Columns.Item("Importo").DefaultCellStyle.Format = "C2"
        dgScadenziario.Columns.Item("Importo").ReadOnly = True

        dgScadenziario.Columns.Item("ImportoPagato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgScadenziario.Columns.Item("ImportoPagato").DefaultCellStyle.Format = "C2"
        dgScadenziario.Columns.Item("ImportoPagato").ReadOnly = False

        dgScadenziario.Columns.Item("Note").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgScadenziario.Columns.Item("Note").DefaultCellStyle.ForeColor = Color.Blue
        dgScadenziario.Columns.Item("Note").ReadOnly = True
        dgScadenziario.Columns.Item("Note").Visible = False

        dgScadenziario.Columns("Paga").Width = 50

        ' Adds a blank row at the end of the bound table; from here on the last grid row is the
        ' totals row, which CalcolaTotali fills and CellBeginEdit keeps from being edited.
        DsTemp.Tables(0).Rows.Add()
        dgScadenziario.Columns.Item("id_sys").Visible = False
        CalcolaTotali()

        daTemp.Dispose()
        DsTemp.Dispose()
        Me.ResumeLayout()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the sum of every installment's Importo into the Importo cell of the last (totals)
    ''' row.
    ''' </summary>
    Private Sub CalcolaTotali()
        Dim i As Integer = 0
        Dim TotImporto As Decimal = 0.0

        ' The totals row is included in the loop, so its cell is set to "0" first; its empty value
        ' could not go through CDec, and any older total would otherwise be added in. With rows of
        ' 100 and -30 the result is 70.
        dgScadenziario.Item("Importo", dgScadenziario.RowCount - 1).Value = "0"
        For i = 0 To dgScadenziario.RowCount - 1
            TotImporto += CDec(dgScadenziario.Item("Importo", i).Value)
        Next

        dgScadenziario.Item("Importo", dgScadenziario.RowCount - 1).Value = TotImporto
    End Sub

    Private Sub dgScadenziario_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgScadenziario.CellBeginEdit
        On Error Resume Next
        ' Blocks editing of any cell in the totals row.
        If e.RowIndex = dgScadenziario.RowCount - 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub SetLanguage()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it and returns No to the caller.
    ''' </summary>
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        txtCodiceDestinatario.Clear()
        txtDestinatario.Clear()
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer = 0
        Dim iSoloRate As Integer = 0

        dgScadenziario.EndEdit()
        ' Stops at Count - 2 so that the totals row is not checked. A row counts as chosen if it
        ' is ticked or has a positive amount typed in.
        For i = 0 To dgScadenziario.Rows.Count - 2
            If dgScadenziario.Item("Paga", i).Value = True Or dgScadenziario.Item("ImportoPagato", i).Value > 0 Then
                iSoloRate = iSoloRate + 1
            End If
        Next
        If iSoloRate = 0 Then
            MsgBox("Attenzione, selezionare almeno una rata.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The caller receives the grid object itself and reads the chosen rows and their
        ' ImportoPagato from it after the dialog returns.
        frmContabilitaPrimaNota.m_dgScadenze = dgScadenziario
        ' Clearing the code box makes the next Load on this instance rebuild everything.
        txtCodiceDestinatario.Clear()
        txtDestinatario.Clear()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub dgScadenziario_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgScadenziario.CellValueChanged
        ' Ticking a row proposes the full remaining Importo as the amount paid, and unticking
        ' resets it to 0. This is skipped while the flag is set, because then the tick came from
        ' the amount below.
        If e.ColumnIndex = dgScadenziario.Columns("Paga").Index AndAlso Not m_bSincronizzaPaga Then
            If dgScadenziario.Item("Paga", e.RowIndex).Value = True Then
                dgScadenziario.Item("ImportoPagato", e.RowIndex).Value = dgScadenziario.Item("Importo", e.RowIndex).Value
            Else
                dgScadenziario.Item("ImportoPagato", e.RowIndex).Value = 0
            End If
        End If
        ' A typed amount ticks Paga only when it equals the full Importo. With Importo 200, typing
        ' 50 unticks the row, and the flag keeps that untick from resetting the 50 to 0.
        If e.ColumnIndex = dgScadenziario.Columns("ImportoPagato").Index Then
            m_bSincronizzaPaga = True
            If dgScadenziario.Item("ImportoPagato", e.RowIndex).Value = dgScadenziario.Item("Importo", e.RowIndex).Value Then
                dgScadenziario.Item("Paga", e.RowIndex).Value = True
            Else
                dgScadenziario.Item("Paga", e.RowIndex).Value = False
            End If
            m_bSincronizzaPaga = False
        End If
        ' Runs after every cell change, so lblTotale always follows the grid.
        getTotale()
    End Sub

    Private Sub dgMenuGiorno_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgScadenziario.CurrentCellDirtyStateChanged
        ' Quando si fà 1 click sulla cella di 1 checkbox si genera l'edit
        ' cosi il valore della checkbox viene aggiornato
        If dgScadenziario.IsCurrentCellDirty Then
            dgScadenziario.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Adds up ImportoPagato over all rows and shows it in lblTotale as currency.
    ''' </summary>
    Private Sub getTotale()
        Dim i As Integer = 0
        Dim sTotale As Decimal = 0.0

        For i = 0 To dgScadenziario.RowCount - 1
            ' Cells with no number, such as the blank ImportoPagato of the totals row, are
            ' skipped. Rows of 50 and 120 give "Totale" followed by 170 in the local currency
            ' format.
            If IsNumeric(dgScadenziario.Item("ImportoPagato", i).Value) Then
                sTotale += dgScadenziario.Item("ImportoPagato", i).Value
            End If
        Next
        lblTotale.Text = "Totale " & FormatCurrency(sTotale, 2)
    End Sub

End Class
