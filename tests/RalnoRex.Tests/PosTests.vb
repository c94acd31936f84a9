Imports System.Reflection
Imports System.Windows.Forms
Imports RalnoRex

<Collection("SqlServer")>
Public Class PosTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text, or "" when there are no rows. A NULL also
    ''' reads as "", because DBNull's ToString is empty.
    ''' </summary>
    Private Function Valore(sSQL As String) As String
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>
    ''' The name goes into both Codice and nome. The new id is taken as the highest id_sys, which
    ''' holds only while nothing else inserts tables at the same time.
    ''' </summary>
    Private Function NuovoTavolo(sNome As String, sStato As String) As Long
        Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Tavoli (Codice, nome, Stato, Visibile) VALUES ('" & sNome & "', '" & sNome & "', '" & sStato & "', 1)", False, Nothing)
        Return CLng(Valore("SELECT MAX(id_sys) FROM Tavoli"))
    End Function

    ''' <summary>
    ''' Moving a table: the open order and its covers go to the free table, which becomes occupied,
    ''' and the first table is freed.
    ''' </summary>
    <Fact>
    Public Sub SpostaTavoloPortaOrdineECopertiSulTavoloLibero()
        ' T1 starts occupied ("O") and T2 free ("L"), so each list on the screen holds exactly one
        ' table.
        Dim nT1 As Long = NuovoTavolo("T1", "O")
        Dim nT2 As Long = NuovoTavolo("T2", "L")
        ' The open order ("A") belongs to T1. The cover row below is 3 × 2 = 6.
        Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Tavoli_Ordini (id_tav, id_cam, Stato) VALUES (" & nT1 & ", 1, 'A')", False, Nothing)
        Dim nOrd As String = Valore("SELECT MAX(id_sys) FROM Tavoli_Ordini")
        Chiama("mdlGenerale", "ExecuteQuery", "INSERT INTO Tavoli_Ordini_Articoli (id_ord, Articolo, Quantita, prezzo, importo) VALUES (" & nOrd & ", 'COPERTO', 3, 2, 6)", False, Nothing)
        ' T1 gets 2 turns and 3 covers, which the assertions later expect on T2.
        Chiama("mdlGenerale", "setTurnoCountTavolo", nT1, 2, 3)
        Try
            Using f As New frmSpostaTavolo
                f.Show()
                ' Pumping messages once lets the screen fill its two lists before they are read.
                Application.DoEvents()
                ' The user picks the two tables (each list holds one).
                f.cmbTavoloMittente.SelectedIndex = 0
                f.cmbTavoloDestinazione.SelectedIndex = 0
                ' The private click handler is invoked by reflection, with no sender.
                GetType(frmSpostaTavolo).GetMethod("btnOk_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
                Assert.Equal(DialogResult.OK, f.DialogResult)
            End Using
            Assert.Equal(nT2.ToString, Valore("SELECT id_tav FROM Tavoli_Ordini WHERE id_sys=" & nOrd))
            Assert.Equal("L", Chiama("mdlGenerale", "getStatoTavolo", nT1))
            Assert.Equal("O", Chiama("mdlGenerale", "getStatoTavolo", nT2))
            Assert.Equal(2, Chiama("mdlGenerale", "getTavoloTurnoCount", nT2))
            Assert.Equal(3, Chiama("mdlGenerale", "getTavoloCopertiCount", nT2))
            ' The move is logged with the source table's id, stored as text.
            Assert.Equal("SPO-TAV", Valore("SELECT CodiceOperazione FROM Utenti_Log WHERE Tavolo='" & nT1 & "'"))
        Finally
            ' Rows are deleted children first, then parents, and the log is emptied entirely.
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Tavoli_Ordini_Articoli; DELETE FROM Tavoli_Ordini; DELETE FROM Tavoli; DELETE FROM Utenti_Log", False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A table keeps the time it was first opened through its states; freeing it clears covers,
    ''' amount, opening time and turns. A table without a state is free.
    ''' </summary>
    <Fact>
    Public Sub StatoTavoloAperturaELiberazione()
        ' An empty state must read as free.
        Dim nT As Long = NuovoTavolo("T3", "")
        Try
            Assert.Equal("L", Chiama("mdlGenerale", "getStatoTavolo", nT))
            ' Opens the table in state "P" with 4 covers. The remaining arguments are left at
            ' empty values.
            Chiama("mdlGenerale", "setStatoTavolo", nT, "P", True, True, 4, False, "", 0D, 0L, "", "")
            ' The opening time is fixed to a known value, so the check below does not depend on
            ' the clock.
            Chiama("mdlGenerale", "ExecuteQuery", "UPDATE Tavoli SET OraApertura='09:00:00' WHERE id_sys=" & nT, False, Nothing)
            ' Passing 0 covers here does not overwrite the 4 already stored, as the next
            ' assertions show.
            Chiama("mdlGenerale", "setStatoTavolo", nT, "O", True, False, 0, False, "", 25.5D, 0L, "", "")
            Assert.Equal("09:00:00", Valore("SELECT OraApertura FROM Tavoli WHERE id_sys=" & nT))
            Assert.Equal(4, CInt(Valore("SELECT coperti_totali FROM Tavoli WHERE id_sys=" & nT)))
            Assert.Equal(25.5D, CDec(Valore("SELECT Importo FROM Tavoli WHERE id_sys=" & nT)))
            Dim sDescrizione As String = ""
            Assert.Equal("O", Chiama("mdlGenerale", "getStatoTavoloAdv", nT, sDescrizione))

            Chiama("mdlGenerale", "setStatoTavolo", nT, "L", True, True, 0, False, "", 0D, 0L, "", "")
            ' Once cleared, the opening time reads as "", whether it is stored as NULL or as empty
            ' text.
            Assert.Equal("", Valore("SELECT OraApertura FROM Tavoli WHERE id_sys=" & nT))
            Assert.Equal(0, CInt(Valore("SELECT coperti_totali FROM Tavoli WHERE id_sys=" & nT)))
            Assert.Equal(0D, CDec(Valore("SELECT Importo FROM Tavoli WHERE id_sys=" & nT)))
        Finally
            Chiama("mdlGenerale", "ExecuteQuery", "DELETE FROM Tavoli", False, Nothing)
        End Try
    End Sub
End Class
