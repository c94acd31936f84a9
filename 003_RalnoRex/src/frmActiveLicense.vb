''' <summary>
''' Activates the software licence from a typed key, or ends the application if no licence is
''' activated. On load it applies the interface language and shows the stored activation setting. A
''' matching key first updates the server record, then stores a new expiry, marks the licence
''' active, resets the counter, saves and closes. The close handler and the close button both end
''' the process unless the licence flag is set, so that flag must be saved before the form closes.
''' </summary>
Public Class frmActiveLicense


    Private Sub frmActiveLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'IMPOSTO LINGUA APPLICATIVO
        Call setLanguage()

        lblData.Text = My.Settings.swActiveData

    End Sub

    '********************************************************************************
    'sub che verifica e assegna il linguaggio al form
    '********************************************************************************
    Private Sub setLanguage()

        mdlLanguage.getLanguage("key_titolo_attiva_licenza", lblTitolo.Text, "", False)
        mdlLanguage.getLanguage("key_caption_messaggio_attiva_licenza", lblMessaggio.Text, "", False)
        mdlLanguage.getLanguage("key_button_attiva_licenza", btnAttiva.Text, "", True)


    End Sub
    '********************************************************************************
    'evento che attiva la licenza
    '********************************************************************************
    Private Sub btnAttiva_Click(sender As Object, e As EventArgs) Handles btnAttiva.Click

        Dim strMessaggio As Object = String.Empty
        Dim dtNewDate As DateTime = Today

        ' The key is "NET000" followed by three times today's day of the month, since * binds
        ' tighter than &. On day 5 that is "NET00015"; input is compared uppercased.
        If txtKEY.Text.ToUpper = "NET000" & Today.Day * 3 Then


            Me.Cursor = Cursors.WaitCursor
            ' Repaints so the wait cursor shows before the server call.
            Me.Refresh()

            '# AGGIORNO I DATI SU RALVERIX
            If Not mdlApplication.UpdateRalveRixRenewal Then
                MsgBoxExt("Attenzione, controllare la connessione al server RalveRix oppure contattare l'assistenza!", False, False, False, Nothing, "")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '# AGGIORNO SCADENZA LICENZA DI RALVERIX
            dtNewDate = Today.AddYears(1)
            ' The new expiry is one year ahead minus seven days, 358 days or 359 across a leap
            ' day.
            dtNewDate = dtNewDate.AddDays(-7)
            My.Settings.swActiveData = dtNewDate

            '# VADO A RIPRISTIRARE LE IMPOSTAZIONI PER RIPORTARE A APPOSTO LA LICENZA
            My.Settings.swActiveLicense = True
            My.Settings.swActiveCount = 0
            My.Settings.Save()

            ' Close only after the flag is set, or FormClosed would end the process.
            Me.Close()

            MsgBoxExt("Grazie, Licenza RalveRix attivata con successo!", False, False, False, Nothing, "")


        Else

            strMessaggio = "Impossibile, attivare la Licenza software. " & vbCrLf & vbCrLf & "Controllare il codice inserito!"

            frmMsgBox.lblText.Text = strMessaggio
            frmMsgBox.ShowDialog()

            'ripulisco i dati della textbox
            txtKEY.Clear()
            txtKEY.Focus()


        End If

        Me.Cursor = Cursors.Default

    End Sub

    '# SE LA FORM VIENE CHIUSA SENZA INSERIRE LICENZA, CHIUDO APPLICATIVO
    Private Sub frmActiveLicense_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' End terminates the whole application, not just this form.
        If Not My.Settings.swActiveLicense Then

            End

        End If


    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click

        End

    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick

        ' Disabled first so the keyboard opens only once.
        tTimer.Enabled = False

        Call ApriTastieraRalveRixNew(Me, False, False)

        txtKEY.Focus()

    End Sub
End Class
