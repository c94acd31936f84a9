Imports System.Configuration
Imports System.Reflection

''' <summary>
''' The program on Mono: its settings saved and read back, the on-screen keyboard over a modal
''' screen, the SQL stand-in's column names.
''' </summary>
<Collection("SqlServer")>
Public Class PlatformTests
    Implements IDisposable

    ''' <summary>
    ''' A new instance is made for each test, and Dispose releases its form handlers after each one.
    ''' </summary>
    Private ReadOnly m_Utente As New Risponditore

    Public Sub New(f As SqlServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
    End Sub

    ''' <summary>A user settings file of this process, as Mono's provider (an internal class) names it.</summary>
    Private Shared Function FileImpostazioni(sNome As String) As String
        ' The provider type is internal, so the static path property is read by reflection with
        ' non-public flags included.
        Dim t As Type = GetType(LocalFileSettingsProvider).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider")
        Return CStr(t.GetProperty(sNome, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing))
    End Function

    ''' <summary>Two settings changed and saved: the settings file, read back, holds every setting's value.</summary>
    <Fact>
    Public Sub ImpostazioniSalvateERiletteDalDiscoTengonoOgniValore()
        ' The base value is read before the files are deleted. Adding 3 guarantees the saved value
        ' differs from it.
        Dim nColonne As Integer = New RalnoRex.My.MySettings().NColonne
        Dim sFiles() As String = {FileImpostazioni("UserRoamingFullPath"), FileImpostazioni("UserLocalFullPath")}
        ' Both user files are removed first, so the file read back can only have been written by
        ' this Save. File.Delete does not throw for a missing file.
        Array.ForEach(sFiles, AddressOf IO.File.Delete)
        Dim oImpostazioni As New RalnoRex.My.MySettings
        Try
            oImpostazioni.NColonne = nColonne + 3
            oImpostazioni.CassaCredenziali = "cassiere"
            oImpostazioni.Save()
            Dim oSalvate As New Xml.XmlDocument
            ' Whichever of the two files the provider actually wrote is loaded.
            oSalvate.Load(sFiles.First(AddressOf IO.File.Exists))
            For Each p As SettingsProperty In oImpostazioni.Properties
                ' Application-scoped settings are never written to the user file, so only
                ' user-scoped ones are checked.
                If Not p.Attributes.Contains(GetType(UserScopedSettingAttribute)) Then Continue For
                ' The expected text is the type converter's invariant-culture string, so numbers
                ' are compared without locale separators.
                Dim sValore As String = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertToInvariantString(oImpostazioni(p.Name))
                ' Trim drops the whitespace the XML layout leaves around a value.
                Assert.Equal(sValore, oSalvate.SelectSingleNode("//setting[@name='" & p.Name & "']/value").InnerText.Trim)
            Next
        Finally
            ' Deleting the files again keeps these values from reaching later tests or the
            ' program.
            Array.ForEach(sFiles, AddressOf IO.File.Delete)
        End Try
    End Sub

    ''' <summary>A click through the X server on the middle of the control, as a user's.</summary>
    Private Shared Sub ClicX(c As Control)
        ' Integer division gives the control's centre, which is then converted to screen
        ' coordinates.
        Dim p As Drawing.Point = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        ' The external pointer tool sends a real click through the X server, and the test waits
        ' for the tool to exit before going on.
        Process.Start(New ProcessStartInfo("xdotool", String.Format("mousemove --sync {0} {1} click 1", p.X, p.Y)) With {.UseShellExecute = False}).WaitForExit()
        ' Pumping messages for 400 ms lets the X event arrive and its click handlers run before
        ' the next step.
        Dim dFine As Date = Now.AddMilliseconds(400)
        Do While Now < dFine
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub TastieraScriveNelCampoDiUnaSchermataModaleESiChiude()
        Dim frm As New RalnoRex.frmAI
        Dim sScritto As String = Nothing
        Dim bolAperta As Boolean = True
        m_Utente.Quando("frmTastiera", Sub(k)
                                           For Each c As Char In "ciao"
                                               ' Each key is found by its caption inside pnlTasti.
                                               ' First throws if a letter has no key.
                                               ClicX(k.Controls.Find("pnlTasti", True)(0).Controls.Cast(Of Control).First(Function(b) b.Text = c))
                                           Next
                                           ClicX(Risponditore.Ctl(Of Control)(k, "btnChiudi"))
                                           ' The text and the keyboard's state are captured inside
                                           ' the handler, before frm closes.
                                           sScritto = Risponditore.Ctl(Of TextBox)(frm, "txtAiPrompt").Text
                                           bolAperta = Risponditore.Aperta("frmTastiera") IsNot Nothing
                                           ' Closing frm ends the ShowDialog that the test is
                                           ' blocked in.
                                           frm.Close()
                                       End Sub)
        frm.ShowDialog()
        Assert.Equal("ciao", sScritto)
        Assert.False(bolAperta)
    End Sub

    <Fact>
    Public Sub SelectTopNominaLeColonneComeSqlServer()
        ' The columns are qualified with the table name. The result must still name them bare, as
        ' SQL Server does.
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", "SELECT TOP 1 Utenti.Utente, Utenti.nome FROM Utenti", "Table", Nothing, False)
        Assert.Equal({"Utente", "nome"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
    End Sub
End Class
