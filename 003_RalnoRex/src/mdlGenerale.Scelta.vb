Imports System.Data.SqlClient

''' <summary>
''' The pick lists (Scelta*): each opens belneVex's touch search dialog over its table, beside the
''' calling form, and writes the chosen row's id and text into the caller's two controls. They
''' return True when a row was chosen; on cancel the caller's controls stay as they were.
''' </summary>
Partial Module mdlGenerale

    ''' <summary>
    ''' Opens the search dialog over sSQL. sFieldId and sFieldText are the columns copied into
    ''' ctlId and ctlText; with bolMultiSelect the ticked rows come one a line. The filter values
    ''' that the callers pass are quoted into the query text, which is all the dialog takes.
    ''' </summary>
    Private Function SceltaDati(frmOwner As Form, ctlId As Object, ctlText As Object, sTitolo As String, sSQL As String, sFieldId As String, sFieldText As String, Optional sDefault As String = "", Optional bolMultiSelect As Boolean = False, Optional oConn As SqlConnection = Nothing) As Boolean
        Dim frm As New belneVex.frmRicercaDatiTouch
        Dim txtId As New TextBox, txtText As New TextBox

        frm.m_Conn = If(oConn, connDB)
        frm.m_SQL = sSQL
        frm.m_TitleForm = sTitolo
        frm.m_ControlFieldId = sFieldId
        frm.m_ControlFieldText = sFieldText
        frm.m_FieldSearch = sFieldText
        If sDefault <> String.Empty Then frm.m_FieldDefaultValue = sDefault
        frm.m_MultiSelect = bolMultiSelect
        frm.ctr_ID = txtId
        frm.ctr_Text = txtText
        frm.ShowDialog(frmOwner)
        frm.Dispose()

        If txtId.Text = String.Empty Then Return False
        If ctlId IsNot Nothing Then ctlId.Text = txtId.Text
        If ctlText IsNot Nothing Then ctlText.Text = txtText.Text
        Return True
    End Function

    Private Function SqlTesto(s As String) As String
        Return "'" & Replace(s, "'", "''") & "'"
    End Function

