' Loads one booking by m_id_prenotazione and shows the customer's name and stored card token, so
' the operator can enter a no-show amount to charge to that card. The caller must set
' m_id_prenotazione before the form loads, because Load runs the query. OK checks the amount and
' the token, asks for confirmation, then closes the form with DialogResult.OK.
Imports System.Data.SqlClient

Public Class frmPrenotazioniAccredito
    ''' <summary>
    ''' Matched against Prenotazioni.id_sys; it must be set before Show or ShowDialog.
    ''' </summary>
    Public m_id_prenotazione As Long = 0

#Region "Metodi"
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Static keeps the flag across activations, so the form is formatted only on its first
        ' activation.
        Static loaded As Boolean = False

        If Not loaded Then
            Call mdlWindowsUI.uiFormatForm(Me, True, False)
            loaded = True
        End If
    End Sub

    Private Sub frmMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setLanguage()

        '-- Compilazione
        CompilaPrenotazione()
    End Sub

    Private Sub CompilaPrenotazione()
        Dim cn As New SqlConnection
        Dim cmd As New SqlCommand

        On Error Resume Next

        cn.ConnectionString = m_ConnectionString
        cn.Open()
        cmd.Connection = cn
        cmd.CommandText = "SELECT * FROM Prenotazioni WHERE (id_sys=@id_sys)"
        cmd.Parameters.AddWithValue("@id_sys", m_id_prenotazione)
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        If dr.Read Then
            lblCliente.Text = dr.Item("cognome").ToString.ToUpper & " " & dr.Item("nome").ToString.ToUpper
            txtCartaCredito.Text = dr.Item("TokenCard").ToString
            ' A blank token gets a placeholder and OK is disabled, so no charge can be confirmed
            ' for this booking.
            If txtCartaCredito.Text = String.Empty Then
                txtCartaCredito.Text = "NO CREDIT CARD"
                btnOK.Enabled = False
            End If
        End If

        cmd.Dispose()
        dr.Close()

        cn.Dispose()
    End Sub

    Private Sub setLanguage()
    End Sub
#End Region

#Region "Pulsanti"
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ' Pulsante OK.
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The text holds a currency string from txtEuro_Click and is parsed with CDec; for
        ' example, 0.50 is rejected.
        If CDec(txtEuro.Text) < 1 Then
            MsgBoxExt("Controllare importo inserito per il no-show!", True, True, False, Nothing, "")
            Exit Sub
        End If
        If txtCartaCredito.Text = String.Empty Then
            MsgBoxExt("Controllare Token Carta di Credito!", True, True, False, Nothing, "")
            Exit Sub
        End If

        Dim objResp As DialogResult
        objResp = MsgBoxExt("Vuoi accreditare dalla carta di credito del cliente l'importo di " & FormatCurrency(txtEuro.Text, 2) & "?", False, False, False, Nothing, "")
        ' Any answer except OK leaves the dialog open and unchanged.
        If Not objResp = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        MsgBoxExt("Operazione eseguita con successo!", False, False, False, Nothing, "")
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "TextBox"
    Private Sub txtEuro_Click(sender As Object, e As EventArgs) Handles txtEuro.Click
        Dim objFTN As New frmTastieraNumerica
        objFTN.ShowDialog()
        ' m_Value is read after the keypad closes and before it is disposed.
        txtEuro.Text = FormatCurrency(objFTN.m_Value)
        objFTN.Dispose()
    End Sub
#End Region

End Class
