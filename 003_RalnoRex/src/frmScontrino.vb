''' <summary>
''' Shows a saved document (m_Id_DOC): its header and rows, with a reprint on the pre-bill printer.
''' </summary>
Public Class frmScontrino
    Inherits Form

    ''' <summary>
    ''' The document's id_sys must be set before the form loads; its rows are found by id_rif.
    ''' </summary>
    Public m_Id_DOC As Long = 0

    Friend WithEvents lblDocumento As New Label With {.Dock = DockStyle.Top, .Height = 50, .Font = New Font("Segoe UI", 11, FontStyle.Bold)}
    Friend WithEvents dgRighe As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents btnStampa As New Button With {.Text = "RISTAMPA", .Dock = DockStyle.Left, .Width = 150}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right, .Width = 150}

    Public Sub New()
        Text = "Documento"
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New Panel With {.Dock = DockStyle.Bottom, .Height = 50}
        pnl.Controls.AddRange({btnStampa, btnChiudi})
        ' Docking follows the order in Controls. The label and the button panel, added later, take
        ' the top and bottom edges first, and dgRighe fills what is left.
        Controls.AddRange({dgRighe, pnl, lblDocumento})
        CancelButton = btnChiudi
        ClientSize = New Size(600, 450)
    End Sub

    Private Sub frmScontrino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = getDataTableParametri("SELECT tipoDocumento, Numero, Data, Ora, Totale FROM Documenti WHERE id_sys=@p0", m_Id_DOC)
        ' The header is set only when the document exists. Commas become dots before Val, since
        ' Val reads only "." as a decimal point; for example, "12,50" gives 12.5, shown as
        ' currency with two decimals.
        If dt.Rows.Count > 0 Then lblDocumento.Text = getDescrizionePagamento(dt.Rows(0)("tipoDocumento").ToString) & " N." & dt.Rows(0)("Numero").ToString & " DEL " & Format(dt.Rows(0)("Data"), "dd/MM/yyyy") & " " & dt.Rows(0)("Ora").ToString & vbCrLf & "TOTALE " & FormatCurrency(Val(dt.Rows(0)("Totale").ToString.Replace(",", ".")), 2)
        dgRighe.DataSource = getDataTableParametri("SELECT Quantita, Articolo, prezzo AS Prezzo, importo AS Importo FROM Documenti_Item WHERE id_rif=@p0 ORDER BY id_sys", m_Id_DOC)
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        Dim oStampa As New clsPrint80mm
        ' With the "Stampante Predefinita" setting no printer name is given; any other setting
        ' names the printer to use.
        If My.Settings.StampantePreconto <> "Stampante Predefinita" Then oStampa.m_printer_name = My.Settings.StampantePreconto
        oStampa.PrintIntestazioneAzienda(1, 9)
        ' The header printed is the label's text, so the reprint carries the same number, date and
        ' total shown on screen.
        oStampa.PrintRow(lblDocumento.Text, 0, 9, True)
        ' The rows come from the grid's DataTable and go through the same comma-to-dot conversion,
        ' so each quantity, price and amount prints as a Decimal.
        For Each r As DataRow In CType(dgRighe.DataSource, DataTable).Rows
            oStampa.PrintRowVendita(CDec(Val(r("Quantita").ToString.Replace(",", "."))), r("Articolo").ToString, CDec(Val(r("Prezzo").ToString.Replace(",", "."))), CDec(Val(r("Importo").ToString.Replace(",", "."))), 0, 9)
        Next
        oStampa.Print()
    End Sub
End Class