#Region "Anagrafiche"
    ''' <summary>
    ''' Customers; bolFidelityCard lists only those with a card.
    ''' </summary>
    Public Function SceltaCliente(frmOwner As Form, ctlId As Object, ctlText As Object, bolMultiSelect As Boolean, bolFidelityCard As Boolean) As Boolean
        Dim sSQL As String = "SELECT id_sys, (Cognome + ' ' + Nome) AS Cliente, Telefono, Email, NTessera FROM Clienti"
        If bolFidelityCard Then sSQL &= " WHERE NTessera <> ''"
        Return SceltaDati(frmOwner, ctlId, ctlText, "Clienti", sSQL & " ORDER BY Cognome, Nome", "id_sys", "Cliente", , bolMultiSelect)
    End Function

    ''' <summary>
    ''' The tags already given to customers; a customer's tags are stored as "a;b;".
    ''' </summary>
    Public Function SceltaClienteTag(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Dim txtTag As New TextBox
        If Not SceltaDati(frmOwner, ctlId, txtTag, "Tag Clienti", "SELECT DISTINCT tag AS Tag FROM Clienti WHERE tag <> ''", "Tag", "Tag") Then Return False
        ctlText.Text = txtTag.Text.Trim(";"c)
        Return True
    End Function

    Public Function SceltaUtenti(frmOwner As Form, ctlId As Object, ctlText As Object, bolMultiSelect As Boolean) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Utenti", "SELECT id_sys, Utente, Cognome, Nome FROM Utenti ORDER BY Utente", "id_sys", "Utente", , bolMultiSelect)
    End Function

    Public Function SceltaSala(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Sale", "SELECT Id_sys AS id_sys, Nome FROM Sale ORDER BY Nome", "id_sys", "Nome")
    End Function
#End Region

#Region "Articoli e magazzino"
    ''' <summary>
    ''' Items; the flags keep only the multi-select, stock-managed, favourite or visible ones.
    ''' </summary>
    Public Function SceltaArticolo(frmOwner As Form, ctlId As Object, ctlText As Object, sDefault As String, bolMultiSelect As Boolean, bolSoloMagazzino As Boolean, bolSoloPreferiti As Boolean, bolSoloVisibili As Boolean, Optional oConn As SqlConnection = Nothing) As Boolean
        Dim sSQL As String = "SELECT id_sys, Codice, Articolo, Listino1 AS Prezzo, Disponibilita FROM Articoli WHERE id_sys > 0"
        If bolSoloMagazzino Then sSQL &= " AND GestioneMagazzino = 1"
        If bolSoloPreferiti Then sSQL &= " AND Preferiti = 1"
        If bolSoloVisibili Then sSQL &= " AND visibile = 1"
        Return SceltaDati(frmOwner, ctlId, ctlText, "Articoli", sSQL & " ORDER BY Articolo", "id_sys", "Articolo", sDefault, bolMultiSelect, oConn)
    End Function

    Public Function SceltaArticoloMagazzino(frmOwner As Form, ctlId As Object, ctlText As Object, sDefault As String) As Boolean
        Return SceltaArticolo(frmOwner, ctlId, ctlText, sDefault, False, False, False, False)
    End Function

    ''' <summary>
    ''' Items of another database (the production laboratory), through its connection.
    ''' </summary>
    Public Function SceltaArticoloLab(frmOwner As Form, ctlId As Object, ctlText As Object, sDefault As String, bolSoloMagazzino As Boolean, bolSoloPreferiti As Boolean, bolSoloVisibili As Boolean, oConn As SqlConnection) As Boolean
        Return SceltaArticolo(frmOwner, ctlId, ctlText, sDefault, False, bolSoloMagazzino, bolSoloPreferiti, bolSoloVisibili, oConn)
    End Function

    Public Function SceltaMovimentiCarico(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Carichi di Magazzino", "SELECT id_sys, numero AS Numero, data AS Data, riferimento AS Riferimento, Totale FROM Magazzino_Documenti WHERE tipo = 'C' ORDER BY data DESC", "id_sys", "Numero")
    End Function

    ''' <summary>
    ''' Goods-out and return documents; nIdDestinatario above zero keeps that recipient's only.
    ''' </summary>
    Public Function SceltaMovimentiScarico(frmOwner As Form, ctlId As Object, ctlText As Object, nIdDestinatario As Long, bolMultiSelect As Boolean) As Boolean
        Dim sSQL As String = "SELECT id_sys, tipo AS Tipo, numero AS Numero, data AS Data, riferimento AS Riferimento, Totale FROM Magazzino_Documenti WHERE tipo IN ('S', 'R')"
        If nIdDestinatario > 0 Then sSQL &= " AND id_des = " & CLng(nIdDestinatario)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Scarichi di Magazzino", sSQL & " ORDER BY data DESC", "id_sys", "Numero", , bolMultiSelect)
    End Function

    ''' <summary>
    ''' Orders whose items the kitchen has marked done (StatoComanda 'E').
    ''' </summary>
    Public Function SceltaComandaEseguita(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Comande Eseguite",
                          "SELECT Tavoli_Ordini.id_sys, Tavoli.Nome AS Tavolo, Tavoli_Ordini.Data, Tavoli_Ordini.Ora FROM Tavoli_Ordini INNER JOIN Tavoli ON Tavoli_Ordini.id_tav = Tavoli.id_sys " &
                          "WHERE Tavoli_Ordini.id_sys IN (SELECT id_ord FROM Tavoli_Ordini_Articoli WHERE StatoComanda = 'E') ORDER BY Tavoli_Ordini.id_sys DESC", "id_sys", "Tavolo")
    End Function
#End Region

#Region "Documenti"
    ''' <summary>
    ''' Sales documents of type sTipoDocumento (FAT, NDV, NCV); nIdCliente above zero keeps that
    ''' customer's only.
    ''' </summary>
    Public Function SceltaFattura(frmOwner As Form, ctlId As Object, ctlText As Object, sTipoDocumento As String, nIdCliente As Long) As Boolean
        Dim sSQL As String = "SELECT Documenti.id_sys, Documenti.Numero, Documenti.Data, (Clienti.Cognome + ' ' + Clienti.Nome) AS Cliente, Documenti.Totale " &
                             "FROM Documenti LEFT JOIN Clienti ON Documenti.id_cli = Clienti.id_sys WHERE Documenti.tipoDocumento = " & SqlTesto(sTipoDocumento)
        If nIdCliente > 0 Then sSQL &= " AND Documenti.id_cli = " & CLng(nIdCliente)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Documenti di Vendita", sSQL & " ORDER BY Documenti.Data DESC", "id_sys", "Numero")
    End Function

    ''' <summary>
    ''' Purchase documents of type sTipoDocumento (FAC, NCA, ODA); nIdFornitore above zero keeps
    ''' that supplier's only. A received invoice has its supplier's number in Note, and Numero 0.
    ''' </summary>
    Public Function SceltaFatturaAcquisto(frmOwner As Form, ctlId As Object, ctlText As Object, sTipoDocumento As String, nIdFornitore As Long) As Boolean
        Dim sSQL As String = "SELECT Documenti.id_sys, ISNULL(CAST(NULLIF(Documenti.Numero, 0) AS nvarchar(20)), Documenti.Note) AS Numero, Documenti.Data, Fornitori.RagioneSociale AS Fornitore, Documenti.Totale " &
                             "FROM Documenti LEFT JOIN Fornitori ON Documenti.id_for = Fornitori.id_sys WHERE Documenti.tipoDocumento = " & SqlTesto(sTipoDocumento)
        If nIdFornitore > 0 Then sSQL &= " AND Documenti.id_for = " & CLng(nIdFornitore)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Documenti di Acquisto", sSQL & " ORDER BY Documenti.Data DESC", "id_sys", "Numero")
    End Function
#End Region

#Region "Contabilita"
    ''' <summary>
    ''' Payment types by code; sTipo, when given, keeps that type only.
    ''' </summary>
    Public Function SceltaPagamenti(frmOwner As Form, ctlId As Object, ctlText As Object, sTipo As String) As Boolean
        Dim sSQL As String = "SELECT Codice, Descrizione FROM Tipo_Pagamenti"
        If sTipo <> String.Empty Then sSQL &= " WHERE Tipo = " & SqlTesto(sTipo)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Tipi Pagamento", sSQL & " ORDER BY Descrizione", "Codice", "Descrizione")
    End Function

    Public Function SceltaIva(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Aliquote Iva", "SELECT id_sys, Descrizione, Iva FROM Reparti_Iva ORDER BY Iva", "id_sys", "Descrizione")
    End Function

    ''' <summary>
    ''' A VAT rate: ctlId gets its id, ctlText the rate itself.
    ''' </summary>
    Public Function SceltaContabIva(frmOwner As Form, ctlId As Object, ctlText As Object) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Aliquote Iva", "SELECT id_sys, Iva, Descrizione FROM Reparti_Iva ORDER BY Iva", "id_sys", "Iva")
    End Function

    ''' <summary>
    ''' Sub-accounts of the chart of accounts by code. An account code starts with its type (two
    ''' characters) and its group (two more): sTipo and sSottoconto narrow the list to them.
    ''' </summary>
    Public Function SceltaPDCSottoconto(frmOwner As Form, ctlId As Object, ctlText As Object, sTipo As String, sSottoconto As String, sDefault As String, bolMultiSelect As Boolean) As Boolean
        Dim sSQL As String = "SELECT Codice, Descrizione, Tipo FROM Conti_Economici"
        If sTipo & sSottoconto <> String.Empty Then sSQL &= " WHERE Codice LIKE " & SqlTesto(sTipo & sSottoconto & "%")
        Return SceltaDati(frmOwner, ctlId, ctlText, "Piano dei Conti", sSQL & " ORDER BY Codice", "Codice", "Descrizione", sDefault, bolMultiSelect)
    End Function

    ''' <summary>
    ''' An account of the chart: ctlId gets its id (the id_con of the records that use it).
    ''' </summary>
    Public Function SceltaContoEconomico(frmOwner As Form, ctlId As Object, ctlText As Object, sTipo As String, sDefault As String) As Boolean
        Dim sSQL As String = "SELECT id_sys, Codice, Descrizione, Tipo FROM Conti_Economici"
        If sTipo <> String.Empty Then sSQL &= " WHERE Tipo = " & SqlTesto(sTipo)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Piano dei Conti", sSQL & " ORDER BY Codice", "id_sys", "Descrizione", sDefault)
    End Function

    ''' <summary>
    ''' A cost centre, kept as an account of the chart: ctlId gets its id.
    ''' </summary>
    Public Function SceltaCentroCosto(frmOwner As Form, ctlId As Object, ctlText As Object, sDefault As String) As Boolean
        Return SceltaDati(frmOwner, ctlId, ctlText, "Centri di Costo", "SELECT id_sys, Codice, Descrizione FROM Conti_Economici ORDER BY Codice", "id_sys", "Descrizione", sDefault)
    End Function

    ''' <summary>
    ''' Accounting reasons; sTipo keeps that type only and sDefault fills the search box.
    ''' </summary>
    Public Function SceltaCausaleContabile(frmOwner As Form, ctlId As Object, ctlText As Object, sTipo As String, bolMultiSelect As Boolean, sDefault As String) As Boolean
        Dim sSQL As String = "SELECT id_sys, Codice, Causale, Tipo, Registro FROM Causali_Contabili"
        If sTipo <> String.Empty Then sSQL &= " WHERE Tipo = " & SqlTesto(sTipo)
        Return SceltaDati(frmOwner, ctlId, ctlText, "Causali Contabili", sSQL & " ORDER BY Codice", "id_sys", "Causale", sDefault, bolMultiSelect)
    End Function
#End Region

End Module
