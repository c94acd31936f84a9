' A dialog for adding or editing a contact row in the Clienti table. The caller sets m_user_id
' before showing it: 0 means a new contact, and a positive id makes Load call Compila to fill the
' fields from that row. m_whatsapp decides whether SalvaUtente requires an email or a prefix and
' phone. SalvaUtente then inserts or updates through clsSqlDB and sets DialogResult OK, while
' cancel, close and read failures set No.
Imports System.Data.SqlClient

Public Class frmGestioneEmailAddUser

    ' DICHIARAZIONE OGGETTI
    Dim clsControllaCampi As New clsValidateDati

    ' DICHIARAZIONE VARIABILI
    Public m_user_id As Long = 0
    ''' <summary>
    ''' When True, saving requires prefix and phone instead of a valid email.
    ''' </summary>
    Public m_whatsapp As Boolean = False

#Region "FORM"

    ''' <summary>
    ''' Activated fires every time the form regains focus, and the per-instance Static flag keeps
    ''' uiFormatForm to the first activation only.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Static bLoaded As Boolean = False

        If Not bLoaded Then
            uiFormatForm(Me, True, False)
            bLoaded = True
        End If
    End Sub

    Private Sub frmGestioneEmailAddUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        setLanguage()

        'Default SI
        cmbNewsletter.SelectedIndex = 1

        ' Only a positive id switches to edit mode, so the default of 0 keeps the form empty for a
        ' new contact.
        If m_user_id > 0 Then
            lblTitolo.Text = "MODIFICA CONTATTO"
            Compila()
        End If
    End Sub

    Private Sub setLanguage()
    End Sub

#End Region

#Region "AGGIORNAMENTO"

    ''' <summary>
    ''' Under On Error Resume Next, a failing statement does not stop the method, so a column that
    ''' cannot be assigned is skipped and the remaining fields are still filled.
    ''' </summary>
    Private Sub Compila()
        Dim Conn As New SqlConnection, Comm As New SqlCommand
        Dim Sql As String = String.Empty

        '210714 PARAMETRI NON GESTITI
        On Error Resume Next

        'APRO CONNESSIONE
        Conn.ConnectionString = m_ConnectionString
        Conn.Open()

        'CREO COMANDO
        Comm.Connection = Conn

        'LEGGO UTENTE
        Comm.CommandText = "SELECT * FROM Clienti WHERE id_sys=" & m_user_id

        'ESEGUO COMANDO
        Dim reader As SqlDataReader = Comm.ExecuteReader
        ' Errors from Open or ExecuteReader surface only through Err, so they are checked here,
        ' and the dialog returns No to its caller.
        If Err.Number <> 0 Then
            MsgBoxExt("Attenzione, impossibile leggere i dati del contatto!", False, False, False, Nothing)
            Comm.Dispose()
            Conn.Dispose()
            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub
        End If

        ' If no row matches the id, the controls keep their defaults and no message is shown.
        If reader.Read Then
            txtCognome.Text = Trim(reader("Cognome"))
            txtNome.Text = Trim(reader("Nome"))
            txtEmail.Text = reader("Email")
            txtPrefisso.Text = reader("Prefisso")
            ' A stored empty prefix is shown as +39.
            If txtPrefisso.Text = String.Empty Then txtPrefisso.Text = "+39"
            txtTelefono.Text = reader("Telefono")
            txtNote.Text = reader("Note")
            cmbNewsletter.SelectedIndex = reader("Newsletter")
        End If

        'CHIUDE E DEALLOCA
        Comm.Dispose()
        reader.Close()
        Conn.Dispose()
    End Sub

#End Region

#Region "ADD USER"

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    'INSERIMENTO E VERIFICA
    '---------------------------------------------
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SalvaUtente()
    End Sub
    Private Sub SalvaUtente()

        ' The contact is rejected only when both surname and name are empty, so either one is
        ' enough.
        If txtCognome.Text = String.Empty And txtNome.Text = String.Empty Then
            MsgBoxExt("Attenzione, inserire il cognome o nome dell'utente!", False, False, False, Nothing)
            txtCognome.Focus()
            Exit Sub
        End If

        ' For example, with m_whatsapp False, an empty email or a badly formed one stops the save.
        ' With True, the email may be blank, but an empty prefix or phone stops it.
        If Not m_whatsapp Then

            If txtEmail.Text = String.Empty Then
                MsgBoxExt("Attenzione, inserire l'email dell'utente!", False, False, False, Nothing)
                txtEmail.Focus()
                Exit Sub
            End If

            ' CONTROLLO SE L'E-MAIL E' VALIDA
            If Not (IsValidEmailFormat(txtEmail.Text)) Then
                MsgBoxExt("Attenzione, l'email dell'utente non risulta valida!", False, False, False, Nothing)
                txtEmail.Focus()
                Exit Sub
            End If

        Else

            If txtPrefisso.Text = String.Empty Then
                MsgBoxExt("Attenzione, inserire il prefisso dell'utente!", False, False, False, Nothing)
                txtPrefisso.Focus()
                Exit Sub
            End If

            If txtTelefono.Text = String.Empty Then
                MsgBoxExt("Attenzione, inserire il telefono dell'utente!", False, False, False, Nothing)
                txtTelefono.Focus()
                Exit Sub
            End If

        End If

        ' The same six fields are set for both the insert and the update.
        Dim sql As New clsSqlDB

        sql.sqlConnection = connDB
        sql.sqlTable = "Clienti"

        sql.sqlSetField("Cognome", txtCognome.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("Nome", txtNome.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("Email", txtEmail.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("Prefisso", txtPrefisso.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("Telefono", txtTelefono.Text, clsSqlDB.sqlTipoDati.Testo)
        sql.sqlSetField("Newsletter", cmbNewsletter.SelectedIndex, clsSqlDB.sqlTipoDati.Numerico)

        ' INSERT NEW USER
        If m_user_id = 0 Then
            ' Note is written only for new contacts, as the fixed text NEWLETTER. txtNote is shown
            ' on edit but never saved.
            sql.sqlSetField("Note", "NEWLETTER", clsSqlDB.sqlTipoDati.Testo)
            sql.sqlInsert(False)
        Else 'UPDATE USER
            ' The update targets the single row whose id_sys matches the id that Compila loaded.
            sql.sqlSetWhere("id_sys", m_user_id, clsSqlDB.sqlTipoDati.Numerico)
            sql.sqlUpdate(False)
        End If

        sql = Nothing
        MsgBoxExt("Contatto salvato con successo!", True, True, False, Nothing)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
#End Region


#Region "CHIUSURA"

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

#End Region

#Region "TASTIERA"
    Private Sub BtnTastiera_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' Stores the currently focused control in the button's Tag; any exception is ignored.
            btnTastiera.Tag = Me.ActiveControl
        Catch exc As Exception

        End Try
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        ' The surname box is given focus before ApriTastieraRalveRixNew is called with this form,
        ' so it is the active control at that point.
        txtCognome.Focus()
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

#End Region

End Class
