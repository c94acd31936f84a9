''' <summary>
''' One variant of a category or subcategory (Categorie_Varianti): type (+/-, +, -, Nota,
''' Formato), description, position, prices, and the bill-of-materials item it unloads with its
''' quantity. m_id_variante is the row edited (0 = new) and, after OK, the row saved.
''' </summary>
Public Class frmVarianti
    Inherits Form

    ''' <summary>
    ''' Written as id_cat of the variant; m_sottocategoria only appears in the window title.
    ''' </summary>
    Public m_id_sottocategoria As Long = 0
    Public m_sottocategoria As String = String.Empty
    ''' <summary>
    ''' 0 makes SALVA insert a new row; a positive value makes it update that row.
    ''' </summary>
    Public m_id_variante As Long = 0

    ''' <summary>
    ''' Each row holds the code stored in tipo and the label shown in the combo. Items are added in
    ''' the same order, so the combo index is the row index.
    ''' </summary>
    Private ReadOnly m_Tipi As String(,) = {{"A", "+/-"}, {"+", "+"}, {"-", "-"}, {"N", "Nota"}, {"F", "Formato"}}

    Friend WithEvents cmbTipo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
    Friend WithEvents txtDescrizione As New TextBox With {.Width = 300}
    Friend WithEvents txtPosizione As New TextBox With {.Text = "0"}
    Friend WithEvents txtPrezzo As New TextBox With {.Text = "0"}
    Friend WithEvents txtPrezzoMeno As New TextBox With {.Text = "0"}
    Friend WithEvents txtPrezzoCon As New TextBox With {.Text = "0"}
    Friend WithEvents txtPrezzoSenza As New TextBox With {.Text = "0"}
    ''' <summary>
    ''' Tag holds the id_dis of the chosen item, with 0 meaning none; the box itself only shows the
    ''' item's name.
    ''' </summary>
    Friend WithEvents txtArticolo As New TextBox With {.Width = 300, .ReadOnly = True, .Tag = 0}
    Friend WithEvents btnArticolo As New Button With {.Text = "..."}
    Friend WithEvents txtQuantita As New TextBox With {.Text = "0"}
    Friend WithEvents btnSalva As New Button With {.Text = "SALVA"}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Variante"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        For i As Integer = 0 To m_Tipi.GetUpperBound(0)
            cmbTipo.Items.Add(m_Tipi(i, 1))
        Next
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        ' Each row fills the two columns of the panel: a string becomes a label, and a control
        ' such as the item button is placed as it is.
        For Each oRiga In {New Object() {"Tipo", cmbTipo}, New Object() {"Descrizione", txtDescrizione}, New Object() {"Posizione", txtPosizione}, New Object() {"Prezzo", txtPrezzo},
                           New Object() {"Prezzo Meno", txtPrezzoMeno}, New Object() {"Prezzo Con", txtPrezzoCon}, New Object() {"Prezzo Senza", txtPrezzoSenza},
                           New Object() {btnArticolo, txtArticolo}, New Object() {"Quantità", txtQuantita}, New Object() {btnChiudi, btnSalva}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(460, 360)
    End Sub

    Private Sub frmVarianti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Variante " & m_sottocategoria
        ' A new variant starts on the first type and the default zero fields.
        cmbTipo.SelectedIndex = 0
        If m_id_variante = 0 Then Exit Sub
        ' The LEFT JOIN keeps a variant whose item is missing or 0, and Articolo then reads as
        ' empty.
        Dim dt As DataTable = getDataTableParametri("SELECT Categorie_Varianti.*, Articoli.Articolo FROM Categorie_Varianti LEFT JOIN Articoli ON Categorie_Varianti.id_dis=Articoli.id_sys WHERE Categorie_Varianti.id_sys=@p0", m_id_variante)
        If dt.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        ' A stored code that is not in m_Tipi leaves the first type selected.
        For i As Integer = 0 To m_Tipi.GetUpperBound(0)
            If m_Tipi(i, 0) = r("tipo").ToString Then cmbTipo.SelectedIndex = i
        Next
        txtDescrizione.Text = r("descrizione").ToString
        txtPosizione.Text = Val(r("posizione").ToString)
        txtPrezzo.Text = FormatNumber(DecimaleDB(r("prezzo")), 2)
        txtPrezzoMeno.Text = FormatNumber(DecimaleDB(r("prezzo_meno")), 2)
        txtPrezzoCon.Text = FormatNumber(DecimaleDB(r("prezzo_con")), 2)
        txtPrezzoSenza.Text = FormatNumber(DecimaleDB(r("prezzo_senza")), 2)
        txtArticolo.Tag = Val(r("id_dis").ToString)
        txtArticolo.Text = r("Articolo").ToString
        ' The quantity is shown with 5 decimals, while the prices use 2.
        txtQuantita.Text = FormatNumber(DecimaleDB(r("Quantita")), 5)
    End Sub

    Private Sub txtNumero_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPosizione.Validating, txtPrezzo.Validating, txtPrezzoMeno.Validating, txtPrezzoCon.Validating, txtPrezzoSenza.Validating, txtQuantita.Validating
        ' One handler checks every numeric field; setting Cancel keeps the focus on a field that
        ' fails.
        e.Cancel = ValidateControl(ValidateTipoDati.Numerico, sender, 2)
    End Sub

    Private Sub btnArticolo_Click(sender As Object, e As EventArgs) Handles btnArticolo.Click
        ' SceltaArticoloMagazzino fills the box; the Tag is then passed through Val so the save
        ' reads it as a number.
        SceltaArticoloMagazzino(Me, txtArticolo, txtArticolo, "")
        txtArticolo.Tag = Val(txtArticolo.Tag)
    End Sub

    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        Dim oSql As New clsSqlDB
        oSql.sqlConnection = connDB
        oSql.sqlTable = "categorie_varianti"
        oSql.sqlSetField("id_cat", m_id_sottocategoria, clsSqlDB.sqlTipoDati.Numerico)
        ' Math.Max maps a combo with no selection (-1) to the first type.
        oSql.sqlSetField("tipo", m_Tipi(Math.Max(cmbTipo.SelectedIndex, 0), 0), clsSqlDB.sqlTipoDati.Testo)
        oSql.sqlSetField("descrizione", txtDescrizione.Text.ToUpper, clsSqlDB.sqlTipoDati.Testo)
        oSql.sqlSetField("posizione", Val(txtPosizione.Text), clsSqlDB.sqlTipoDati.Numerico)
        ' Each pair is a column and its text: an empty box is written as 0, and other text goes
        ' through CDec in the current culture.
        For Each oPrezzo In {({"prezzo", txtPrezzo.Text}), ({"prezzo_meno", txtPrezzoMeno.Text}), ({"prezzo_con", txtPrezzoCon.Text}), ({"prezzo_senza", txtPrezzoSenza.Text}), ({"Quantita", txtQuantita.Text})}
            oSql.sqlSetField(oPrezzo(0), CDec(If(oPrezzo(1) = "", "0", oPrezzo(1))), clsSqlDB.sqlTipoDati.Numerico)
        Next
        oSql.sqlSetField("id_dis", Val(txtArticolo.Tag), clsSqlDB.sqlTipoDati.Numerico)
        ' A positive id updates that row; otherwise a new row is inserted.
        If m_id_variante > 0 Then
            oSql.sqlSetWhere("id_sys", m_id_variante, clsSqlDB.sqlTipoDati.Numerico)
            oSql.sqlUpdate(False)
        Else
            oSql.sqlInsert(False)
        End If
        ' On a database error the message is shown and the form stays open, with m_id_variante
        ' unchanged.
        If oSql.sqlErrorNumber <> 0 Then
            MsgAlert(oSql.sqlErrorDescription, "error", False, False)
            Exit Sub
        End If
        ' sqlID becomes the variant id that the caller reads after OK.
        m_id_variante = oSql.sqlID
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
