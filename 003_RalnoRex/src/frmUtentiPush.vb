''' <summary>
''' A dialog that queues a push message for one waiter or for all users by inserting rows into the
''' Utenti_Push table. On load it fills the waiter list and opens the Windows keyboard, and the form
''' is formatted once on its first activation. Sending checks that a message was typed, writes the
''' rows through clsSqlDB and closes with OK. Both cancel buttons close with Cancel. Each row is
''' stored with state "A", the current time as text and the logged-in user's id.
''' </summary>
Public Class frmUtentiPush

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Static keeps the flag across activations, so formatting runs on the first activation
        ' only, not on every refocus.
        Static bFirst As Boolean = False
        If bFirst = False Then
            Call uiFormatForm(Me, True, False)
            bFirst = True
        End If
    End Sub

    Private Sub frmUtentiPush_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo's SelectedValue is later converted with CLng and used as the target user id,
        ' so the list has to supply numeric values.
        Call CompilaUtenti(cmbCameriere, False, False)
        Call ApriTastieraWindows(Me, True, False)
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        ' Only an exactly empty message is rejected; text made only of spaces still gets sent.
        If txtMessaggio.Text = String.Empty Then
            Call MsgBoxExt("Attenzione, inserire il messaggio da inviare al cameriere!", False, False, False, Nothing, "")
        Else
            ' Invio PUSH camerieri
            Call UtenteInviaPush(CLng(cmbCameriere.SelectedValue), txtMessaggio.Text)
            ' chiudo messaggio
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub


    Private Sub UtenteInviaPush(ByVal id_usr As Long, ByVal sMessaggio As String)
        Dim myDB As clsSqlDB = New clsSqlDB
        Dim dtb As DataTable

        ' A positive id inserts a single row; zero or a negative id inserts one row for each
        ' record in Utenti.
        If id_usr > 0 Then
            '
            '   Messaggio verso l'utente
            '
            myDB.sqlConnection = connDB
            myDB.sqlTable = "Utenti_Push"

            myDB.sqlSetField("id_usr", CStr(id_usr), clsSqlDB.sqlTipoDati.Numerico)
            ' The single-user message is prefixed with the selected name and a <br>, all in upper
            ' case, while the broadcast below stores the text as typed.
            myDB.sqlSetField("messaggio", cmbCameriere.Text.ToUpper + "<br>" + sMessaggio.ToUpper, clsSqlDB.sqlTipoDati.Testo)
            myDB.sqlSetField("stato", "A", clsSqlDB.sqlTipoDati.Testo)
            ' Now is turned into text with CStr, so the stored format follows the current culture
            ' settings.
            myDB.sqlSetField("log_data", CStr(Now), clsSqlDB.sqlTipoDati.Testo)
            myDB.sqlSetField("log_usr", CStr(m_Login_Id), clsSqlDB.sqlTipoDati.Numerico)

            myDB.sqlInsert(False)
        Else
            dtb = getDataTable("SELECT * FROM Utenti", "Table", Nothing, True)

            For Each dtr As DataRow In dtb.Rows
                '
                'Messaggio verso TUTTI
                '
                myDB = New clsSqlDB
                myDB.sqlConnection = connDB
                myDB.sqlTable = "Utenti_Push"

                ' In the broadcast, the target id comes from the id_sys column of Utenti.
                myDB.sqlSetField("id_usr", CStr(dtr("id_sys")), clsSqlDB.sqlTipoDati.Numerico)
                myDB.sqlSetField("messaggio", sMessaggio, clsSqlDB.sqlTipoDati.Testo)
                myDB.sqlSetField("stato", "A", clsSqlDB.sqlTipoDati.Testo)
                myDB.sqlSetField("log_data", CStr(Now), clsSqlDB.sqlTipoDati.Testo)
                myDB.sqlSetField("log_usr", CStr(m_Login_Id), clsSqlDB.sqlTipoDati.Numerico)

                myDB.sqlInsert(False)
            Next

            dtb.Dispose()
        End If

        myDB = Nothing
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        Call ApriTastieraWindows(Me, True, False)
    End Sub
End Class
