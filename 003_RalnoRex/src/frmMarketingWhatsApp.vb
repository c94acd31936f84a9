''' <summary>
''' A WhatsApp message to a customer (w_cliente, w_numero): the text (w_messaggio) can be
''' edited, and SEND opens the chat with it in WhatsApp.
''' </summary>
Public Class frmMarketingWhatsApp
    Inherits Form

    ''' <summary>
    ''' Read only on Load. The edited text is sent from the text box and is not written back to
    ''' w_messaggio.
    ''' </summary>
    Public w_cliente As String = String.Empty
    Public w_messaggio As String = String.Empty
    Public w_numero As String = String.Empty

    Friend WithEvents lblCliente As New Label With {.Location = New Point(10, 10), .AutoSize = True}
    Friend WithEvents txtMessaggio As New TextBox With {.Location = New Point(10, 40), .Size = New Size(400, 120), .Multiline = True}
    Friend WithEvents btnInvia As New Button With {.Text = "INVIA", .Location = New Point(10, 170), .Size = New Size(195, 40)}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .Location = New Point(215, 170), .Size = New Size(195, 40)}

    Public Sub New()
        Text = "WhatsApp"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 220)
        Controls.AddRange({lblCliente, txtMessaggio, btnInvia, btnChiudi})
    End Sub

    Private Sub frmMarketingWhatsApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Trim drops the separating space when either the name or the number is empty.
        lblCliente.Text = (w_cliente & " " & w_numero).Trim.ToUpper
        txtMessaggio.Text = w_messaggio
    End Sub

    Private Sub btnInvia_Click(sender As Object, e As EventArgs) Handles btnInvia.Click
        ' Without a number there is no chat to open: a message is shown and the dialog stays open.
        If w_numero = String.Empty Then
            MsgBoxExt("Attenzione, il cliente non ha un numero di telefono!", False, False, False, Nothing, "")
            Exit Sub
        End If
        ' Only '+' is stripped from the number. The text is percent-encoded so spaces and symbols
        ' survive in the query string, for example "Ciao a tutti" becomes text=Ciao%20a%20tutti.
        Process.Start("https://wa.me/" & w_numero.Replace("+", "") & "?text=" & Uri.EscapeDataString(txtMessaggio.Text))
        ' OK is set only after the link has been handed to Process.Start.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
