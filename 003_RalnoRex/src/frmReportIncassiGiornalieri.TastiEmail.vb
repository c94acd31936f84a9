' Handles the keyboard shortcuts of the daily takings report form and sends its summary by email.
' Enter advances focus and reloads the report, F10 switches training mode, Alt+F11 and Alt+F12
' send data out, plain F12 opens the monthly report, and F8 emails a PDF after confirmation.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports RalnoRex.gsDocumentGeneralReportV1
Imports RalnoRex.mdlPrinterFiscali

Partial Public Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

#Region "Events"

    Private Sub frmReportIncassiGiornalieri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Turning Enter into a Tab moves focus to the next field before the data are reloaded.
            SendKeys.Send("{TAB}") ' invio il tab
            e.Handled = True
            InitCompila()
        End If

        If e.KeyCode = Keys.F10 Then
            ' A failed authorisation check always forces training mode off, resets the title and
            ' refreshes, so an unauthorised F10 press can only turn it off.
            If Not getAutorizzazioneUtente(m_Key_Fun_VisualizzaTraining, False, True) Then
                bolTraining = False
                lblTitolo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
                InitCompila()
                Exit Sub
            End If
            ' Authorised users flip training mode; a dark red title marks it as on.
            bolTraining = Not (bolTraining)
            If bolTraining Then
                lblTitolo.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
            Else
                lblTitolo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0)
            End If
            InitCompila()
        End If

        If e.Alt And e.KeyCode = Keys.F11 Then
            If getParamsGSRetail() Then sendGSRetail()
        End If

        If e.Alt And e.KeyCode = Keys.F12 Then
            sendEmailOWW()
        End If
        ' Testing Alt here keeps plain F12 apart from the Alt+F12 email branch above.
        If Not e.Alt And e.KeyCode = Keys.F12 Then
            Dim frmStampaReportMensile As New frmStampaReportMensile
            frmStampaReportMensile.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
            frmStampaReportMensile.Dispose()
        End If

        If e.KeyCode = Keys.F8 Then
            If MsgBoxExt("Vuoi inviare email riepilogativa?", False, False, False, Nothing, "") = DialogResult.OK Then
                wsInviaEmail()
            End If
        End If
    End Sub

#End Region

#Region "Functions"

    Private Sub wsInviaEmail()
        Dim _Dest As String = getAttivitaReportEmail()
        ' With no recipient configured, no PDF is produced and nothing is sent.
        If _Dest <> String.Empty Then
            Dim _pathPdf As String = String.Empty
            ' Upper-casing the activity name makes the match case-insensitive; any other activity
            ' gets a PDF of the grid over the chosen date range.
            If InStr(m_Attivita_Nome.ToUpper, "BELTARA") > 0 Then
                _pathPdf = StampaPdfChiusura()
            Else
                _pathPdf = StampaGridIncassi(dgDati, "REPORT INCASSI - DAL " & dtData1.Text & " AL " & dtData2.Text, "", New Single() {12, 8, 24, 10}, False, True, False, 0, False, False, "")
            End If
            EmailSendExt(_Dest, "Incassi giornalieri del " & dtData1.Value, "In allegato il riepilogo degli incassi giornalieri di " & FormatDateTime(dtData1.Value, DateFormat.LongDate) & ".", _pathPdf, "", True, "")
        End If
    End Sub

#End Region

End Class
