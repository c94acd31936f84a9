Imports RalnoRex

''' <summary>
''' The production cockpit's VAT register print against the SQL Server stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class VatRegisterTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' A sales row of 15,00 at 22% goes in the register as 12,30 taxable and 2,70 VAT, also when
    ''' the amount is a whole number; a received invoice shows its supplier's number (Note, while
    ''' Numero is 0). Each row is its invoice's rate line to the cent, the discount at 10% (7,00
    ''' less 2,00: 4,55 and 0,45), or, as the invoice prints it, all at the rate its type forces:
    ''' exempt (2) 20,00 and 0,00 at 0%, Iva 22 (4) 16,39 and 3,61 at 22%. The period totals add
    ''' up those rows: 40,99 and 9,01 at 22%, 71,90 and 10,10 in all, where the unrounded sums
    ''' would give 40,98, 9,02, 71,89 and 10,11. A register over several pages repeats its
    ''' heading alone on each page, not its first invoice. Printed again while its file is held
    ''' open, as by a viewer, the register gives back no path.
    ''' </summary>
    <Fact>
    Public Sub RegistroIvaScorporaLImportoIntero()
        Documento("FAT", 901, "", New Date(2002, 3, 1), 0, 7, 10, 15, 22)
        Documento("FAT", 902, "", New Date(2002, 3, 1), 0, 7, 10, 15, 22, -2, 10)
        Documento("FAT", 907, "", New Date(2002, 3, 1), 2, 7, 10, 15, 22, -2, 10)
        Documento("FAT", 908, "", New Date(2002, 3, 1), 4, 7, 10, 15, 22, -2, 10)
        Documento("FAC", 0, "FA/77", New Date(2002, 3, 1), 0, 3.66D, 22)
        Dim sTesto As String = Stampa(False, 2002)
        For Each sCifra As String In {"12,30", "2,70", "FA/77", "4,55", "0,45", "20,00", "16,39", "3,61", "40,99", "9,01", "71,90", "10,10"}
            Assert.Contains(sCifra, sTesto)
        Next
        For i As Integer = 1 To 60
            Documento("FAT", 9300 + i, "", New Date(2003, 3, 1), 0, 15, 22)
        Next
        sTesto = Stampa(False, 2003)
        Assert.Contains("9360", sTesto)
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(sTesto, "9301").Count)
        Using fs As New IO.FileStream(CStr(Leggi("m_Local_Dir_Temp")) & "ralverix_reg_iva.pdf", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            Assert.Equal(String.Empty, Chiama("mdlGenerale", "StampaContabRegistriIva", New DataGridView, "REGISTRO IVA", "", Nothing, False, True, False, 0, False, False))
        End Using
    End Sub

    ''' <summary>
    ''' The liquidation takes a credit note off its register (30,50 less 6,10 at 22%: 20,00 and
    ''' 4,40) and ends with the VAT due, each rate's line the sum of the invoices' rounded lines:
    ''' with four invoices of 7,00 at 10% less 2,00 and 15,00 at 22%, one exempt and one Iva 22,
    ''' 20,00 and 0,00 at 0%, 9,10 and 0,90 at 10%, 60,99 and 13,41 at 22%, and 13,65 due after the
    ''' purchases' 0,66 (unrounded: 9,09, 0,91, 60,98, 13,42 and 13,67).
    ''' </summary>
    <Fact>
    Public Sub LiquidazioneIvaConNotaDiCreditoEIvaDaVersare()
        Documento("FAT", 903, "", New Date(2001, 3, 1), 0, 30.5D, 22)
        Documento("NCV", 904, "", New Date(2001, 3, 1), 0, 6.1D, 22)
        Documento("FAT", 905, "", New Date(2001, 3, 1), 0, 7, 10, 15, 22, -2, 10)
        Documento("FAT", 906, "", New Date(2001, 3, 1), 0, 15, 22, 7, 10, -2, 10)
        Documento("FAT", 907, "", New Date(2001, 3, 1), 2, 7, 10, 15, 22, -2, 10)
        Documento("FAT", 908, "", New Date(2001, 3, 1), 4, 7, 10, 15, 22, -2, 10)
        Documento("FAC", 0, "FA/78", New Date(2001, 3, 1), 0, 3.66D, 22)
        Dim sTesto As String = Stampa(True, 2001)
        For Each sCifra As String In {"20,00", "9,10", "0,90", "60,99", "13,41", "IVA DA VERSARE", "13,65"}
            Assert.Contains(sCifra, sTesto)
        Next
    End Sub

    ''' <summary>
    ''' A document of the invoice type nTipoFatturazione whose rows are given as amount and rate
    ''' pairs: a customer's, or for FAC a supplier's.
    ''' </summary>
    Private Shared Sub Documento(sTipo As String, nNumero As Long, sNote As String, dData As Date, nTipoFatturazione As Integer, ParamArray aRighe As Decimal())
        Dim nId As Long = If(sTipo = "FAC", BackOfficeTests.Inserisci("Fornitori", "RagioneSociale", "MOLINO REGISTRO"), BackOfficeTests.Inserisci("Clienti", "Cognome", "REGISTRO", "Nome", "PROVA"))
        Dim nDoc As Long = BackOfficeTests.Inserisci("Documenti", "tipoDocumento", sTipo, "Numero", nNumero, "Note", sNote, If(sTipo = "FAC", "id_for", "id_cli"), nId, "Totale", aRighe.Where(Function(n, i) i Mod 2 = 0).Sum, "TipoFatturazione", nTipoFatturazione)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & dData.ToShortDateString & "' WHERE id_sys=" & nDoc, False, Nothing)
        For i As Integer = 0 To aRighe.Length - 1 Step 2
            BackOfficeTests.Inserisci("Documenti_Item", "id_rif", nDoc, "Articolo", "PRANZO", "Quantita", 1, "importo", aRighe(i), "iva", aRighe(i + 1))
        Next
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
