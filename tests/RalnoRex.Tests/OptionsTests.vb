Imports System.Data.SqlClient
Imports RalnoRex

''' <summary>
''' Options screen, the goods-in import from a workbook and the sync to the cloud database,
''' against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class OptionsTests
    Private ReadOnly Fixture As SqlServerFixture
    Private Shared ReadOnly Impostazioni As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>Shows a screen modally, closing the notices it opens over itself.</summary>
    Private Shared Sub Mostra(frm As Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f IsNot frm AndAlso f.Modal Then f.Close()
                               Next
                           End Sub
        t.Start()
        frm.ShowDialog()
        t.Dispose()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SincronizzaCopiaIDocumentiNelDatabaseCloud()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        BackOfficeTests.Inserisci("Attività", "Ragione", "Trattoria Da Gino", "KeyWaiterless", "Sync_Dn_Gino", "KeyCodiceAttivita", "7")
        Dim nDoc1 As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "SCO", "Data", Today.ToString("dd/MM/yyyy"), "Numero", 1, "Totale", 12.5D)
        Dim nDoc2 As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "SCO", "Data", Today.ToString("dd/MM/yyyy"), "Numero", 2, "Totale", 4D)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nDoc1, "Articolo", "LASAGNA", "Quantita", 1D, "Prezzo", 12.5D, "Importo", 12.5D)
        BackOfficeTests.Inserisci("Documenti_Pagamenti", "id_doc", nDoc2, "CodicePagamento", "1", "Importo", 4D)
        Dim sServer As String = Impostazioni.Remote_Server
        Try
            Assert.True(Chiama("mdlGenerale", "OpenConnection", True, False))
            Impostazioni.Remote_Server = "127.0.0.1," & Fixture.Porta
            Mostra(New frmExportRalveRix)
        Finally
            Impostazioni.Remote_Server = sServer
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
            Imposta("m_Attivita_KeyWaiterless", "")
            Imposta("m_Attivita_KeyCodiceAttivita", "")
        End Try

        Using oCloud As New SqlConnection("Data Source=127.0.0.1," & Fixture.Porta & ";Initial Catalog=CloudExportDb;User ID=sa;Password=x")
            oCloud.Open()
            Dim Cloud = Function(sSQL As String) New SqlCommand(sSQL, oCloud).ExecuteScalar
            Assert.Equal(12.5D, CDec(Cloud("SELECT Totale FROM Documenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc1 & "'")))
            Assert.Equal(4D, CDec(Cloud("SELECT Totale FROM Documenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc2 & "'")))
            Assert.Equal("LASAGNA", Cloud("SELECT Articolo FROM Documenti_Item WHERE GuidCloud='Sync_Dn_Gino_" & nDoc1 & "'"))
            Assert.Equal(4D, CDec(Cloud("SELECT Importo FROM Documenti_Pagamenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc2 & "'")))
        End Using
        ' Sent once: the local rows are marked.
        Assert.Equal("Sync_Dn_Gino_" & nDoc2, BackOfficeTests.Valore("SELECT GuidCloud FROM Documenti WHERE id_sys=" & nDoc2))
    End Sub
End Class
