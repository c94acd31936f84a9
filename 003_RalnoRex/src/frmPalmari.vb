' Edits one row of the Palmari table selected by m_id_palmare, which the caller must set before
' the form loads. Load fills the user list first, then reads that row into the controls and maps
' Stato to the state combo. OK writes back only the note, user and state through clsSqlDB, keyed
' on the same id_sys. The form returns OK only when the update reports no error.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmPalmari

    ''' <summary>
    ''' Key of the edited row; if no row matches, Load leaves the controls empty.
    ''' </summary>
    Public m_id_palmare As Long = 0


    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' Static keeps its value between activations, so the formatting runs only on the first
        ' activation.
        Static bAlreadyActive As Boolean = False

        If Not bAlreadyActive Then

            uiFormatForm(Me, True, False)

            bAlreadyActive = True

        End If  ' If bAlreadyActive Then ...

    End Sub

    Private Sub frmPalmari_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dttPalmare As DataTable

        On Error GoTo ErrLoad

        ' Filled before the row is read so that setting SelectedValue below can find the user.
        Call CompilaUtenti(cmbUtente, False, False)

        dttPalmare = getDataTable("SELECT * FROM Palmari WHERE id_sys=" & m_id_palmare, "Table", Nothing, True)

        If dttPalmare.Rows.Count > 0 Then

            txtData.Text = dttPalmare.Rows(0).Item("Data").ToString()
            txtPalamare.Text = dttPalmare.Rows(0).Item("Palmare").ToString()
            txtNote.Text = dttPalmare.Rows(0).Item("note").ToString()
            cmbUtente.SelectedValue = dttPalmare.Rows(0).Item("id_usr_login").ToString()

            ' Only "A" selects index 1; any other or empty value shows index 0.
            If dttPalmare.Rows(0).Item("Stato").ToString() = "A" Then

                cmbStato.SelectedIndex = 1
            Else
                cmbStato.SelectedIndex = 0

            End If


        End If

        dttPalmare.Dispose()
        Exit Sub

ErrLoad:
        ' Any load failure shows the message and returns Cancel.
        MsgBoxExt(Err.Description, "error", False, False, Nothing, "")
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim sqlDb As clsSqlDB

        sqlDb = New clsSqlDB
        sqlDb.sqlConnection = connDB
        sqlDb.sqlTable = "Palmari"
        sqlDb.sqlSetField("Note", txtNote.Text, clsSqlDB.sqlTipoDati.Testo)
        sqlDb.sqlSetField("id_usr_login", cmbUtente.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)

        ' Index 0 is saved as "D", so a row loaded with, for example, "X" is written back as "D".
        If cmbStato.SelectedIndex = 0 Then
            sqlDb.sqlSetField("Stato", "D", clsSqlDB.sqlTipoDati.Testo)
        Else
            sqlDb.sqlSetField("Stato", "A", clsSqlDB.sqlTipoDati.Testo)
        End If

        sqlDb.sqlSetWhere("id_sys", m_id_palmare, clsSqlDB.sqlTipoDati.Numerico)
        sqlDb.sqlUpdate(False)

        If sqlDb.sqlErrorNumber <> 0 Then
            MsgBoxExt(sqlDb.sqlErrorDescription, "error", False, False, Nothing, "")
        Else
            sqlDb = Nothing

            MsgAlert("Salvataggio dispositivo effettuato con successo.", "success", False, False)
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
