''' <summary>
''' Links a row of a received supplier invoice to a catalogue item: an item found by search, or a new
''' one made from the row (description, supplier code, purchase price, VAT). The item keeps the
''' supplier's code and price; OK hands back result_id_art and result_codice_articolo.
''' </summary>
Public Class frmImportArticoloFA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by the caller before the form is shown: the invoice row's supplier code, description,
    ''' quantity, prices and VAT. Load reads them once for the label, and the two buttons read them
    ''' again.
    ''' </summary>
    Public m_id_riga_doc As Long
    Public m_id_fornitore As Long
    Public m_codice_fornitore As String = String.Empty
    Public m_descrizione_articolo As String = String.Empty
    Public m_quantita_articolo As Decimal
    Public m_prezzo_acquisto As Decimal
    Public m_iva_articolo As Decimal
    Public m_importo_articolo As Decimal
    ''' <summary>
    ''' Stays 0 and empty unless Collega runs, which is what happens when the dialog returns OK.
    ''' </summary>
    Public result_id_art As Long
    Public result_codice_articolo As String = String.Empty

    Private lblRiga As New Label
    Private WithEvents btnCerca As New Button
    Private WithEvents btnNuovo As New Button
    Private WithEvents btnAnnulla As New Button

    Public Sub New()
        Me.Text = "Importa Articolo"
        Me.Size = New Size(560, 220)
        Me.StartPosition = FormStartPosition.CenterParent
        lblRiga.SetBounds(12, 12, 520, 100)
        btnCerca.Text = "CERCA ARTICOLO"
        btnCerca.SetBounds(12, 125, 160, 40)
        btnNuovo.Text = "NUOVO ARTICOLO"
        btnNuovo.SetBounds(182, 125, 160, 40)
        btnAnnulla.Text = "ANNULLA"
        btnAnnulla.SetBounds(372, 125, 160, 40)
        Me.Controls.AddRange({lblRiga, btnCerca, btnNuovo, btnAnnulla})
        Me.CancelButton = btnAnnulla
    End Sub

    Private Sub frmImportArticoloFA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblRiga.Text = m_codice_fornitore & " - " & m_descrizione_articolo & vbCrLf & "Quantità: " & FormatNumber(m_quantita_articolo, 2) &
                       "   Prezzo: " & FormatNumber(m_prezzo_acquisto, 2) & "   Iva: " & m_iva_articolo & "   Importo: " & FormatNumber(m_importo_articolo, 2)
    End Sub

    Private Sub btnCerca_Click(sender As Object, e As EventArgs) Handles btnCerca.Click
        Dim txtId As New TextBox, txtTesto As New TextBox
        ' The search starts from the row's description. It writes the chosen id into a throwaway
        ' text box. An empty or non-numeric id gives 0 through Val, and Collega ignores 0, so the
        ' dialog stays open.
        If SceltaArticolo(Me, txtId, txtTesto, m_descrizione_articolo, False, False, False, False) Then Collega(CLng(Val(txtId.Text)))
        txtId.Dispose()
        txtTesto.Dispose()
    End Sub

    Private Sub btnNuovo_Click(sender As Object, e As EventArgs) Handles btnNuovo.Click
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Articoli"
        ' The new item gets only its upper-case description, the row's VAT in both VAT fields, and
        ' a list price of 0. Collega then writes the supplier fields, so both buttons finish the
        ' same way. If the insert fails, nothing is linked and the form stays open.
        oDB.sqlSetField("Articolo", m_descrizione_articolo.ToUpper, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("iva", m_iva_articolo, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("ivaA", m_iva_articolo, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("Listino1", 0, clsSqlDB.sqlTipoDati.Numerico)
        If oDB.sqlInsert(False) Then Collega(oDB.sqlID)
    End Sub

    Private Sub Collega(id_art As Long)
        ' An id of 0 means nothing was chosen: the method returns without setting DialogResult, so
        ' the dialog stays open.
        If id_art = 0 Then Exit Sub
        Dim oDB As New clsSqlDB
        oDB.sqlConnection = connDB
        oDB.sqlTable = "Articoli"
        ' These overwrite whatever supplier code, supplier and purchase price the item already
        ' had, including on an item found by search.
        oDB.sqlSetField("CodiceFornitore", m_codice_fornitore, clsSqlDB.sqlTipoDati.Testo)
        oDB.sqlSetField("id_for", m_id_fornitore, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetField("PrezzoA", m_prezzo_acquisto, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlSetWhere("id_sys", id_art, clsSqlDB.sqlTipoDati.Numerico)
        oDB.sqlUpdate(False)
        result_id_art = id_art
        ' The code handed back is the item's Codice, or its barcode when Codice is NULL. If the
        ' lookup leaves it empty, the id is used instead, so item 42 returns "42".
        getRecord("Articoli", "id_sys", id_art, "ISNULL(Codice, barcode)", result_codice_articolo)
        If result_codice_articolo = String.Empty Then result_codice_articolo = id_art.ToString
        ' Setting DialogResult on a modal form closes it, and OK tells the caller to read the two
        ' result fields.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
