Imports System.IO.Ports

''' <summary>
''' Reading of the register's electronic journal (DGFE): by days, or by receipt numbers of one day.
''' </summary>
Public Class frmRTFunzioniLeggiDgfe
    Inherits Form

    Friend WithEvents dtData1 As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(140, 20), .Width = 150}
    Friend WithEvents dtData2 As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(140, 55), .Width = 150}
    Friend WithEvents txtDalNumero As New TextBox With {.Location = New Point(140, 90), .Width = 70, .Text = "0"}
    Friend WithEvents txtAlNumero As New TextBox With {.Location = New Point(220, 90), .Width = 70, .Text = "0"}
    Friend WithEvents btnOk As New Button With {.Text = "LEGGI DGFE", .Location = New Point(20, 135), .Size = New Size(130, 40)}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Location = New Point(160, 135), .Size = New Size(130, 40)}
    ''' <summary>
    ''' The port is passed to CUSTOMLeggiDGFE exactly as constructed, with no settings changed in
    ''' this form.
    ''' </summary>
    Private ReadOnly cSerialPort As New SerialPort

    Public Sub New()
        Text = "Lettura DGFE"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(320, 195)
        Controls.Add(New Label With {.Text = "Dal giorno", .Location = New Point(20, 24), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Al giorno", .Location = New Point(20, 59), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Dal / al numero", .Location = New Point(20, 94), .AutoSize = True})
        Controls.AddRange({dtData1, dtData2, txtDalNumero, txtAlNumero, btnOk, btnChiudi})
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Val reads leading digits and gives 0 for text that is not a number, so "12a" becomes 12
        ' and "abc" becomes 0. CInt then rounds any fraction to the nearest even integer, so "2.5"
        ' becomes 2.
        Dim nDal As Integer = CInt(Val(txtDalNumero.Text))
        Dim nAl As Integer = CInt(Val(txtAlNumero.Text))
        ' The name is upper-cased before matching, so the register name matches in any letter
        ' case.
        Select Case UCase(m_RegCassaName)
            Case "CUSTOM", "XON/XOFF"
                ' The CUSTOM path takes both dates as culture-formatted short-date strings, while
                ' the Epson path below takes Date values.
                CUSTOMLeggiDGFE(cSerialPort, dtData1.Value.ToShortDateString, dtData2.Value.ToShortDateString, nDal, nAl)
            Case "EPSON ETHERNET"
                Dim epson As New clsRegEpsonPos(1)
                epson.ReadDGFE(dtData1.Value.Date, dtData2.Value.Date, nDal, nAl)
            Case Else
                ' Exit Sub returns before DialogResult is set, so the dialog stays open for
                ' another choice.
                MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                Exit Sub
        End Select
        ' Setting DialogResult on a modal form closes it and returns OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
