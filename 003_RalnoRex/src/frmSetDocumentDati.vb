''' <summary>
''' Customer and notes of a saved document (mIdDocument), asked after the receipt (mode 5).
''' </summary>
Public Class frmSetDocumentDati
    Inherits Form

    ''' <summary>
    ''' id_sys of the Documenti row that CONFERMA updates; the caller sets it before showing the
    ''' form.
    ''' </summary>
    Public mIdDocument As Long = 0

    Friend WithEvents cmbCliente As New ComboBox With {.Width = 300, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtNote As New TextBox With {.Width = 300}
    ''' <summary>
    ''' Clicking either button closes the dialog with its result; CONFERMA also runs the update in
    ''' btnOk_Click.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        Text = "Dati documento"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        ' Each row fills the two columns of the panel: a string becomes a label, and a control is
        ' added as it is.
        For Each oRiga In {New Object() {"Cliente", cmbCliente}, New Object() {"Note", txtNote}, New Object() {btnChiudi, btnOk}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(420, 140)
    End Sub

    Private Sub frmSetDocumentDati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The UNION puts a blank entry with id 0 in the list, so choosing nothing writes id_cli 0.
        ' ISNULL stops a missing surname or name from turning the whole text NULL, and ORDER BY
        ' sorts the whole union by name.
        cmbCliente.DataSource = getDataTable("SELECT 0 AS id_sys, '' AS Nome UNION ALL SELECT id_sys, ISNULL(Cognome,'') + ' ' + ISNULL(Nome,'') FROM Clienti ORDER BY Nome", "Table", Nothing, True)
        cmbCliente.DisplayMember = "Nome"
        cmbCliente.ValueMember = "id_sys"
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The command uses the shared connDB, which must already be open, and runs without a
        ' transaction.
        Using cmd As New SqlClient.SqlCommand("UPDATE Documenti SET id_cli=@c, Note=@n WHERE id_sys=@id", connDB)
            ' Val turns the selected id into a number, giving 0 when nothing is selected.
            cmd.Parameters.AddWithValue("@c", CLng(Val(cmbCliente.SelectedValue)))
            cmd.Parameters.AddWithValue("@n", txtNote.Text)
            cmd.Parameters.AddWithValue("@id", mIdDocument)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
