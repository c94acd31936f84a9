''' <summary>
''' Quantity (or weight) of an article sold by quantity, for a row of the till: the caller reads
''' back m_Articolo, m_Prezzo, m_Importo, m_QuantitaCassa, m_QuantitaScarico, m_SboccoTurnoIndex
''' and m_IsCambioQuantita.
''' </summary>
Public Class frmCassaImpostaQuantita
    Inherits Form

    Public nTipoVisualizzazione As Integer = 0
    Public m_IdOrdArticolo As Long = 0
    Public m_IDART As Long = 0
    Public m_SboccoTurnoIndex As Integer = 1
    Public m_Articolo As String = String.Empty
    Public m_Importo As Decimal = 0
    Public m_Prezzo As Decimal = 0
    Public m_QuantitaCassa As Decimal = 0
    Public m_QuantitaScarico As Decimal = 0
    Public m_IsCambioQuantita As Boolean = False

    Friend WithEvents txtQuantita As New TextBox With {.Width = 120, .Font = New Font("Segoe UI", 14)}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        Text = "Quantità"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        pnl.Controls.AddRange({New Label With {.Text = "Quantità / Peso", .AutoSize = True}, txtQuantita, btnChiudi, btnOk})
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(300, 120)
    End Sub

    Private Sub frmCassaImpostaQuantita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = m_Articolo
        txtQuantita.Text = If(m_QuantitaScarico > 0, m_QuantitaScarico, m_QuantitaCassa).ToString
    End Sub

    ''' <summary>
    ''' The price per unit is the article's list price: a whole quantity is the row's quantity, a
    ''' fraction (a weight) makes a row of one at weight × price.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim nQuantita As Decimal = CDec(Val(txtQuantita.Text.Replace(",", ".")))
        Dim nListino As Decimal = CDec(Val(getDataTableParametri("SELECT ISNULL(Listino1,0) FROM Articoli WHERE id_sys=@p0", m_IDART).Rows(0)(0).ToString.Replace(",", ".")))
        m_IsCambioQuantita = (nQuantita <> m_QuantitaCassa)
        m_Articolo = getDataTableParametri("SELECT Articolo FROM Articoli WHERE id_sys=@p0", m_IDART).Rows(0)(0).ToString
        If nQuantita = Math.Truncate(nQuantita) Then
            m_QuantitaCassa = nQuantita : m_QuantitaScarico = 0 : m_Prezzo = nListino
        Else
            m_Articolo &= " " & FormatNumber(nQuantita, 3)
            m_QuantitaCassa = 1 : m_QuantitaScarico = nQuantita : m_Prezzo = Math.Round(nQuantita * nListino, 2)
        End If
        m_Importo = m_QuantitaCassa * m_Prezzo
    End Sub
End Class
