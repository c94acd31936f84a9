Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Printing set-up and documents (PRN2): the department printers screen, against the SQL Server
''' stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class StampaTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>Runs a handler of the form as its button does, and closes the notices it shows.</summary>
    Private Shared Sub Premi(frm As Form, sHandler As String)
        frm.GetType.GetMethod(sHandler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) TypeOf o Is frmMsgAlert).ToList
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub StampantiRepartoSalvaERiceveLaProva()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Stampanti", False, Nothing)
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Messaggi_Predefiniti", False, Nothing)
        ' A network receipt printer: it answers the status request online, then takes the slip.
        Dim oPrinter As New TcpListener(IPAddress.Loopback, 0)
        oPrinter.Start()
        Dim sIp As String = "127.0.0.1:" & CType(oPrinter.LocalEndpoint, IPEndPoint).Port
        Dim ricevuto As New IO.MemoryStream
        Dim tServer As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                           Using c As TcpClient = oPrinter.AcceptTcpClient()
                                               c.GetStream.ReadByte() : c.GetStream.ReadByte() : c.GetStream.ReadByte()
                                               c.GetStream.WriteByte(&H12)
                                           End Using
                                           Using c As TcpClient = oPrinter.AcceptTcpClient()
                                               c.GetStream.CopyTo(ricevuto)
                                           End Using
                                       End Sub)
        Dim frm As New frmStampanti
        Try
            frm.Show()
            Premi(frm, "btnNuovo_Click")
            frm.dgStampanti.EndEdit()
            Dim r As DataGridViewRow = frm.dgStampanti.Rows(0)
            r.Cells("Reparto").Value = "bar"
            r.Cells("Ip").Value = sIp
            Premi(frm, "btnSalva_Click")
            frm.txtMessaggio.Text = "Senza ghiaccio"
            Premi(frm, "btnSalvaMessaggi_Click")

            ' Saved and read back: the IP is the printer of the department, in upper case.
            Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", "SELECT reparto, stampante FROM Stampanti", "Table", Nothing, False)
            Assert.Equal({"BAR", sIp}, {dt.Rows(0)(0).ToString, dt.Rows(0)(1).ToString})
            Assert.Equal(sIp, Chiama("mdlGenerale", "getDriverStampante", "BAR"))
            Assert.Equal(1, frm.dgStampanti.Rows.Count)
            Assert.Equal(sIp, frm.dgStampanti.Rows(0).Cells("Ip").Value)
            Assert.Equal("BAR", frm.dgMessaggi.Rows(0).Cells("NomeReparto").Value)

            frm.dgStampanti.CurrentCell = frm.dgStampanti.Rows(0).Cells("Reparto")
            Premi(frm, "btnStampa_Click")
            Assert.True(tServer.Wait(5000))
            Assert.Contains("REPARTO: BAR", Text.Encoding.ASCII.GetString(ricevuto.ToArray))
        Finally
            oPrinter.Stop()
            frm.Close()
            frm.Dispose()
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Stampanti", False, Nothing)
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Messaggi_Predefiniti", False, Nothing)
        End Try
    End Sub
End Class
