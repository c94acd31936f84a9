' Shows a QR code fetched from clsWaRalveRix in a picture box and closes itself once a timer poll
' reports the connection as active. The image is loaded when the form loads, and again when the
' user clicks it and confirms the prompt.
Imports RalnoRex.mdlGenerale
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class frmMarketingQrCode

#Region "FORM"
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The static flag limits formatting to the first activation, since Activated fires each
        ' time the form regains focus.
        Static bFormattedUi As Boolean = False

        If bFormattedUi = False Then
            ' Formatta l'aspetto della form in base alle impostazioni personalizzate 
            mdlWindowsUI.uiFormatForm(Me, True, False)
            Me.BackColor = Color.White
            bFormattedUi = True
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
#End Region

#Region "CHECK STATUS"
    Private Sub tTimer_Tick(sender As Object, e As EventArgs) Handles tTimerStatus.Tick
        Dim oWa As New clsWaRalveRix
        ' Each tick builds a new client; a true status closes the form, otherwise polling
        ' continues on the next tick.
        Dim bConnesso As Boolean = oWa.getStatus(My.Settings.WAKey3)

        If bConnesso Then
            Me.Close()
        End If
    End Sub
    Private Sub getQrCode()
        Dim oQr As Image
        Me.Cursor = Cursors.WaitCursor
        Dim oWa As New clsWaRalveRix
        oQr = oWa.getQrCode

        ' The old image is kept so it can be disposed after the swap, unless the call returned
        ' that same instance.
        Dim oOldQr As Image = Me.picQrCode.BackgroundImage
        Me.picQrCode.BackgroundImage = Nothing          'CLEAR IMAGE FROM DESIGNER
        Me.picQrCode.BackgroundImage = oQr
        If oOldQr IsNot Nothing AndAlso oOldQr IsNot oQr Then oOldQr.Dispose()
        Me.picQrCode.Refresh()

        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "WA API PROCEDURES"
    Private Sub frmMarketingQrCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paints the form before the blocking QR fetch.
        Me.Refresh()
        Call getQrCode()
    End Sub
#End Region

#Region "EVENTI"
    Private Sub picQrCode_Click(sender As Object, e As EventArgs) Handles picQrCode.Click

        ' Only an OK answer triggers a new fetch.
        If MsgBoxExt("Vuoi aggiornare il Qr-Code", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            Call getQrCode()
        End If

    End Sub
#End Region


End Class
