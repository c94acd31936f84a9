' Lets the user send a message to a department by writing it as an order. On load it fills two
' combo boxes from the database, one with departments from the printers table and one with
' predefined messages, then selects the first entry of each. On confirm it inserts an order header
' into Tavoli_Ordini and then one line into Tavoli_Ordini_Articoli, linked through the header's
' new ID and carrying the chosen message text as the article. Both fill routines open and close
' their own connection, while the save goes through clsSqlDB on the shared connDB.
Imports System.data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class frmGestioneMessaggi
    ' ***********************************************************************************
    ' Definizione delle strutture dati locali
	Public m_id_ord_articolo As Long = 0

    ' ***********************************************************************************
    ' Gestione degli eventi del form
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Activated
        ' A Static local in an instance handler keeps its value per form instance, so formatting
        ' runs on the first activation only, not each time the form regains focus.
        Static loaded As Boolean = False
        If Not loaded Then
            ' Formattazione del form
            uiFormatForm(Me, True, False)
            loaded = True
        End If
    End Sub
    Private Sub frmGestioneMessaggi_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' Linguaggio
        SetLanguage()

        ' Both lists must be filled before the indexes below are set, and this assumes each query
        ' returns at least one row.
        CompilaReparti(cmbReparto)
        CompilaMessaggiPred(cmbMessaggioPred)

        ' Each fill routine leaves SelectedIndex at -1, so setting 0 picks the first row, which is
        ' the alphabetically first department because of ORDER BY reparto.
        cmbReparto.SelectedIndex = 0
        cmbMessaggioPred.SelectedIndex = 0
    End Sub
    Private Sub SetLanguage()
        ' Languages
        getLanguage("key_gestione_messaggi", lblTitolo.Text, "", True)
        getLanguage("key_button_salva", btnOK.Text, "", True)
        getLanguage("key_button_annulla", btnAnnulla.Text, "", True)

        getLanguage("key_caption_repsucuistampare", lblRepStamp.Text, "", False)
        getLanguage("key_caption_messaggio", lblMessaggio.Text, "", False)
    End Sub

    ' ***********************************************************************************
    ' Funzioni esposte dal form
    Public Sub CompilaReparti(ByRef cmb As Object)
        ' ********************************************************************************************
        ' Routine per compilare la lista del database
        Dim SQLString As String
        Dim sqlComm As New SqlCommand
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader
        Dim dt As New DataTable

        ' Any error from here on is skipped silently, so a failed connection or query still
        ' reaches the binding below, with an empty table.
        On Error Resume Next

        ' Imposta la connessione col database
        cn.ConnectionString = m_ConnectionString
        cn.Open()

        ' Esegue la connessione e carica i dati in un dataset
        sqlComm.Connection = cn

        SQLString = "SELECT * FROM stampanti ORDER BY reparto"
        sqlComm.CommandText = SQLString
        rs = sqlComm.ExecuteReader()

        ' The two columns are added without a type, so they default to String, and only id_sys and
        ' reparto are copied out of the query's columns.
        dt.Columns.Add("id_sys")
        dt.Columns.Add("reparto")

        ' AndAlso stops before rs.Read when an earlier step set Err.Number, so no rows are loaded
        ' if the reader was never created.
        While Err.Number = 0 AndAlso rs.Read()
            ' Passing True accepts the changes, so each loaded row is left as Unchanged.
            dt.LoadDataRow(New Object() {rs("id_sys"), rs("reparto")}, True)
        End While

        ' Associa il datasource alla lista a video
        cmb.DataSource = dt
        cmb.DisplayMember = "reparto"
        cmb.ValueMember = "id_sys"
        cmb.SelectedIndex = -1
        rs.Close()
        sqlComm.Dispose()

        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' Works like CompilaReparti, but reads Messaggi_Predefiniti and shows and sorts by Messaggio.
    ''' </summary>
    Public Sub CompilaMessaggiPred(ByRef cmb As Object)
        ' ********************************************************************************************
        ' Routine per compilare la lista del database
        Dim SQLString As String
        Dim sqlComm As New SqlCommand
        Dim cn As New SqlConnection
        Dim rs As SqlDataReader
        Dim dt As New DataTable

        On Error Resume Next

        ' Imposta la connessione col database
        cn.ConnectionString = m_ConnectionString
        cn.Open()

        ' Esegue la connessione e carica i dati in un dataset
        sqlComm.Connection = cn

        SQLString = "SELECT * FROM Messaggi_Predefiniti ORDER BY Messaggio"
        sqlComm.CommandText = SQLString
        rs = sqlComm.ExecuteReader()

        dt.Columns.Add("id_sys")
        dt.Columns.Add("Messaggio")

        While Err.Number = 0 AndAlso rs.Read()
            dt.LoadDataRow(New Object() {rs("id_sys"), rs("Messaggio")}, True)
        End While

        ' Associa il datasource alla lista a video
        cmb.DataSource = dt
        cmb.DisplayMember = "Messaggio"
        cmb.ValueMember = "id_sys"
        cmb.SelectedIndex = -1
        rs.Close()
        sqlComm.Dispose()

        cn.Close()
        cn.Dispose()
    End Sub

    ' ***********************************************************************************
    ' Funzioni locali
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnOK.Click
        ' ********************************************************************************************************
        ' Routine che esegue il salvataggio nel database
        Dim db As New clsSqlDB

        Dim ID As Long = 0
        Dim IDRiga As String

        ' Inserimento della testata
        db = New clsSqlDB
        db.sqlConnection = mdlGenerale.connDB
        db.sqlTable = "Tavoli_Ordini"
        db.sqlSetField("id_tav", txtIdTav.Text, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("id_cam", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        ' The date and the time are stored as text fields, and the header's note is the fixed word
        ' messaggio.
        db.sqlSetField("data", Today, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("note", "messaggio", clsSqlDB.sqlTipoDati.Testo)
        db.sqlInsert(False)
        ' Stopping here means no line is written when the header insert fails.
        If db.sqlErrorNumber <> 0 Then
            MsgBox(db.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The new header key becomes id_ord of the line, so it must be read before db is replaced.
        ID = db.sqlID

        '*******************************************************************************************'
        'INSERIMENTO DEL MESSAGGIO
        db = New clsSqlDB
        db.sqlConnection = mdlGenerale.connDB
        db.sqlTable = "Tavoli_Ordini_Articoli"
        db.sqlSetField("id_ord", ID, clsSqlDB.sqlTipoDati.Numerico)
        ' The line has no real article: id_art, prezzo and importo are 0 and quantita is 1.
        db.sqlSetField("id_art", 0, clsSqlDB.sqlTipoDati.Numerico)
        ' The department is the id_sys of the selected printers row, and the article is the
        ' combo's shown text, not its id.
        db.sqlSetField("id_rep", cmbReparto.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("articolo", cmbMessaggioPred.Text, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("quantita", 1, clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("prezzo", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("importo", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlSetField("variante", True, clsSqlDB.sqlTipoDati.Booleano)
        db.sqlSetField("note", "", clsSqlDB.sqlTipoDati.Testo)
        db.sqlSetField("Stampa", 0, clsSqlDB.sqlTipoDati.Numerico)
        db.sqlInsert(False)
        If db.sqlErrorNumber <> 0 Then
            MsgBox(db.sqlErrorDescription, MsgBoxStyle.Critical)
            Exit Sub
        End If
        IDRiga = db.sqlID

        db = Nothing

        ' On a form shown with ShowDialog, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub bntAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnAnnulla.Click
        ' The caller of ShowDialog gets No rather than Cancel here.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
