Imports RalnoRex

''' <summary>
''' The production cockpit's VAT register print against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class VofficeTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' A sales row of 15,00 at 22% goes in the register as 12,30 taxable and 2,70 VAT, also when
    ''' the amount is a whole number.
    ''' </summary>
    <Fact>
    Public Sub RegistroIvaScorporaLImportoIntero()
        Dim nCli As Long = BackOfficeTests.Inserisci("Clienti", "Cognome", "REGISTRO", "Nome", "PROVA")
        Dim nDoc As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 901, "id_cli", nCli, "Totale", 15)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & Today.ToShortDateString & "' WHERE id_sys=" & nDoc, False, Nothing)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nDoc, "Articolo", "PRANZO", "Quantita", 1, "importo", 15, "iva", 22)
        ' The print opens its PDF: a silent xdg-open takes it, as no viewer is at hand here.
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        IO.File.WriteAllText(IO.Path.Combine(Fixture.Cartella, "xdg-open"), "#!/bin/sh" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & IO.Path.Combine(Fixture.Cartella, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Fixture.Cartella & ":" & sPath)
        Dim frm As New frmProduzione
        frm.Show()
        frm.GetType.GetMethod("mnuStampaRegistroIva_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {frm.mnuStampaRegistroIva, EventArgs.Empty})
        frm.Close()
        frm.Dispose()
        Environment.SetEnvironmentVariable("PATH", sPath)
        Dim r As New iTextSharp.text.pdf.PdfReader(CStr(Leggi("m_Local_Dir_Temp")) & "ralverix_reg_iva.pdf")
        Dim sTesto As String = String.Concat(Enumerable.Range(1, r.NumberOfPages).Select(Function(p) Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(p))))
        r.Close()
        Assert.Contains("12,30", sTesto)
        Assert.Contains("2,70", sTesto)
    End Sub
End Class
