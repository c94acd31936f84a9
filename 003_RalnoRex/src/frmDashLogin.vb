' Holds the designer-managed half of a Windows Forms login form: its Dispose override and the
' fields for its controls, timers, serial port and per-instance state. Controls are declared
' WithEvents so handlers elsewhere in the partial class can attach to their events with Handles
' clauses. The fields after the control list are form-level state that starts at default values
' (False or Nothing) until other code assigns it.
Imports System.IO.Ports
Imports System.Threading
Imports System.Web
Imports System.Drawing.Printing
Imports System.Math
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDashLogin
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' The components are released only on an explicit Dispose call (disposing True), not
            ' during finalization, and are skipped when the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lblDataAssistenza As System.Windows.Forms.Label
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents picLogoAttivita As System.Windows.Forms.PictureBox
    Friend WithEvents lblPin As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    ''' <summary>
    ''' The keypad digits, OK, Cancel and the service buttons all use the nested ButtonLogin type,
    ''' while btnChiudi is the only plain Button.
    ''' </summary>
    Friend WithEvents btnKey1 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey2 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey3 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey4 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey5 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey6 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnOK As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey9 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey0 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey8 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnCancel As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnKey7 As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnUpdateSoftware As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnRemoteCall As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnBackground As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnSpegniPc As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnConnessioni As RalnoRex.frmDashLogin.ButtonLogin
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents tTimerRalveRixPrint As System.Windows.Forms.Timer
    ''' <summary>
    ''' WithEvents lets a handler receive SerialPort events such as DataReceived, which the port
    ''' raises on a worker thread rather than the UI thread.
    ''' </summary>
    Friend WithEvents cSerialPhone As System.IO.Ports.SerialPort
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents tTimerLicense As System.Windows.Forms.Timer
    Friend WithEvents tTimerMarketing As System.Windows.Forms.Timer
    Friend WithEvents tTimerUpdateVersion As System.Windows.Forms.Timer

    ''' <summary>
    ''' Both flags start as False when the form is created.
    ''' </summary>
    Dim bolFirstOpen As Boolean
    Dim bolUpdate As Boolean
    Dim m_sfondo_app_new As String
    ''' <summary>
    ''' Each Thread reference stays Nothing until code assigns a thread to it.
    ''' </summary>
    Dim thrUpdateVersion As Thread
    Dim thrChiusuraFiscale As Thread
    Dim thrImportPrenotazioni As Thread
    Dim thrEmailPrenotazioni As Thread
    Dim thrEmailQuestionario As Thread
    Dim thrImportOrdini As Thread
    Dim thrSolralix As Thread
    Private m_ip As String
    Private m_CallerTelefono As String
    Private mCallerTime As String
    Private oVersionWeb As mdlApplication.XMLVersionWeb
End Class
