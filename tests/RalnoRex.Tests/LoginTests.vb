Imports System.Data.SqlClient
Imports System.Reflection
Imports RalnoRex

''' <summary>
''' The PIN login of frmDashLogin against users of the stand-in, and a permission check of the
''' program (frmArticoliEdit's price lock) for a restricted user and an administrator.
''' </summary>
<Collection("SqlServer")>
Public Class LoginTests
    Private ReadOnly Fixture As SqlServerFixture
    Private Const Istanza As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub New(f As SqlServerFixture)
        Fixture = f
        ' The audit codes, as Main loads them once before the login.
        If Not CType(Leggi("oLogUtenti"), IDictionary).Contains("LOG-USR") Then Chiama("mdlGenerale", "setLogUtenti")
    End Sub

    Private Shared Function Valore(sSQL As String) As Object
        Using cmd As New SqlCommand(sSQL, CType(Leggi("connDB"), SqlConnection))
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function NuovoUtente(sUtente As String, sPassword As String, sTipo As String) As Long
        Valore("INSERT INTO Utenti (Utente, nome, cognome, password, tipo, Rfid, ScontoMax, AppWebCam) VALUES ('" & sUtente & "', 'Mario', 'Rossi', '" & sPassword & "', '" & sTipo & "', '', 10, '')")
        Return CLng(Valore("SELECT MAX(id_sys) FROM Utenti"))
    End Function

    Private Shared Function Controllo(f As Form, sNome As String) As Control
        Return CType(f.GetType.GetProperty(sNome, Istanza).GetValue(f), Control)
    End Function

    ''' <summary>A click as the mouse gives it (the keypad keys take no focus, so PerformClick can't).</summary>
    Private Shared Sub Clicca(c As Control)
        GetType(Control).GetMethod("OnClick", Istanza).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Types the PIN on the keypad and presses OK, closing what the login opens (message, main panel).</summary>
    Private Shared Sub Accedi(sPin As String)
        Imposta("m_Login_Id", 0L)
        Dim f As New frmDashLogin
        f.Show()
        For Each c As Char In sPin
            Clicca(Controllo(f, "btnKey" & c))
        Next
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If d IsNot f AndAlso d.Modal Then d.Close()
                               Next
                           End Sub
        t.Start()
        Try
            Clicca(Controllo(f, "btnOK"))
        Finally
            t.Dispose()
            f.Close()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PinErratoRifiutato()
        NuovoUtente("LUIGI", "4321", "C")
        Dim nLog As Long = CLng(Valore("SELECT COUNT(*) FROM Utenti_Log"))
        Accedi("9999")
        Assert.Equal(0L, Leggi("m_Login_Id"))
        Assert.Equal(nLog, CLng(Valore("SELECT COUNT(*) FROM Utenti_Log")))
    End Sub

    <Fact>
    Public Sub PinGiustoAccedeEScriveIlLog()
        Dim nId As Long = NuovoUtente("MARIO", "1357", "C")
        Accedi("1357")
        Assert.Equal(nId, Leggi("m_Login_Id"))
        Assert.Equal("MARIO", Leggi("m_Login_User"))
        Assert.Equal("Mario Rossi", Leggi("m_Login_Name"))
        Assert.Equal("C", Leggi("m_Login_Type"))
        Assert.Equal(10D, Leggi("m_Login_ScontoMax"))
        Dim nLog As Long = CLng(Leggi("m_Login_Log_Id"))
        Assert.True(nLog > 0)
        Assert.Equal("LOG-USR", Valore("SELECT CodiceOperazione FROM Utenti_Log WHERE id_sys=" & nLog))
        Assert.Equal(nId, CLng(Valore("SELECT id_usr FROM Utenti_Log WHERE id_sys=" & nLog)))
    End Sub

    ''' <summary>frmArticoliEdit locks the list prices unless getAutorizzazioneUtente allows the price change.</summary>
    Private Shared Function PrezziModificabili(nId As Long, sTipo As String) As Boolean
        Imposta("m_Login_Id", nId)
        Imposta("m_Login_Type", sTipo)
        Dim f As New frmArticoliEdit
        Try
            f.Show()
            Return Controllo(f, "txtListino1").Enabled
        Finally
            f.Close()
            f.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub UtenteLimitatoRifiutatoAmministratoreAmmesso()
        Dim nId As Long = NuovoUtente("CAMERIERE", "2468", "C")
        Assert.False(PrezziModificabili(nId, "C"))
        Assert.True(PrezziModificabili(nId, "A"))
        Valore("INSERT INTO Utenti_Autorizzazioni (id_usr, Funzione) VALUES (" & nId & ", 'FUN-MPA')")
        Assert.True(PrezziModificabili(nId, "C"))
    End Sub
End Class
