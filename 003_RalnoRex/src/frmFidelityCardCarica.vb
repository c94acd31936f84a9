''' <summary>
''' Top-up of a customer's fidelity card: euro, points and minutes to add. The caller reads
''' m_result_euro, m_result_punti and m_result_minuti after the dialog closes (all 0 when
''' cancelled).
''' </summary>
Public Class frmFidelityCardCarica
    Inherits Form

    Public m_id_cliente As Long = 0
    ''' <summary>
    ''' The three results stay 0 unless CONFERMA's Click handler runs, so a cancelled dialog returns
    ''' zeros.
    ''' </summary>
    Public m_result_euro As Decimal = 0
    Public m_result_punti As Decimal = 0
    Public m_result_minuti As Decimal = 0

    Friend WithEvents txtEuro As New TextBox With {.Text = "0"}
    Friend WithEvents txtPunti As New TextBox With {.Text = "0"}
    Friend WithEvents txtMinuti As New TextBox With {.Text = "0"}
    ''' <summary>
    ''' The button's DialogResult closes the dialog only after its Click handler has run, so the
    ''' results are already set when the caller reads them.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Ricarica Fidelity Card"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoSize = True}
        ' Each pair becomes one row of the two-column grid. A string is turned into a Label, and
        ' the last pair places CHIUDI on the left and CONFERMA on the right.
        For Each oRiga In {New Object() {"Euro", txtEuro}, New Object() {"Punti", txtPunti}, New Object() {"Minuti", txtMinuti}, New Object() {btnChiudi, btnOk}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        AcceptButton = btnOk
        CancelButton = btnChiudi
        ClientSize = New Size(320, 140)
    End Sub

    Private Sub txt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtEuro.Validating, txtPunti.Validating, txtMinuti.Validating
        ' ValidateControl's result becomes Cancel, so a True keeps the focus in the box being
        ' checked.
        e.Cancel = ValidateControl(ValidateTipoDati.Valuta, sender, 2)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' An empty box is read as 0 instead of failing in CDec.
        m_result_euro = CDec(If(txtEuro.Text = "", "0", txtEuro.Text))
        m_result_punti = CDec(If(txtPunti.Text = "", "0", txtPunti.Text))
        m_result_minuti = CDec(If(txtMinuti.Text = "", "0", txtMinuti.Text))
    End Sub
End Class
