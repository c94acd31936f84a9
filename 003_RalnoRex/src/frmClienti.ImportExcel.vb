' Imports Excel customer sheets and handles several controls on the customer form. Each of the two
' reader functions shows a file picker and starts Excel through late-bound COM. It then copies
' fixed cell columns of every row after the header into an untyped DataTable and quits Excel.
' ImportAnagraficaClientiSeldeDex takes the Seldedex table and writes each row to Clienti, adding
' a recharge movement for cards with credit. The remaining handlers validate the card expiry
' field, pick or create an account, and send the fidelity card credentials by email.
Imports RalnoRex.mdlGenerale

Partial Public Class frmClienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Nothing when no file is chosen or the workbook or its Foglio1 sheet cannot be
    ''' opened. Otherwise it returns one row per sheet row from row 2 on.
    ''' </summary>
    Function getArticoliFromFileExcel_ElmetiaMonza() As DataTable
        Dim fileD As New OpenFileDialog
        Dim strfileName As String = String.Empty
        Dim strSheetName As String = String.Empty
        Dim strChar As String = String.Empty

        ' With On Error Resume Next a failing step does not stop the method; Err is checked only
        ' after the sheet lookup, so later cell or cleanup errors go on without a message.
        On Error Resume Next

        'Mostro finestra per selezionare file excel
        fileD.Filter = "File Excel |*.xlsx;*.xls"
        fileD.ShowDialog(Me)
        strfileName = fileD.FileName
        fileD.Dispose()

        ' Cancelling the dialog leaves FileName empty, so Excel is never started.
        If strfileName = String.Empty Then Return Nothing

        Dim rowInziale As Integer = 2

        'Compongo una datatable
        Dim dat As New DataTable("Dati")
        ' Columns are added without a type, so every value is kept as a string; their order must
        ' match the positional arguments of dat.Rows.Add below.
        dat.Columns.Add("id")
        dat.Columns.Add("cliente")
        dat.Columns.Add("codice_fiscale")
        dat.Columns.Add("partita_iva")
        dat.Columns.Add("indirizzo")
        dat.Columns.Add("cap")
        dat.Columns.Add("citta")
        dat.Columns.Add("provincia")
        dat.Columns.Add("email")
        dat.Columns.Add("telefono")
        dat.Columns.Add("codice_destinatario")
        dat.Columns.Add("pec")
        dat.Columns.Add("note")

        ' CreateObject starts a separate Excel instance through COM, so Excel must be installed,
        ' and every member call on these objects is resolved at run time.
        Dim objAppExcel = CreateObject("Excel.Application")
        Dim objWorkBooks = objAppExcel.Workbooks
        ' The third argument of Workbooks.Open is ReadOnly, here False.
        Dim objWorkBook = objWorkBooks.Open(strfileName, , False)
        ' The sheet is looked up by name here, whereas getClientiFromFileExcelSeldedex takes the
        ' first sheet.
        Dim objSheet = objWorkBook.Worksheets("Foglio1")
        ' Any error from starting Excel, opening the file or finding Foglio1 is still held in Err
        ' here, so Excel is closed and Nothing returned before any row is read.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            objAppExcel.Quit()
            Return Nothing
        End If

        Cursor = Cursors.WaitCursor
        Refresh()


        With objSheet

            ' Rows run from 2 to the used-range row count, so row 1 is the header; a used range of
            ' 51 rows gives 50 data rows.
            For r = rowInziale To .UsedRange.Rows.Count 'devo saltare la prima riga

                'UID	Ragione_Sociale	Codice_Fiscale	Partita_IVA	Indirizzo	CAP	Citta	Provincia	Email	Telefono	Cod_Destinatario	PEC	NOTE	

                Dim pUID As String = String.Empty
                Dim pRagione_Sociale As String = String.Empty
                Dim pCodice_Fiscale As String = String.Empty
                Dim pPartita_IVA As String = String.Empty
                Dim pIndirizzo As String = String.Empty
                Dim pCAP As String = String.Empty
                Dim pCitta As String = String.Empty
                Dim pProvincia As String = String.Empty
                Dim pEmail As String = String.Empty
                Dim pTelefono As String = String.Empty
                Dim pCodice_Destinatario As String = String.Empty
                Dim pPEC As String = String.Empty
                Dim pNote As String = String.Empty

                ' Sheet columns are not read in order: A, B, E, F, J, L, G, I, M, N, X, Z and O
                ' fill the table columns id through note.
                pUID = .Range("A" & r).Value
                pRagione_Sociale = .Range("B" & r).Value
                pCodice_Fiscale = .Range("E" & r).Value
                pPartita_IVA = .Range("F" & r).Value
                pIndirizzo = .Range("J" & r).Value
                pCAP = .Range("L" & r).Value
                pCitta = .Range("G" & r).Value
                pProvincia = .Range("I" & r).Value
                pEmail = .Range("M" & r).Value
                pTelefono = .Range("N" & r).Value
                pCodice_Destinatario = .Range("X" & r).Value

                ' A recipient code shorter than six characters, an empty cell included, becomes
                ' seven zeros; "AB12" gives "0000000", while a six-character code is kept.
                If Len(pCodice_Destinatario) < 6 Then pCodice_Destinatario = "0000000"

                pPEC = .Range("Z" & r).Value
                pNote = .Range("O" & r).Value

                dat.Rows.Add(pUID, pRagione_Sociale, pCodice_Fiscale, pPartita_IVA, pIndirizzo, pCAP, pCitta, pProvincia, pEmail, pTelefono, pCodice_Destinatario, pPEC, pNote)

            Next r


        End With
        ' Quit closes the Excel instance; the variables are then set to Nothing to drop the COM
        ' references.
        objAppExcel.Quit()
        objWorkBook.Dispose()
        objSheet.Dispose()

        objAppExcel = Nothing
        objWorkBook = Nothing
        objSheet = Nothing

        Return dat
    End Function

    ''' <summary>
    ''' Text fields are upper-cased and email lower-cased; tax code and VAT number are written
    ''' empty, while country, prefix, office code, card type and newsletter get fixed values for
    ''' every row.
    ''' </summary>
    Private Sub ImportAnagraficaClientiSeldeDex()

        Dim dt As DataTable = getClientiFromFileExcelSeldedex()
        ' Nothing means the dialog was cancelled, so the cursor is left unchanged and no message
        ' is shown.
        If dt Is Nothing Then Exit Sub

        Cursor = Cursors.WaitCursor

        Dim db As New clsSqlDB
        'gestione errori
        On Error Resume Next

        For Each r As DataRow In dt.Rows

            ' Each row gets a fresh clsSqlDB, with its connection and table set before any field.
            db = New clsSqlDB

            'carico il db con l'elemento selezionato
            db.sqlConnection = connDB
            db.sqlTable = "Clienti"
            db.sqlSetField("NTessera", r.Item("FidelityCard").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("TipoFidelityCard", 0, clsSqlDB.sqlTipoDati.Numerico)
            db.sqlSetField("Cognome", r.Item("Cognome").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Nome", r.Item("Nome").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Indirizzo", r.Item("Indirizzo").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Cap", r.Item("Cap").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Citta", r.Item("Citta").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Provincia", r.Item("Provincia").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("PartitaIva", "", clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("CodFiscale", "", clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Telefono", r.Item("Telefono"), clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Email", r.Item("Email").ToString.ToLower, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Note", r.Item("Note").ToString.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Nazione", "IT", clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Prefisso", "+39", clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("CodiceUfficio", "0000000", clsSqlDB.sqlTipoDati.Testo)
            db.sqlSetField("Newsletter", 1, clsSqlDB.sqlTipoDati.Numerico)

            ' DataTable column lookups ignore case, so "id" here reads the "ID" column built by
            ' getClientiFromFileExcelSeldedex.
            If r.Item("id").ToString <> String.Empty Then db.sqlSetField("GuidCloud", r.Item("id").ToString, clsSqlDB.sqlTipoDati.Testo)

            db.sqlInsert(False)
            If db.sqlErrorNumber <> 0 Then
                Cursor = Cursors.Default
                MsgBox(db.sqlErrorDescription, MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The new customer's id is looked up by the card number just inserted, and the
            ' movement below links to the customer through it in id_cli.
            Dim id_cliente As Long = getClienteByFidelityCard(r.Item("FidelityCard").ToString)
            db = Nothing

            'creo il movimento di ricarica
            If r.Item("FidelityCard").ToString.ToUpper <> String.Empty And CDec(r.Item("FidelityCardCredit").ToString) <> 0 Then

                db = New clsSqlDB
                'carico il db 
                db.sqlConnection = connDB
                db.sqlTable = "clienti_movimenti"
                ' Each movement gets a new Guid; type "R" marks the recharge, the amount is the
                ' imported credit and points are zero.
                db.sqlSetField("GuidMovimento", Guid.NewGuid.ToString, clsSqlDB.sqlTipoDati.Testo)
                db.sqlSetField("id_cli", id_cliente, clsSqlDB.sqlTipoDati.Numerico)
                db.sqlSetField("tipo", "R", clsSqlDB.sqlTipoDati.Testo)
                db.sqlSetField("data", Now, clsSqlDB.sqlTipoDati.Testo)
                db.sqlSetField("importo", r.Item("FidelityCardCredit").ToString, clsSqlDB.sqlTipoDati.Numerico)
                db.sqlSetField("punti", 0, clsSqlDB.sqlTipoDati.Numerico)

                db.sqlInsert(False)
                ' The customer and movement inserts are checked; on error the import stops there and
                ' customers written for earlier rows stay in the database.
                If db.sqlErrorNumber <> 0 Then
                    Cursor = Cursors.Default
                    MsgBox(db.sqlErrorDescription, MsgBoxStyle.Critical)
                    Exit Sub
                End If

            End If

        Next

        Cursor = Cursors.Default

        MsgBox("Importazione clienti eseguita con successo!", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Unlike the first reader, this one holds Excel inside Try/Finally, so Quit runs even when
    ''' opening the file or reading a cell throws; such errors are not caught here and reach the
    ''' caller.
    ''' </summary>
    Function getClientiFromFileExcelSeldedex() As DataTable
        Dim fileD As New OpenFileDialog
        Dim strfileName As String = String.Empty
        Dim strSheetName As String = String.Empty
        Dim strChar As String = String.Empty

        'Mostro finestra per selezionare file excel
        fileD.Filter = "File Excel |*.xlsx;*.xls"
        fileD.ShowDialog(Me)
        strfileName = fileD.FileName
        fileD.Dispose()

        If strfileName = String.Empty Then Return Nothing


        ' The loop starts at row 1, but the If below skips it, so row 1 is treated as the header.
        Dim rowInziale As Integer = 1


        'Compongo una datatable
        Dim dat As New DataTable("Clienti")
        ' ImportAnagraficaClientiSeldeDex reads these columns by name; their order must match the
        ' arguments of dat.Rows.Add.
        dat.Columns.Add("ID")
        dat.Columns.Add("Cognome")
        dat.Columns.Add("Nome")
        dat.Columns.Add("Telefono")
        dat.Columns.Add("Email")
        dat.Columns.Add("FidelityCard")
        dat.Columns.Add("FidelityCardCredit")
        dat.Columns.Add("Indirizzo")
        dat.Columns.Add("Cap")
        dat.Columns.Add("Citta")
        dat.Columns.Add("Provincia")
        dat.Columns.Add("Note")

        Dim objAppExcel = CreateObject("Excel.Application")
        Try
        Dim objWorkBooks = objAppExcel.Workbooks
        Dim objWorkBook = objWorkBooks.Open(strfileName, , False)
        Dim objSheet = objWorkBook.Worksheets(1)

        With objSheet

            For r = rowInziale To .UsedRange.Rows.Count 'devo saltare la prima riga

                If r > 1 Then

                    Dim pUID As String = String.Empty
                    Dim pcognome As String = String.Empty
                    Dim pNome As String = String.Empty
                    Dim pTelefono As String = String.Empty
                    Dim pCellulare As String = String.Empty
                    Dim pEmail As String = String.Empty
                    Dim pNote As String = String.Empty
                    Dim pFidelityCard As String = String.Empty
                    Dim pCredito As Decimal = 0
                    Dim pIndirizzo As String = String.Empty
                    Dim pCap As String = String.Empty
                    Dim pCitta As String = String.Empty
                    Dim pProvincia As String = String.Empty

                    ' Name comes from column A and surname from B; the address joins W and X with
                    ' a space, so "VIA ROMA" and "5" give "VIA ROMA 5".
                    pFidelityCard = .Range("D" & r).Value
                    pNome = .Range("A" & r).Value
                    pcognome = .Range("B" & r).Value
                    pTelefono = .Range("H" & r).Value
                    pEmail = .Range("J" & r).Value

                    pIndirizzo = .Range("W" & r).Value & " " & .Range("X" & r).Value
                    pCap = .Range("AA" & r).Value
                    pCitta = .Range("Y" & r).Value
                    pProvincia = .Range("Z" & r).Value
                    ' The dot becomes a comma before the implicit conversion to Decimal, which
                    ' parses with the current culture; under a comma-decimal culture "12.50" turns
                    ' into "12,50" and then 12.5.
                    pCredito = Replace(.Range("F" & r).Value, ".", ",")

                    'Campo nota
                    pNote = "C_UID: " & pUID

                    If pCellulare <> String.Empty Then
                        If pTelefono = String.Empty Then
                            pTelefono = pCellulare
                        Else
                            pTelefono = pTelefono & " - " & pCellulare
                        End If
                    End If

                    ' pCredito goes into the untyped FidelityCardCredit column and is stored there
                    ' as text.
                    dat.Rows.Add(pUID, pcognome, pNome, pTelefono, pEmail, pFidelityCard, pCredito, pIndirizzo, pCap, pCitta, pProvincia, pNote)

                End If

            Next r

        End With
        objSheet = Nothing
        Finally
            ' Runs both on success and on an exception, closing Excel before any error leaves the
            ' method.
            objAppExcel.Quit()
        End Try
        objAppExcel = Nothing
        Return dat
    End Function

    ''' <summary>
    ''' Checks the expiry field as a date through ValidateControl when the field is validated on
    ''' losing focus.
    ''' </summary>
    Private Sub txtFidelityCardScadenza_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtFidelityCardScadenza.Validating
        ValidateControl(ValidateTipoDati.Data, sender, 2)
    End Sub

    Private Sub btnRicercaConto_Click(sender As System.Object, e As System.EventArgs) Handles btnRicercaConto.Click
        ' A temporary TextBox receives the chosen account code; Val turns it into a number for the
        ' Tag of the form's txtConto, so "120" gives 120.
        Dim txtConto As New TextBox
        If mdlGenerale.SceltaContoEconomico(Me, txtConto, Me.txtConto, "", "") Then
            Me.txtConto.Tag = Val(txtConto.Text)
            Me.txtConto.Text = Me.txtConto.Text
            ' After a selection, SendKeys moves focus on to the next control.
            SendKeys.Send("{TAB}")
        Else
            ' When no account is chosen, both Tag and text are cleared so no earlier account
            ' remains.
            Me.txtConto.Tag = String.Empty
            Me.txtConto.Text = String.Empty
        End If
        txtConto.Dispose()
    End Sub

    Private Sub btnNuovoConto_Click(sender As System.Object, e As System.EventArgs) Handles btnNuovoConto.Click
        ' m_tipo is set before ShowDialog so the dialog has it when it opens; the form is disposed
        ' once it closes.
        frmContabilitaPDC.m_tipo = "A"
        frmContabilitaPDC.ShowDialog()
        frmContabilitaPDC.Dispose()
    End Sub

    Private Sub btnEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnEmail.Click

        ' The email is offered only when surname, card number, email and password are all filled;
        ' otherwise the click does nothing.
        If txtCognome.Text <> String.Empty AndAlso txtFidelityCard.Text <> String.Empty AndAlso txtEmail.Text <> String.Empty AndAlso txtFidelityCardPassword.Text <> String.Empty Then

            ' Any answer other than OK from the confirmation cancels the send.
            If Not MsgBoxExt("Vuoi inviare email con i dati della fidelity card?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then Exit Sub

            ' The recipient name is surname then name, joined by a space; a success notice appears
            ' only when wsEmailFidelity returns True, and nothing is shown otherwise.
            If wsEmailFidelity(Me.txtCognome.Text & " " & Me.txtNome.Text, Me.txtFidelityCard.Text, Me.txtEmail.Text, Me.txtFidelityCardPassword.Text, Me.txtCategoria.Text, 0D) = True Then
                MsgAlert("Credenziali cliente inviate con successo.", "info", False, False)
            End If

        End If

    End Sub



End Class
