''' <summary>
''' The digital receipt: e-mail or mobile number of the customer (m_email, m_phone), the
''' customer found by them (m_id_cliente) and the lottery/tax code type chosen (m_type).
''' </summary>
Public Class frmScontrinoDigitale
    Inherits Form

    Public m_email As String = String.Empty
    Public m_phone As String = String.Empty
    Public m_id_tavolo As Long = 0
    Public m_id_cliente As Long = 0
    ''' <summary>
    ''' Set by btnOk_Click: 1 when paper printing is also ticked, else 0.
    ''' </summary>
    Public m_type As Long = 0

    Friend WithEvents txtEmail As New TextBox With {.Width = 300}
    Friend WithEvents txtCellulare As New TextBox With {.Width = 300}
    Friend WithEvents chkCartaceo As New CheckBox With {.Text = "Stampa anche su carta", .AutoSize = True}
    Friend WithEvents btnOk As New Button With {.Text = "CONFERMA", .DialogResult = DialogResult.OK, .Width = 120, .Height = 40}
    Friend WithEvents btnChiudi As New Button With {.Text = "CHIUDI", .DialogResult = DialogResult.Cancel, .Width = 120, .Height = 40}

    Public Sub New()
        Text = "Scontrino digitale"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim pnl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        ' Each entry fills one row of two columns; a String in the first cell becomes a Label. The
        ' last row puts CHIUDI and CONFERMA side by side.
        For Each oRiga In {New Object() {"E-mail", txtEmail}, New Object() {"Cellulare", txtCellulare}, New Object() {"", chkCartaceo}, New Object() {btnChiudi, btnOk}}
            pnl.Controls.Add(If(TypeOf oRiga(0) Is String, New Label With {.Text = oRiga(0), .AutoSize = True}, oRiga(0)))
            pnl.Controls.Add(oRiga(1))
        Next
        Controls.Add(pnl)
        CancelButton = btnChiudi
        ClientSize = New Size(420, 170)
    End Sub

    Private Sub frmScontrinoDigitale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEmail.Text = m_email
        txtCellulare.Text = m_phone
    End Sub

    ''' <summary>
    ''' btnOk has DialogResult OK, so the form closes with OK once this handler ends, with the
    ''' fields already updated.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        m_email = txtEmail.Text.Trim
        m_phone = txtCellulare.Text.Trim
        m_type = If(chkCartaceo.Checked, 1, 0)
        ' The @e<>'' and @p<>'' guards stop an empty e-mail or number from matching customers with
        ' empty fields. The number is tried against both phone columns, and TOP 1 with no ORDER BY
        ' returns any one match.
        Using cmd As New SqlClient.SqlCommand("SELECT TOP 1 id_sys FROM Clienti WHERE (@e<>'' AND Email=@e) OR (@p<>'' AND (Telefono=@p OR Telefono2=@p))", connDB)
            cmd.Parameters.AddWithValue("@e", m_email)
            cmd.Parameters.AddWithValue("@p", m_phone)
            ' When nothing matches, ExecuteScalar gives Nothing, which is replaced by 0, so
            ' m_id_cliente 0 means no customer was found.
            m_id_cliente = CLng(Val(If(cmd.ExecuteScalar, 0).ToString))
        End Using
    End Sub
End Class
