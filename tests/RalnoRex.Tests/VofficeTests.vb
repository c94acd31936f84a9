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
    ''' the amount is a whole number; a received invoice shows its supplier's number (Note, while
    ''' Numero is 0).
    ''' </summary>
    <Fact>
    Public Sub RegistroIvaScorporaLImportoIntero()
        Documento("FAT", 901, "", Today, 15)
        Documento("FAC", 0, "FA/77", Today, 3.66D)
        Dim sTesto As String = Stampa(False, Today.Year)
        Assert.Contains("12,30", sTesto)
        Assert.Contains("2,70", sTesto)
        Assert.Contains("FA/77", sTesto)
    End Sub

    ''' <summary>
    ''' The liquidation takes a credit note off its register (30,50 less 6,10 at 22%: 20,00 and
    ''' 4,40) and ends with the VAT due: 4,40 less the purchases' 0,66.
    ''' </summary>
    <Fact>
    Public Sub LiquidazioneIvaConNotaDiCreditoEIvaDaVersare()
        Documento("FAT", 903, "", New Date(2001, 3, 1), 30.5D)
        Documento("NCV", 904, "", New Date(2001, 3, 1), 6.1D)
        Documento("FAC", 0, "FA/78", New Date(2001, 3, 1), 3.66D)
        Dim sTesto As String = Stampa(True, 2001)
        Assert.Contains("20,00", sTesto)
        Assert.Contains("IVA DA VERSARE", sTesto)
        Assert.Contains("3,74", sTesto)
    End Sub

    ''' <summary>A document of one row at 22%: a customer's, or for FAC a supplier's.</summary>
    Private Shared Sub Documento(sTipo As String, nNumero As Long, sNote As String, dData As Date, nImporto As Decimal)
        Dim nId As Long = If(sTipo = "FAC", BackOfficeTests.Inserisci("Fornitori", "RagioneSociale", "MOLINO REGISTRO"), BackOfficeTests.Inserisci("Clienti", "Cognome", "REGISTRO", "Nome", "PROVA"))
        Dim nDoc As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", sTipo, "Numero", nNumero, "Note", sNote, If(sTipo = "FAC", "id_for", "id_cli"), nId, "Totale", nImporto)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & dData.ToShortDateString & "' WHERE id_sys=" & nDoc, False, Nothing)
        BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nDoc, "Articolo", "PRANZO", "Quantita", 1, "importo", nImporto, "iva", 22)
    End Sub

    ''' <summary>The text of the VAT register print, or of the liquidation, of the year nAnno.</summary>
    Private Function Stampa(bolLiquidazione As Boolean, nAnno As Integer) As String
        ' The print opens its PDF: a silent xdg-open takes it, as no viewer is at hand here.
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        IO.File.WriteAllText(IO.Path.Combine(Fixture.Cartella, "xdg-open"), "#!/bin/sh" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & IO.Path.Combine(Fixture.Cartella, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Fixture.Cartella & ":" & sPath)
        Dim frm As New frmProduzione
        frm.Show()
        frm.lblAnno.Text = nAnno.ToString
        frm.GetType.GetMethod("mnuStampaRegistroIva_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {If(bolLiquidazione, frm.mnuStampaLiquidazioneIva, frm.mnuStampaRegistroIva), EventArgs.Empty})
        frm.Close()
        frm.Dispose()
        Environment.SetEnvironmentVariable("PATH", sPath)
        Return StampaTests.TestoPdf(CStr(Leggi("m_Local_Dir_Temp")) & "ralverix_reg_iva.pdf")
    End Function
End Class
