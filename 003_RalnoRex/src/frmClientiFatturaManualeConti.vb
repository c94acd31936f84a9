''' <summary>
''' The accounts of an invoice before it is saved: the ledger rows (Conto, Tipo, Dare, Avere) of the
''' document MC_GUID, or for a new one the accounts of its causale (Causali_Contabili_Conti, in their
''' order: the customer or supplier with the total, then the taxable and the VAT), on the side each
''' one's Movimento names. OK hands the rows back in oTableContabilita; m_readonly only shows them.
''' </summary>
Public Class frmClientiFatturaManualeConti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the causale. "FAT" maps to causale FVE, and any other value is used as the causale
    ''' code as it stands.
    ''' </summary>
    Public m_tipo_fattura As String = "FAT"
    Public m_readonly As Boolean = False
    Public n_totale_imponibile As Decimal
    Public n_totale_iva As Decimal
    Public n_totale_totale As Decimal
    Public nIdCliente As Long
    Public MC_GUID As String = String.Empty
    Public oTableContabilita As DataTable

    Private WithEvents dgConti As New DataGridView
    Private WithEvents btnOK As New Button
    Private WithEvents btnAnnulla As New Button

    Public Sub New()
        Me.Text = "Conti"
        Me.Size = New Size(700, 400)
        Me.StartPosition = FormStartPosition.CenterParent
        dgConti.Dock = DockStyle.Top
        dgConti.Height = 300
        dgConti.AllowUserToAddRows = False
        btnOK.Text = "OK"
        btnOK.SetBounds(460, 315, 100, 35)
        btnAnnulla.Text = "ANNULLA"
        btnAnnulla.SetBounds(570, 315, 100, 35)
        Me.Controls.AddRange({dgConti, btnOK, btnAnnulla})
        Me.CancelButton = btnAnnulla
    End Sub

    Private Sub frmClientiFatturaManualeConti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        oTableContabilita = New DataTable("Table")
        Try
            ' The saved rows come back ordered by id_sys, in five columns: id_mov, Conto, Tipo,
            ' Dare, Avere. The causale rows below are added positionally in this same column
            ' order.
            oTableContabilita = getDataTableParametri("SELECT id_sys AS id_mov, Conto, Conto_Tipo AS Tipo, Dare, Avere FROM Movimenti_Contabili WHERE Reg_Guid=@p0 ORDER BY id_sys", MC_GUID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' The causale is used only when the document has no saved rows, for example when MC_GUID
        ' is still empty. Saved rows are never merged with the causale.
        If oTableContabilita.Rows.Count = 0 Then
            Dim sCausale As String = If(m_tipo_fattura = "FAT", "FVE", m_tipo_fattura)
            ' Amounts are handed out by position. The first causale account gets the total, the
            ' second the taxable and the third the VAT, and any further account gets 0. Math.Abs
            ' turns totals of -122, -100 and -22 into 122, 100 and 22, so only Movimento decides
            ' the side.
            Dim aImporti() As Decimal = {Math.Abs(n_totale_totale), Math.Abs(n_totale_imponibile), Math.Abs(n_totale_iva)}
            Dim nRiga As Integer = 0
            Dim dtConti As New DataTable("Table")
            Try
                dtConti = getDataTableParametri("SELECT Conti_Economici.Codice, Conti_Economici.Tipo, Causali_Contabili_Conti.Movimento FROM Causali_Contabili_Conti, Conti_Economici, Causali_Contabili " &
                                                  "WHERE Causali_Contabili_Conti.id_con=Conti_Economici.id_sys AND Causali_Contabili_Conti.id_cau=Causali_Contabili.id_sys AND Causali_Contabili.codice=@p0 ORDER BY Causali_Contabili_Conti.Ordine", sCausale)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            For Each r As DataRow In dtConti.Rows
                Dim nImporto As Decimal = If(nRiga < aImporti.Length, aImporti(nRiga), 0D)
                ' Movimento "A" puts the amount in Avere, and any other value puts it in Dare.
                ' id_mov 0 marks a row that has no saved movement yet.
                If r("Movimento").ToString = "A" Then
                    oTableContabilita.Rows.Add(0, r("Codice"), r("Tipo"), 0, nImporto)
                Else
                    oTableContabilita.Rows.Add(0, r("Codice"), r("Tipo"), nImporto, 0)
                End If
                nRiga += 1
            Next
        End If
        ' Binding the table itself means grid edits change oTableContabilita directly, and that
        ' table is what the caller reads back.
        dgConti.DataSource = oTableContabilita
        dgConti.ReadOnly = m_readonly
        btnOK.Visible = Not m_readonly
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' EndEdit commits a cell that is still being edited, so its value reaches
        ' oTableContabilita before the dialog closes.
        dgConti.EndEdit()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
