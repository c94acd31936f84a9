''' <summary>
''' The takings screen's register buttons: the shift closing, the register (RT) functions, the
''' fiscal closing and the takings of past closings, the cash machine; a row's document.
''' </summary>
Partial Public Class frmReportIncassiGiornalieri

    Private Sub btnChiusuraTurno_Click(sender As Object, e As EventArgs) Handles btnChiusuraTurno.Click
        Dim frm As New frmChiusuraTurno
        frm.ShowDialog()
        frm.Dispose()
        InitCompila()
    End Sub

    Private Sub btnFunzioniRT_Click(sender As Object, e As EventArgs) Handles btnFunzioniRT.Click
        Dim frm As New frmRtFunzioni
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>The fiscal closing, then the list again.</summary>
    Private Sub btnChiusuraCassa_Click(sender As Object, e As EventArgs) Handles btnChiusuraCassa.Click
        If ChiusuraFiscaleCassa() Then InitCompila()
    End Sub

    ''' <summary>The takings of a fiscal closing, as the management report opens them.</summary>
    Private Sub ApriChiusura(nChiusura As Integer)
        If nChiusura <= 0 Then Exit Sub
        Dim frm As New frmReportIncassiGiornalieri With {.nNumeroChiusuraFiscale = nChiusura, .m_data_view = getDataChiusura(nChiusura)}
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnUltimaChiusura_Click(sender As Object, e As EventArgs) Handles btnUltimaChiusura.Click
        ApriChiusura(CInt(getNumeroChiusuraCassa(connDB)) - 1)
    End Sub

    ''' <summary>The takings of the fiscal closing whose number is typed.</summary>
    Private Sub btnLeggiAzzeramento_Click(sender As Object, e As EventArgs) Handles btnLeggiAzzeramento.Click
        Dim frm As New frmTastieraNumerica With {.m_Title = "NUMERO CHIUSURA", .m_Decimal = 0}
        If frm.ShowDialog() = DialogResult.OK Then ApriChiusura(CInt(frm.m_Value))
        frm.Dispose()
    End Sub

    Private Sub btnRegistroCorrispettivi_Click(sender As Object, e As EventArgs) Handles btnRegistroCorrispettivi.Click
        frmReportControlloGestione.ShowDialog()
        frmReportControlloGestione.Dispose()
    End Sub

    Private Sub btnCassaAutomatica_Click(sender As Object, e As EventArgs) Handles btnCassaAutomatica.Click
        frmCassa.fxCassaAutomatica()
    End Sub

    ''' <summary>The document of the row, as the till's last receipt opens it.</summary>
    Private Sub dgDati_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDati.CellDoubleClick
        If e.RowIndex < 0 OrElse Val(If(dgDati.Rows(e.RowIndex).Cells("id_sys").Value, "").ToString) <= 0 Then Exit Sub
        Dim frm As New frmScontrino With {.m_Id_DOC = CLng(dgDati.Rows(e.RowIndex).Cells("id_sys").Value)}
        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
