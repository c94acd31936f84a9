''' <summary>
''' The console of the VNE cash machine (start mode 13, and the till's cash-machine button): it
''' shows whether the machine answers at its address (PagamentiIpCustom, "host:port"). The
''' machine's own commands are not part of these files.
''' </summary>
Public Class frmCashVNECommand

    Public m_ControlBox As Boolean = False
    Public m_PagamentoID As Long = 0

    Private Sub frmCashVNECommand_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnChiudi.Visible = m_ControlBox
        lblTitolo.Text = "VNE - " & getNomeAttivita(False)
        Verifica()
    End Sub

    Private Sub Verifica()
        Dim sIndirizzo() As String = My.Settings.PagamentiIpCustom.Split(":"c)
        Dim bolOnline As Boolean = False
        If sIndirizzo.Length = 2 Then
            Try
                Using tcp As New Net.Sockets.TcpClient
                    bolOnline = tcp.ConnectAsync(sIndirizzo(0), CInt(Val(sIndirizzo(1)))).Wait(1000)
                End Using
            Catch ex As Exception
            End Try
        End If
        lblStato.Text = If(bolOnline, "CASSA VNE ONLINE", "CASSA VNE NON RAGGIUNGIBILE") & vbCrLf & My.Settings.PagamentiIpCustom
    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick
        Verifica()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

End Class
