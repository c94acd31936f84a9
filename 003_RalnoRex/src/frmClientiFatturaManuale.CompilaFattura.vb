' Loads a stored sales document into the manual invoice form, fills the line grid from its items
' and, when the accounting module is on, its ledger movements, then recomputes totals from the
' grid; it also offers printing, a totals summary and numeric checks on the total boxes. Control
' runs from btnRicerca_Click, which lets the user pick a document of the current kind, to
' CompilaFattura, which reads header and items through the shared connection connDB and calls
' CompilaCliente and CompilaMC, and then back to CalcolaTotali. The grid columns Quantita,
' PrezzoV, Iva and Importo are the state shared between loading and CalcolaTotali. The selection
' in cmbIvaArticoli decides how both of them treat line prices. A document with a stored SDI
' identifier is shown with its main editing controls disabled.
Imports System.Data.SqlClient
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class frmClientiFatturaManuale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the form mode m_Tipo to the document kind passed to SceltaFattura: "F" gives FAT, "D"
    ''' gives NDV and any other value gives NCV; only a confirmed choice loads the document.
    ''' </summary>
    Private Sub btnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca.Click
        If m_Tipo = "F" Then
            If SceltaFattura(Me, txtID, txtNumero, "FAT", 0) Then CompilaFattura()
        ElseIf m_Tipo = "D" Then
            If SceltaFattura(Me, txtID, txtNumero, "NDV", 0) Then CompilaFattura()
        Else
            If SceltaFattura(Me, txtID, txtNumero, "NCV", 0) Then CompilaFattura()
        End If

        ' Totals are recomputed even when no document was chosen. A numeric stored total keeps the
        ' header figures and refreshes only the line amounts; otherwise the header boxes are
        ' rebuilt from the grid.
        If Not IsNumeric(txtTotale.Text) Then
            CalcolaTotali()
        Else
            CalcolaTotali(True)
        End If

    End Sub

    ''' <summary>
    ''' Reads one document header and its items by the id in txtID, fills the form and grid, and
    ''' enables or locks editing by SDI state. With bolNewDocument the data is loaded as a copy: the
    ''' header id box is emptied and every line id becomes 0.
    ''' </summary>
    Private Sub CompilaFattura(Optional ByVal bolNewDocument As Boolean = False)

        Dim cmdDoc As New SqlCommand
        Dim rsDoc As SqlClient.SqlDataReader = Nothing

        Dim lngID As Long = 0
        Dim strSDI_UUID As String = String.Empty
        ' Captured before the header read overwrites or clears txtID, so the item query still
        ' targets the chosen document even when bolNewDocument empties the box.
        Dim dblIDRif As Double = Val(txtID.Text)

        'COMPILAZIONE DOCUMENTO
        cmdDoc.Connection = connDB
        ' Val turns the box text into a number before it is joined into the query, so an empty box
        ' looks up id 0. If no header row is found the form fields keep their old values, but the
        ' client refresh and item reload below still run.
        cmdDoc.CommandText = "SELECT Documenti.*,(Cognome + ' ' + Nome) AS Cliente,Documenti_Pagamenti.CodicePagamento,Tipo_Pagamenti.Descrizione AS Pagamento  " & _
                             "FROM Documenti  " & _
                             "LEFT JOIN Clienti ON Documenti.id_cli=Clienti.id_sys  " & _
                             "LEFT JOIN Documenti_Pagamenti ON Documenti.id_sys=Documenti_Pagamenti.id_doc  " & _
                             "LEFT JOIN Tipo_Pagamenti ON Documenti_Pagamenti.CodicePagamento=Tipo_Pagamenti.Codice  " & _
                             "WHERE Documenti.id_sys='" & Val(txtID.Text) & "'"
        Try
        rsDoc = cmdDoc.ExecuteReader()
        If rsDoc.Read Then

            txtID.Text = rsDoc("id_sys").ToString
            If bolNewDocument Then
                txtID.Text = String.Empty
            End If

            dtData.Value = rsDoc("data").ToString
            txtNumero.Text = rsDoc("numero").ToString

            cmbRegistro.Text = rsDoc("Registro").ToString

            txtDestinatario.Tag = rsDoc("id_cli").ToString
            txtDestinatario.Text = rsDoc("Cliente").ToString

            Try
                ' The stored flag text is converted to Boolean implicitly; a value that cannot
                ' convert, such as an empty field, lands in the Catch and selects index 1.
                If rsDoc("IvaArticoli").ToString Then
                    cmbIvaArticoli.SelectedIndex = 1
                Else
                    cmbIvaArticoli.SelectedIndex = 0
                End If
            Catch ex As Exception
                cmbIvaArticoli.SelectedIndex = 1 'QUESTO PER LE VECCHIE FATTURE INSERITE ANNI FA
            End Try

            Try
                cmbNaturaIva.Text = rsDoc("natura_iva").ToString
            Catch ex As Exception
                cmbNaturaIva.Text = "N1" 'QUESTO PER LE VECCHIE FATTURE INSERITE ANNI FA
            End Try

            If m_Attivita_Piva = "01234567890" Then 'DITTA IVA SCORPORATO
                txtImponibile.Text = FormatNumber(rsDoc("Imponibile").ToString, 2)
                txtIva.Text = FormatNumber(rsDoc("Iva").ToString, 2)
                txtTotale.Text = FormatNumber(rsDoc("totale").ToString, 2)
            Else
                txtImponibile.Text = FormatNumber(rsDoc("Imponibile").ToString, 2)
                txtIva.Text = FormatNumber(rsDoc("Iva").ToString, 2)
                txtTotale.Text = FormatNumber(rsDoc("totale").ToString, 2)
            End If

            txtNote.Text = rsDoc("Note").ToString
            ' Pagamento comes through LEFT JOINs, so a document without a payment row gives an
            ' empty text here.
            cmbTipoPagamento.Text = rsDoc("Pagamento").ToString

            ' Kept for after the item loop, where a non-empty value locks the form.
            strSDI_UUID = rsDoc("sdi_uuid").ToString
            txtCIG.Text = rsDoc("CIG").ToString
            txtCUP.Text = rsDoc("CUP").ToString

            ' A NULL in Pagato cannot be compared to True and would raise an error here, which the
            ' Try passes on to the caller after closing the reader.
            If rsDoc("Pagato") = True Then
                cmbPagato.SelectedIndex = 1
            Else
                cmbPagato.SelectedIndex = 0
            End If

            Try
                ' Index 0 is selected first so the combo already has a defined choice before the
                ' stored text is applied, and any failure falls back to it.
                cmbTipoFattura.SelectedIndex = 0
                cmbTipoFattura.Text = rsDoc("RiferimentoAmministrazione").ToString
            Catch ex As Exception
                cmbTipoFattura.SelectedIndex = 0
            End Try

            ' MC_GUID keeps the ledger key on the form whether or not the accounting module is on.
            MC_GUID = rsDoc("MC_Guid").ToString

            If m_modulo_contabilita Then
                CompilaMC(rsDoc("MC_Guid").ToString)
            End If
        End If
        ' The header reader must be closed before the same command and connection can run the item
        ' query.
        rsDoc.Close()
        cmdDoc.Dispose()

        ' Refreshes client data from the id that the header read left in the Tag.
        CompilaCliente(txtDestinatario.Tag, True)

        'RIGHE ARTICOLI
        dgArticoli.Rows.Clear()

        ' Items are ordered by their own id, so the grid keeps their stored order. The LEFT JOIN
        ' keeps lines with no matching article, whose article columns come back null.
        cmdDoc.CommandText = "SELECT Documenti_Item.*,Articoli.Iva, Articoli.Barcode,Articoli.UM AS UmArticolo, Articoli.prezzoA, Articoli.Listino1 AS prezzoV,Articoli.Articolo FROM Documenti_Item LEFT JOIN Articoli ON Documenti_Item.id_art=Articoli.id_sys WHERE Documenti_Item.Id_rif='" & dblIDRif & "' ORDER BY Documenti_Item.Id_sys"
        rsDoc = cmdDoc.ExecuteReader()
        While rsDoc.Read

            lngID = rsDoc("id_sys").ToString
            Dim Quantita As Long = rsDoc("Quantita").ToString
            If bolNewDocument Then
                lngID = 0
            End If

            Dim strUMArticolo As String = String.Empty
            Dim strBarCod As String = String.Empty
            Dim gIvaArticolo As Decimal
            Dim gImponibileItem As New Decimal
            Dim gIvaItem As New Decimal

            ' A barcode is looked up only for lines tied to an article; an article id of 0 leaves
            ' it empty.
            If Val(rsDoc("id_art")) <> 0 Then strBarCod = rsDoc("Barcode").ToString

            'RIGA PREZZO IMPONIBILE O IVATO
            gIvaArticolo = 10
            ' A rate of 10 stays in place when the joined article has no rate, which includes
            ' lines with no article.
            gImponibileItem = 0.00
            gIvaItem = 0.00

            If Not IsDBNull(rsDoc("iva")) Then gIvaArticolo = rsDoc("iva")

            'GESTIONE IVA DEL DOCUMENTO
            If Me.cmbIvaArticoli.SelectedIndex = 0 Then 'DOCUMENTO SCORPORATA
                ' In mode 0 both the unit price and the line amount pass through ScorporaIva with
                ' the line rate and 2 decimals; in the other mode they are shown as stored.
                gImponibileItem = ScorporaIva(rsDoc("prezzo"), gIvaArticolo, 2)
                gIvaItem = ScorporaIva(rsDoc("importo"), gIvaArticolo, 2)
            Else
                gImponibileItem = rsDoc("prezzo")
                gIvaItem = rsDoc("importo")
            End If

            'SOVRASCRIVO L'UM NEL DOCUMENTO
            strUMArticolo = rsDoc("UmArticolo").ToString

            ' The unit stored on the line wins over the article's unit whenever it is not empty.
            If rsDoc("Um").ToString <> String.Empty Then strUMArticolo = rsDoc("Um").ToString

            If m_Attivita_Piva = "01234567890" Then
                ' New row order: an empty first cell, line id (0 when copying), article id,
                ' barcode, description, quantity, unit, price, rate and amount.
                dgArticoli.Rows.Add(Nothing, lngID, rsDoc("id_art").ToString, strBarCod, rsDoc("Articolo").ToString, FormatNumber(rsDoc("Quantita").ToString, 2), strUMArticolo, FormatNumber(gImponibileItem, 2), gIvaArticolo, FormatNumber(gIvaItem, 2))
            Else
                dgArticoli.Rows.Add(Nothing, lngID, rsDoc("id_art").ToString, strBarCod, rsDoc("Articolo").ToString, FormatNumber(rsDoc("Quantita").ToString, 2), strUMArticolo, FormatNumber(gImponibileItem, 2), gIvaArticolo, FormatNumber(gIvaItem, 2))
            End If
        End While

        ' A stored SDI identifier disables the number, date, client, article and payment controls
        ' and the save and delete buttons, and sets BoolModifica to False. Otherwise all of them
        ' are re-enabled, so a lock from the previous document does not carry over.
        If strSDI_UUID <> String.Empty Then

            'IL DOCUMENTO E' GIA SINCRONIZZATO
            btnSalva.Enabled = False
            btnElimina.Enabled = False
            txtNumero.Enabled = False

            btnRicercaDestinatario.Enabled = False
            btnCercaArticolo.Enabled = False
            btnLibero.Enabled = False

            cmbTipoPagamento.Enabled = False
            dtData.Enabled = False

            BoolModifica = False

            MsgBoxExt("Attenzione, la fattura è già sincronizzata col sistema SDI." & Environment.NewLine & Environment.NewLine & "Impossibile modificare alcune parti del documento!", True, False, False, Nothing, "")

        Else
            btnSalva.Enabled = True
            btnElimina.Enabled = True
            txtNumero.Enabled = True
            btnRicercaDestinatario.Enabled = True
            btnCercaArticolo.Enabled = True
            btnLibero.Enabled = True
            cmbTipoPagamento.Enabled = True
            dtData.Enabled = True
            BoolModifica = True
        End If


        rsDoc.Close()
        cmdDoc.Dispose()
        Finally
            ' Closes whichever reader is still open if a read or conversion throws; the error then
            ' goes on to the caller.
            If rsDoc IsNot Nothing Then rsDoc.Close()
        End Try

        dtData.Select()
    End Sub

    ''' <summary>
    ''' Appends the ledger movements of one registration to oTableContabilita in Ordine order. The
    ''' table is not cleared here, so each call adds to the rows already present.
    ''' </summary>
    Private Sub CompilaMC(ByVal sMC_GUID As String)
        Dim strDare, strCosto, strRicavo As String

        Dim dt As DataTable

        strDare = String.Empty
        strCosto = String.Empty
        strRicavo = String.Empty

        ' From here a statement that raises an error is skipped and the next one runs, so a failed
        ' query or a bad row produces no message.
        On Error Resume Next
        ' Single quotes in the key are doubled before it is placed inside the SQL literal.
        dt = getDataTable("SELECT Movimenti_Contabili.id_sys, Conti_Economici.id_sys AS id_mov, Movimenti_Contabili.Reg_Guid, Movimenti_Contabili.Reg_Data, Movimenti_Contabili.Cod_Causale, " & _
                          " Movimenti_Contabili.Desc_Causale, Movimenti_Contabili.Iva_Tipo_Reg, Movimenti_Contabili.Iva_Numero_Reg, Movimenti_Contabili.Descrizione, " & _
                          "Movimenti_Contabili.Dare, Movimenti_Contabili.Avere,Movimenti_Contabili.Conto,Movimenti_Contabili.Conto_Tipo,Conti_Economici.Descrizione AS Sottoconto" & _
                          " FROM Movimenti_Contabili, Conti_Economici " & _
                          " WHERE Movimenti_Contabili.Conto=Conti_Economici.Codice AND Movimenti_Contabili.Reg_Guid='" & Replace(sMC_GUID, "'", "''") & "' ORDER BY Ordine", "Table", Nothing, True)
        For Each dr As DataRow In dt.Rows
            strDare = String.Empty : strCosto = String.Empty : strRicavo = String.Empty
            ' Dare fills the cost column and Avere the revenue column. Example: Dare 0 and Avere
            ' 150 give "Avere", an empty cost and 150 formatted to two decimals as revenue. If
            ' both were positive, the Avere branch runs second and wins.
            If dr!Dare > 0 Then
                strDare = "Dare" : strCosto = FormatNumber(dr!Dare, 2) : strRicavo = ""
            End If
            If dr!Avere > 0 Then
                strDare = "Avere" : strRicavo = FormatNumber(dr!Avere, 2) : strCosto = ""
            End If
            ' The sixth column is always an empty string.
            oTableContabilita.Rows.Add(dr!id_sys, dr!id_mov, dr!Conto, dr!Sottoconto, dr!Conto_Tipo, "", strDare, strCosto, strRicavo)
        Next
    End Sub

    Private Sub tsbTastiera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriTastieraWindows(Me, True, False)
    End Sub

    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub txtImponibile_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtImponibile.Validating
        ' A True result from ValidateControl cancels validation and keeps focus in the box.
        e.Cancel = ValidateControl(ValidateTipoDati.tipo_numero, txtImponibile, 2)
    End Sub

    Private Sub txtTotale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTotale.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.tipo_numero, txtTotale, 2)
    End Sub

    Private Sub txtIva_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtIva.Validating
        e.Cancel = ValidateControl(ValidateTipoDati.tipo_numero, txtIva, 2)
    End Sub

    Private Sub btnScadenze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Disposing the default instance makes the next use of frmReportScadenze build a fresh
        ' form.
        frmReportScadenze.ShowDialog()
        frmReportScadenze.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the piece count, the purchase and sale totals and their difference, each line weighted
    ''' by its quantity. Example: one line with quantity 3, PrezzoA 1.00 and PrezzoV 1.50 gives 3
    ''' pieces, purchases 3, sales 4.5 and margin 1.5.
    ''' </summary>
    Private Sub btnTotali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim totaleColli As Integer = 0
        Dim totaleAcquisti, totaleVendite As Decimal

        Dim i As Integer = 0
        ' An error on a line, such as an empty cell, skips only that statement and the loop goes
        ' on.
        On Error Resume Next
        For i = 0 To (dgArticoli.RowCount - 1)
            ' totaleColli is an Integer, so fractional quantities are rounded when added.
            totaleColli += dgArticoli.Item("Quantita", i).Value
            totaleAcquisti += (dgArticoli.Item("Quantita", i).Value * dgArticoli.Item("PrezzoA", i).Value)
            totaleVendite += (dgArticoli.Item("Quantita", i).Value * dgArticoli.Item("PrezzoV", i).Value)
        Next

        MsgBox("Numero Colli: " & totaleColli & ControlChars.NewLine & ControlChars.NewLine & "Totale Acquisti: " & totaleAcquisti & ControlChars.NewLine & ControlChars.NewLine & "Totale Vendite: " & totaleVendite & ControlChars.NewLine & ControlChars.NewLine & "Margine: " & (totaleVendite - totaleAcquisti), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Recomputes each line amount as quantity times PrezzoV and, unless bolEscludiTotali is set,
    ''' rewrites the taxable, VAT and total boxes from those amounts. For m_Tipo "N", positive
    ''' results are turned negative.
    ''' </summary>
    Private Sub CalcolaTotali(Optional ByVal bolEscludiTotali As Boolean = False)
        Dim i As Integer = 0
        Dim gImponibileDocumento As Decimal = 0.00
        Dim gImponibileDovuto As Decimal = 0.00

        Dim gImportoGestito As Decimal = 0.00
        Dim gQuantita, gPrezzo As Decimal
        Dim gIva As Decimal = 0.00

        For i = 0 To (dgArticoli.RowCount - 1)
            'GESTIONE IL VALORE TRATTATO, SE SCORPORATO O IVATO

            'LA QUANTITA DI ARTICOLO RIMANE INVIOLATA
            gImportoGestito += dgArticoli.Item("Quantita", i).Value

            ' In mode 0, amounts are summed as taxable and VAT is computed on top. Example:
            ' quantity 2, PrezzoV 10 and Iva 22 give Importo 20.00, add 20 to gImponibileDovuto
            ' and add 4.40 to gIva.
            If Me.cmbIvaArticoli.SelectedIndex = 0 Then 'SE IVA ARTICOLO SCORPORATA

                gPrezzo = dgArticoli.Item("PrezzoV", i).Value
                gQuantita = dgArticoli.Item("Quantita", i).Value

                If m_Attivita_Piva = "01234567890" Then
                    dgArticoli.Item("Importo", i).Value = FormatNumber(gQuantita * gPrezzo, 2)
                Else
                    dgArticoli.Item("Importo", i).Value = FormatNumber(gQuantita * gPrezzo, 2)
                End If

                gImponibileDovuto += (gQuantita * gPrezzo)

                ' A line without a rate adds no VAT but still counts in the sum.
                If Not IsDBNull(dgArticoli.Item("Iva", i).Value) And Not IsNothing(dgArticoli.Item("Iva", i).Value) Then
                    gIva += (((gQuantita * gPrezzo) * dgArticoli.Item("Iva", i).Value) / 100)
                End If
            Else
                'GESTIONE VENDITE CON DOCUMENTO IVATO
                gPrezzo = dgArticoli.Item("PrezzoV", i).Value
                gQuantita = dgArticoli.Item("Quantita", i).Value

                If m_Attivita_Piva = "01234567890" Then
                    dgArticoli.Item("Importo", i).Value = FormatNumber(gQuantita * gPrezzo, 2)
                Else
                    dgArticoli.Item("Importo", i).Value = FormatNumber(gQuantita * gPrezzo, 2)
                End If

                ' In the other mode the line amount is summed as the total. Its VAT is the amount
                ' minus what ScorporaIva returns for it, with the rate converted to Integer.
                gImponibileDocumento += (gQuantita * gPrezzo)

                If Not IsDBNull(dgArticoli.Item("Iva", i).Value) And Not IsNothing(dgArticoli.Item("Iva", i).Value) Then

                    If m_Attivita_Piva = "01234567890" Then
                        gIva += (gQuantita * gPrezzo) - ScorporaIva((gQuantita * gPrezzo), CInt(dgArticoli.Item("Iva", i).Value.ToString), 2)
                    Else
                        gIva += (gQuantita * gPrezzo) - ScorporaIva((gQuantita * gPrezzo), CInt(dgArticoli.Item("Iva", i).Value.ToString), 2)
                    End If
                End If
            End If
        Next

        ' bolEscludiTotali keeps the totals the document was stored with.
        If bolEscludiTotali Then Exit Sub

        If m_Attivita_Piva = "01234567890" Then 'ATTIVO SCORPORATO
            ' The branch depends on whether the mode-0 sum is non-zero, not on the combo. A
            ' non-zero sum gives taxable = sum and total = sum + VAT (20.00, 4.40 and 24.40 in the
            ' example above). Otherwise the summed amounts are the total and the taxable part is
            ' what is left after VAT.
            If gImponibileDovuto = 0 Then
                txtImponibile.Text = FormatNumber(gImponibileDocumento - gIva, 2)
                txtIva.Text = FormatNumber(gIva, 2)
                txtTotale.Text = FormatNumber(gImponibileDocumento, 2)
            Else
                txtImponibile.Text = FormatNumber(gImponibileDovuto, 2)
                txtIva.Text = FormatNumber(gIva, 2)
                txtTotale.Text = FormatNumber(gImponibileDovuto + gIva, 2)
            End If
        Else 'ATTIVITA IVATO
            If gImponibileDovuto = 0 Then
                txtImponibile.Text = FormatNumber(gImponibileDocumento - gIva, 2)
                txtIva.Text = FormatNumber(gIva, 2)
                txtTotale.Text = FormatNumber(gImponibileDocumento, 2)
            Else
                txtImponibile.Text = FormatNumber(gImponibileDovuto, 2)
                txtIva.Text = FormatNumber(gIva, 2)
                txtTotale.Text = FormatNumber(gImponibileDovuto + gIva, 2)
            End If
        End If


        ' Only positive values are flipped, so a second run leaves -24.40 as it is instead of
        ' turning it back to 24.40.
        If m_Tipo = "N" Then
            If m_Attivita_Piva = "01234567890" Then 'DITTA IVA SCORPORATO

                If CDbl(txtImponibile.Text) > 0 Then txtImponibile.Text = FormatNumber(-CDbl(txtImponibile.Text), 2)
                If CDbl(txtIva.Text) > 0 Then txtIva.Text = FormatNumber(-CDbl(txtIva.Text), 2)
                If CDbl(txtTotale.Text) > 0 Then txtTotale.Text = FormatNumber(-CDbl(txtTotale.Text), 2)
            Else
                If CDbl(txtImponibile.Text) > 0 Then txtImponibile.Text = FormatNumber(-CDbl(txtImponibile.Text), 2)
                If CDbl(txtIva.Text) > 0 Then txtIva.Text = FormatNumber(-CDbl(txtIva.Text), 2)
                If CDbl(txtTotale.Text) > 0 Then txtTotale.Text = FormatNumber(-CDbl(txtTotale.Text), 2)
            End If
        End If
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        ' Printing needs a stored id, and CLng then requires the box to hold a number.
        If txtID.Text = String.Empty Then
            MsgBoxExt("Attenzione, selezionare o salvare la fattura.", True, True, False, Nothing, "")
            Exit Sub
        End If

        StampaFatturaVenditaPDF(CLng(txtID.Text), "", True, False)
    End Sub

End Class
