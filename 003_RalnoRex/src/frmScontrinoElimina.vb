Imports System.IO.Ports

''' <summary>
''' Cancels a receipt on the register (RT), given its day, closing number and receipt number;
''' returns OK once the register took the command.
''' </summary>
Public Class frmScontrinoElimina
    Inherits Form

    ''' <summary>
    ''' Only the date part of the picker's value is sent to the register routines, so the time of
    ''' day never reaches the delete command.
    ''' </summary>
    Friend WithEvents dtData As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(160, 20), .Width = 130}
    Friend WithEvents txtNumeroChiusura As New TextBox With {.Location = New Point(160, 55), .Width = 130}
    Friend WithEvents txtNumeroScontrino As New TextBox With {.Location = New Point(160, 90), .Width = 130}
    Friend WithEvents btnOk As New Button With {.Text = "ELIMINA", .Location = New Point(20, 135), .Size = New Size(130, 40)}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Location = New Point(160, 135), .Size = New Size(130, 40)}
    ''' <summary>
    ''' Port object passed to the serial delete routine; it is created with the form, and nothing in
    ''' this form opens or configures it.
    ''' </summary>
    Private ReadOnly cSerialPort As New SerialPort

    Public Sub New()
        Text = "Elimina Scontrino RT"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(320, 195)
        Controls.Add(New Label With {.Text = "Data scontrino", .Location = New Point(20, 24), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Numero chiusura", .Location = New Point(20, 59), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Numero scontrino", .Location = New Point(20, 94), .AutoSize = True})
        Controls.AddRange({dtData, txtNumeroChiusura, txtNumeroScontrino, btnOk, btnChiudi})
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Val reads the leading number of each box, so empty or non-numeric text gives 0 and is
        ' refused below; for example "12a" gives 12.
        Dim nChiusura As Long = CLng(Val(txtNumeroChiusura.Text))
        Dim nScontrino As Long = CLng(Val(txtNumeroScontrino.Text))
        ' Both numbers must be at least 1; on a bad number the warning returns without setting
        ' DialogResult, so the dialog stays open for a correction.
        If nChiusura <= 0 Or nScontrino <= 0 Then
            MsgBoxExt("Attenzione, controllare i numeri di chiusura e scontrino!", False, False, False, Nothing, "")
            Exit Sub
        End If
        ' The register receives the command only after an explicit OK on this confirmation.
        If MsgBoxExt("Vuoi eliminare lo scontrino " & nScontrino & " della chiusura " & nChiusura & "?", False, False, False, Nothing, "") <> DialogResult.OK Then Exit Sub
        Dim bolEsito As Boolean = False
        ' The register model chosen in the settings selects the protocol, compared in upper case.
        ' The two serial names share one routine; the Ethernet model builds its own client and
        ' passes the value returned by its FiscalPrintMatricolaRT call.
        Select Case UCase(m_RegCassaName)
            Case "CUSTOM", "XON/XOFF"
                bolEsito = CUSTOMAGEDocumentDelete(cSerialPort, dtData.Value.Date, nChiusura, nScontrino)
            Case "EPSON ETHERNET"
                Dim epson As New clsRegEpsonPos(1)
                bolEsito = epson.AGEDocumentDelete(dtData.Value.Date, nChiusura, nScontrino, epson.FiscalPrintMatricolaRT())
            ' Any other model only shows the message and leaves DialogResult unset, so the dialog
            ' stays open.
            Case Else
                MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                Exit Sub
        End Select
        ' Only a successful command closes the dialog with OK; on failure the form stays open.
        If bolEsito Then DialogResult = DialogResult.OK
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
