''' <summary>
''' Shows an information window. On load, its captions go through getLanguage and an activity name
''' is appended to the licence text. uiFormatForm formats the form on its first activation only. The
''' close button or a timer tick closes the window, and the link label opens a web page.
''' </summary>
Public NotInheritable Class frmInfo

    Private Sub lblCopyright_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCopyright.LinkClicked

        System.Diagnostics.Process.Start("http://www.cybetra.example")

    End Sub


    Private Sub tmrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick

        ' Chiude la finestra dopo i 5 secondi di attivazione del timer.
        Me.Close()

    End Sub
    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click

        Me.Close()

    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Static keeps its value between Activated events, so formatting runs once per form
        ' instance even though Activated fires each time the window regains focus.
        Static flgAttivato As Boolean = False

        If flgAttivato = False Then

            Call uiFormatForm(Me, True, False)

            flgAttivato = True

        End If

    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Settaggio lingua maschera.
        Call setLanguage()

        ' Runs after setLanguage, so the name follows whatever licence caption that step leaves.
        txtLicenza.Text = txtLicenza.Text & vbCrLf & vbCrLf & getNomeAttivita(False)

    End Sub

    Private Sub setLanguage()

        ' Lingua label generiche.
        getLanguage("key_caption_licenza", txtLicenza.Text, "", False)
        getLanguage("key_caption_copyright", lblCopyR.Text, "", False)
        getLanguage("key_caption_riproduzione", lblRiproduzione.Text, "", False)

    End Sub

    Private Sub lblTitolo_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
