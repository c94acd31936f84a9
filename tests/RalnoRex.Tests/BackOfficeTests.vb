Imports System.Reflection
Imports RalnoRex

''' <summary>
''' Back office jobs against the SQL Server stand-in: stock documents, the customer card and
''' the fidelity card balance.
''' </summary>
<Collection("SqlServer")>
Public Class BackOfficeTests
    Private ReadOnly Fixture As SqlServerFixture

    Public Sub New(f As SqlServerFixture)
        Fixture = f
    End Sub

    Friend Shared Function Valore(sSQL As String) As Object
        Dim dt As DataTable = Chiama("mdlGenerale", "getDataTable", sSQL, "Table", Nothing, False)
        Return dt.Rows(0)(0)
    End Function

    Friend Shared Function Inserisci(sTabella As String, ParamArray aCampi() As Object) As Long
        Dim db As New clsSqlDB
        db.sqlConnection = Leggi("connDB")
        db.sqlTable = sTabella
        For i As Integer = 0 To aCampi.Length - 1 Step 2
            db.sqlSetField(aCampi(i), aCampi(i + 1), If(TypeOf aCampi(i + 1) Is String, clsSqlDB.sqlTipoDati.Testo, clsSqlDB.sqlTipoDati.Numerico))
        Next
        Assert.True(db.sqlInsert())
        Return db.sqlID
    End Function

    ''' <summary>
    ''' Runs a handler of the form as its button does, closing every dialog it opens on the way
    ''' (the save question answered No, or nRisposta) and the notices it shows.
    ''' </summary>
    Friend Shared Sub Premi(frm As Form, sHandler As String, Optional nRisposta As DialogResult = DialogResult.No, Optional aArgomenti As Object() = Nothing)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f IsNot frm AndAlso f.Modal Then f.DialogResult = nRisposta
                               Next
                           End Sub
        t.Start()
        frm.GetType.GetMethod(sHandler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, If(aArgomenti, {frm, EventArgs.Empty}))
        t.Dispose()
        ' The notices it left open go too, so that no other test finds them.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) TypeOf o Is frmMsgAlert).ToList
            f.Close()
        Next
    End Sub

    Private Shared Function Documento(sTipo As String, nIdArticolo As Long, nQuantita As Decimal) As Long
        Dim frm As New frmArticoliCaricoScarico
        frm.m_TIPO = sTipo
        frm.Show()
        frm.txtDestinatario.Text = "FORNITORE PROVA"
        frm.txtDestinatario.Tag = "1"
        frm.SelezionaArticolo(frm.dgArticoli.Rows.Add(), nIdArticolo, False, nQuantita)
        Premi(frm, "btnTotali_Click")
        Premi(frm, "btnSalva_Click")
        Dim nId As Long = CLng(Valore("SELECT MAX(id_sys) FROM Magazzino_Documenti WHERE tipo='" & sTipo & "'"))
        frm.Close()
        frm.Dispose()
        Return nId
    End Function

    <Fact>
    Public Sub CaricoEScaricoMovimentanoLaDisponibilita()
        Dim nArt As Long = Inserisci("Articoli", "Articolo", "FARINA", "Um", "KG", "PrezzoA", 1.5D, "Listino1", 3D, "iva", 4D, "ivaA", 4D)
        Dim nCarico As Long = Documento("C", nArt, 10)
        Assert.Equal(10D, CDec(Valore("SELECT SUM(quantita) FROM Magazzino_Articoli WHERE id_art=" & nArt & " AND Id_rif=" & nCarico)))
        Assert.Equal(15D, CDec(Valore("SELECT Totale FROM Magazzino_Documenti WHERE id_sys=" & nCarico)))
        ' Taxable and VAT add up to the total: 12,30 + 2,70.
        Assert.Equal(2.7D, CDec(Valore("SELECT Iva FROM Magazzino_Documenti WHERE id_sys=" & nCarico)))

        Dim nScarico As Long = Documento("S", nArt, 4)
        Assert.Equal(-4D, CDec(Valore("SELECT SUM(quantita) FROM Magazzino_Articoli WHERE id_art=" & nArt & " AND Id_rif=" & nScarico)))
        Assert.Equal(6D, CDec(Valore("SELECT Disponibilita FROM Articoli WHERE id_sys=" & nArt)))

        ' A goods-in read back and saved again replaces its movements: the stock stays.
        Dim frm As New frmArticoliCaricoScarico
        frm.m_TIPO = "C"
        frm.Show()
        frm.txtID_SYS.Text = nCarico
        Premi(frm, "btnUltimoDocumento_Click")
        Assert.Equal(10D, CDec(frm.dgArticoli.Rows(0).Cells("Quantita").Value))
        Premi(frm, "btnSalva_Click")
        frm.Close()
        frm.Dispose()
        Assert.Equal(6D, CDec(Valore("SELECT Disponibilita FROM Articoli WHERE id_sys=" & nArt)))
    End Sub

    <Fact>
    Public Sub DistintaBaseScaricaIComponenti()
        Dim nComponente As Long = Inserisci("Articoli", "Articolo", "MOZZARELLA", "Um", "KG", "PrezzoA", 8D, "Listino1", 0D)
        Dim nPizza As Long = Inserisci("Articoli", "Articolo", "MARGHERITA", "Um", "PZ", "PrezzoA", 0D, "Listino1", 7D)
        Inserisci("Articoli_Legami_Scarico", "id_rif", nPizza, "id_art", nComponente, "Quantita", 0.2D)
        Documento("S", nPizza, 5)
        Assert.Equal(-1D, CDec(Valore("SELECT Disponibilita FROM Articoli WHERE id_sys=" & nComponente)))
    End Sub

    <Fact>
    Public Sub SchedaClienteCaricaESalva()
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "BIANCHI", "Nome", "ANNA", "PartitaIva", "01234567897", "CodiceUfficio", "ABC1234", "Email", "anna@example.org", "Sconto", 5D)
        Dim frm As New frmClienti
        frm.m_id_cliente = nCli
        frm.Show()
        Assert.Equal("BIANCHI", frm.txtCognome.Text)
        Assert.Equal("01234567897", frm.txtPartitaIva.Text)
        frm.txtCittà.Text = "MILANO"
        Premi(frm, "tsbSalva_Click")
        frm.Close()
        frm.Dispose()
        Assert.Equal("MILANO", Valore("SELECT Citta FROM Clienti WHERE id_sys=" & nCli))
    End Sub

    <Fact>
    Public Sub FidelityCardSaldoDaiMovimenti()
        Dim nCli As Long = Inserisci("Clienti", "Cognome", "VERDI", "NTessera", "CARD77")
        Assert.True(Chiama("mdlGenerale", "setClienteFidelityCardRicarica", nCli, 20D, 10D, 0D))
        Assert.True(Chiama("mdlGenerale", "setClienteFidelityCardRicarica", nCli, -5D, 0D, 0D))
        Dim oCard As Object = Chiama("mdlGenerale", "getClienteFidelityCard", 0L, "CARD77")
        Assert.Equal(nCli, CLng(oCard.id_cliente))
        Assert.Equal(15D, CDec(oCard.fidelity_card_credito))
        Assert.Equal(10L, CLng(oCard.fidelity_card_punti))
        Assert.Equal("S", Valore("SELECT tipo FROM Clienti_Movimenti WHERE id_cli=" & nCli & " AND Importo<0"))
    End Sub
End Class
