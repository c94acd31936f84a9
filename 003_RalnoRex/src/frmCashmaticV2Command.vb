Imports SF20_NET.Payment
Imports System
Imports System.Net

Public Class frmCashmaticV2Command
    Private cCashmatic As New clsApiCashmatic("")
    Private m_cashmatic_ip As String = String.Empty

    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it, so Escape dismisses the dialog with
    ''' Cancel.
    ''' </summary>
    Private Sub frmCashmaticV2Command_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub


    ''' <summary>
    ''' Runs once when the form opens: it installs the certificate check, works out the device
    ''' address, applies the login-based button visibility, and loads the first grid of levels.
    ''' </summary>
    Private Sub frmCashmaticV2Command_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Solo per windows 7
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

        ' IP Cashmatic -----------------------------------------------------------------
        If m_cashmatic_ip.ToString = String.Empty Then
            m_cashmatic_ip = getvneIP("CASHMATICAPI")
        End If

        If My.Settings.PagamentiIpCustom <> String.Empty Then
            m_cashmatic_ip = My.Settings.PagamentiIpCustom
        End If
        ' ------------------------------------------------------------------------------
        cmbRestoIntelligente.SelectedIndex = My.Settings.CassaRestoIntelligente

        If m_Login_Type <> "A" Then
            btnPrelievo.Visible = False
            btnSvuotaFondoCassaTotale.Visible = False
            btnSvuotaCashBox.Visible = False
        End If

        ' The check ignores case, so any RFID containing "np" hides the withdrawal button, even
        ' for an "A" login.
        If m_Login_RFID.ToUpper.Contains("NP") Then
            btnPrelievo.Visible = False
        End If

        lblLog.Text = String.Empty

        lblStatus.Tag = String.Empty
        Me.Refresh()
        getLivelli()
    End Sub

    ''' <summary>
    ''' A certificate without policy errors passes. A certificate with errors passes only when the
    ''' sender is an HttpWebRequest whose host, or host:port authority, equals m_cashmatic_ip,
    ''' ignoring case.
    ''' </summary>
    Private Function AcceptAllCertifications(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As Net.Security.SslPolicyErrors) As Boolean
        If sslPolicyErrors = Net.Security.SslPolicyErrors.None Then
            Return True
        End If
        ' Senders that are not HttpWebRequest become Nothing here and fall through to rejection.
        Dim req As HttpWebRequest = TryCast(sender, HttpWebRequest)
        If req IsNot Nothing AndAlso m_cashmatic_ip <> String.Empty AndAlso
            (String.Equals(req.RequestUri.Host, m_cashmatic_ip, StringComparison.OrdinalIgnoreCase) OrElse
             String.Equals(req.RequestUri.Authority, m_cashmatic_ip, StringComparison.OrdinalIgnoreCase)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call, both from Load and on each timer tick. It adds
    ''' one row per "recycle" entry, then a footer with money totals.
    ''' </summary>
    Private Sub getLivelli()

        Dim i As Integer = 0, j As Integer = 0
        dgLivelli.Rows.Clear()

        dgLivelli.RowTemplate.Height = 32
        dgLivelli.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI Semibold", 12, FontStyle.Bold)

        Dim myCmLevels As clsApiCashmatic.cmLevels = cCashmatic.cmAllLevels()

        If Not myCmLevels Is Nothing Then

            For i = 0 To myCmLevels.data.Length - 1

                ' Only recycler entries get rows; cashbox entries are matched to them by
                ' denomination through getValueCashBox.
                If myCmLevels.data(i).routing.ToLower = "recycle" Then

                    ' A thin 8-pixel blue row is inserted just before the 500 denomination as a
                    ' visual divider.
                    If myCmLevels.data(i).value = 500 Then
                        j = dgLivelli.Rows.Add()
                        dgLivelli.Rows.Item(j).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 195)
                        dgLivelli.Rows.Item(j).Height = 8
                    End If

                    j = dgLivelli.Rows.Add()
                    dgLivelli.Item("ID", j).Value = myCmLevels.data(i).value
                    dgLivelli.Item("VALORE", j).Value = myCmLevels.data(i).value
                    ' Values are in cents: 500 / 100 gives 5, shown with two decimals in the
                    ' current culture's format.
                    dgLivelli.Item("TAGLIO", j).Value = "€ " & FormatNumber(myCmLevels.data(i).value / 100, 2)
                    dgLivelli.Item("LIVELLO_MIN", j).Value = myCmLevels.data(i).floatLevel
                    dgLivelli.Item("LIVELLO_MAX", j).Value = myCmLevels.data(i).maxLevel
                    dgLivelli.Item("RECYCLER_VAL", j).Value = myCmLevels.data(i).level
                    dgLivelli.Item("CASHBOX_VAL", j).Value = getValueCashBox(myCmLevels, myCmLevels.data(i).value)
                    ' The two counts are added as cell objects, for example 12 in the recycler
                    ' plus 3 in the cashbox gives 15.
                    dgLivelli.Item("TOTALE", j).Value = dgLivelli.Item("RECYCLER_VAL", j).Value + dgLivelli.Item("CASHBOX_VAL", j).Value
                End If
            Next

            ' Legge e scrive i dati
            Dim nTOTALE_RECYCLER As Decimal = 0, nTOTALE_CASHBOX As Decimal = 0, nTOTALE_TOTALI As Decimal = 0

            ' Each count is weighted by the row's TAGLIO cell. IsNumeric skips cells that do not
            ' hold a number.
            For i = 0 To dgLivelli.Rows.Count - 1
                If IsNumeric(dgLivelli.Item("TOTALE", i).Value) Then
                    nTOTALE_TOTALI += (dgLivelli.Item("TOTALE", i).Value * dgLivelli.Item("TAGLIO", i).Value)
                End If
                If IsNumeric(dgLivelli.Item("RECYCLER_VAL", i).Value) Then
                    nTOTALE_RECYCLER += (dgLivelli.Item("RECYCLER_VAL", i).Value * dgLivelli.Item("TAGLIO", i).Value)
                End If
                If IsNumeric(dgLivelli.Item("CASHBOX_VAL", i).Value) Then
                    nTOTALE_CASHBOX += (dgLivelli.Item("CASHBOX_VAL", i).Value * dgLivelli.Item("TAGLIO", i).Value)
                End If
            Next

            ' The values fill the columns in grid order, with the "TOTALE" label in the third
            ' column and the three sums in the last three.
            j = dgLivelli.Rows.Add("", "", "TOTALE", "", "", FormatNumber(nTOTALE_RECYCLER, 2), FormatNumber(nTOTALE_CASHBOX, 2), FormatNumber(nTOTALE_TOTALI, 2))
            dgLivelli.Rows.Item(j).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 195)
            dgLivelli.Rows.Item(j).DefaultCellStyle.ForeColor = Color.FromArgb(255, 255, 255)
            ' The CSV is built here, before the non-admin branch blanks the footer sums, so it
            ' still contains them.
            setCassaAutomaticaLevelLive(My.Settings.CassaID, getCPILevelCsv())
            If m_Login_Type <> "A" Then
                ' For non-admin logins the cashbox column is drawn white on white, including when
                ' selected, and the footer sums are emptied.
                dgLivelli.Columns("CASHBOX_VAL").DefaultCellStyle.ForeColor = Color.White
                dgLivelli.Columns("CASHBOX_VAL").DefaultCellStyle.SelectionBackColor = Color.White
                dgLivelli.Columns("CASHBOX_VAL").DefaultCellStyle.SelectionForeColor = Color.White
                dgLivelli.Rows.Item(j).Cells("RECYCLER_VAL").Value = String.Empty
                dgLivelli.Rows.Item(j).Cells("CASHBOX_VAL").Value = String.Empty
                dgLivelli.Rows.Item(j).Cells("TOTALE").Value = String.Empty
            End If
            dgLivelli.ClearSelection()

        End If

    End Sub

    ''' <summary>
    ''' Returns the level of the first "cashbox" entry with the same value, or 0 when there is none.
    ''' </summary>
    Private Function getValueCashBox(ByRef cmLevels As clsApiCashmatic.cmLevels, ByVal nValore As Integer) As Integer

        Dim i As Integer = 0
        Dim ValueCashBox As Integer = 0

        For i = 0 To cmLevels.data.Length - 1
            If cmLevels.data(i).routing.ToLower = "cashbox" Then
                If cmLevels.data(i).value = nValore Then

                    ValueCashBox = cmLevels.data(i).level
                    Exit For
                End If
            End If
        Next

        Return ValueCashBox
    End Function


    ''' <summary>
    ''' Builds a semicolon-separated text of the grid, with a header line and one line per row,
    ''' divider and footer rows included.
    ''' </summary>
    Private Function getCPILevelCsv() As String

        Dim sCSV As String = String.Empty
        Dim i As Integer = 0

        ' Any failing cell read is skipped and the text continues from the next statement, so the
        ' result may have missing fields instead of raising an error.
        On Error Resume Next

        sCSV &= "Taglio;Quantita;Livello;Recycler;Cashbox;Totale" & vbNewLine
        For i = 0 To dgLivelli.Rows.Count - 1
            sCSV += dgLivelli.Item("TAGLIO", i).Value & ";"
            sCSV += dgLivelli.Item("QUANTITA", i).Value & ";"
            sCSV += dgLivelli.Item("LIVELLO_MIN", i).Value & ";"
            sCSV += dgLivelli.Item("RECYCLER_VAL", i).Value & ";"
            sCSV += dgLivelli.Item("CASHBOX_VAL", i).Value & ";"
            sCSV += dgLivelli.Item("TOTALE", i).Value & vbNewLine
        Next

        Return sCSV
    End Function
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimerLevel.Tick
        ' Each tick redraws the whole grid, which also clears the current selection.
        getLivelli()
    End Sub

    Private Sub btnWeb_Click(sender As Object, e As EventArgs) Handles btnWeb.Click
        Try
            ' Opens the device's address over plain http with the default shell handler. Errors
            ' are shown in a critical message box.
            System.Diagnostics.Process.Start("http://" & m_cashmatic_ip)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub btnSvuotaFondoCassaTotale_Click(sender As Object, e As EventArgs) Handles btnSvuotaFondoCassaTotale.Click

        MsgBoxExt("Attenzione vuoi svuotare il fondo cassa completamente?", False, False, False, Nothing, "")
    End Sub

    Private Sub btnSvuotaCashBox_Click(sender As Object, e As EventArgs) Handles btnSvuotaCashBox.Click
        MsgBoxExt("Attenzione vuoi svuotare il cashbox?", False, False, False, Nothing, "")

    End Sub

    Private Sub btnRiavvioServizio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRiavvioServizio.Click

        ' The reboot command is sent only if the confirmation returns OK.
        If MsgBoxExt("Attenzione vuoi riavviara la cassa automatica?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            cCashmatic.cmReboot()
        End If

    End Sub

    Private Sub cmbRestoIntelligente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRestoIntelligente.SelectedIndexChanged

        ' Saved at once, so the choice survives a restart and is restored in Load.
        My.Settings.CassaRestoIntelligente = cmbRestoIntelligente.SelectedIndex
        My.Settings.Save()
    End Sub

    Private Sub btnSvuotaFondoCassaMonete_Click(sender As Object, e As EventArgs) Handles btnSvuotaFondoCassaMonete.Click
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSvuotaFondoCassaBanconote_Click(sender As Object, e As EventArgs) Handles btnSvuotaFondoCassaBanconote.Click
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    Private Sub btnApreCassa_Click(sender As Object, e As EventArgs) Handles btnApreCassa.Click
        ' Sends the door-open command directly, with no confirmation and no refresh of the grid.
        cCashmatic.cmDoorOpen()
    End Sub
End Class
