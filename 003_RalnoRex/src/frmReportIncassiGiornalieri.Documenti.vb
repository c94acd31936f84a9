' Fills the dgDati grid with one row per document in the chosen range, or hands the work to
' CompilaArticoli when the second report type is selected. A single SqlDataReader pass over
' Documenti, joined to utenti and tavoli and narrowed by setSQLFilter, builds each row's number,
' payment description, text and amount, colours the row and keeps running totals. After the reader
' closes, the non-fiscal and surcharge totals come from separate helper queries. Summary rows are
' then appended, ending with the cash balance row. The wait cursor is set before the query and
' reset to default after the grid columns are made visible.
Imports System.Data.SqlClient

Partial Public Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

    Private Sub CompilaDocumenti()

        ' Ottiene una lista di documenti compresi nel range indicato

        Dim dtrDati As SqlDataReader
        Dim strSQL As String = String.Empty

        Dim cmdDati As New SqlClient.SqlCommand

        ' curTotale gets every non-negative amount plus negative NCE amounts. curTotaleNF sums PRE
        ' totals and curTotaleVERSAMENTO sums VER totals; both use the raw totale field.
        Dim curTotale As Decimal = 0
        Dim curTotaleNCE As Decimal = 0
        Dim curTotaleNF As Decimal = Decimal.Zero
        Dim curTotaleVERSAMENTO As Decimal = Decimal.Zero
        Dim strTipoPagamento As String = String.Empty
        Dim strNumero As String = String.Empty
        Dim strCassa As String = String.Empty
        Dim curImporto As Decimal = Decimal.Zero

        Dim strCoperti As String = String.Empty

        'Si mette in clessidra
        If Me.cmbTipoReport.SelectedIndex = 1 Then
            ' Index 1 switches to the article report, and nothing below runs.
            CompilaArticoli()
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
        End If


        Dim d1, d2 As Date
        d1 = FormatDateTime(dtData1.Value, DateFormat.ShortDate)
        d2 = FormatDateTime(dtData2.Value, DateFormat.ShortDate)

        strSQL =
            "SELECT Documenti.id_sys, Documenti.numero, Documenti.id_cassa, utenti.cognome, utenti.nome," _
            & " Documenti.data, Documenti.ora, Documenti.totale, Documenti.tipoDocumento, Tavoli.codice, Documenti.Coperti, Documenti.Asporto, Documenti.Note " _
            & " FROM Documenti " _
            & " LEFT JOIN utenti ON Documenti.id_usr=utenti.id_sys" _
            & " LEFT JOIN tavoli ON Documenti.id_tav=tavoli.id_sys" _
            & " WHERE Documenti.Numero>=0"

        ' The filter is applied before the ORDER BY clause is added, because conditions placed
        ' after it would not form valid SQL.
        setSQLFilter(strSQL, False, False, True)

        ' Ora is text that may use dots, so "12.30" becomes "12:30" before the CAST and rows sort
        ' by time. Rows are listed newest first, and ties are broken by number, then by id_sys.
        strSQL = strSQL & " ORDER BY Documenti.data DESC, CAST(Replace(Documenti.Ora,'.',':') AS DATETIME) DESC, Documenti.numero DESC, " _
            & " Documenti.id_sys DESC"


        With cmdDati
            .Connection = connDB
            .CommandText = strSQL
            dtrDati = .ExecuteReader
        End With

        dgDati.Rows.Clear()

        Dim i As Integer

        Dim intIDDoc As Long = My.Settings.IDDocumento

        Dim curTotNF, curTotMAG As Decimal

        Do While dtrDati.Read
            strNumero = dtrDati("numero")
            ' Documents numbered 0 are shown as "NF" in the number column.
            If strNumero = 0 Then strNumero = "NF"

            ' Registers above 1 add a suffix, so document 15 from register 2 shows as "15#2".
            ' Register 1 and an empty id show no suffix, because Val("") is 0.
            If Val(dtrDati("id_cassa").ToString) > 1 Then
                strNumero = strNumero & "#" & dtrDati("id_cassa").ToString ' lo stesso posto come cassa 
            End If
            strTipoPagamento = getDescrizionePagamento(dtrDati("TipoDocumento").ToString)

            'Se il tipo documento è divisione di conto azzera l'importo
            If dtrDati("tipoDocumento") = "DIV" Then
                ' Split-bill rows show zero and add nothing to any total.
                curImporto = 0
            Else
                curImporto = dtrDati("totale")
            End If

            'COMPILO LA DESCRIZIONE

            If dtrDati("note").ToString = String.Empty Then
                ' With no note, the text depends on the row. If there are covers, it shows the
                ' covers and the customer name. If there is no table code, it reads as a counter
                ' sale with the register number. Otherwise it shows only the name.
                If Val(dtrDati("coperti").ToString) > 0 Then
                    strCoperti = "COPERTI: " & dtrDati("coperti").ToString
                    Dim strCliente As String = UCase(Trim(dtrDati("cognome") & " " & dtrDati("nome")))
                    strCoperti += " - " & strCliente
                Else

                    If dtrDati("codice").ToString = String.Empty Then
                        'Se il codice tavolo è vuoto decido che è una vendita al banco
                        strCoperti = "VENDITA AL BANCO # " & dtrDati("id_cassa").ToString & " - " & UCase(Trim(dtrDati("cognome") & " " & dtrDati("nome")))
                    Else
                        strCoperti = UCase(Trim(dtrDati("cognome") & " " & dtrDati("nome")))
                    End If

                End If
                dgDati.Rows.Add(dtrDati("id_sys"), strTipoPagamento, FormatDateTime(dtrDati("data"), DateFormat.ShortDate), dtrDati("ora"), strNumero, dtrDati("codice").ToString.ToUpper, strCoperti, FormatCurrency(curImporto, 2))
            Else
                ' With a note, withdrawals and deposits show the note first. Other documents show
                ' covers, name, table and note when asporto is 0, and only the note otherwise.
                If dtrDati("tipoDocumento") = "PRE" Or dtrDati("tipoDocumento") = "VER" Then
                    strCoperti = dtrDati("note").ToString.ToUpper & " - " & UCase(Trim(dtrDati("cognome") & " " & dtrDati("nome")))
                Else
                    If dtrDati("asporto") = 0 Then
                        strCoperti = "COPERTI: " & dtrDati("coperti").ToString & " - " & UCase(Trim(dtrDati("cognome") & " " & dtrDati("nome"))) & " - " & dtrDati("codice") & " - " & dtrDati("note")
                    Else
                        strCoperti = dtrDati("note")
                    End If
                End If

                Dim strCodice As String = String.Empty
                ' The table column joins the code and the covers, so table "t5" with 4 covers
                ' shows "T5x 4".
                If Val(dtrDati("coperti").ToString) > 0 Then
                    strCodice = dtrDati("codice").ToString.ToUpper & "x " & dtrDati("coperti").ToString
                Else
                    strCodice = dtrDati("codice").ToString.ToUpper
                End If

                dgDati.Rows.Add(dtrDati("id_sys"), strTipoPagamento, FormatDateTime(dtrDati("data"), DateFormat.ShortDate), dtrDati("ora"), strNumero, strCodice, strCoperti, FormatCurrency(curImporto, 2))
            End If

            ' The document whose id equals the saved My.Settings.IDDocumento is shown in yellow.
            ' The payment-type colours below are applied later and override it.
            If intIDDoc = dtrDati("id_sys") Then dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
            If dtrDati("tipoDocumento") = "PRE" Then curTotaleNF = curTotaleNF + dtrDati("totale")
            If dtrDati("tipoDocumento") = "VER" Then curTotaleVERSAMENTO = curTotaleVERSAMENTO + dtrDati("totale")

            ' Colora le righe a seconda del tipo di pagamento 
            If strTipoPagamento.ToUpper = "TRAINING" Then
                dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = m_grid_traning_backcolor
            End If

            If strTipoPagamento.ToUpper = "PRELIEVO" Then
                dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
            End If

            If strTipoPagamento.ToUpper = "VERSAMENTO" Then
                dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightCyan
            End If


            If strTipoPagamento.ToUpper = "DIVISIONE CONTO" Then
                dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Gainsboro
            End If


            'Se l'importo è negativo aggiungo il colore rosso
            If curImporto < 0 Then
                ' Negative amounts are shown in dark red in both the type cell and the amount
                ' cell.
                dgDati.Rows(dgDati.Rows.Count - 1).Cells("TipoDocumento").Style.ForeColor = Color.FromArgb(192, 0, 0)
                dgDati.Rows(dgDati.Rows.Count - 1).Cells("Importo").Style.ForeColor = Color.FromArgb(192, 0, 0)

                'le NCE vanno sommate al totale degli incassi presumibilmente
                If dtrDati("tipoDocumento") = "NCE" Then
                    ' Only negative NCE documents reduce curTotale; all other negative amounts
                    ' stay out of every total.
                    curTotale += curImporto
                End If

            Else
                'Se non è un prelievo lo sommo ai totali
                If Not (dtrDati("tipoDocumento") = "PRE" Or dtrDati("tipoDocumento") = "VER") Then
                    ' Non-negative amounts go into curTotale even for PRE and VER, which the
                    ' summary rows later offset.
                    curTotaleNCE += curImporto
                End If
                curTotale += curImporto
            End If
        Loop

        ' The reader is closed before the helper calls that reuse connDB.
        dtrDati.Close()

        cmdDati.Dispose()

        ' CALCOLA I NON FISCALI
        curTotNF = getTotaleNonFiscale(connDB, dtData1.Value, dtData2.Value, cmbOperatore.SelectedValue, bolTraining)

        ' CALCOLA LE MAGGIORAZIONI
        curTotMAG = getTotaleMaggiorazione(connDB, dtData1.Value, dtData2.Value)


        ' When there are non-fiscal sales, the receipts total excludes them: curTotale 500 with
        ' curTotNF 80 shows 420. setTotaleNonFiscaleGroup then adds its own rows.
        If curTotNF > 0 Then
            dgDati.Rows.Add()
            dgDati.Rows.Add("", "", "", "", "", "", "TOTALE SCONTRINI", FormatCurrency(curTotale - curTotNF, 2))
            setTotaleNonFiscaleGroup(connDB, dgDati, dtData1.Value, dtData2.Value, cmbOperatore.SelectedValue, bolTraining)
        End If

        ' The deposits row shows the absolute value. When there are no deposits, only a spacer row
        ' is added, so TOTALE VENDITE always follows a blank row.
        If Not (curTotaleVERSAMENTO = 0) Then
            dgDati.Rows.Add()
            dgDati.Rows.Add("", "", "", "", "", "", "TOTALE VERSAMENTI CASSA", FormatCurrency(Math.Abs(curTotaleVERSAMENTO), 2))
        End If

        If curTotaleVERSAMENTO = 0 Then
            dgDati.Rows.Add()
        End If

        ' Deposits are taken out of sales: curTotale 600 with 100 in deposits gives 500.
        dgDati.Rows.Add("", "", "", "", "", "", "TOTALE VENDITE", FormatCurrency(curTotale - curTotaleVERSAMENTO, 2))

        If curTotaleNF <> 0 Then
            dgDati.Rows.Add("", "", "", "", "", "", "TOTALE PRELIEVI CASSA", FormatCurrency(curTotaleNF, 2))
            ' The withdrawals row is added whenever the PRE sum is nonzero, and its amount is
            ' shown in red.
            dgDati.Rows(dgDati.Rows.Count - 1).Cells("Importo").Style.ForeColor = Color.FromArgb(192, 0, 0)
        End If

        If curTotMAG > 0 Then
            dgDati.Rows.Add()

            ' The surcharge amount is added as a raw number, not formatted as currency.
            dgDati.Rows.Add("", "", "", "", "", "", "TOTALE MAGGIORAZIONI ", curTotMAG)

        End If

        ' The balance subtracts the magnitude of the withdrawals, so curTotale 600 with a PRE sum
        ' of -50 or 50 shows 550. Only the label changes between a single date and a range.
        If dtData1.Value = dtData2.Value Then
            dgDati.Rows.Add()
            dgDati.Rows.Add("", "", "", "", "", "", "SALDO CASSA DEL " & dtData1.Value, FormatCurrency(curTotale - Math.Abs(curTotaleNF), 2))
            dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
            dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor
        Else
            dgDati.Rows.Add()
            dgDati.Rows.Add("", "", "", "", "", "", "SALDO CASSA DAL " & dtData1.Value & " AL " & dtData2.Value, FormatCurrency(curTotale - Math.Abs(curTotaleNF), 2))
            dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.BackColor = m_grid_total_backcolor
            dgDati.Rows(dgDati.Rows.Count - 1).DefaultCellStyle.ForeColor = m_grid_total_forecolor

        End If

        ' These columns are shown and the Numero header is reset here, so the grid has its full
        ' document layout whatever state it was in before.
        dgDati.Columns("Data").Visible = True
        dgDati.Columns("Ora").Visible = True
        dgDati.Columns("Tavolo").Visible = True
        dgDati.Columns("Numero").HeaderText = "Numero"
        dgDati.Columns("TipoDocumento").Visible = True
        dgDati.Columns("Numero").Visible = True

        dgDati.ClearSelection()

        Me.Cursor = Cursors.Default

    End Sub

End Class
