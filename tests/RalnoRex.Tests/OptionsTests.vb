Imports System.Data.SqlClient
Imports RalnoRex

''' <summary>
''' Options screen, the goods-in import from a workbook and the sync to the cloud database,
''' against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class OptionsTests
    Private ReadOnly Fixture As SqlServerFixture
    ''' <summary>
    ''' Impostazioni is the shared default settings instance, the same one the program's screens
    ''' read and write, so a test that changes it must restore it.
    ''' </summary>
    Private Shared ReadOnly Impostazioni As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>Shows a screen modally, closing the notices it opens over itself.</summary>
    Private Shared Sub Mostra(frm As Form)
        ' ShowDialog blocks this thread inside its own message loop. A WinForms timer started
        ' beforehand still ticks in that loop, and every 200 ms it closes the notices the screen
        ' opens over itself, so the test does not wait for a user.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Only modal forms other than frm are closed. frm has to close
                                   ' by its own code, or ShowDialog never returns.
                                   If f IsNot frm AndAlso f.Modal Then f.Close()
                               Next
                           End Sub
        t.Start()
        frm.ShowDialog()
        ' The timer is disposed once ShowDialog returns, so it stops ticking before later tests
        ' open their own forms.
        t.Dispose()
        frm.Dispose()
    End Sub

    ''' <summary>Every setting's value, by name.</summary>
    Private Shared Function Valori() As Dictionary(Of String, Object)
        ' Each value is read through the settings indexer, so the dictionary holds current values
        ' rather than defaults.
        Return Impostazioni.Properties.Cast(Of Configuration.SettingsProperty).ToDictionary(Function(p) p.Name, Function(p) Impostazioni(p.Name))
    End Function

    <Fact>
    Public Sub OpzioniMostranoESalvanoLeImpostazioni()
        ' NColonne is set before the snapshot, so the combo showing "5" proves the screen loads
        ' its values from the settings.
        Impostazioni.NColonne = 5
        Dim aPrima As Dictionary(Of String, Object) = Valori()
        Try
            Dim frm As New frmOpzioni
            ' Show rather than ShowDialog leaves the test in control to drive the controls
            ' directly.
            frm.Show()
            Assert.Equal("5", frm.cmbNColonne.Text)
            frm.cmbLinguaSoftware.SelectedItem = "EN"
            frm.cmbAvvio.SelectedItem = "MONITOR COMANDE"
            frm.btnChiudi.PerformClick()
            Assert.True(frm.IsDisposed)
            Assert.Equal("EN", Impostazioni.LinguaSoftware)
            ' The start screen is stored as a number rather than its caption: "MONITOR COMANDE"
            ' must come back as 6.
            Assert.Equal(6, Impostazioni.FormAvvio)
            ' Every other setting keeps the value the screen showed.
            For Each oValore In Valori().Where(Function(v) v.Key <> "LinguaSoftware" AndAlso v.Key <> "FormAvvio")
                ' Both sides carry the key, so a failing comparison names the setting. Values are
                ' compared as text.
                Assert.Equal(oValore.Key & "=" & aPrima(oValore.Key).ToString, oValore.Key & "=" & oValore.Value.ToString)
            Next
        Finally
            ' Read-only settings are skipped because assigning one through the indexer throws.
            For Each oValore In aPrima.Where(Function(v) Not Impostazioni.Properties(v.Key).IsReadOnly)
                Impostazioni(oValore.Key) = oValore.Value
            Next
            ' Saving again makes the file on disk match the snapshot instead of the values the
            ' screen saved.
            Impostazioni.Save()
        End Try
    End Sub

    ''' <summary>
    ''' Writes an .xlsx with one sheet of that name: a header row, then each row's text cells.
    ''' </summary>
    Private Shared Sub ScriviCartella(sFile As String, sFoglio As String, ParamArray aRighe()() As String)
        ' The shared workbook writer takes a map from sheet name to rows, so the single sheet is
        ' wrapped in a one-entry dictionary.
        DatiTests.ScriviCartella(sFile, New Dictionary(Of String, String()()) From {{sFoglio, aRighe}})
    End Sub

    ''' <summary>Picks the file in the program's open-file dialog, as the user types its name and confirms.</summary>
    Friend Shared Function ScegliFile(f As Form, sFile As String) As Boolean
        ' The file-name box is taken to be the first editable drop-down combo among the form's
        ' direct children. A DropDownList combo or a nested one is not matched.
        Dim cmbNome As ComboBox = f.Controls.Cast(Of Control).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        ' False tells the caller this modal form is not shaped like the file dialog, so it is left
        ' alone.
        If cmbNome Is Nothing OrElse f.AcceptButton Is Nothing Then Return False
        cmbNome.Text = sFile
        ' Clicking AcceptButton confirms the name as Enter would.
        f.AcceptButton.PerformClick()
        Return True
    End Function

    <Fact>
    Public Sub CaricoImportaIBarcodeDaExcel()
        Dim nArt1 As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "PASSATA", "barcode", "8001110000011", "Um", "PZ", "PrezzoA", 0.8D, "Listino1", 1.5D)
        Dim nArt2 As Long = BackOfficeTests.Inserisci("Articoli", "Articolo", "OLIO", "barcode", "8001110000028", "Um", "LT", "PrezzoA", 6D, "Listino1", 9D)
        Dim sFile As String = IO.Path.Combine(Fixture.Cartella, "carico.xlsx")
        ' Three data rows, where the middle barcode matches no article. The import should take two
        ' of the three.
        ScriviCartella(sFile, "Foglio1", {"Barcode", "Quantita"}, {"8001110000011", "12"}, {"8009999999999", "4"}, {"8001110000028", "3"})

        Dim frm As New frmArticoliCaricoScarico
        ' "C" puts the screen in goods-in mode before Show, so the mode is set before the screen
        ' loads.
        frm.m_TIPO = "C"
        frm.Show()
        Dim sAvvisi As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        ' Message boxes are recorded by their text and closed, and the file dialog is filled and
        ' recorded as "file". The list order therefore shows that the dialog came before the
        ' notice.
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f Is frm OrElse Not f.Modal Then Continue For
                                   If TypeOf f Is frmMsgBox Then
                                       sAvvisi.Add(CType(f, frmMsgBox).m_Message)
                                       f.Close()
                                   ElseIf ScegliFile(f, sFile) Then
                                       sAvvisi.Add("file")
                                   End If
                               Next
                           End Sub
        t.Start()
        ' PerformClick runs the import synchronously. The dialog and notices it opens run their
        ' own modal loops, in which the timer keeps ticking.
        frm.btnImportExcel.PerformClick()
        t.Dispose()

        ' Only the count notice appears: the unknown barcode is skipped without a notice of its
        ' own.
        Assert.Equal({"file", "Sono stati importati numero 2 barcode."}, sAvvisi)
        ' The grid's new-row placeholder is not counted.
        Assert.Equal(2, frm.dgArticoli.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Dim Riga = Function(n As Integer) {frm.dgArticoli.Rows(n).Cells("id_art").Value.ToString, frm.dgArticoli.Rows(n).Cells("Quantita").Value.ToString}
        Assert.Equal({nArt1.ToString, "12"}, Riga(0))
        Assert.Equal({nArt2.ToString, "3"}, Riga(1))
        ' The total uses PrezzoA: 12 × 0.80 + 3 × 6.00 = 9.60 + 18.00 = 27.60, shown as currency
        ' with two decimals. Listino1 would give 45.
        Assert.Equal(FormatCurrency(12 * 0.8D + 3 * 6D, 2), frm.txtTotale.Text)
        frm.Close()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SincronizzaCopiaIDocumentiNelDatabaseCloud()
        ' The documents that other tests left count as sent already.
        For Each sTabella As String In {"Documenti", "Documenti_Item", "Documenti_Pagamenti"}
            ' Giving every existing document row a GuidCloud leaves only the rows inserted below
            ' looking unsent.
            Chiama("mdlGenerale", "ExecuteQuery", "UPDATE " & sTabella & " SET GuidCloud='ALTRO'", False, Nothing)
        Next
        ' Emptying Attività leaves the single row inserted next as the activity the sync reads.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        ' KeyWaiterless becomes the prefix of each sent row's GuidCloud, followed by "_" and the
        ' local id.
        BackOfficeTests.Inserisci("Attività", "Ragione", "Trattoria Da Gino", "KeyWaiterless", "Sync_Dn_Gino", "KeyCodiceAttivita", "7")
        Dim nDoc1 As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "SCO", "Data", Today.ToString("dd/MM/yyyy"), "Numero", 1, "Totale", 12.5D)
        Dim nDoc2 As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "SCO", "Data", Today.ToString("dd/MM/yyyy"), "Numero", 2, "Totale", 4D)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nDoc1, "Articolo", "LASAGNA", "Quantita", 1D, "Prezzo", 12.5D, "Importo", 12.5D)
        BackOfficeTests.Inserisci("Documenti_Pagamenti", "id_doc", nDoc2, "CodicePagamento", "1", "Importo", 4D)
        Dim sServer As String = Impostazioni.Remote_Server
        Try
            ' The local connection has to be open before the sync screen runs.
            Assert.True(Chiama("mdlGenerale", "OpenConnection", True, False))
            ' The remote server is pointed at the fixture's port, so the cloud database lives on
            ' the test server. The original value is kept in sServer and put back in Finally.
            Impostazioni.Remote_Server = "127.0.0.1," & Fixture.Porta
            Mostra(New frmExportRalveRix)
        Finally
            Impostazioni.Remote_Server = sServer
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
            ' Clearing the module's cached activity keys keeps later tests from seeing this
            ' activity.
            Imposta("m_Attivita_KeyWaiterless", "")
            Imposta("m_Attivita_KeyCodiceAttivita", "")
        End Try

        ' A direct connection to CloudExportDb checks what arrived there, independently of the
        ' program's code.
        Using oCloud As New SqlConnection("Data Source=127.0.0.1," & Fixture.Porta & ";Initial Catalog=CloudExportDb;User ID=sa;Password=x")
            oCloud.Open()
            Dim Cloud = Function(sSQL As String) New SqlCommand(sSQL, oCloud).ExecuteScalar
            ' The key is the prefix plus the local id: with nDoc1 = 42 the cloud row is found
            ' under "Sync_Dn_Gino_42".
            Assert.Equal(12.5D, CDec(Cloud("SELECT Totale FROM Documenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc1 & "'")))
            Assert.Equal(4D, CDec(Cloud("SELECT Totale FROM Documenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc2 & "'")))
            ' Item and payment rows are found by their parent document's key, not by an id of
            ' their own.
            Assert.Equal("LASAGNA", Cloud("SELECT Articolo FROM Documenti_Item WHERE GuidCloud='Sync_Dn_Gino_" & nDoc1 & "'"))
            Assert.Equal(4D, CDec(Cloud("SELECT Importo FROM Documenti_Pagamenti WHERE GuidCloud='Sync_Dn_Gino_" & nDoc2 & "'")))
        End Using
        ' Sent once: the local rows are marked.
        Assert.Equal("Sync_Dn_Gino_" & nDoc2, BackOfficeTests.Valore("SELECT GuidCloud FROM Documenti WHERE id_sys=" & nDoc2))
    End Sub
End Class
