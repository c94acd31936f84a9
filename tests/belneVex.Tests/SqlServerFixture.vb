Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free port with Articoli.sql and stops it
''' after the tests. My.Settings (user.config) is kept in a temporary folder too.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    ''' <summary>
    ''' Set only after the server has reported it is listening, and points at the loopback port
    ''' chosen below.
    ''' </summary>
    Public ReadOnly ConnectionString As String
    Private ReadOnly m_Server As Process
    Private ReadOnly m_Temp As String

    Public Sub New()
        ' sBase is the test assembly's folder: the server DLL is reached four levels up, and
        ' Articoli.sql is expected beside the assembly.
        Dim sBase As String = Path.GetDirectoryName(GetType(SqlServerFixture).Assembly.Location)
        Dim sStub As String = Path.GetFullPath(Path.Combine(sBase, "..", "..", "..", "..", "stubs", "SqlServer", "bin", "Debug", "SqlServer.dll"))
        ' A fresh GUID-named folder for each fixture, so runs never share data files; Dispose
        ' deletes it whole.
        m_Temp = Path.Combine(Path.GetTempPath(), "belneVex.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(m_Temp, "data"))
        ' Set for this process and inherited by the server, so that data also lands inside the
        ' folder Dispose removes.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(m_Temp, "home"))

        ' Port 0 lets the OS choose a free loopback port; the listener stops at once so the server
        ' can bind that port itself.
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        Dim nPort As Integer = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()

        Dim oInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port {1} --data ""{2}"" --schema ""{3}""", _
                                          sStub, nPort, Path.Combine(m_Temp, "data"), Path.Combine(sBase, "Articoli.sql")))
        oInfo.UseShellExecute = False
        oInfo.RedirectStandardOutput = True
        Dim oReady As New ManualResetEvent(False)
        m_Server = New Process With {.StartInfo = oInfo}
        AddHandler m_Server.OutputDataReceived, Sub(s, e)
                                                    If e.Data IsNot Nothing AndAlso e.Data.StartsWith("listening on") Then oReady.Set()
                                                End Sub
        m_Server.Start()
        ' OutputDataReceived fires only after BeginOutputReadLine; without it oReady is never set
        ' and the wait below times out.
        m_Server.BeginOutputReadLine()
        If Not oReady.WaitOne(30000) Then Throw New InvalidOperationException("SQL Server stand-in did not start: " & sStub)
        ConnectionString = "Data Source=127.0.0.1," & nPort & ";Initial Catalog=belneVex;User ID=sa;Password=x;"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is waited for before the folder is deleted, so no file under data is still
        ' held open.
        If Not m_Server.HasExited Then m_Server.Kill()
        m_Server.WaitForExit()
        Directory.Delete(m_Temp, True)
    End Sub
End Class
