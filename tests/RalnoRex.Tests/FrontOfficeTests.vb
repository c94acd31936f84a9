Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Tables, bookings, shift closing and the fiscal register, through the program's own screens and
''' modules, against the SQL Server stand-in (and the fiscal printer stand-in for the receipt).
''' </summary>
<Collection("SqlServer")>
Public Class FrontOfficeTests
    Implements IDisposable

    Private ReadOnly m_Utente As New Risponditore

    Public Sub New(f As SqlServerFixture)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Utente.Dispose()
        ' xUnit disposes each test's instance, so every test leaves these tables empty.
        Sql("DELETE FROM Tavoli; DELETE FROM Sale; DELETE FROM Prenotazioni; DELETE FROM Documenti; DELETE FROM Documenti_Chiusure; DELETE FROM Tavoli_Ordini")
    End Sub

    Private Shared Sub Sql(sSQL As String)
        Chiama("mdlGenerale", "ExecuteQuery", sSQL, False, Nothing)
    End Sub

    Private Shared Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        ' Gives an empty string when there are no rows. Otherwise gives the first cell as text,
        ' where a NULL also reads as empty.
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Shared Function Sala(sNome As String, nColonne As Integer, nRighe As Integer) As Long
        ' The values are spliced into the SQL text, and the names passed here hold no quotes.
        Sql("INSERT INTO Sale (Nome, numero_colonne, numero_righe, asporto) VALUES ('" & sNome & "', " & nColonne & ", " & nRighe & ", 0)")
        ' The highest Id_sys is taken as the room just inserted.
        Return CLng(Valore("SELECT MAX(Id_sys) FROM Sale"))
    End Function

    Private Shared Function Tavolo(nSala As Long, sNome As String, sStato As String, sPos As String, Optional sAltro As String = "") As Long
        ' sPos carries "PosX, PosY". When sAltro is given, it carries "covers, amount" for
        ' coperti_totali and Importo; for example "2, 0.5" means 2 covers and 0,50.
        Sql("INSERT INTO Tavoli (Id_Sal, Codice, nome, Stato, Visibile, PosX, PosY" & If(sAltro = "", "", ", coperti_totali, Importo") & ") VALUES (" & nSala & ", '" & sNome & "', '" & sNome & "', '" & sStato & "', 1, " & sPos & If(sAltro = "", "", ", " & sAltro) & ")")
        Return CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
    End Function

    ''' <summary>Opens a main panel tile, as its click does.</summary>
    Private Shared Sub ApriTile(sCodice As String)
        ' The panel only serves to reach ApriModulo, and it is disposed once the opened screen
        ' closes.
        Using p As New frmDashPannelNew
            ' The screen runs modally inside this call, so steps queued before it act on it.
            GetType(frmDashPannelNew).GetMethod("ApriModulo", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p, {sCodice})
        End Using
    End Sub

    ''' <summary>
    ''' The MOD-TAV tile opens the tables screen on the first room: one button a room, each table
    ''' in its cell (or the next free one) with its state, covers and amount (cents alone too).
    ''' </summary>
    <Fact>
    Public Sub TileTavoliDisegnaLaSalaConLoStatoDeiTavoli()
        ' Starts from empty tables, so the first room is SALA A.
        Sql("DELETE FROM Tavoli; DELETE FROM Sale")
        Dim nSala As Long = Sala("SALA A", 3, 2)
        Sala("TERRAZZA", 2, 2)
        Dim nLibero As Long = Tavolo(nSala, "T1", "L", "0, 0")
        Dim nOccupato As Long = Tavolo(nSala, "T2", "O", "2, 1", "2, 0.5")
        ' A table with no position; the screen places it in the next free cell.
        Dim nSenzaPosto As Long = Tavolo(nSala, "T3", "", "NULL, NULL")
        Dim oTavoli As New Dictionary(Of Long, String)
        Dim oCelle As New Dictionary(Of Long, TableLayoutPanelCellPosition)
        Dim aSale As New List(Of String)
        m_Utente.Quando("frmGestioneTavoli",
            Sub(f)
                Dim tlp As TableLayoutPanel = Risponditore.Ctl(Of TableLayoutPanel)(f, "tlpTavoli")
                For Each b As Control In tlp.Controls
                    ' Each table button carries its id in Tag and its state in
                    ' AccessibleDescription. Its text lines are joined with "|", for example
                    ' state, name, covers and amount.
                    oTavoli(CLng(b.Tag)) = b.AccessibleDescription & "|" & b.Text.Replace(vbNewLine, "|")
                    oCelle(CLng(b.Tag)) = tlp.GetPositionFromControl(b)
                Next
                ' Buttons beyond the rooms that exist stay hidden.
                For i As Integer = 1 To 3
                    Dim btn As Button = Risponditore.Ctl(Of Button)(f, "btnSala" & i)
                    If btn.Visible Then aSale.Add(btn.Text)
                Next
                ' Closing ends the modal screen, so ApriTile returns.
                Risponditore.Ctl(Of Button)(f, "btnChiudi").PerformClick()
            End Sub)
        ApriTile("MOD-TAV")
        Assert.True(m_Utente.Finito)
        Assert.Equal({"SALA A", "TERRAZZA"}, aSale.ToArray)
        Assert.Equal(3, oTavoli.Count)
        Assert.Equal("L|T1", oTavoli(nLibero))
        ' An amount of only 0,50 still shows, formatted as currency.
        Assert.Equal("O|T2|COPERTI 2|" & FormatCurrency(0.5, 2), oTavoli(nOccupato))
        ' A blank state shows as free.
        Assert.Equal("L|T3", oTavoli(nSenzaPosto))
        ' The stored PosX and PosY of 2, 1 become column 2, row 1.
        Assert.Equal(New TableLayoutPanelCellPosition(2, 1), oCelle(nOccupato))
        Assert.Equal(New TableLayoutPanelCellPosition(0, 0), oCelle(nLibero))
    End Sub

    ''' <summary>
    ''' A receipt printed through mdlRegCassa on a Custom register reaches the fiscal printer
    ''' stand-in (sale rows, then the payment) and the register's key is kept on the document.
    ''' </summary>
    <Fact>
    Public Sub ScontrinoCustomEthernetArrivaAllaStampanteFiscale()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system choose a free port. The listener is stopped at once so that the
        ' printer process can bind that port.
        l.Start() : Dim nPorta As Integer = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        Dim aRighe As New List(Of String)
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(Radice(), "stubs", "FiscalPrinter", "bin", "Debug", "FiscalPrinterStub.exe") & """ --tcp " & nPorta) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim oStampante As Process = Process.Start(psi)
        ' Output lines arrive on another thread, hence the lock around the list.
        AddHandler oStampante.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock aRighe : aRighe.Add(e.Data) : End SyncLock
        oStampante.BeginOutputReadLine()
        Try
            ' Waits up to 20 seconds for READY, so the receipt is not sent before the printer is
            ' listening.
            Assert.True(Threading.SpinWait.SpinUntil(Function() aRighe.ToArray.Any(Function(r) r.StartsWith("READY")), 20000))
            Imposta("m_RegCassaCom", "127.0.0.1")
            ' The host goes in through m_RegCassaCom and the port through m_RegBaundRate.
            Imposta("m_RegBaundRate", nPorta)
            ' The receipt's document, with total 13 = 2 × 5 + 1 × 3.
            Sql("INSERT INTO Documenti (tipoDocumento, Totale) VALUES ('SCO', 13)")
            Dim dt As New DataTable
            For Each sColonna As String In {"id_art", "articolo", "quantita", "prezzo", "importo", "RepartoFiscale"}
                dt.Columns.Add(sColonna)
            Next
            dt.Rows.Add(1, "Pizza Margherita", 2, "5", "10", 1)
            dt.Rows.Add(2, "Acqua", 1, "3", "3", 2)
            ' A nested type, written with "+" as reflection names it, looked up in the program's
            ' assembly.
            Dim oTipo As Type = GetType(clsSqlDB).Assembly.GetType("RalnoRex.mdlApplication+oDocumento", True)
            Dim oDoc As Object = Activator.CreateInstance(oTipo)
            ' Its id ties the receipt to the newest document, where the register's key is kept.
            oTipo.GetField("tId_Documento").SetValue(oDoc, CLng(Valore("SELECT MAX(id_sys) FROM Documenti")))
            Dim bolEsito As Boolean = Chiama("mdlRegCassa", "CUSTOM_ETHScontrino", dt, 1L, 0D, "", 0L, Nothing, "", oDoc, 0L, "", 1, 0L, "", "")
            Assert.True(bolEsito)
            Dim sStampato As String = String.Join(vbLf, aRighe.ToArray)
            Assert.Contains("PIZZA MARGHERITA", sStampato)
            Assert.Contains("ACQUA", sStampato)
            ' The test expects the names upper-case and the total written with a point.
            Assert.Contains("13.00", sStampato)
        Finally
            ' Killed only if still running. WaitForExit then waits for the exit to finish.
            If Not oStampante.HasExited Then oStampante.Kill()
            oStampante.WaitForExit()
        End Try
    End Sub

    ''' <summary>
    ''' CHIUSURA TURNO on the takings screen (its list shown, the progress box gone) stamps the open
    ''' documents with the next shift number and keeps the declared cash with its cents; the till's
    ''' shift total is the takings less the withdrawals (stored negative), the shortfall is the
    ''' declared cash less that total, and the list no longer shows the documents closed.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraTurnoNumeraIDocumentiApertiESalvaIlDichiarato()
        ' This document already belongs to shift 3, so it is not open and the next shift number is
        ' 4.
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraTurno) VALUES ('SCO', 100, 3)")
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraTurno, ChiusuraCassa, Numero, Note, Data, Ora) VALUES ('SCO', 20, 0, 0, 1, '', '01/03/2025', '12:30:00')")
        ' The withdrawal is stored as −5 alongside the open sale of 20.
        Sql("INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraTurno, Note) VALUES ('PRE', -5, 0, 'Fornitore pane')")
        Imposta("m_Login_Type", "A")
        Imposta("m_Login_User", "ADMIN")
        Dim nGestione As Integer = Global.RalnoRex.My.MySettings.Default.GestioneCompletaCassa
        ' The setting is switched to 2 for the test and restored in Finally.
        Global.RalnoRex.My.MySettings.Default.GestioneCompletaCassa = 2
        Try
            Assert.Equal("Fornitore pane", CType(Chiama("mdlGenerale", "getTurnoPrelievi"), DataTable).Rows(0)("Note").ToString)
            Assert.StartsWith("01/03/2025", Chiama("mdlGenerale", "getInizioTurno").ToString)
            Dim nTurno As Long = 0
            Using f As New frmReportIncassiGiornalieri
                f.Show()
                Risponditore.Ctl(Of DateTimePicker)(f, "dtData1").Value = #3/1/2025#
                ' The list loads in the form's timer handler. Calling that handler directly fills
                ' dgDati straight away.
                f.GetType.GetMethod("tTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
                Dim dgDati As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgDati")
                ' Reads the Utente column, blank where null. SCO shows there while the sale is
                ' open.
                Dim Voci = Function() dgDati.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(r.Cells("Utente").Value, "").ToString.Trim).ToArray
                Assert.False(Risponditore.Ctl(Of PictureBox)(f, "picProgress").Visible)
                Assert.Contains("SCO", Voci())
                m_Utente.Quando("frmChiusuraTurno",
                    Sub(c)
                        ' Declared cash of 18,50 against the till's 20 + (−5) = 15 gives a
                        ' shortfall of 18,5 − 15 = 3,5.
                        Risponditore.Ctl(Of TextBox)(c, "txtContanti").Text = "18,50"
                        Risponditore.Ctl(Of Label)(c, "lblTotale").Text = "18,50"
                        ' The confirmation box comes from the closing click, so its step must be
                        ' queued before that click.
                        m_Utente.Premi("frmMsgBox", "btnOK")
                        ' BeginInvoke posts the click to run after this tick ends. The closing
                        ' then runs from the message loop, where the step just queued answers its
                        ' box.
                        c.BeginInvoke(New Action(Sub()
                                                     Risponditore.Ctl(Of Button)(c, "btnChiusuraTurno").PerformClick()
                                                     nTurno = CType(c, frmChiusuraTurno).m_result_chiusura_turno
                                                 End Sub))
                    End Sub)
                ' Clicca raises Click, so the takings screen's own handler opens frmChiusuraTurno.
                Risponditore.Clicca(Risponditore.Ctl(Of Button)(f, "btnChiusuraTurno"))
                Assert.True(m_Utente.Finito)
                Assert.Equal(4L, nTurno)
                Assert.DoesNotContain("SCO", Voci())
            End Using
            ' Both open documents got shift number 4, while the shift 3 document kept its number.
            Assert.Equal("2", Valore("SELECT COUNT(*) FROM Documenti WHERE ChiusuraTurno=4"))
            Assert.Equal(18.5D, CDec(Valore("SELECT CT_Dichiarato FROM Documenti_Chiusure WHERE CT_Numero=4 AND Tipo='CT'")))
            Assert.Equal(3.5D, CDec(Valore("SELECT CT_Sbilancio FROM Documenti_Chiusure WHERE CT_Numero=4 AND Tipo='CT'")))
        Finally
            Global.RalnoRex.My.MySettings.Default.GestioneCompletaCassa = nGestione
        End Try
    End Sub

    ''' <summary>
    ''' With the register as the pre-bill printer (its model set in mixed case), CHIUSURA TURNO prints
    ''' there and saves the shortfall as well: 18,50 declared against 20,00 taken.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraTurnoSulRegistratoreSalvaLoSbilancio()
        ' Only one open sale of 20 remains.
        Sql("DELETE FROM Documenti; INSERT INTO Documenti (tipoDocumento, Totale, ChiusuraTurno) VALUES ('SCO', 20, 0)")
        Dim oSettings As Global.RalnoRex.My.MySettings = Global.RalnoRex.My.MySettings.Default
        Dim nGestione As Integer = oSettings.GestioneCompletaCassa, sPreconto As String = oSettings.StampaPreconto, sRegistratore As String = oSettings.RegistratoreCassa
        oSettings.GestioneCompletaCassa = 2
        oSettings.StampaPreconto = "Registratore di Cassa"
        ' The register model is given in mixed case.
        oSettings.RegistratoreCassa = "Micrelec Ethernet"
        Try
            Using f As New frmChiusuraTurno
                f.Show()
                Risponditore.Ctl(Of TextBox)(f, "txtContanti").Text = "18,50"
                Risponditore.Ctl(Of Label)(f, "lblTotale").Text = "18,50"
                m_Utente.Premi("frmMsgBox", "btnOK")
                ' 18,50 declared against 20 taken gives a shortfall of 18,5 − 20 = −1,5.
                Risponditore.Ctl(Of Button)(f, "btnChiusuraTurno").PerformClick()
                Assert.True(m_Utente.Finito)
            End Using
            ' Dispose empties Documenti_Chiusure after every test, so this is the only CT closing.
            Assert.Equal(-1.5D, CDec(Valore("SELECT CT_Sbilancio FROM Documenti_Chiusure WHERE Tipo='CT'")))
        Finally
            oSettings.GestioneCompletaCassa = nGestione
            oSettings.StampaPreconto = sPreconto
            oSettings.RegistratoreCassa = sRegistratore
        End Try
    End Sub

    ''' <summary>
    ''' The MOD-PRE tile opens the day's bookings split into lunch and dinner with their covers;
    ''' a booking for today put on its table shows the table as booked, with the booking's data.
    ''' </summary>
    <Fact>
    Public Sub PrenotazioniDelGiornoPranzoCenaESulTavolo()
        Dim nTavolo As Long = Tavolo(Sala("SALA B", 2, 2), "T9", "L", "0, 0")
        ' CStr(Today) uses the current culture. The same string goes into the inserts and into the
        ' expected text.
        Dim sOggi As String = CStr(Today)
        ' A 13:00 booking for 4 guests with no table, counted as lunch.
        Sql("INSERT INTO Prenotazioni (Data, Ora, Ospiti, Nome, Telefono, Stato) VALUES ('" & sOggi & "', '13:00', 4, 'Bianchi', '', 1)")
        ' A 20:30 booking on the new table, with a phone number, counted as dinner.
        Sql("INSERT INTO Prenotazioni (Data, Ora, Ospiti, Nome, Telefono, Stato, id_tav) VALUES ('" & sOggi & "', '20:30', 2, 'Verdi', '3331234567', 0, " & nTavolo & ")")
        ' Tomorrow's booking, so it is listed in neither grid.
        Sql("INSERT INTO Prenotazioni (Data, Ora, Ospiti, Nome, Stato) VALUES ('" & CStr(Today.AddDays(1)) & "', '20:00', 6, 'Neri', 1)")
        Dim aPranzo As New List(Of String), aCena As New List(Of String)
        Dim sCoperti As String = String.Empty
        m_Utente.Quando("frmPrenotazioni",
            Sub(f)
                For Each r As DataGridViewRow In Risponditore.Ctl(Of DataGridView)(f, "dgDatiPranzo").Rows
                    ' Column 4 holds the guest name, which the grids show upper-case.
                    aPranzo.Add(r.Cells(4).Value.ToString)
                Next
                Dim dgCena As DataGridView = Risponditore.Ctl(Of DataGridView)(f, "dgDatiCena")
                For Each r As DataGridViewRow In dgCena.Rows
                    aCena.Add(r.Cells(4).Value.ToString)
                Next
                sCoperti = Risponditore.Ctl(Of Label)(f, "lblPranzo").Text
                Risponditore.Ctl(Of Button)(f, "btnChiudi").PerformClick()
            End Sub)
        ApriTile("MOD-PRE")
        ' After the bookings screen closes, the dinner booking is placed on its table.
        Chiama("mdlGenerale", "setPrenotazioneTavolo", CLng(Valore("SELECT id_sys FROM Prenotazioni WHERE Nome='Verdi'")))
        Assert.True(m_Utente.Finito)
        Assert.Equal({"BIANCHI"}, aPranzo.ToArray)
        Assert.Equal({"VERDI"}, aCena.ToArray)
        Assert.Equal("PRANZO - COPERTI 4", sCoperti)
        ' "P" marks the table as booked.
        Assert.Equal("P", Chiama("mdlGenerale", "getStatoTavolo", nTavolo))
        ' The lines are a header, the name as stored, the phone, and then the date and time.
        Assert.Equal("PRENOTAZIONE" & vbNewLine & "Verdi" & vbNewLine & "TEL. 3331234567" & vbNewLine & sOggi & " 20:30", Chiama("mdlGenerale", "getDatiPrenotazione", nTavolo, False))
    End Sub
End Class
