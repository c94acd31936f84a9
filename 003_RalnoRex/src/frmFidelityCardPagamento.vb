''' <summary>
''' Collects the payment of a fidelity card top-up: the top-up becomes a paid receipt (RIC) of
''' the customer, noted "FIDELITY CARD N." as the customer statement reads it. Meal vouchers
''' (m_buoni_pasto) preselect the ticket payment.
''' </summary>
Public Class frmFidelityCardPagamento
    Inherits Form

    ''' <summary>
    ''' The caller sets these fields before showing the dialog. m_ricarica_euro becomes the receipt
    ''' total and m_card_cliente goes into its note.
    ''' </summary>
    Public m_id_cliente As Long = 0
    Public m_card_cliente As String = String.Empty
    Public m_ricarica_euro As Decimal = 0
    Public m_buoni_pasto As Boolean = False

    Friend WithEvents cmbTipoPagamento As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 250}
    Friend WithEvents lblImporto As New Label With {.AutoSize = True}
    ''' <summary>
    ''' Unlike CHIUDI, this button has no DialogResult, so the dialog stays open until the receipt
    ''' is actually written.
    ''' </summary>
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA"}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Pagamento Ricarica"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        pnl.Controls.AddRange({lblImporto, cmbTipoPagamento, btnOk, btnChiudi})
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(300, 160)
    End Sub

    Private Sub frmFidelityCardPagamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblImporto.Text = "Ricarica " & FormatCurrency(m_ricarica_euro, 2)
        cmbTipoPagamento.DataSource = getDataTable("SELECT Codice, Descrizione FROM Tipo_Pagamenti ORDER BY Codice", "Table", Nothing, True)
        ' The members are set after DataSource. SelectedValue then returns the Codice written into
        ' tipoPagamento.
        cmbTipoPagamento.ValueMember = "Codice"
        cmbTipoPagamento.DisplayMember = "Descrizione"
        If m_buoni_pasto Then
            ' The loop does not stop at the first match, so the last payment type whose
            ' description contains "TICKET" (ignoring case) is selected. With no match, the list's
            ' default selection stays.
            For i As Integer = 0 To cmbTipoPagamento.Items.Count - 1
                If cmbTipoPagamento.GetItemText(cmbTipoPagamento.Items(i)).ToUpper.Contains("TICKET") Then cmbTipoPagamento.SelectedIndex = i
            Next
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' With nothing selected, for example an empty list, nothing is written and the dialog
        ' stays open.
        If cmbTipoPagamento.SelectedIndex < 0 Then Exit Sub
        Dim oSql As New clsSqlDB
        oSql.sqlConnection = connDB
        oSql.sqlTable = "Documenti"
        oSql.sqlSetField("tipoDocumento", "RIC", clsSqlDB.sqlTipoDati.Testo)
        oSql.sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
        oSql.sqlSetField("Ora", TimeOfDay.ToString("HH:mm:ss"), clsSqlDB.sqlTipoDati.Testo)
        ' The receipt number comes from getNumeroDocumento for the RIC series of the current year.
        oSql.sqlSetField("Numero", getNumeroDocumento(connDB, "Documenti", "Numero", "Data", Today.Year, "RIC", ""), clsSqlDB.sqlTipoDati.Numerico)
        oSql.sqlSetField("id_cli", m_id_cliente, clsSqlDB.sqlTipoDati.Numerico)
        oSql.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
        oSql.sqlSetField("tipoPagamento", cmbTipoPagamento.SelectedValue, clsSqlDB.sqlTipoDati.Numerico)
        oSql.sqlSetField("Totale", m_ricarica_euro, clsSqlDB.sqlTipoDati.Numerico)
        ' The receipt is saved as already paid, with the top-up amount as its total.
        oSql.sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)
        oSql.sqlSetField("Note", "RICARICA FIDELITY CARD N. " & m_card_cliente, clsSqlDB.sqlTipoDati.Testo)
        oSql.sqlInsert(False)
        ' On a database error the message is shown and the dialog stays open, so the user can try
        ' again or close.
        If oSql.sqlErrorNumber <> 0 Then
            MsgAlert(oSql.sqlErrorDescription, "error", False, False)
            Exit Sub
        End If
        ' OK is returned only after the insert succeeded.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
