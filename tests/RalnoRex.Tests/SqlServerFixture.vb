Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) with the RalnoRex schema on a free port, and
''' points the program at it through its own connection profile, Connections.xml.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Private ReadOnly Server As Process
    Public ReadOnly Cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "ralnorex-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Porta As Integer

    Public Sub New()
        IO.Directory.CreateDirectory(Cartella)
        ' Mono's file dialogs open on the Desktop folder and stop at a message where it is missing.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Cartella)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start() : Porta = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()

        Dim sRadice As String = Radice()
        Dim psi As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --data ""{2}"" --schema ""{3}""",
            IO.Path.Combine(sRadice, "stubs", "SqlServer", "bin", "Debug", "SqlServer.dll"), Porta, Cartella,
            IO.Path.Combine(sRadice, "003_RalnoRex", "src", "Database", "RalnoRex.sql")))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim pronto As New Threading.ManualResetEvent(False)
        Server = New Process With {.StartInfo = psi}
        ' The output is read to its end, so the stand-in never blocks on a full pipe.
        AddHandler Server.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing AndAlso e.Data.Contains("listening on 127.0.0.1:" & Porta) Then pronto.Set()
        Server.Start()
        Server.BeginOutputReadLine()
        If Not pronto.WaitOne(60000) Then Throw New Exception("SQL Server stand-in not listening")

        Ripristina()
        If Not Chiama("mdlGenerale", "OpenConnection", True, False) Then Throw New Exception("connection refused")
    End Sub

    ''' <summary>The profile that points at the stand-in, read again as Main reads it.</summary>
    Public Sub Ripristina()
        ScriviProfilo("<Connection Name=""PROVA"" Server=""127.0.0.1," & Porta & """ Database=""RalnoRex"" User=""sa"" Password=""x"" Group="""" />")
        If Not Chiama("mdlGenerale", "getXMLConnection", False) Then Throw New Exception("profile refused")
    End Sub

    ''' <summary>Writes Connections.xml beside the program, as the README's start command does.</summary>
    Public Sub ScriviProfilo(sConnessioni As String)
        IO.File.WriteAllText(IO.Path.Combine(Cartella, "Connections.xml"), "<Connections>" & sConnessioni & "</Connections>")
        Imposta("m_Local_Dir_Application", Cartella & IO.Path.DirectorySeparatorChar)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            CType(Leggi("connDB"), SqlClient.SqlConnection).Close()
            SqlClient.SqlConnection.ClearAllPools()
        Finally
            If Not Server.HasExited Then Server.Kill()
            Server.WaitForExit()
        End Try
    End Sub
End Class

<CollectionDefinition("SqlServer")>
Public Class SqlServerCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
