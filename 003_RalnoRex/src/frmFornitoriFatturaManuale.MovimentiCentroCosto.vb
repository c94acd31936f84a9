' Opens an accounting-entries dialog with this supplier invoice's totals, and lets the user pick a
' cost centre. The dialog receives its invoice type, read-only mode, amounts, supplier id and this
' form's MC_GUID before it is shown modally and then disposed.
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports SF20_NET

Partial Public Class frmFornitoriFatturaManuale
    Inherits System.Windows.Forms.Form

    Private Sub btnMovimentiContabili_Click(sender As System.Object, e As System.EventArgs) Handles btnMovimentiContabili.Click

        ' The click does nothing unless all three amounts are numeric, so the CDec conversions
        ' below cannot fail on text.
        If IsNumeric(txtImponibile.Text) AndAlso IsNumeric(txtIva.Text) AndAlso IsNumeric(txtTotale.Text) Then

            ' An m_Tipo of "N" sends "NCA"; any other value sends "FAQ".
            If m_Tipo = "N" Then
                frmClientiFatturaManualeConti.m_tipo_fattura = "NCA"
            Else
                frmClientiFatturaManualeConti.m_tipo_fattura = "FAQ"
            End If

            frmClientiFatturaManualeConti.m_readonly = True
            frmClientiFatturaManualeConti.n_totale_imponibile = CDec(txtImponibile.Text)
            frmClientiFatturaManualeConti.n_totale_iva = CDec(txtIva.Text)
            frmClientiFatturaManualeConti.n_totale_totale = CDec(txtTotale.Text)
            ' The supplier id is passed only when the supplier field has a Tag.
            If Not txtFornitore.Tag Is Nothing Then frmClientiFatturaManualeConti.nIdCliente = CLng(txtFornitore.Tag)
            frmClientiFatturaManualeConti.MC_GUID = MC_GUID
            frmClientiFatturaManualeConti.ShowDialog(Me)
            frmClientiFatturaManualeConti.Dispose()
        End If
    End Sub

    Private Sub btnRicercaCentro_Click(sender As System.Object, e As System.EventArgs) Handles btnRicercaCentro.Click
        ' Throwaway text boxes receive the chosen code and description, and they are disposed at
        ' the end.
        Dim txtMC_Sottoconto As New TextBox
        Dim txtMC_SottocontoDesc As New TextBox

        If SceltaCentroCosto(Me, txtMC_Sottoconto, txtMC_SottocontoDesc, "") Then
            txtCentroDescrizione.Tag = txtMC_Sottoconto.Text
            txtCentroDescrizione.Text = txtMC_SottocontoDesc.Text
        Else
            ' If the choice is cancelled, the Tag is reset to 0 and the description is cleared.
            txtCentroDescrizione.Tag = 0
            txtCentroDescrizione.Text = String.Empty
        End If
        txtMC_Sottoconto.Dispose()
        txtMC_SottocontoDesc.Dispose()
    End Sub

    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub txtCentroDescrizione_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
