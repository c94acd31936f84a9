''' <summary>
''' Cash taken out of the till (a withdrawal, or a scratch card's win with mGrattaVinciCodice):
''' saved as a PRE document of the amount, mPrelievo on OK; cash put in (a deposit) as a VER
''' document, closing with Yes. The shift closing (frmChiusuraTurno) or the fiscal closing, once
''' done, sets m_ChiusuraTurno / m_ChiusuraFiscale, and the till logs the cashier out.
''' </summary>
Public Class frmCassaPrelievi
    Inherits Form

    ''' <summary>
    ''' A non-empty code makes Load fill the amount with mGrattaVinciPrezzo and the note with the
    ''' win, so the caller must set both fields before the form is shown.
    ''' </summary>
    Public mGrattaVinciCodice As String = String.Empty
    Public mGrattaVinciPrezzo As Decimal = 0
    ''' <summary>
    ''' Holds the amount as entered, always positive; the saved document gets it negated for a
    ''' withdrawal.
    ''' </summary>
    Public mPrelievo As Decimal = 0
    ''' <summary>
    ''' This flag and m_ChiusuraFiscale are set only by btnChiusura_Click, which always closes the
    ''' form with Cancel.
    ''' </summary>
    Public m_ChiusuraTurno As Boolean = False
    Public m_ChiusuraFiscale As Boolean = False

    Friend WithEvents txtImporto As New TextBox With {.Width = 150, .Font = New Font("Segoe UI", 14), .Text = "0,00"}
    Friend WithEvents txtNote As New TextBox With {.Width = 300, .Text = "PRELIEVO"}
    Friend WithEvents btnOk As New Button With {.Text = "PRELIEVO", .Width = 140, .Height = 40}
    Friend WithEvents btnVersamento As New Button With {.Text = "VERSAMENTO", .Width = 140, .Height = 40}
    Friend WithEvents btnChiusuraTurno As New Button With {.Text = "CHIUSURA TURNO", .Width = 140, .Height = 40}
    Friend WithEvents btnChiusuraFiscale As New Button With {.Text = "CHIUSURA FISCALE", .Width = 140, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 140, .Height = 40}

    Public Sub New()
        Text = "Movimenti di cassa"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        pnl.Controls.AddRange({New Label With {.Text = "Importo", .Width = 80}, txtImporto, New Label With {.Text = "Note", .Width = 80}, txtNote, btnOk, btnVersamento, btnChiusuraTurno, btnChiusuraFiscale, btnChiudi})
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(470, 220)
    End Sub

    Private Sub frmCassaPrelievi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If mGrattaVinciCodice <> String.Empty Then
            txtImporto.Text = FormatNumber(mGrattaVinciPrezzo, 2)
            txtNote.Text = "VINCITA " & mGrattaVinciCodice
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click, btnVersamento.Click
        ' A non-numeric, zero or negative amount returns silently and leaves the dialog open;
        ' IsNumeric and CDec both read the text in the current culture.
        If Not IsNumeric(txtImporto.Text) OrElse CDec(txtImporto.Text) <= 0 Then Exit Sub
        ' Both buttons share this handler, and the sender alone decides between a deposit and a
        ' withdrawal.
        Dim bolVersamento As Boolean = sender Is btnVersamento
        ' Only the default note is swapped, so a note the user typed is kept.
        If bolVersamento AndAlso txtNote.Text = "PRELIEVO" Then txtNote.Text = "VERSAMENTO"
        mPrelievo = CDec(txtImporto.Text)
        Using cmd As New SqlClient.SqlCommand("INSERT INTO Documenti (tipoDocumento, Data, Ora, Totale, Note, id_usr, id_cassa, Pagato, Numero, ChiusuraCassa, ChiusuraTurno) VALUES (@tipo, @d, @o, @t, @n, @u, @c, 1, 0, 0, 0)", connDB)
            cmd.Parameters.AddWithValue("@tipo", If(bolVersamento, "VER", "PRE"))
            cmd.Parameters.AddWithValue("@d", Today)
            cmd.Parameters.AddWithValue("@o", TimeOfDay.ToString("HH:mm:ss"))
            ' For example, 20 entered is written as 20 for VER and as -20 for PRE.
            cmd.Parameters.AddWithValue("@t", If(bolVersamento, mPrelievo, -mPrelievo))
            ' Only the stored note is uppercased; the text box keeps what was typed.
            cmd.Parameters.AddWithValue("@n", txtNote.Text.ToUpper)
            cmd.Parameters.AddWithValue("@u", m_Login_Id)
            cmd.Parameters.AddWithValue("@c", My.Settings.CassaID)
            cmd.ExecuteNonQuery()
        End Using
        ' This is reached only after the insert ran, so an exception from it leaves the dialog
        ' open with no result.
        DialogResult = If(bolVersamento, DialogResult.Yes, DialogResult.OK)
    End Sub

    Private Sub btnChiusura_Click(sender As Object, e As EventArgs) Handles btnChiusuraTurno.Click, btnChiusuraFiscale.Click
        If sender Is btnChiusuraTurno Then
            Dim frm As New frmChiusuraTurno
            m_ChiusuraTurno = (frm.ShowDialog() = DialogResult.OK)
            frm.Dispose()
        Else
            m_ChiusuraFiscale = ChiusuraFiscaleCassa()
        End If
        ' Both closings end with Cancel, so the caller has to read the two flags rather than the
        ' dialog result.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
