''' <summary>
''' Lets the user register a license key for this machine. On load it localizes the captions and
''' shows the getSerialComputer value. On register it compares the typed key with getSerialKey. Only
''' on a match does it store the key in My.Settings.KeyLicense and close with DialogResult.OK. A
''' mismatch shows frmMsgBox and keeps the form open.
''' </summary>
Public Class frmKeyLicense

    'RIDIMENSIONA IL FORM A SECONDA DELLA RISOLUZIONE
    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Static keeps its value across activations, so the layout is adjusted only on the first
        ' one, not every time the form regains focus.
        Static isFormLoad As Boolean = False
        If (Not isFormLoad) Then
            uiFormatForm(Me, True, False)
            isFormLoad = True
        End If
    End Sub

    Private Sub frmLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Language
        SetLanguage()

        txtCodicePC.Text = getSerialComputer()

    End Sub

    'PULSANTE REGISTRA
    Private Sub btnRegistra_Click(sender As System.Object, e As System.EventArgs) Handles btnRegistra.Click
        Dim msg As Object = String.Empty

        'Verifica che il codice inserito sia uguale al codice generato
        If txtKEY.Text <> getSerialKey() Then
            msg = "Attenzione, numero di serie non valido, riprovare ad inserire il codice o contattare il Fornitore."
            getLanguage("key_message_numero_non_valido", msg, msg, True)
            frmMsgBox.lblText.Text = msg
            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        ' The key is stored only after the check above passes; Save persists it beyond this
        ' session.
        My.Settings.KeyLicense = txtKEY.Text
        My.Settings.Save()

        ' The caller can test for OK to know that registration succeeded.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    'SET LANGUAGE FORM CONTROLS
    Private Sub SetLanguage()

        'Titolo Mascherina
        getLanguage("key_title_software_copyright_CybeTra", lblTitolo.Text, "", False)

        'Caption Inserimento Codice Licenza
        getLanguage("key_caption_inserimento_codice_licenza", lblInserimentoCodiceLicenza.Text, "", False)

        'Pulsante REGISTRA
        getLanguage("key_button_registra", btnRegistra.Text, "", True)

    End Sub

    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnKey_Click(sender As System.Object, e As System.EventArgs) Handles btnKey.Click
        ApriTastieraWindows(Me, True, False)

        ' Focus goes back to the key box so on-screen keyboard input lands there.
        txtKEY.Focus()
    End Sub

End Class
