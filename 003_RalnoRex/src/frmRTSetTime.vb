' Lets the user choose a date and a time and sends them to the device named in m_RegCassaName.
' Load fills the fields with today's date, the current short time and translated captions.
' Activated formats the form once. OK checks the time and joins the chosen date and time into one
' culture-formatted "date time" string. It then passes that string to the handler matching the
' device name and closes the form.
Imports System.IO.Ports


Public Class frmRTSetTime

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Static keeps its value across activations, so uiFormatForm runs only the first time the
        ' form is activated, not every time it regains focus.
        Static done As Boolean = False

        If Not done Then
            uiFormatForm(Me, True, False)
            done = True
        End If
    End Sub

    Private Sub frmRTSetTime_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetLanguage()
        dtData.Value = Today
        ' Short time format keeps the default text parseable, so the IsDate check in btnOk passes
        ' unless the user edits it badly.
        mtOra.Text = FormatDateTime(TimeOfDay, DateFormat.ShortTime)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim msg As Object = String.Empty

        ' Validation must come first, because every branch below calls CDate on this text and
        ' CDate throws on text it cannot parse.
        If IsDate(mtOra.Text) = False Then

            msg = "Attenzione, controllare l'ora!"
            getLanguage("key_message_controlla_ora", msg, msg, False)

            frmMsgBox.lblText.Text = msg

            frmMsgBox.ShowDialog()
            Exit Sub
        End If

        ' Each check is a separate If with a case-insensitive name match. A name that matches none
        ' of them sends nothing, but the form still closes.
        If UCase(m_RegCassaName) = "CUSTOM" Or UCase(m_RegCassaName) = "XON/XOFF" Then
            ' Only this path writes through the shared serial port; the others build a new handler
            ' object each time.
            Call CUSTOMCambioOrario(cSerialPort, dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim reg As New clsRegXonXoff(1)
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim reg As New clsRegRCH(1)
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim reg As New clsRegEpsonPos(1)
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim reg As New clsRegCustomPos(1)
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        ' Both Micrelec names use the same handler with the same arguments.
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            Dim reg As New clsRegMicrelec(1, 0)
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim reg As New clsDitronWinEcr
            reg.CashChangeData(dtData.Value.ToShortDateString & " " & CDate(mtOra.Text).ToShortTimeString)
        End If
        Me.Close()

    End Sub

    Private Sub SetLanguage()

        getLanguage("key_title_imposta_data_ora", lblTitolo.Text, "", True)
        getLanguage("key_caption_inserire_data", lblText.Text, "", False)
        getLanguage("key_caption_inserire_ora", lblInserireOra.Text, "", False)

        getLanguage("key_button_imposta", btnKeyNome.Text, "", True)
        getLanguage("key_button_salva", btnOK.Text, "", True)

    End Sub


    Private Sub btnKeyNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyNome.Click
        ApriTastieraWindows(Me, True, False)
        ' Focus moves back to the time field so on-screen keyboard input lands there.
        mtOra.Focus()

    End Sub
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        ' Setting DialogResult closes the form when it is shown modally, and the caller sees
        ' Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
