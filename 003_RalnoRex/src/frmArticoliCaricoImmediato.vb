''' <summary>
''' Records an immediate stock movement for one article and creates a warehouse document for it. On
''' load, the form sets the date to today and fills the article fields from the articoli row whose
''' id_sys equals m_IdArticolo. The quantity is typed with on-screen keypad buttons that build up
''' txtQuantita as text, using a comma as the decimal separator. Saving first inserts a
''' Magazzino_Documenti header numbered for the current year. It then uses the new row's id to
''' record a load (C) or an unload (S), chosen by the sign of the quantity, and closes with OK. The
''' cancel buttons return Abort.
''' </summary>
Public Class frmArticoliCaricoImmediato
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it to fill the article fields.
    ''' </summary>
    Public m_IdArticolo As Int64 = 0
    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' A Static local keeps its value between activations of this instance, so fonts and layout
        ' are applied only the first time the form is activated.
        Static b As Boolean = False
        If b = False Then
            uiFormatForm(Me, True, False)
            Me.txtDisponibilità.Font = New Font("Segoe UI", 10.75, FontStyle.Bold)
            Me.txtQuantita.Font = New Font("Segoe UI", 10.75, FontStyle.Bold)
            Me.btnPunto.Font = New Font("Verdana", 12, FontStyle.Bold)
            Me.btnMeno.Font = New Font("Verdana", 12, FontStyle.Bold)
            Me.btnBack.Font = New Font("Verdana", 12, FontStyle.Bold)
            b = True
        End If
    End Sub

    Private Sub frmArticoliCaricoImmediato_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        dtData.Value = Today

        ' carico la lingua
        setLanguage()

        ' compila articolo
        CompilaArticolo(m_IdArticolo)
    End Sub

    Private Sub setLanguage()
        ' titolo
        getLanguage("key_carico_immediato_art", lblTitolo.Text, "", True)

        ' bottoni
        getLanguage("key_button_salva", btnSalva.Text, "", True)
        getLanguage("key_button_annulla", btnChiudi.Text, "", True)

        ' labels
        getLanguage("key_pnl_articolo", lblArticolo.Text, "", False)
        getLanguage("key_caption_disponibilita", lblDisponibilità.Text, "", False)
        getLanguage("key_caption_prezzoacquisto", lblPrezzoAcquisto.Text, "", False)
        getLanguage("key_caption_prezzovendita", lblPrezzoVendita.Text, "", False)
        getLanguage("key_caption_quantita", lblQuantita.Text, "", False)
        getLanguage("key_caption_note", lblNote.Text, "", False)
    End Sub

    Private Sub CompilaArticolo(id_art As Int64)
        ' variabili
        Dim cmdGenerico As New SqlClient.SqlCommand
        Dim rsGenerico As SqlClient.SqlDataReader

        '--- COLLEGAMENTO
        On Error GoTo ErrCompila

        ' carico la struttura degli articoli
        cmdGenerico.Connection = connDB
        ' The id is passed as a parameter. If no row matches, the text boxes keep whatever they
        ' already held.
        cmdGenerico.CommandText = "SELECT * FROM articoli WHERE id_sys=@id_sys"
        cmdGenerico.Parameters.AddWithValue("@id_sys", id_art)

        ' leggo i valori
        rsGenerico = cmdGenerico.ExecuteReader

        If rsGenerico.Read Then
            Me.txtArticolo.Text = rsGenerico.Item("Articolo")
            Me.txtUM.Text = rsGenerico.Item("UM")
            ' The purchase price is shown with 4 decimals and the sale price with 2. Both texts
            ' are later parsed with CDbl and passed on to SalvaMovimentiArticoli.
            Me.txtPrezzoA.Text = FormatNumber(rsGenerico.Item("PrezzoA"), 4)
            Me.txtPrezzoV.Text = FormatNumber(rsGenerico.Item("Listino1"), 2)
            ' ToString turns a null Disponibilita into empty text. The fields above are assigned
            ' directly, so a null in one of them ends up in ErrCompila.
            Me.txtDisponibilità.Text = rsGenerico.Item("Disponibilita").ToString
        End If

        rsGenerico.Close()

        cmdGenerico.Dispose()
        Exit Sub

