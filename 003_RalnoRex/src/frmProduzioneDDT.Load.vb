''' <summary>
''' Delivery notes (DDT) of the production: a goods-out stock document (Magazzino_Documenti, tipo S)
''' whose rows unload stock; rows taken from customer orders (m_IdOrdine, oTableOrdini) mark the
''' order rows as shipped and the order as delivered.
''' </summary>
Partial Public Class frmProduzioneDDT

    Private Const TAB_DDT As String = "DDTPRO"

    ''' <summary>
    ''' Static makes this flag belong to each form instance, so the formatting below runs on the
    ''' first activation only and not every time the form regains focus.
    ''' </summary>
    Private Sub frmProduzioneDDT_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Static bFormattato As Boolean = False
        If Not bFormattato Then
            uiFormatForm(Me, True, False)
            ' Set after uiFormatForm so that this value is the one in force; the blank new row is
            ' what CalcolaTotali, the save and the print loops skip through IsNewRow.
            dgArticoli.AllowUserToAddRows = True
            bFormattato = True
        End If
    End Sub

    Private Sub frmProduzioneDDT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the recipient is required: btnSalva refuses to save while txtDestinatario is empty.
        clsControllaCampi = New clsValidateDati
        clsControllaCampi.addControl(txtDestinatario, "Destinatario", clsValidateDati.tipoControlli.testo)
        If MSQL_Name <> String.Empty Then lblConnection.Text = MSQL_Name
        ' A setting of 0 means no serial reader. Any error while opening the port is swallowed, so
        ' the form still works without the reader and barcodes simply never arrive.
        If My.Settings.LettoreBarcodeSeriale > 0 Then
            Try
                cSerialPortBarcode.PortName = "COM" & My.Settings.LettoreBarcodeSeriale
                cSerialPortBarcode.Open()
            Catch ex As Exception
            End Try
        End If
        ' Resets every field first, so the prefills below start from an empty note dated today.
        btnNuovo_Click(Nothing, Nothing)
        ' The customer is filled before the orders, and CompilaOrdini fills the customer only when
        ' Tag is still empty, so m_IdCliente wins over the order's own customer.
        If m_IdCliente > 0 Then CompilaCliente(m_IdCliente)
        If m_NOTE <> String.Empty Then txtNote.Text = m_NOTE
        ' The query returns a one-column table with just this order's id_sys, which is the same
        ' shape as oTableOrdini, because CompilaOrdini reads only id_sys.
        If m_IdOrdine > 0 Then CompilaOrdini(getDataTableParametri("SELECT id_sys FROM Documenti WHERE id_sys=@p0", m_IdOrdine))
        If oTableOrdini IsNot Nothing Then CompilaOrdini(oTableOrdini)
    End Sub

    Private Sub CompilaCliente(id_cli As Long)
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Clienti WHERE id_sys=@p0", id_cli)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        txtDestinatario.Tag = id_cli.ToString
        txtDestinatario.Text = (r("Cognome").ToString & " " & r("Nome").ToString).Trim.ToUpper
        txtIndirizzo.Text = r("Indirizzo").ToString
        txtCap.Text = r("Cap").ToString
        txtCittà.Text = r("Citta").ToString
        txtProvincia.Text = r("Provincia").ToString
    End Sub

    ''' <summary>
    ''' The rows still to ship of the orders whose id_sys the table lists; the first order's
    ''' customer receives the goods.
    ''' </summary>
    Private Sub CompilaOrdini(dtOrdini As DataTable)
        For Each rOrdine As DataRow In dtOrdini.Rows
            ' Orders not found in Documenti are skipped without a message.
            Dim id_doc As Long = CLng(rOrdine("id_sys"))
            Dim dtDoc As DataTable = getDataTableParametri("SELECT id_cli, Numero FROM Documenti WHERE id_sys=@p0", id_doc)
            If dtDoc.Rows.Count = 0 Then Continue For
            ' Val(Tag & "") is 0 only while no recipient has been chosen, so only the first order
            ' found sets the customer. The same check applies to the reference text on the next
            ' line.
            If Val(txtDestinatario.Tag & "") = 0 Then CompilaCliente(Val(dtDoc.Rows(0)("id_cli").ToString))
            If txtRiferimento.Text = String.Empty Then txtRiferimento.Text = "ORDINE " & dtDoc.Rows(0)("Numero").ToString
            For Each rItem As DataRow In getDataTableParametri("SELECT * FROM Documenti_Item WHERE id_doc=@p0 AND id_art > 0 ORDER BY id_sys", id_doc).Rows
                ' Only the quantity still open is proposed. For example, ordered 10 and shipped 4
                ' gives a row of 6; an order row with 10 of 10 shipped gives 0 and is skipped.
                Dim nResiduo As Decimal = DecimaleDB(rItem("Quantita")) - DecimaleDB(rItem("QuantitaSpedita"))
                If nResiduo <= 0 Then Continue For
                Dim nRow As Integer = SelezionaArticolo(CLng(rItem("id_art")), nResiduo)
                ' These hidden cells tie the grid row back to its order row. btnSalva reads
                ' id_riga_ordine to add the shipped quantity and to stamp the order with this
                ' note's id.
                dgArticoli.Rows(nRow).Cells("id_doc").Value = id_doc
                dgArticoli.Rows(nRow).Cells("QuantitaRiga").Value = DecimaleDB(rItem("Quantita"))
                dgArticoli.Rows(nRow).Cells("id_riga_ordine").Value = rItem("id_sys")
                ' The order's price replaces the list price that SelezionaArticolo put in PrezzoV,
                ' so the note charges what the order agreed.
                dgArticoli.Rows(nRow).Cells("PrezzoV").Value = FormatNumber(DecimaleDB(rItem("prezzo")), 2)
            Next
        Next
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' A new row with the item id_art and its quantity; returns the row's index.
    ''' </summary>
    Public Function SelezionaArticolo(id_art As Long, nQuantita As Decimal) As Integer
        Dim dt As DataTable = getDataTableParametri("SELECT barcode, Articolo, Um, iva, PrezzoA, Listino1 FROM Articoli WHERE id_sys=@p0", id_art)
        ' Returns -1 when the item does not exist. btnArticoli, the import and the barcode reader
        ' ignore the return value, so nothing is added in that case.
        If dt.Rows.Count = 0 Then Return -1
        Dim r As DataRow = dt.Rows(0)
        ' The values are positional and follow the grid's columns. The second one, which
        ' CompilaDocumento fills with the movement's id_sys, stays Nothing here, and the final 0
        ' leaves the row with no order row. The purchase price keeps 5 decimals and the sale price
        ' (Listino1) keeps 2.
        Return dgArticoli.Rows.Add(Nothing, Nothing, id_art, r("barcode"), (r("Articolo").ToString & " (" & r("Um").ToString & ")").ToUpper, r("iva").ToString & "%",
                                   FormatNumber(DecimaleDB(r("PrezzoA")), 5), FormatNumber(DecimaleDB(r("Listino1")), 2), nQuantita, "", "", 0, 0, 0)
    End Function

    ''' <summary>
    ''' Reads the delivery note txtID_SYS back with its rows.
    ''' </summary>
    Private Sub CompilaDocumento()
        Dim dt As DataTable = getDataTableParametri("SELECT * FROM Magazzino_Documenti WHERE id_sys=@p0", Val(txtID_SYS.Text))
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        dtData.Value = CDate(r("data"))
        txtNumero.Text = r("numero").ToString
        ' This fills the recipient's name, id and registry address. The stored delivery address
        ' just below then overwrites the address fields.
        CompilaCliente(Val(r("id_des").ToString))
        ' The address is saved as "indirizzo|cap|città|provincia". Appending "|||" guarantees at
        ' least four pieces even when the value is empty or short. For example, "Via Roma 1|00100"
        ' splits into "Via Roma 1", "00100", "", "", "".
        Dim aIndirizzo() As String = (r("indirizzo_destinazione").ToString & "|||").Split("|"c)
        txtIndirizzo.Text = aIndirizzo(0)
        txtCap.Text = aIndirizzo(1)
        txtCittà.Text = aIndirizzo(2)
        txtProvincia.Text = aIndirizzo(3)
        txtRiferimento.Text = r("riferimento").ToString
        ' The combo index is stored as a number and restored directly as the selected index.
        cmbFattura.SelectedIndex = CInt(Val(r("fattura").ToString))
        txtNote.Text = r("Note").ToString
        dgArticoli.Rows.Clear()
        ' Rows marked DISTINTABASE are kept out of the grid, so only the note's own rows are shown
        ' and edited.
        For Each rArt As DataRow In getDataTableParametri("SELECT Magazzino_Articoli.*, Articoli.barcode, Articoli.Articolo, Articoli.Um, Articoli.iva FROM Magazzino_Articoli LEFT JOIN Articoli ON Magazzino_Articoli.id_art=Articoli.id_sys WHERE Magazzino_Articoli.Id_rif=@p0 AND Magazzino_Articoli.tab_rif=@p1 AND ISNULL(Magazzino_Articoli.destinatario,'')<>'DISTINTABASE' ORDER BY Magazzino_Articoli.id_sys", Val(txtID_SYS.Text), TAB_DDT).Rows
            ' Math.Abs shows the quantity as a positive number whatever sign the movement was
            ' stored with; EliminaMovimenti uses the same Abs when it reverses quantities.
            dgArticoli.Rows.Add(Nothing, rArt("id_sys"), rArt("id_art"), rArt("barcode"), (rArt("Articolo").ToString & " (" & rArt("Um").ToString & ")").ToUpper, rArt("iva").ToString & "%",
                                FormatNumber(DecimaleDB(rArt("prezzoA")), 5), FormatNumber(DecimaleDB(rArt("prezzoV")), 2), Math.Abs(DecimaleDB(rArt("quantita"))),
                                If(IsDBNull(rArt("Scadenza")), "", CDate(rArt("Scadenza")).ToShortDateString), rArt("progressivo"), 0, 0, Val(rArt("id_riga_ordine").ToString))
        Next
        CalcolaTotali()
        ' Each Rows.Add above raised RowsAdded and set m_modified, so the flag is cleared only
        ' after loading.
        m_modified = False
    End Sub

    Private Sub CalcolaTotali()
        Dim nPezzi As Decimal = 0, nTotale As Decimal = 0
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' Skips the blank new row and any row without an item; btnStampa and btnSalva use the
            ' same test, so totals, the printout and the saved rows always match.
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art").Value & "") = 0 Then Continue For
            nPezzi += DecimaleDB(oRow.Cells("Quantita").Value)
            ' Each row is rounded before it is summed. For example, 3 pieces at 3.335 give 10.005,
            ' which Math.Round's default to-even rule makes 10.00.
            nTotale += Math.Round(DecimaleDB(oRow.Cells("PrezzoV").Value) * DecimaleDB(oRow.Cells("Quantita").Value), 2)
        Next
        txtPezzi.Text = FormatNumber(nPezzi, 0)
        txtTotale.Text = FormatNumber(nTotale, 2)
        ' The taxable amount is taken from the total at a fixed 22 rate. The per-row iva column is
        ' not used here.
        txtImponibile.Text = FormatNumber(ScorporaIva(nTotale, 22, 2), 2)
    End Sub

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click, tsbNuovo.Click
        clsControllaCampi.clearError()
        txtID_SYS.Clear()
        txtNumero.Clear()
        dtData.Value = Today
        ' An empty Tag means no recipient; every reader of it uses Val(Tag & ""), which gives 0 in
        ' that case.
        txtDestinatario.Tag = String.Empty
        For Each txt As TextBox In {txtDestinatario, txtIndirizzo, txtCap, txtCittà, txtProvincia, txtRiferimento, txtNote}
            txt.Clear()
        Next
        txtRiferimentoData.Text = Today.ToShortDateString
        cmbFattura.SelectedIndex = 0
        cmbStampaImporti.SelectedIndex = 0
        dgArticoli.Rows.Clear()
        CalcolaTotali()
        m_modified = False
    End Sub

    Private Sub btnRicerca_Click(sender As Object, e As EventArgs) Handles btnRicerca.Click, tsbApri.Click, txtNumero.DoubleClick
        ' The two throwaway text boxes only receive the selection from SceltaMovimentiScarico, and
        ' they are disposed at the end.
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' The current recipient id, 0 when none is set, is passed along with the search.
        If SceltaMovimentiScarico(Me, txtId, txtTesto, Val(txtDestinatario.Tag & ""), False) Then
            txtID_SYS.Text = txtId.Text
            CompilaDocumento()
        End If
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnUltimoDocumento_Click(sender As Object, e As EventArgs) Handles btnUltimoDocumento.Click
        Dim sId As String = String.Empty
        ' This finds the highest note id that has at least one movement row with this tab_rif. A
        ' note saved without rows cannot be reached this way.
        getRecord("Magazzino_Articoli", "tab_rif", TAB_DDT, "MAX(Id_rif)", sId)
        If Val(sId) = 0 Then Exit Sub
        txtID_SYS.Text = sId
        CompilaDocumento()
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click, tsbSalva.Click
        If Not clsControllaCampi.controllaDati Then
            MsgAlert("Attenzione controllare i seguenti campi:" & vbCrLf & clsControllaCampi.getError, "info")
            Exit Sub
        End If
        ' A save needs at least one non-blank row. A row without an item passes this check but is
        ' skipped in the loop below.
        If dgArticoli.Rows.Cast(Of DataGridViewRow).All(Function(o) o.IsNewRow) Then
            MsgAlert("Attenzione, inserire almeno un'articolo nella lista.", "info")
            Exit Sub
        End If
        CalcolaTotali()
        ' A number is assigned only to a note that does not have one, computed by
        ' getNumeroDocumento for the year of the note's date.
        If txtNumero.Text = String.Empty Then txtNumero.Text = getNumeroDocumento(connDB, "Magazzino_Documenti", "numero", "data", dtData.Value.Year)
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Magazzino_Documenti"
        oDB.sqlSetField("tipo", "S", clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("data", dtData.Value.Date, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("numero", txtNumero.Text, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("id_des", txtDestinatario.Tag, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("indirizzo_destinazione", txtIndirizzo.Text & "|" & txtCap.Text & "|" & txtCittà.Text & "|" & txtProvincia.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("riferimento", txtRiferimento.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("fattura", cmbFattura.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("riferimento_data", txtRiferimentoData.Text, clsSqlDB.sqlTipoDati.DataOra)
        oDB.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("Imponibile", DecimaleDB(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' VAT is stored as the difference of the two displayed amounts, so Imponibile plus Iva
        ' always equals Totale exactly.
        oDB.sqlSetField("Iva", DecimaleDB(txtTotale.Text) - DecimaleDB(txtImponibile.Text), clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Totale", DecimaleDB(txtTotale.Text), clsSqlDB.sqlTipoDati.Numerico)
        If txtID_SYS.Text = String.Empty Then
            If getVersioneDimostrativa() Then Exit Sub
            oDB.sqlInsert(False)
        Else
            oDB.sqlSetWhere("id_sys", txtID_SYS.Text, clsSqlDB.sqlTipoDati.Numerico)
            oDB.sqlUpdate(False)
        End If
        ' On a database error the function stops before any movement is touched, so the stock and
        ' the order rows keep their previous state.
        If Val(oDB.sqlErrorNumber) <> 0 Then
            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        txtID_SYS.Text = oDB.sqlID
        ' Saving rebuilds the rows instead of comparing them. The old movements are removed and
        ' their shipped quantities are taken back, then every grid row is written again. For
        ' example, order row 10 with a saved row of 6 shows 6 shipped; resaving with 5 gives 6 − 6
        ' + 5 = 5, not 11.
        EliminaMovimenti()
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art").Value & "") = 0 Then Continue For
            Dim nQnt As Decimal = DecimaleDB(oRow.Cells("Quantita").Value)
            Dim id_riga As Long = CLng(Val(oRow.Cells("id_riga_ordine").Value & ""))
            ' The returned movement id is written back into the row's id_sys cell.
            oRow.Cells("id_sys").Value = SalvaMovimentiArticoliDDTProduzione("S", dtData.Value.Date, Val(txtID_SYS.Text), TAB_DDT, Val(oRow.Cells("id_art").Value & ""), txtDestinatario.Text,
                                                                             DecimaleDB(oRow.Cells("PrezzoA").Value), DecimaleDB(oRow.Cells("PrezzoV").Value), nQnt,
                                                                             oRow.Cells("Scadenza").Value & "", oRow.Cells("Progressivo").Value & "", id_riga_ordine:=id_riga)
            If id_riga > 0 Then
                ' ISNULL treats an order row never shipped as 0 before the quantity is added.
                ExecuteQueryParametri("UPDATE Documenti_Item SET QuantitaSpedita = ISNULL(QuantitaSpedita,0) + @p0 WHERE id_sys=@p1", nQnt, id_riga)
                ' The order that owns the row records this note as its delivery document; the
                ' subquery finds the order from the row id.
                ExecuteQueryParametri("UPDATE Documenti SET id_ddt=@p0 WHERE id_sys IN (SELECT id_doc FROM Documenti_Item WHERE id_sys=@p1)", Val(txtID_SYS.Text), id_riga)
            End If
        Next
        m_modified = False
        MsgAlert("Salvataggio effettuato con successo", "info")
    End Sub

    ''' <summary>
    ''' Takes away the note's movements, and the shipped quantities they gave their order rows.
    ''' </summary>
    Private Sub EliminaMovimenti()
        ' Step 1 selects only rows linked to an order, skipping DISTINTABASE rows, and subtracts
        ' the absolute quantity of each from its order row's shipped total.
        For Each r As DataRow In getDataTableParametri("SELECT id_riga_ordine, quantita FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif=@p1 AND ISNULL(destinatario,'')<>'DISTINTABASE' AND ISNULL(id_riga_ordine,0)>0", Val(txtID_SYS.Text), TAB_DDT).Rows
            ExecuteQueryParametri("UPDATE Documenti_Item SET QuantitaSpedita = ISNULL(QuantitaSpedita,0) - @p0 WHERE id_sys=@p1", Math.Abs(DecimaleDB(r("quantita"))), CLng(r("id_riga_ordine")))
        Next
        ' The items are read before the delete, because afterwards their rows are gone. Each of
        ' them then goes to AggiornaQntArticoli, which therefore runs without this note's
        ' movements.
        Dim aArticoli As DataTable = getDataTableParametri("SELECT DISTINCT id_art FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif=@p1", Val(txtID_SYS.Text), TAB_DDT)
        ' The delete has no DISTINTABASE filter, so every movement of the note goes, including
        ' rows left out of step 1.
        ExecuteQueryParametri("DELETE FROM Magazzino_Articoli WHERE Id_rif=@p0 AND tab_rif=@p1", Val(txtID_SYS.Text), TAB_DDT)
        For Each r As DataRow In aArticoli.Rows
            AggiornaQntArticoli(CLng(r("id_art")))
        Next
    End Sub

    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click, tsbDelete.Click
        ' An unsaved note has nothing to delete.
        If txtID_SYS.Text = String.Empty Then Exit Sub
        If Not getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then Exit Sub
        If recordDelete(connDB, "Magazzino_Documenti", "id_sys", Val(txtID_SYS.Text).ToString, True) Then
            ' The order matters: EliminaMovimenti and the id_ddt reset both need txtID_SYS, which
            ' btnNuovo_Click clears last.
            EliminaMovimenti()
            ' Orders that pointed to this note no longer do.
            ExecuteQueryParametri("UPDATE Documenti SET id_ddt=0 WHERE id_ddt=@p0", Val(txtID_SYS.Text))
            btnNuovo_Click(sender, e)
        End If
    End Sub

    Private Sub btnDuplica_Click(sender As Object, e As EventArgs) Handles btnDuplica.Click
        ' With no id and no number, the next save inserts a new note with a new number, and the
        ' original is left as it was.
        txtID_SYS.Clear()
        txtNumero.Clear()
        dtData.Value = Today
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            If oRow.IsNewRow Then Continue For
            oRow.Cells("id_sys").Value = Nothing
            ' Clearing the order link stops the copy from adding its quantities to the order rows
            ' a second time.
            oRow.Cells("id_riga_ordine").Value = 0
        Next
        m_modified = True
    End Sub

    Private Sub btnRicercaDestinatario_Click(sender As Object, e As EventArgs) Handles btnRicercaDestinatario.Click
        Dim txtId As New TextBox
        ' SceltaCliente fills the id box and the name box. CompilaCliente then reloads the name
        ' and address from the customer table.
        If SceltaCliente(Me, txtId, txtDestinatario, False, False) Then
            CompilaCliente(Val(txtId.Text))
            m_modified = True
        End If
        txtId.Dispose()
    End Sub

    Private Sub btnNuovoDestinatario_Click(sender As Object, e As EventArgs) Handles btnNuovoDestinatario.Click
        Dim frm As New frmClienti
        frm.ShowDialog()
        ' A new customer is used only when the dialog returns a positive id.
        If frm.m_id_cliente > 0 Then CompilaCliente(frm.m_id_cliente)
        frm.Dispose()
    End Sub

    Private Sub btnArticoli_Click(sender As Object, e As EventArgs) Handles btnArticoli.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' On a selection the item is added with quantity 1, and the totals are recomputed.
        If SceltaArticolo(Me, txtId, txtTesto, "", False, False, False, False) Then
            SelezionaArticolo(Val(txtId.Text), 1)
            CalcolaTotali()
        End If
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnTotali_Click(sender As Object, e As EventArgs) Handles btnTotali.Click
        CalcolaTotali()
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The file name is "ddt_" followed by the note number, which is empty for an unsaved note.
        ExportGridToExcel(Me, dgArticoli, "ddt_" & txtNumero.Text, True, True)
    End Sub

    ''' <summary>
    ''' The note's rows (quantity, item, price, amount) printed to PDF for its recipient.
    ''' </summary>
    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click, tsbStampa.Click
        Dim dt As New DataTable("Table")
        For Each sColonna As String In {"Quantita", "Articolo", "Prezzo", "Importo"}
            dt.Columns.Add(sColonna)
        Next
        For Each oRow As DataGridViewRow In dgArticoli.Rows
            ' The printout uses the same row filter and the same per-row rounding as
            ' CalcolaTotali, so its amounts add up to the displayed total.
            If oRow.IsNewRow OrElse Val(oRow.Cells("id_art").Value & "") = 0 Then Continue For
            dt.Rows.Add(DecimaleDB(oRow.Cells("Quantita").Value), oRow.Cells("Descrizione").Value, DecimaleDB(oRow.Cells("PrezzoV").Value), Math.Round(DecimaleDB(oRow.Cells("PrezzoV").Value) * DecimaleDB(oRow.Cells("Quantita").Value), 2))
        Next
        ' The recipient id comes from Tag, and is 0 when no recipient has been chosen.
        StampaAnteprimaFatturaDDTFormatoPDF(CLng(Val(txtDestinatario.Tag & "")), dt)
    End Sub

    Private Sub btnScadenze_Click(sender As Object, e As EventArgs) Handles btnScadenze.Click
        ' The default instance is shown and then disposed; VB recreates it the next time it is
        ' used.
        frmReportScadenze.ShowDialog()
        frmReportScadenze.Dispose()
    End Sub

    ''' <summary>
    ''' Rows from an Excel sheet of barcodes and quantities, read as the goods-out screen reads it.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim dt As DataTable
        Using frm As New frmArticoliCaricoScarico
            ' The import form is used only to read the file, and Using disposes it once the table
            ' is returned. A Nothing result stops the import with no change.
            dt = frm.getArticoliFromFileExcel()
        End Using
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            ' Barcodes with no matching item give 0 and are skipped without notice.
            Dim id_art As Long = getArticoloByBarcode(r("Barcode").ToString, False)
            If id_art > 0 Then SelezionaArticolo(id_art, DecimaleDB(r("Quantita")))
        Next
        CalcolaTotali()
    End Sub

    ' A code read by the serial barcode reader adds its item as a row.
    Private Sub cSerialPortBarcode_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles cSerialPortBarcode.DataReceived
        ' The DataReceived handler does not run on the UI thread. Reading the port here is fine,
        ' but grid changes must go through BeginInvoke below.
        Dim sBarcode As String = cSerialPortBarcode.ReadExisting.Trim
        If sBarcode = String.Empty Then Exit Sub
        ' BeginInvoke queues the lookup and the row add on the UI thread without blocking the
        ' serial thread.
        Me.BeginInvoke(Sub()
                           Dim id_art As Long = getArticoloByBarcode(sBarcode)
                           If id_art > 0 Then SelezionaArticolo(id_art, 1)
                           CalcolaTotali()
                       End Sub)
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub dgArticoli_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgArticoli.CellClick
        ' Only a click on the imgScelta column of a real row deletes it. Header clicks (row index
        ' −1) and the blank new row are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dgArticoli.Columns("imgScelta").Index OrElse dgArticoli.Rows(e.RowIndex).IsNewRow Then Exit Sub
        dgArticoli.Rows.RemoveAt(e.RowIndex)
        CalcolaTotali()
        m_modified = True
    End Sub

    Private Sub dgArticoli_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgArticoli.CellValidating
        Select Case dgArticoli.Columns(e.ColumnIndex).Name
            Case "Quantita", "PrezzoA", "PrezzoV"
                ' An empty cell is allowed. Any other value that is not numeric cancels
                ' validation, so the editor stays open until it is corrected.
                If e.FormattedValue.ToString <> String.Empty AndAlso Not IsNumeric(e.FormattedValue) Then e.Cancel = True
        End Select
    End Sub

    Private Sub dgArticoli_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgArticoli.RowsAdded
        ' This event fires for rows added by code too, which is why the loaders clear m_modified
        ' after filling the grid.
        m_modified = True
    End Sub

    Private Sub dgArticoli_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgArticoli.UserDeletingRow
        m_modified = True
    End Sub

    Private Sub txtImporti_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtImponibile.Validating, txtPezzi.Validating, txtTotale.Validating
        ' ValidateControl's result becomes e.Cancel, so a non-numeric amount keeps focus in the
        ' box.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

End Class
