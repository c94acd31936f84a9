''' <summary>
''' The touch keypad that asks for an amount. The caller sets m_Title and may set m_Value (the
''' value shown first) and m_Decimal; after OK m_Value holds the amount, after ANNULLA zero.
''' X multiplies: "10 X 7,50" gives 75 and m_PER 10 (ten meal vouchers of 7,50). % takes that
''' share of the value the keypad opened with.
''' </summary>
Public Class frmTastieraNumerica
    Public m_Title As String = String.Empty
    Public m_Value As Decimal = 0
    Public m_Decimal As Integer = 2
    Public m_PER As Decimal = 1
    Public m_RicaricaCard As Boolean = False

    Private m_ValoreIniziale As Decimal = 0
    ''' <summary>
    ''' The first key replaces the value shown at opening instead of adding to it.
    ''' </summary>
    Private m_Sostituisci As Boolean = True

    Private Sub frmTastieraNumerica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_Title <> String.Empty Then lblTitolo.Text = m_Title.ToUpper
        m_ValoreIniziale = m_Value
        m_PER = 1
        btnVirgola.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If m_Value <> 0 Then txtDisplay.Text = FormatNumber(m_Value, m_Decimal, , , TriState.False)
        ' A card top-up is an amount, never a share of one.
        If m_RicaricaCard Then btnPercentuale.Visible = False
        txtDisplay.SelectAll()
    End Sub

    Private Function getDisplay() As Decimal
        If IsNumeric(txtDisplay.Text) Then Return CDec(txtDisplay.Text)
        Return 0
    End Function

#Region "Tasti"
    Private Sub btnNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnVirgola.Click
        Dim sTasto As String = CType(sender, Button).Text
        If m_Sostituisci Then txtDisplay.Clear()
        m_Sostituisci = False
        If sTasto = btnVirgola.Text And txtDisplay.Text.Contains(sTasto) Then Exit Sub
        txtDisplay.AppendText(sTasto)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        m_Sostituisci = False
        If txtDisplay.TextLength > 0 Then txtDisplay.Text = txtDisplay.Text.Substring(0, txtDisplay.TextLength - 1)
    End Sub

    Private Sub btnCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanc.Click
        txtDisplay.Clear()
        m_PER = 1
        lblPer.Text = String.Empty
    End Sub

    Private Sub btnPer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPer.Click
        If getDisplay() <= 0 Then Exit Sub
        m_PER = getDisplay()
        lblPer.Text = m_PER & " X"
        txtDisplay.Clear()
    End Sub

    Private Sub btnPercentuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPercentuale.Click
        txtDisplay.Text = FormatNumber(m_ValoreIniziale * getDisplay() / 100, m_Decimal, , , TriState.False)
        m_Sostituisci = True
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        m_Value = Math.Round(getDisplay() * m_PER, m_Decimal)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        m_Value = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

End Class
