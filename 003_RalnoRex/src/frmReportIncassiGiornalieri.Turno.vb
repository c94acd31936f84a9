''' <summary>
''' The takings screen's register buttons: the shift closing and the register (RT) functions.
''' </summary>
Partial Public Class frmReportIncassiGiornalieri

    Private Sub btnChiusuraTurno_Click(sender As Object, e As EventArgs) Handles btnChiusuraTurno.Click
        Dim frm As New frmChiusuraTurno
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnFunzioniRT_Click(sender As Object, e As EventArgs) Handles btnFunzioniRT.Click
        Dim frm As New frmRtFunzioni
        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
