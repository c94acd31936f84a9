Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Printing set-up and documents: the department printers screen, against the SQL Server
''' stand-in.
''' </summary>
<Collection("SqlServer")>
Public Class StampaTests
    ''' <summary>
    ''' Given by xUnit from the fixture of the SqlServer collection. Only its Cartella folder is
    ''' used here, as the root for the PDFs and scratch files the tests write.
    ''' </summary>
    Private ReadOnly Fixture As SqlServerFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test and passes the collection's one shared fixture.
    ''' Tests in the same collection don't run in parallel, so the table clean-ups below don't race
    ''' each other.
    ''' </summary>
    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>Runs a handler of the form as its button does, and closes the notices it shows.</summary>
    Private Shared Sub Premi(frm As Form, sHandler As String)
        ' The handlers are private, so they are found by name with NonPublic. A misspelt name
        ' makes GetMethod return Nothing, and the call then throws. An exception inside the
        ' handler arrives wrapped in a TargetInvocationException. The form itself is passed as
        ' sender.
        frm.GetType.GetMethod(sHandler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
        ' ToList takes a snapshot first, because closing a form removes it from
        ' Application.OpenForms while the loop runs. Only frmMsgAlert notices are closed; any
        ' other window the handler opened stays open.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) TypeOf o Is frmMsgAlert).ToList
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Saves a department printer through the grid, reads it back from the table and from the form,
    ''' then prints a test slip to a local TCP listener.
    ''' </summary>
    <Fact>
    Public Sub StampantiRepartoSalvaERiceveLaProva()
        ' Both tables are emptied so that row 0, in the grid and in the query at 59, is the row
        ' this test creates.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Stampanti", False, Nothing)
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Messaggi_Predefiniti", False, Nothing)
        ' A network receipt printer: it answers the status request online, then takes the slip.
        Dim oPrinter As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the OS pick a free port. It is read back from LocalEndpoint on the next
        ' line.
        oPrinter.Start()
        Dim sIp As String = "127.0.0.1:" & CType(oPrinter.LocalEndpoint, IPEndPoint).Port
        ' Collects every byte of the second connection, the slip itself. It is read only after the
        ' server task has ended.
        Dim ricevuto As New IO.MemoryStream
        ' The two accepts run in order. The first connection must be the status exchange and the
        ' second the slip. If the printing code connects only once, the second accept never
        ' returns and the wait at 67 fails.
        Dim tServer As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                           Using c As TcpClient = oPrinter.AcceptTcpClient()
                                               ' Exactly three bytes are read before the reply.
                                               ' ReadByte blocks until each byte arrives, or
                                               ' returns -1 once the client has closed.
                                               c.GetStream.ReadByte() : c.GetStream.ReadByte() : c.GetStream.ReadByte()
                                               c.GetStream.WriteByte(&H12)
                                           End Using
                                           Using c As TcpClient = oPrinter.AcceptTcpClient()
                                               ' CopyTo ends only when the client closes its side.
                                               ' So the task, and the wait at 67, finish only after
                                               ' the slip has been fully sent.
                                               c.GetStream.CopyTo(ricevuto)
                                           End Using
                                       End Sub)
        Dim frm As New frmStampanti
        Try
            frm.Show()
            Premi(frm, "btnNuovo_Click")
            ' Commits the pending edit on the new row, so the cell values set below go into a
            ' committed row.
            frm.dgStampanti.EndEdit()
            Dim r As DataGridViewRow = frm.dgStampanti.Rows(0)
            ' Typed in lower case on purpose. The asserts at 59 and 63 expect "BAR", which shows
            ' the save upper-cases the department.
            r.Cells("Reparto").Value = "bar"
            r.Cells("Ip").Value = sIp
            Premi(frm, "btnSalva_Click")
            frm.txtMessaggio.Text = "Senza ghiaccio"
            ' The predefined message is saved after the printer. Its grid then shows the
            ' department name (checked at 63).
            Premi(frm, "btnSalvaMessaggi_Click")

            ' Saved and read back: the IP is the printer of the department, in upper case.
            Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", "SELECT reparto, stampante FROM Stampanti", "Table", Nothing, False)
            ' xUnit compares the two arrays element by element: department first, then the printer
            ' address.
            Assert.Equal({"BAR", sIp}, {dt.Rows(0)(0).ToString, dt.Rows(0)(1).ToString})
            ' The lookup uses the upper-case name, as stored.
            Assert.Equal(sIp, Chiama("mdlGenerale", "getDriverStampante", "BAR"))
            ' After saving and reloading, the grid holds only the saved row.
            Assert.Equal(1, frm.dgStampanti.Rows.Count)
            Assert.Equal(sIp, frm.dgStampanti.Rows(0).Cells("Ip").Value)
            Assert.Equal("BAR", frm.dgMessaggi.Rows(0).Cells("NomeReparto").Value)

            ' btnStampa acts on the selected row, so the current cell is placed on row 0 first.
            frm.dgStampanti.CurrentCell = frm.dgStampanti.Rows(0).Cells("Reparto")
            Premi(frm, "btnStampa_Click")
            ' True only if both connections were accepted and the slip connection was closed
            ' within 5 seconds.
            Assert.True(tServer.Wait(5000))
            ' The slip is decoded byte-for-byte as ASCII and must name the department in upper
            ' case.
            Assert.Contains("REPARTO: BAR", Text.Encoding.ASCII.GetString(ricevuto.ToArray))
        Finally
            ' Stopping the listener makes any AcceptTcpClient still blocked throw. The server task
            ' then ends instead of hanging after a failed test.
            oPrinter.Stop()
            frm.Close()
            frm.Dispose()
            ' The tables are emptied again so later tests in the collection start without this
            ' printer or message.
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Stampanti", False, Nothing)
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Messaggi_Predefiniti", False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The arguments come as pairs: field name, then value. A missing last value makes aCampi(i +
    ''' 1) throw. For example, Inserisci("Clienti", "Cognome", "Neri", "Nome", "Paola") sets two
    ''' text fields. The new row's sqlID is returned and used later as id_sys or as a foreign key.
    ''' </summary>
    Private Shared Function Inserisci(sTabella As String, ParamArray aCampi() As Object) As Long
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = sTabella
        For i As Integer = 0 To aCampi.Length - 1 Step 2
            ' The SQL type follows the .NET type of the value: any String is text and anything
            ' else is numeric. So "1" for Posizione goes in as text, while 0.125 or 7 go in as
            ' numbers. Dates cannot be written this way (see 109 and 184).
            db.sqlSetField(aCampi(i), aCampi(i + 1), If(TypeOf aCampi(i + 1) Is String, clsSqlDB.sqlTipoDati.Testo, clsSqlDB.sqlTipoDati.Numerico))
        Next
        ' A failed insert fails the test here, rather than later as a confusing missing row.
        Assert.True(db.sqlInsert())
        Return db.sqlID
    End Function

    ''' <summary>The text the pages of a PDF draw, as its content streams hold it.</summary>
    Friend Shared Function TestoPdf(sFile As String) As String
        ' Each page's content stream is read as bytes. Text drawn there sits in parenthesised
        ' string literals, such as "(VOCE)". That is why the tests search for short fragments and
        ' parenthesised patterns.
        Dim r As New iTextSharp.text.pdf.PdfReader(sFile)
        Dim s As New Text.StringBuilder
        ' iText numbers pages from 1 up to NumberOfPages.
        For p As Integer = 1 To r.NumberOfPages
            ' Code page 1252 turns each byte into one character, so accented letters in the drawn
            ' strings stay as single characters.
            s.Append(Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(p)))
        Next
        ' Closing the reader releases the file. The exclusive opens at 129 and 149 need no other
        ' handle to be open on the same PDF.
        r.Close()
        Return s.ToString
    End Function

    ''' <summary>
    ''' Builds a customer quote with three lines, prints it to PDF, checks the file name and text,
    ''' and checks the reprint behaviour.
    ''' </summary>
    <Fact>
    Public Sub PreventivoClientePdf()
        ' Attività is emptied so that only the business inserted next heads the document and names
        ' the file.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        ' The file name expected at 119 is this intestatario lower-cased with its dots dropped.
        Inserisci("Attività", "Ragione", "Trattoria Da Gino", "intestatario", "Trattoria Da Gino S.r.l.", "PartitaIva", "01234567897", "Iban", "IT60X0542811101000000123456", "Indirizzo", "Via Verdi 3", "Citta", "Parma")
        Dim nCliente As Long = Inserisci("Clienti", "Cognome", "Bianchi", "Nome", "Luca", "indirizzo", "Via Roma 1", "Citta", "Parma")
        ' Numero 7 shows in the file name, zero-padded to five digits ("_00007"), and in the text
        ' as "7/" followed by the year.
        Dim nPreventivo As Long = Inserisci("Preventivi", "id_cli", nCliente, "Numero", 7, "Oggetto", "Cena aziendale", "ModalitaPagamento", "Bonifico", "Totale", 61)
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = "Preventivi"
        ' Data is set by a separate update because Inserisci knows only text and numeric fields,
        ' and the date needs the DataOra type.
        db.sqlSetField("Data", "15/03/2026", clsSqlDB.sqlTipoDati.DataOra)
        db.sqlSetWhere("id_sys", nPreventivo, clsSqlDB.sqlTipoDati.Numerico)
        Assert.True(db.sqlUpdate())
        Inserisci("Preventivi_Item", "id_pre", nPreventivo, "id_art", 0, "Posizione", "1", "Descrizione", "Menu degustazione", "UM", "PZ", "Quantita", 2, "PrezzoV", 25, "Iva", 10, "Importo", 50)
        Inserisci("Preventivi_Item", "id_pre", nPreventivo, "id_art", 0, "Posizione", "2", "Descrizione", "Vino della casa", "UM", "LT", "Quantita", 1, "PrezzoV", 11, "Iva", 22, "Importo", 11)
        Inserisci("Preventivi_Item", "id_pre", nPreventivo, "id_art", 0, "Posizione", "3", "Descrizione", "Acqua", "UM", "LT", "Iva", 22, "Importo", 2)
        ' The trailing separator is kept because the print methods take sDir as a folder prefix
        ' for the name they build.
        Dim sDir As String = IO.Path.Combine(Fixture.Cartella, "pdf") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sDir)

        ' The returned value is the path of the written PDF. It is checked for its ending and then
        ' opened.
        Dim sFile As String = Chiama("mdlPrint", "StampaPreventivoClientePDF", nPreventivo, sDir, False)
        Assert.EndsWith("pre_trattoria da gino srl_2026_00007.pdf", sFile)
        Dim sTesto As String = TestoPdf(sFile)
        ' Both sides are upper-cased, so the layout's casing does not matter. Amounts use the
        ' comma decimal separator.
        For Each s As String In {"BIANCHI LUCA", "7/2026", "OGGETTO: Cena aziendale", "MENU DEGUSTAZIONE", "50,00", "VINO DELLA CASA", "11,00", "Aliquota 22 %", "Aliquota 10 %"}
            Assert.Contains(s.ToUpper, sTesto.ToUpper)
        Next
        ' The line without a price (Acqua) leaves it blank, not the wine's 11,00 again.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(sTesto, "11,00").Count)
        ' Printed again under the same name in the same run, the file is whole again.
        Assert.Contains("BIANCHI LUCA", TestoPdf(Chiama("mdlPrint", "StampaPreventivoClientePDF", nPreventivo, sDir, False)).ToUpper)
        ' Printed again while the file is held open, as by a viewer, it gives back no path.
        Using fs As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            ' With the file locked by FileShare.None, the print cannot write it. It returns
            ' String.Empty rather than the stale path, and does not throw.
            Assert.Equal(String.Empty, Chiama("mdlPrint", "StampaPreventivoClientePDF", nPreventivo, sDir, False))
        End Using
    End Sub

    ''' <summary>
    ''' The till's quote is written and its path given back; printed again while its file is held
    ''' open, as by a viewer, it gives back no path.
    ''' </summary>
    <Fact>
    Public Sub PreventivoCassaPdf()
        Dim dt As New DataTable
        ' The columns are added without a type, so they are String columns. The numbers in the row
        ' below are stored as their text.
        For Each sColonna As String In {"id_art", "Articolo", "quantita", "prezzo", "importo", "iva"}
            dt.Columns.Add(sColonna)
        Next
        dt.Rows.Add(0, "Pizza margherita", 2, 8, 16, 10)
        Dim sDir As String = IO.Path.Combine(Fixture.Cartella, "pdf") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sDir)
        ' The arguments here are a document id "0", the lines, the total 16 (2 × 8), the output
        ' folder and a False flag.
        Dim sFile As String = Chiama("mdlPrint", "StampaPreventivoClientePDFByCassa", "0", dt, 16D, sDir, False)
        Assert.Contains("PIZZA MARGHERITA", TestoPdf(sFile))
        ' The first PDF is held exclusively while the same quote is printed again.
        Using fs As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            Assert.Equal(String.Empty, Chiama("mdlPrint", "StampaPreventivoClientePDFByCassa", "0", dt, 16D, sDir, False))
        End Using
    End Sub

    ''' <summary>
    ''' Checks the food cost report for one dish made of two ingredients.
    ''' </summary>
    <Fact>
    Public Sub FoodCostPiatto()
        ' Old recipe links are removed so that the report's first three rows are this dish's
        ' block.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Articoli_Legami_Scarico", False, Nothing)
        Dim nPiatto As Long = Inserisci("Articoli", "Articolo", "Carbonara", "Listino1", 10)
        Dim nPasta As Long = Inserisci("Articoli", "Articolo", "Spaghetti", "Um", "KG", "PrezzoA", 2)
        Dim nUova As Long = Inserisci("Articoli", "Articolo", "Uova", "Um", "PZ", "PrezzoA", 0.5)
        ' The recipe uses 0,125 KG at 2,00, giving 0,25, and 2 PZ at 0,50, giving 1,00. The cost
        ' is 1,25, the margin is 10 − 1,25 = 8,75, and the food cost is 1,25 / 10 = 12,50%. These
        ' are the figures in the heading asserted below.
        Inserisci("Articoli_Legami_Scarico", "id_rif", nPiatto, "id_art", nPasta, "quantita", 0.125, "Prezzo", 2)
        Inserisci("Articoli_Legami_Scarico", "id_rif", nPiatto, "id_art", nUova, "quantita", 2, "Prezzo", 0.5)
        Dim frm As New frmReportFoodCost
        Try
            frm.Show()
            ' The report fills on the form's first activation.
            frm.GetType.GetMethod("frmReportFoodCost_Activated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
            ' The grid is searched for in all child controls, and the first match is taken. If the
            ' grid isn't found, indexing (0) throws.
            Dim dg As DataGridView = frm.Controls.Find("dgDati", True)(0)
            ' The dish heads its block, with price, recipe cost (0,25 + 1,00), margin and food cost.
            Assert.Equal("CARBONARA - PREZZO VENDITA € 10,00- COSTO € 1,25 - MARGINE € 8,75 - FOOD COST 12,50%", dg.Rows(0).Cells("Articolo").Value)
            ' Ingredient rows show the quantity with four decimals after three spaces, then the
            ' unit and the article in upper case.
            Assert.Equal({"   0,1250 KG - SPAGHETTI", "   2,0000 PZ - UOVA"}, {dg.Rows(1).Cells("Articolo").Value, dg.Rows(2).Cells("Articolo").Value})
        Finally
            frm.Close()
            frm.Dispose()
            ' The recipe links are removed again. The articles themselves stay in the table.
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Articoli_Legami_Scarico", False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a sales invoice, checks its name, text and locked-file reprint, then prints a second
    ''' invoice with a line that has no rate.
    ''' </summary>
    <Fact>
    Public Sub FatturaVenditaPdf()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        Inserisci("Attività", "Ragione", "Trattoria Da Gino", "intestatario", "Trattoria Da Gino S.r.l.", "PartitaIva", "01234567897", "Iban", "IT60X0542811101000000123456")
        Dim nCliente As Long = Inserisci("Clienti", "Cognome", "Verdi", "Nome", "Anna", "PartitaIva", "09876543210")
        ' Date and IvaArticoli are not set here. They are written by the raw SQL update on the
        ' next line.
        Dim nFattura As Long = Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 12, "id_cli", nCliente, "Totale", 33, "TipoFatturazione", 0)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='20/05/2026', IvaArticoli=1 WHERE id_sys=" & nFattura, False, Nothing)
        ' The quotes inside the description must get through the insert. The expected text at 192
        ' has the words with no quotes around "completo".
        Inserisci("Documenti_Item", "id_rif", nFattura, "id_art", 0, "Articolo", "Pranzo di lavoro 'completo'", "Quantita", 3, "Prezzo", 11, "Importo", 33, "Iva", 10)
        Dim sDir As String = IO.Path.Combine(Fixture.Cartella, "pdf") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sDir)

        ' The file name takes the prefix "fve", the business name and the number 12 zero-padded to
        ' five digits.
        Dim sFile As String = Chiama("mdlPrint", "StampaFatturaVenditaPDF", nFattura, sDir, False, False)
        Assert.EndsWith("fve_trattoria da gino srl_2026_00012.pdf", sFile)
        Dim sTesto As String = TestoPdf(sFile).ToUpper
        For Each s As String In {"VERDI ANNA", "FATTURA DI VENDITA", "20/05/2026", "PRANZO DI LAVORO COMPLETO", "30,00", "ALIQUOTA 10 %", "3,00", "33,00"}
            Assert.Contains(s, sTesto)
        Next
        ' Printed again while a viewer still holds the PDF, no path comes back.
        Using New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            ' FileShare.Read lets others read the file but not write it, so the reprint still
            ' cannot replace the file and returns an empty string.
            Assert.Equal("", Chiama("mdlPrint", "StampaFatturaVenditaPDF", nFattura, sDir, False, False))
        End Using

        ' A line with no article and no rate, after one at 22%, takes the 10% of such lines.
        Dim nSeconda As Long = Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 13, "id_cli", nCliente, "Totale", 7, "TipoFatturazione", 0)
        ' The second invoice gets the same date and the same IvaArticoli flag as the first.
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='20/05/2026', IvaArticoli=1 WHERE id_sys=" & nSeconda, False, Nothing)
        Inserisci("Documenti_Item", "id_rif", nSeconda, "id_art", 0, "Articolo", "Vino rosso", "Quantita", 1, "Prezzo", 5, "Importo", 5, "Iva", 22)
        ' Iva 0 here means no rate. The printed rate expected at 206 is 10%, not the 22% of the
        ' line before.
        Inserisci("Documenti_Item", "id_rif", nSeconda, "id_art", 0, "Articolo", "Servizio al tavolo", "Quantita", 1, "Prezzo", 2, "Importo", 2, "Iva", 0)
        sTesto = TestoPdf(Chiama("mdlPrint", "StampaFatturaVenditaPDF", nSeconda, sDir, False, False)).ToUpper
        ' PDF strings are parenthesised, so [^(]* allows only drawing operators between the two
        ' strings. The 10% must be the next string after the line's description.
        Assert.Matches("\(SERVIZIO AL TAVOLO\)[^(]*\(10%\)", sTesto)
    End Sub

    ''' <summary>
    ''' A customer order's sheet: a line with no article and no rate, after one at 22%, takes the
    ''' 10% of such lines; printed again while a viewer holds it, no path comes back.
    ''' </summary>
    <Fact>
    Public Sub OrdineProduzionePdf()
        Dim nCliente As Long = Inserisci("Clienti", "Cognome", "Pasticceria", "Nome", "Dora")
        ' This uses the same two lines as the second invoice, but on an order of type ODL, printed
        ' through the production order sheet.
        Dim nOrdine As Long = Inserisci("Documenti", "tipoDocumento", "ODL", "Numero", 21, "id_cli", nCliente, "Totale", 7, "TipoFatturazione", 0)
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='20/05/2026', IvaArticoli=1 WHERE id_sys=" & nOrdine, False, Nothing)
        Inserisci("Documenti_Item", "id_rif", nOrdine, "id_art", 0, "Articolo", "Vino rosso", "Quantita", 1, "Prezzo", 5, "Importo", 5, "Iva", 22)
        Inserisci("Documenti_Item", "id_rif", nOrdine, "id_art", 0, "Articolo", "Servizio al tavolo", "Quantita", 1, "Prezzo", 2, "Importo", 2, "Iva", 0)
        Dim sDir As String = IO.Path.Combine(Fixture.Cartella, "pdf") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sDir)

        ' The four flags after the folder are passed exactly as the method takes them. The reprint
        ' at 226 uses the same flags.
        Dim sFile As String = Chiama("mdlPrint", "StampaOrdineProduzionePDF", nOrdine, sDir, False, True, False, True)
        Assert.Matches("\(SERVIZIO AL TAVOLO\)[^(]*\(10%\)", TestoPdf(sFile).ToUpper)
        Using New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            ' While a reader holds the file, the same print returns an empty string instead of the
            ' path.
            Assert.Equal("", Chiama("mdlPrint", "StampaOrdineProduzionePDF", nOrdine, sDir, False, True, False, True))
        End Using
    End Sub

    ''' <summary>
    ''' An e-invoice's lines without the optional quantity: the quantity comes from the line total, and
    ''' a descriptive line with no price amounts to zero. Without the optional document total, the
    ''' total is the summary's (10,00 + 2,20); a supplier's seat without Provincia and CAP, as a
    ''' foreign one's, still prints its block.
    ''' </summary>
    <Fact>
    Public Sub FatturaPdfDaXmlConRigheSenzaQuantita()
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Attività", False, Nothing)
        ' The supplier block expected at 266 comes from this business name.
        Inserisci("Attività", "Ragione", "OSTERIA DEL PONTE", "PartitaIva", "02345678901")
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "TRATTORIA", "Nome", "LUIGI", "PartitaIva", "01234567897", "CodiceUfficio", "ABC1234")
        ' The document's amounts are 10,00 taxable plus 2,20 VAT = 12,20. That total is what the
        ' summary must still give once ImportoTotaleDocumento is removed at 258.
        Dim nFat As Long = Inserisci("Documenti", "tipoDocumento", "FAT", "Numero", 907, "id_cli", nCli, "Imponibile", 10D, "Iva", 2.2D, "Totale", 12.2D)
        ' The date is written in dd/MM/yyyy text form through raw SQL, because Inserisci cannot
        ' set dates.
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti SET Data='" & Today.ToString("dd/MM/yyyy") & "' WHERE id_sys=" & nFat, False, Nothing)
        Inserisci("Tipo_Pagamenti", "Codice", "B7", "Descrizione", "BONIFICO")
        Inserisci("Documenti_Pagamenti", "id_doc", nFat, "CodicePagamento", "B7", "Importo", 12.2D)
        ' This one line exists only so the generated XML has a DettaglioLinee element to use as a
        ' template. It is removed at 257.
        Inserisci("Documenti_Item", "id_rif", nFat, "Articolo", "RIGA", "Quantita", 1D, "prezzo", 12.2D, "iva", 22D)
        ' Whatever getXmlFatturaElettronica returns is turned into text and parsed again, so the
        ' XML can be edited with LINQ to XML.
        Dim oXml As Xml.Linq.XDocument = Xml.Linq.XDocument.Parse(Chiama("mdlGenerale", "getXmlFatturaElettronica", nFat.ToString, False, False).ToString)
        Dim oRiga As Xml.Linq.XElement = oXml.Descendants("DettaglioLinee").First
        ' Each triple is description, unit price and line total, with dots as the XML uses them.
        ' Without a quantity, the quantity must come from total / price: 1,00 / 0,50 = 2 and 30,00
        ' / 10,00 = 3. The 0 / 0 line must amount to zero.
        For Each a As String() In {({"CAFFE", "0.50", "1.00"}), ({"VINO", "10.00", "30.00"}), ({"SERVIZIO AL TAVOLO", "0.00", "0.00"})}
            ' The XElement copy constructor gives each new line its own deep copy of the template.
            Dim r As New Xml.Linq.XElement(oRiga)
            ' This throws if the template has no Quantita. The single line inserted at 245 gives
            ' it one.
            r.Element("Quantita").Remove()
            r.Element("Descrizione").Value = a(0)
            r.Element("PrezzoUnitario").Value = a(1)
            r.Element("PrezzoTotale").Value = a(2)
            r.Element("AliquotaIVA").Value = "22.00"
            ' Each copy goes in before the template, which keeps the order CAFFE, VINO, SERVIZIO.
            oRiga.AddBeforeSelf(r)
        Next
        oRiga.Remove()
        oXml.Descendants("ImportoTotaleDocumento").Remove()
        ' Only the supplier's Sede loses CAP and Provincia. The customer's seat keeps them.
        oXml.Descendants("CedentePrestatore").Elements("Sede").Elements.Where(Function(e) e.Name = "CAP" OrElse e.Name = "Provincia").Remove()
        Dim sDir As String = IO.Path.Combine(Fixture.Cartella, "pdf") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(sDir)

        ' StampaPDFDaXml takes the edited XML as text, not as a stored document id.
        Dim sTesto As String = TestoPdf(Chiama("mdlPrint", "StampaPDFDaXml", oXml.ToString, sDir, False, False))
        ' 2 × 0,50 and 3 × 10,00, each printed with its 22% VAT: 1,22 and 36,60.
        For Each s As String In {"CAFFE", "(2)", FormatNumber(1.22, 2), "VINO", "(3)", FormatNumber(36.6, 2), "SERVIZIO AL TAVOLO", FormatNumber(12.2, 2), "OSTERIA DEL PONTE"}
            ' FormatNumber uses the current culture, so the expected amounts use the same
            ' separators as the printed ones. 1,00 × 1,22 = 1,22 and 30,00 × 1,22 = 36,60.
            Assert.Contains(s, sTesto)
        Next
    End Sub

    ''' <summary>
    ''' An invoice on the 80 mm or 57 mm Windows driver (here the CUPS PDF queue of stubs/CupsPdf)
    ''' whose rows don't fit on one page goes on over a second one.
    ''' </summary>
    <Theory>
    <InlineData("StampaFatturaDRIVER80")>
    <InlineData("StampaFatturaDRIVER57")>
    Public Sub FatturaSuRotoloSuPiuPagine(sStampa As String)
        ' Output is looked for in the PDF folder under the user profile.
        Dim sCartella As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files already there are recorded so that only files written by this test are examined at
        ' 306.
        Dim aPrima As String() = If(IO.Directory.Exists(sCartella), IO.Directory.GetFiles(sCartella), {})
        Dim oUtente As Object = Leggi("m_Login_User")
        ' The user is set to ADMIN for the print and restored at 297.
        Imposta("m_Login_User", "ADMIN")
        Using frm As New frmClientiFatture
            frm.mDataTableOrdine = New DataTable
            For Each sColonna As String In {"id_art", "articolo", "quantita", "prezzo", "importo", "Variante", "QntRichiesta", "iva"}
                frm.mDataTableOrdine.Columns.Add(sColonna)
            Next
            Dim nArt As Long = Inserisci("Articoli", "Articolo", "PIATTO", "Listino1", 2, "iva", 10)
            ' 70 rows of 2,00 each, which makes the 140,00 total set at 293.
            For i As Integer = 1 To 70
                frm.mDataTableOrdine.Rows.Add(nArt, "PIATTO " & i, 1, FormatNumber(2, 2), FormatNumber(2, 2), "False", 0, 10)
            Next
            frm.Show()
            frm.txtIdCliente.Text = CStr(Inserisci("Clienti", "Cognome", "ROSSI", "Nome", "ANNA"))
            frm.txtTotale.Text = FormatNumber(140, 2)
            ' InlineData supplies the method name, so the same flow runs once for each roll width.
            Dim m As MethodInfo = GetType(frmClientiFatture).GetMethod(sStampa, BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Each parameter gets its declared default value. This only works if every parameter
            ' of the method is Optional.
            Assert.True(m.Invoke(frm, m.GetParameters.Select(Function(o) o.DefaultValue).ToArray))
        End Using
        Imposta("m_Login_User", oUtente)
        ' Other jobs may print meanwhile, and a file may still be being written.
        Dim Pagine = Function(f As String)
                         Try
                             Return New iTextSharp.text.pdf.PdfReader(f).NumberOfPages
                         Catch ex As Exception
                             Return 0
                         End Try
                     End Function
        ' Polls for up to 30 seconds until any new file in the folder has more than one page.
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.Directory.Exists(sCartella) AndAlso IO.Directory.GetFiles(sCartella).Except(aPrima).Any(Function(f) Pagine(f) > 1), 30000))
    End Sub

    ''' <summary>
    ''' A receipt for a customer id with no row in Clienti: the PDF is left closed, so it can be
    ''' written again, and the connection takes the next query.
    ''' </summary>
    <Fact>
    Public Sub RicevutaSenzaClienteLasciaLiberiFileEConnessione()
        Using frm As New frmClientiFatture
            frm.Show()
            ' No Clienti row has this id, as the count at 322 confirms.
            frm.txtIdCliente.Text = "987654"
            frm.StampaRicevutaClienti()
        End Using
        ' An exclusive read-write open throws if any handle on the receipt PDF is still open. So
        ' simply getting past this line is the check.
        Using fs As New IO.FileStream(Leggi("m_Local_Dir_Temp") & "ric_cli.pdf", IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
        End Using
        ' This query runs after the failed receipt. Getting a result shows the connection still
        ' accepts queries.
        Assert.Equal(0, CInt(BackOfficeTests.Valore("SELECT COUNT(*) FROM Clienti WHERE id_sys=987654")))
    End Sub

    ''' <summary>
    ''' The day's menu printed again while its PDF is held open, as by a viewer, does not open the
    ''' old file as if it were printed.
    ''' </summary>
    <Fact>
    Public Sub MenuGiornoSuFileApertoNonRiapreIlVecchio()
        ' The log to which the fake opener appends every path it is asked to open.
        Dim sAperti As String = IO.Path.Combine(Fixture.Cartella, "aperti.txt")
        Dim sPath As String = Environment.GetEnvironmentVariable("PATH")
        ' A shell script named xdg-open that appends its first argument to the log. Lines end in
        ' LF so sh can read it.
        IO.File.WriteAllText(IO.Path.Combine(Fixture.Cartella, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & sAperti & "'" & vbLf)
        ' The script must be executable before anything looks it up on PATH. WaitForExit makes
        ' sure chmod has finished.
        Process.Start(New ProcessStartInfo("chmod", "+x " & IO.Path.Combine(Fixture.Cartella, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
        ' The fixture folder goes first on PATH, with the Unix ":" separator, so a launch of
        ' xdg-open by name finds the script first.
        Environment.SetEnvironmentVariable("PATH", Fixture.Cartella & ":" & sPath)
        Dim sFile As String = CStr(Leggi("m_Local_Dir_Temp")) & "ralverix-menu-giorno.pdf"
        ' An empty file is created so there is an old file to hold open.
        IO.File.WriteAllText(sFile, "")
        ' Any log left from an earlier run is removed. File.Delete does not throw if the file is
        ' missing.
        IO.File.Delete(sAperti)
        Try
            ' The PDF is held exclusively for the whole print of the day's menu.
            Using fs As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                Chiama("mdlGenerale", "StampaMenuGiornoT2", 0L)
            End Using
            ' SpinUntil returns False if the log never appears within 2 seconds, meaning nothing
            ' was opened. A passing run therefore waits the full 2 seconds.
            Assert.False(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(sAperti), 2000))
        Finally
            ' PATH is restored even on failure. The script and the log stay in the fixture folder.
            Environment.SetEnvironmentVariable("PATH", sPath)
        End Try
    End Sub

    ''' <summary>
    ''' A query's table over several pages repeats its heading on each, and no data row with it.
    ''' </summary>
    <Fact>
    Public Sub TabellaDaQueryRipeteLIntestazione()
        For i As Integer = 1 To 90
            ' The zero-padded numbers make the text ORDER BY at 357 match numeric order:
            ' TABRIGA001 to TABRIGA090.
            Inserisci("Messaggi_Predefiniti", "Messaggio", "TABRIGA" & i.ToString("000"))
        Next
        Dim oTabella As iTextSharp.text.Table = Chiama("mdlGenerale", "StampaDataTableT", "SELECT Messaggio AS Voce FROM Messaggi_Predefiniti WHERE Messaggio LIKE 'TABRIGA%' ORDER BY Messaggio", Nothing)
        ' The rows are deleted once the table has been built. The table already holds their
        ' values.
        Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Messaggi_Predefiniti WHERE Messaggio LIKE 'TABRIGA%'", False, Nothing)
        Dim sFile As String = IO.Path.Combine(Fixture.Cartella, "tabella.pdf")
        Dim oDoc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
        Using fs As New IO.FileStream(sFile, IO.FileMode.Create)
            iTextSharp.text.pdf.PdfWriter.GetInstance(oDoc, fs)
            ' The document is opened, filled and closed inside the Using block, so Close writes
            ' the PDF before the stream is disposed.
            oDoc.Open()
            oDoc.Add(oTabella)
            oDoc.Close()
        End Using
        Dim r As New iTextSharp.text.pdf.PdfReader(sFile)
        ' Page 2 must exist. The 90 rows have to spill past the first A4 page, or
        ' GetPageContent(2) fails.
        Dim sPagina2 As String = Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(2))
        r.Close()
        ' The heading is the column alias Voce, drawn in upper case.
        Assert.Contains("(VOCE)", sPagina2)
        Assert.DoesNotContain("(TABRIGA001)", sPagina2)
    End Sub

    <Fact>
    Public Sub ProduzioneDaOrdiniPerClienteApreGliOrdini()
        ' Creates one customer, an ODL order with a 2 × Torta di mele line dated today, and checks
        ' the production report grouped by customer and its drill-down to the orders.
        Dim nCliente As Long = Inserisci("Clienti", "Cognome", "Neri", "Nome", "Paola")
        Dim nTorta As Long = Inserisci("Articoli", "Articolo", "Torta di mele", "Listino3", 20)
        Dim nOrdine As Long = Inserisci("Documenti", "tipoDocumento", "ODL", "Numero", 3, "id_cli", nCliente, "Canale", "1")
        Inserisci("Documenti_Item", "id_rif", nOrdine, "id_art", nTorta, "Articolo", "Torta di mele", "Quantita", 2)
        ' The production date is set with ToShortDateString, which follows the current culture.
        Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Documenti_Item SET data_produzione='" & Today.ToShortDateString & "' WHERE id_rif=" & nOrdine, False, Nothing)
        Dim frm As New frmProduzioneRepProduzione
        ' -1 and Nothing stay as they are if the orders form is never seen, so the asserts at 401
        ' and 402 fail.
        Dim righeOrdine As Integer = -1, sTitolo As String = Nothing
        ' A WinForms Timer ticks on the UI thread, so it fires only while messages are being
        ' pumped, such as during a modal loop.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f As frmClientiOrdine = Application.OpenForms.OfType(Of frmClientiOrdine).FirstOrDefault
                               If f Is Nothing Then Exit Sub
                               ' The row count and title are read before Close, since the form's
                               ' controls are gone after it.
                               righeOrdine = f.dgDati.Rows.Count : sTitolo = f.lblTitolo.Text
                               f.Close()
                           End Sub
        Try
            frm.Show()
            frm.cmbRaggruppamento.SelectedIndex = 1
            ' The tick handler is called directly, so the grid fills now and not when the timer
            ' fires.
            frm.GetType.GetMethod("tTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {frm, EventArgs.Empty})
            ' Grouped by customer: the ordered quantity valued at the article's Listino3 price.
            Dim r As DataGridViewRow = frm.dgDati.Rows.Cast(Of DataGridViewRow).Single(Function(x) x.Cells("ID").Value.ToString = nCliente.ToString)
            ' 2 × 20,00 from Listino3 gives 40, formatted as currency. Single throws if the
            ' customer has no row or more than one.
            Assert.Equal({"Neri Paola", "TORTA DI MELE", FormatCurrency(40, 2)}, {r.Cells("Cliente").Value, r.Cells("Articolo").Value, r.Cells("Totale").Value})

            ' A double-click on the customer opens the customer's orders.
            t.Start()
            ' The asserts right after this call rely on the timer having read and closed the
            ' orders form before the call returns.
            frm.GetType.GetMethod("SelezionaDocumento", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {r.Index})
            Assert.Equal(1, righeOrdine)
            ' The expected title starts with a space and shows the customer name in upper case.
            Assert.Equal(" Ordini cliente - NERI PAOLA", sTitolo)
        Finally
            ' The timer is disposed first so it cannot fire on a closed form.
            t.Dispose()
            frm.Close()
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the fiscal printer stub on a free port, points the cash register settings at it, and
    ''' checks that the fiscal reading button sends it a command.
    ''' </summary>
    <Fact>
    Public Sub IncassiLetturaFiscaleSulRegistratore()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        ' Binding to port 0 finds a free port. Stopping the listener frees that port for the stub
        ' process.
        l.Start() : Dim nPorta As Integer = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        ' The fiscal printer stand-in answers on TCP and writes each command it takes.
        Dim uscita As New Text.StringBuilder, pronto As New Threading.ManualResetEvent(False)
        ' The stub runs under mono with the port after --tcp. Redirecting output needs
        ' UseShellExecute False.
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(Radice(), "stubs", "FiscalPrinter", "bin", "Debug", "FiscalPrinterStub.exe") & """ --tcp " & nPorta) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim oStampante As New Process With {.StartInfo = psi}
        AddHandler oStampante.OutputDataReceived, Sub(s, e)
                                                      ' A null Data marks the end of the stub's output.
                                                      If e.Data Is Nothing Then Exit Sub
                                                      SyncLock uscita : uscita.AppendLine(e.Data) : End SyncLock
                                                      If e.Data.Contains("READY") Then pronto.Set()
                                                  End Sub
        ' BeginOutputReadLine must follow Start, and the handler must be attached before output
        ' begins.
        oStampante.Start() : oStampante.BeginOutputReadLine()
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_User", "ADMIN")
        Imposta("m_RegCassaName", "RCH ETHERNET")
        Imposta("m_RegCassaCom", "127.0.0.1")
        ' The port number goes into m_RegBaundRate, next to the IP in m_RegCassaCom.
        Imposta("m_RegBaundRate", nPorta)
        Dim frm As New frmReportIncassiGiornalieri
        Try
            ' The button is not pressed until the stub has printed READY, or until 30 seconds
            ' pass.
            Assert.True(pronto.WaitOne(30000))
            frm.Show()
            Premi(frm, "btnLetturaFiscale_Click")
            ' The stub's output arrives asynchronously, so there is a short pause before it is
            ' read.
            Threading.Thread.Sleep(500)
            SyncLock uscita
                ' In multiline mode, some line must start with an optional token of non-space
                ' characters and optional spaces, followed by "X/".
                Assert.Matches("(?m)^\S*\s*X/", uscita.ToString)
            End SyncLock
        Finally
            ' The register name and address are reset to empty.
            Imposta("m_RegCassaName", "")
            Imposta("m_RegCassaCom", "")
            frm.Close()
            frm.Dispose()
            ' The stub is killed only if it is still running. WaitForExit makes sure it is gone
            ' before the next test.
            If Not oStampante.HasExited Then oStampante.Kill()
            oStampante.WaitForExit()
        End Try
    End Sub
End Class