ErrCompila:
        ' The reader may be Nothing if the error came before ExecuteReader returned. An open
        ' reader on the shared connDB would block the next command on that connection, so it is
        ' closed first.
        If rsGenerico IsNot Nothing AndAlso Not rsGenerico.IsClosed Then rsGenerico.Close()
        cmdGenerico.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnSalva.Click
        Dim clsMagazzino As New clsSqlDB
        Dim strMsg As Object = String.Empty
        Dim lngNumeroDoc As Int64

        On Error GoTo ErrSalva
        '--- controllo della QUANTITA inserita
        If IsNumeric(txtQuantita.Text) = False OrElse CDec(txtQuantita.Text) = 0 Then
            strMsg = "Attenzione inserire una quantità valida!"

            MsgBoxExt(strMsg, False, False, False, Nothing, "")
            txtQuantita.Focus()

            Exit Sub
        End If

        '--- ottengo il numero documento
        lngNumeroDoc = getNumeroDocumento(connDB, "magazzino_documenti", "numero", "data", Today.Year, "", "")

        '--- DEFINIZIONE TABELLA
        clsMagazzino = New clsSqlDB

        ' connessione e tabella
        clsMagazzino.sqlConnection = connDB
        clsMagazzino.sqlTable = "Magazzino_Documenti"

        ' campi e valori da inserire/aggiornare
        clsMagazzino.sqlSetField("tipo", "C", clsSqlDB.sqlTipoDati.Testo)
        ' The date is stored as text made of the chosen date plus the current time of day. The
        ' same string is built again for the movement.
        clsMagazzino.sqlSetField("data", Me.dtData.Value & " " & TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
        clsMagazzino.sqlSetField("numero", lngNumeroDoc, clsSqlDB.sqlTipoDati.Numerico)
        clsMagazzino.sqlSetField("id_des", 0, clsSqlDB.sqlTipoDati.Numerico)
        clsMagazzino.sqlSetField("riferimento", "Carico Immediato", clsSqlDB.sqlTipoDati.Testo)
        clsMagazzino.sqlSetField("fattura", 0, clsSqlDB.sqlTipoDati.Numerico)
        clsMagazzino.sqlSetField("riferimento_data", Me.dtData.Value, clsSqlDB.sqlTipoDati.DataOra)
        clsMagazzino.sqlSetField("Note", Me.txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        ' Imponibile and Totale are equal because Iva is 0. For example, price 2,5000 and quantity
        ' 4 give 10; a quantity of -4 gives -10.
        clsMagazzino.sqlSetField("Imponibile", CDbl(Me.txtPrezzoA.Text) * CDbl(Me.txtQuantita.Text), clsSqlDB.sqlTipoDati.Numerico)
        clsMagazzino.sqlSetField("Iva", 0, clsSqlDB.sqlTipoDati.Numerico)
        clsMagazzino.sqlSetField("Totale", CDbl(Me.txtPrezzoA.Text) * CDbl(Me.txtQuantita.Text), clsSqlDB.sqlTipoDati.Numerico)

        ' eseguo
        clsMagazzino.sqlInsert(False)

        '--- verifico se non è successo nessun errore
        If clsMagazzino.sqlErrorNumber = 0 Then
            ' imposto il valore della variabile "idDoc"
            Dim lngIdDocumento As Int64 = clsMagazzino.sqlID

            ' se la quantità è maggiore di 0 registro un carico, altrimenti uno scarico
            If CDec(Me.txtQuantita.Text) > 0 Then
                ' The quantity is passed as text exactly as typed. For example, "3" becomes a
                ' C/CARMAG movement, while "-3" takes the S/SCAMAG branch with its sign kept.
                SalvaMovimentiArticoli("C", Me.dtData.Value & " " & TimeOfDay, lngIdDocumento, "CARMAG", m_IdArticolo, String.Empty, txtPrezzoA.Text, Me.txtPrezzoV.Text, Me.txtQuantita.Text, String.Empty, String.Empty, 0, "", False, "Carico Immediato", True, "", 0)
            Else
                SalvaMovimentiArticoli("S", Me.dtData.Value & " " & TimeOfDay, lngIdDocumento, "SCAMAG", m_IdArticolo, String.Empty, txtPrezzoA.Text, Me.txtPrezzoV.Text, Me.txtQuantita.Text, String.Empty, String.Empty, 0, "", False, "Carico Immediato", True, "", 0)
            End If

            ' messaggio di conferma
            strMsg = "Carico immediato salvataggio con successo!"
            getLanguage("key_message_carico_salvato", strMsg, strMsg, False)
            MsgAlert(strMsg, "info", False, False)

            ' resets
            clsMagazzino = Nothing
            ' Setting DialogResult closes the modal form and tells the caller the save succeeded.
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox(clsMagazzino.sqlErrorDescription, MsgBoxStyle.Critical)
        End If
        Exit Sub

ErrSalva:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' A keypad result of zero leaves the purchase price unchanged.
    ''' </summary>
    Private Sub btnKeyPrezzo_Click(sender As System.Object, e As System.EventArgs)
        Dim dcP As Decimal

        '--- carica Tastiera
        frmTastieraNumerica.ShowDialog()

        '--- recupera il valore
        dcP = frmTastieraNumerica.m_Value

        ' distruggo il form
        frmTastieraNumerica.Dispose()

        '--- controllo se diverso da zero
        If dcP <> 0 Then
            ' assegno il prezzo
            Me.txtPrezzoA.Text = FormatCurrency(dcP, 2)
        End If
    End Sub

    Private Sub txtPrezzo_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtPrezzoV.Validating, txtPrezzoA.Validating, txtUM.Validating
        ' txtUM shares this handler but is not validated.
        If sender Is txtUM Then Exit Sub
        e.Cancel = ValidateControl(ValidateTipoDati.Prezzo, CType(sender, TextBox), 2)
    End Sub

    Private Sub txtQuantita_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtQuantita.Validating
        ' The quantity is checked with the price rule and 2 decimals.
        e.Cancel = ValidateControl(ValidateTipoDati.Prezzo, txtQuantita, 2)
    End Sub

    Private Sub btnKo_Click(sender As Object, e As System.EventArgs) Handles btnKo.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As System.EventArgs) Handles btnTastiera.Click
        Dim FrmTastiera As Form

        Me.txtQuantita.Focus()

        ' The quantity box gets focus first, so it is the active control when the keyboard helper
        ' opens on this form.
        FrmTastiera = Me
        ApriTastieraRalveRixNew(FrmTastiera, False, False)
    End Sub

    Private Sub txtQuantita_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtQuantita.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same save path as the Save button. The handler does not use its
            ' arguments, so passing Nothing is enough.
            btnOk_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnNumber_Click(sender As Object, e As System.EventArgs) Handles Button9.Click, Button8.Click, Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button3.Click, Button2.Click, Button1.Click, Button10.Click
        '--- se il testo contiene lo zero, allora lo azzero inizialmente
        If Me.txtQuantita.Text = "0" Or Me.txtQuantita.Text = FormatNumber(0, 2) Then Me.txtQuantita.Clear()

        '--- recupero lo stato del controllo testo
        If Me.txtQuantita.Text = String.Empty And sender.text = "0" Then
            ' Pressing 0 on an empty box starts a decimal. For example, 0 then 5 gives "0,5"
            ' instead of "05".
            Me.txtQuantita.Text = "0,"
        Else
            Me.txtQuantita.Text = Me.txtQuantita.Text & sender.text
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As System.EventArgs) Handles btnBack.Click
        ' This clears the whole quantity, not just the last character.
        Me.txtQuantita.Clear()
        Me.txtQuantita.Focus()
    End Sub

    Private Sub Button12_Click(sender As Object, e As System.EventArgs) Handles btnPunto.Click
        '--- recupero lo stato del controllo testo
        If Me.txtQuantita.Text = FormatNumber(0, 2) Or Me.txtQuantita.Text = String.Empty Then
            ' An empty or zero quantity starts as "0," when the separator is pressed.
            Me.txtQuantita.Text = "0,"
            Exit Sub
        End If

        '--- se sono qua, significa che va inserito il separatore decimale
        If InStr(txtQuantita.Text, ",") = 0 Then txtQuantita.Text = txtQuantita.Text & ","
    End Sub

    Private Sub btnMeno_Click(sender As Object, e As System.EventArgs) Handles btnMeno.Click
        '--- se il testo contiene lo zero, allora lo azzero inizialmente
        If Me.txtQuantita.Text = "0" Then Me.txtQuantita.Clear()

        '--- recupero lo stato del controllo testo
        If Me.txtQuantita.Text = String.Empty Then
            ' A minus sign on an empty box lets a negative quantity be typed digit by digit.
            Me.txtQuantita.Text = "-"
        Else
            ' Otherwise the current value is negated. For example, "2,5" becomes -2.5, and
            ' assigning it to Text converts it back using the current locale.
            If IsNumeric(txtQuantita.Text) Then txtQuantita.Text = CDbl(txtQuantita.Text) * -1
        End If
    End Sub
End Class
