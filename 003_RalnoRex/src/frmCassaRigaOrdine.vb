''' <summary>
''' Edits one row of the till's order (frmCassa, row m_nRow): article text, quantity, price,
''' note, turn and seat. A saved row (m_IdOrdArticolo) is changed in Tavoli_Ordini_Articoli too;
''' m_ModificaQuantita tells the caller that quantity or price changed, m_SboccoTurno that the
''' turn did.
''' </summary>
Public Class frmCassaRigaOrdine
    Inherits Form

    ''' <summary>
    ''' Index into the till form's dgArticoliOrdinati; both handlers check it against RowCount
    ''' before use.
    ''' </summary>
    Public m_nRow As Integer = 0
    ''' <summary>
    ''' A value of 0 means the row has no saved record, so only the grid is changed.
    ''' </summary>
    Public m_IdOrdArticolo As Long = 0
    Public m_QuantitaIniziale As Decimal = 0
    ''' <summary>
    ''' An Integer used as a flag: only set to 1 here, never reset.
    ''' </summary>
    Public m_ModificaQuantita As Integer = 0
    Public m_SboccoTurno As Boolean = False

    Friend WithEvents txtIdArt As New TextBox With {.Visible = False}
    Friend WithEvents txtArticolo As New TextBox With {.Width = 300}
    Friend WithEvents txtQuantita As New TextBox With {.Width = 100}
    Friend WithEvents txtPrezzo As New TextBox With {.Width = 100}
    Friend WithEvents txtNote As New TextBox With {.Width = 300}
    Friend WithEvents cmbTurni As New ComboBox With {.Width = 100}
    Friend WithEvents cmbPosto As New ComboBox With {.Width = 100}
    Friend WithEvents btnElimina As New Button With {.Text = "ELIMINA", .Width = 120, .Height = 40}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        Text = "Riga ordine"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' Val reads the leading digits of these items, so "3T" is stored as 3 and an empty choice
        ' as 0.
        cmbTurni.Items.AddRange({"1T", "2T", "3T", "4T", "5T", "6T"})
        cmbPosto.Items.AddRange({"1P", "2P", "3P", "4P", "5P", "6P"})
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoSize = True}
        ' Each pair is a label text or a control, then a control; strings are turned into labels,
        ' so the last two pairs place the buttons and the hidden id box.
        For Each oRiga In {New Object() {"Articolo", txtArticolo}, New Object() {"Quantità", txtQuantita}, New Object() {"Prezzo", txtPrezzo}, New Object() {"Note", txtNote},
                           New Object() {"Turno", cmbTurni}, New Object() {"Posto", cmbPosto}, New Object() {btnChiudi, btnOk}, New Object() {btnElimina, txtIdArt}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(460, 330)
    End Sub

    ''' <summary>
    ''' Takes the most recently opened till form and gives Nothing when none is open.
    ''' </summary>
    Private Function Cassa() As frmCassa
        Return Application.OpenForms.OfType(Of frmCassa).LastOrDefault
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim oCassa As frmCassa = Cassa()
        ' On an early exit the button's DialogResult still closes the form with OK.
        If oCassa Is Nothing OrElse m_nRow >= oCassa.dgArticoliOrdinati.RowCount Then Exit Sub
        Dim oRiga As DataGridViewRow = oCassa.dgArticoliOrdinati.Rows(m_nRow)
        ' Commas become dots because Val reads only a dot: "1,5" gives 1.5, and text not starting
        ' with digits gives 0.
        Dim nQuantita As Decimal = CDec(Val(txtQuantita.Text.Replace(",", ".")))
        Dim nPrezzo As Decimal = If(IsNumeric(txtPrezzo.Text), CDec(txtPrezzo.Text), 0)
        If nQuantita <> m_QuantitaIniziale Or nPrezzo <> CDec(oRiga.Cells("Prezzo").Value) Then m_ModificaQuantita = 1
        m_SboccoTurno = (cmbTurni.Text <> oRiga.Cells("Turno").Value.ToString)
        oRiga.Cells("Articolo").Value = txtArticolo.Text.Trim.ToUpper
        oRiga.Cells("Quantita").Value = nQuantita
        oRiga.Cells("Prezzo").Value = FormatNumber(nPrezzo, 2)
        oRiga.Cells("Importo").Value = FormatNumber(nQuantita * nPrezzo, 2)
        oRiga.Cells("Note").Value = txtNote.Text
        oRiga.Cells("Turno").Value = cmbTurni.Text
        oRiga.Cells("Posto").Value = cmbPosto.Text
        If m_IdOrdArticolo > 0 Then
            Using cmd As New SqlClient.SqlCommand("UPDATE Tavoli_Ordini_Articoli SET Articolo=@a, Quantita=@q, prezzo=@p, importo=@i, Note=@n, Turno=@t, Posto=@s WHERE id_sys=@id", connDB)
                cmd.Parameters.AddWithValue("@a", txtArticolo.Text.Trim.ToUpper)
                cmd.Parameters.AddWithValue("@q", nQuantita)
                cmd.Parameters.AddWithValue("@p", nPrezzo)
                cmd.Parameters.AddWithValue("@i", nQuantita * nPrezzo)
                cmd.Parameters.AddWithValue("@n", txtNote.Text)
                cmd.Parameters.AddWithValue("@t", CInt(Val(cmbTurni.Text)))
                cmd.Parameters.AddWithValue("@s", CInt(Val(cmbPosto.Text)))
                cmd.Parameters.AddWithValue("@id", m_IdOrdArticolo)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Takes the row off the order (and off the table's saved order).
    ''' </summary>
    Private Sub btnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        Dim oCassa As frmCassa = Cassa()
        If oCassa Is Nothing OrElse m_nRow >= oCassa.dgArticoliOrdinati.RowCount Then Exit Sub
        ' The saved record is deleted before the grid row is removed, using the same id test as
        ' the update in btnOk_Click.
        If m_IdOrdArticolo > 0 Then ExecuteQueryParametri("DELETE FROM Tavoli_Ordini_Articoli WHERE id_sys=@p0", m_IdOrdArticolo)
        oCassa.dgArticoliOrdinati.Rows.RemoveAt(m_nRow)
        ' A deletion is reported to the caller the same way as a quantity or price change.
        m_ModificaQuantita = 1
        DialogResult = DialogResult.OK
    End Sub
End Class
