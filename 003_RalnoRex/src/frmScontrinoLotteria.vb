' Collects an alphanumeric code from typing, the on-screen keyboard, or a serial scanner on COM2,
' and returns it to the caller through m_barcode with DialogResult OK. The port is opened in Load
' and closed in Closing. Scanner chunks arrive on a background thread and are posted to the UI
' thread, where they are appended to txtBarcode. Every confirmation path goes through
' btnConferma_Click, which accepts only lengths 8, 11 or 16 and runs the extra CheckCodiceFiscale
' test on 16-character codes. Escape and btnChiudi return No.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Net

Public Class frmScontrinoLotteria

    ''' <summary>
    ''' Set only when confirmation succeeds, so callers should read it only after an OK result.
    ''' </summary>
    Public m_barcode As String = String.Empty

    Private Sub frmScontrinoLotteria_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.No
        End If
    End Sub

    Private Sub frmScontrinoLotteria_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        Try

            ' Failures here are swallowed, including a port that never opened in Load, so the form
            ' can always close.
            spBarcode.Close()

        Catch ex As Exception
            'DO NOTHING
        End Try

    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' Static keeps its value for this form instance, so the formatting and font change run on
        ' the first activation only.
        Static bVisualizzato As Boolean = False

        If Not bVisualizzato Then
            uiFormatForm(Me, True, False)
            txtBarcode.Font = New Font("Verdana", 18, FontStyle.Bold)
            bVisualizzato = True
        End If

    End Sub

    Private Sub frmRientroBarcode_Load(sender As Object, e As EventArgs) Handles Me.Load

        txtBarcode.Text = String.Empty

        Try

            ' If opening fails, the form still works with typed input only, because DataReceived
            ' never fires.
            spBarcode.PortName = "COM2"

            spBarcode.Open()

        Catch ex As Exception
            'DO NOTHING
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click

        DialogResult = DialogResult.No

    End Sub

    Private Sub txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnConferma_Click(sender, e)
        End If
    End Sub

    Private Sub btnTastiera_Click(sender As Object, e As EventArgs) Handles btnTastiera.Click
        txtBarcode.Focus()
        ApriTastieraRalveRixNew(Me, False, False)
    End Sub

    Private Sub spBarcode_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles spBarcode.DataReceived

        If spBarcode.BytesToRead > 0 Then

            ' ReadExisting returns only what has arrived so far, so one scan can come in several
            ' chunks. Each chunk is filtered and appended.
            Dim sRicevuto As String = spBarcode.ReadExisting.ToString
            Dim stringaMessaggio As String = getValueToClear(sRicevuto)
            ' Checked on the raw text, because getValueToClear strips CR and LF.
            Dim bTerminato As Boolean = sRicevuto.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf}) >= 0

            Try
                ' BeginInvoke throws InvalidOperationException when the form's handle does not
                ' exist, for example while closing. In that case the chunk is dropped.
                Me.BeginInvoke(New MethodInvoker(
                    Sub()
                        txtBarcode.Text = txtBarcode.Text & stringaMessaggio
                        ' Only an 8-character total confirms on its own, once the scanner's line
                        ' terminator arrives; 11 or 16-character codes still need Enter or CONFERMA.
                        If txtBarcode.Text.Length = 8 AndAlso bTerminato Then
                            btnConferma_Click(sender, e)
                        End If
                    End Sub))
            Catch ex As InvalidOperationException
                'DO NOTHING
            End Try
        End If

    End Sub

    Private Function getValueToClear(ByVal sText As String) As String

        Dim sTextLettore As String = String.Empty

        'Pulisco il codice che mi arriva filtrando ad esclusione tutti i caratteri non necessari.
        sTextLettore = Regex.Replace(sText, "[^A-Za-z0-9\-./]", "")

        Return sTextLettore

    End Function

    Private Sub btnConferma_Click(sender As Object, e As EventArgs) Handles btnConferma.Click

        Dim sValue As String = String.Empty

        ' For example, a 9-character entry shows the warning and leaves the form open with its
        ' text intact.
        If (
                txtBarcode.Text.Length <> 8 And
                txtBarcode.Text.Length <> 11 And
                txtBarcode.Text.Length <> 16) Then
            MsgBoxExt("Attenzione, codice lotteria/fiscale non valido!", True, True, False, Nothing, "")
            Return
        End If

        ' 8 and 11-character codes pass on length alone.
        If Len(txtBarcode.Text) = 16 Then
            Dim oCF As New clsCodiceFiscale

            If Not oCF.CheckCodiceFiscale(txtBarcode.Text) Then
                MsgBoxExt("Attenzione, contrtollare il Codice Fiscale!", True, True, False, Nothing, "")
                Return
            End If
        End If

        ' Upper-cased, so a code typed in lower case is returned in capitals.
        m_barcode = txtBarcode.Text.ToUpper

        DialogResult = DialogResult.OK

    End Sub

    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimer.Tick

        ' Disabling the timer first makes it fire once: it opens the keyboard and focuses the box.
        tTimer.Enabled = False
        ApriTastieraRalveRixNew(Me, False, False)
        txtBarcode.Focus()

    End Sub

    Private Sub tTimerWSBarcode_Tick(sender As Object, e As EventArgs) Handles tTimerWSBarcode.Tick

    End Sub

    ''' <summary>
    ''' Runs only when the key is set and the box is empty. It downloads a JSON array, loads it into
    ''' a DataTable and copies the first row's barcode column into the box. Any error leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub getWSBarcode()

        Dim sUrl As String = String.Empty

        If m_Attivita_KeyWaiterless <> String.Empty Then

            If txtBarcode.Text = String.Empty Then

                sUrl = m_RalverixDeliveryGetBarcode + m_Attivita_KeyWaiterless

                Try

                    Dim oWebClient As WebClient = New WebClient()
                    ' DownloadString blocks the calling thread until the response arrives.
                    Dim JSONData As Object = oWebClient.DownloadString(New Uri(sUrl))

                    If JSONData <> String.Empty Then

                        Dim dt As DataTable

                        dt = Newtonsoft.Json.JsonConvert.DeserializeObject(
                                Of DataTable)(JSONData)

                        If dt.Rows.Count > 0 Then
                            Dim sBarcode As String = dt.Rows(0)("barcode").ToString
                            txtBarcode.Text = sBarcode
                        End If

                        dt.Dispose()
                    End If

                Catch ex As Exception

                End Try

            End If

        End If

    End Sub

    Private Sub txtBarcode_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBarcode.TextChanged

        ' Uses the same lengths as btnConferma_Click, so the green highlight means the length is
        ' accepted. A 16-character code can still fail CheckCodiceFiscale.
        If (
            txtBarcode.Text.Length = 8 Or
            txtBarcode.Text.Length = 11 Or
            txtBarcode.Text.Length = 16) Then
            txtBarcode.BackColor = Color.FromArgb(55, 180, 85)
            txtBarcode.ForeColor = Color.White
        Else
            txtBarcode.BackColor = Color.White
            txtBarcode.ForeColor = Color.Black
        End If


    End Sub
End Class
