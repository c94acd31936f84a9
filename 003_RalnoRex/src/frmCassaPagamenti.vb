' Holds the designer-side half of a payment form. It declares public fields for payment and ticket
' tables and for several Decimal amounts and flags, which code outside the form can read or set.
' It also declares Win32 imports for reparenting, messaging and foregrounding windows, disposes
' designer components, and lists the event-bound controls and grid columns.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Deployment.Application
Imports RalnoRex.LIB
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCassaPagamenti
    Inherits System.Windows.Forms.Form

    Public m_dtPagamenti As DataTable
    Public m_dtTicket As DataTable
    Public m_ScontoEnabled As Boolean = True
    Public m_Sconto As Decimal = 0
    Public m_Resto As Decimal = 0
    Public m_ValoreNonFiscale As Decimal = 0
    Public m_Fattura As Boolean = False
    Public m_Training As Boolean = False
    Private m_AzzeraTagli As Boolean = True

    Private m_view_tastiera_numerica As Boolean = False

    ''' <summary>
    ''' These are the standard Win32 values that, when sent together through SendMessage, ask a
    ''' window to maximize.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_MAXIMIZE As Integer = &HF030
    ''' <summary>
    ''' SetParent makes hWndChild a child of hWndNewParent; Auto picks the ANSI or Unicode entry
    ''' point to suit the platform.
    ''' </summary>
    Declare Auto Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As Int32
    ''' <summary>
    ''' wParam and lParam are declared as Int32 here, which is wide enough to carry SC_MAXIMIZE.
    ''' </summary>
    Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    ''' <summary>
    ''' Returns True only if the window was actually brought to the foreground.
    ''' </summary>
    Declare Function SetForegroundWindow Lib "user32.dll" Alias "SetForegroundWindow" _
   (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Only builds the designer controls, so the field initializers above supply every starting
    ''' value.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs base disposal even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, not when disposing is False as on
            ' the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents btnTicket12 As System.Windows.Forms.Button
    Friend WithEvents btnRientroGenerico As System.Windows.Forms.Button
    Friend WithEvents btnRowRemove As System.Windows.Forms.Button
    Friend WithEvents btnRoweAdd As System.Windows.Forms.Button
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents btnRientroBarcode As System.Windows.Forms.Button
    Friend WithEvents txtSconto As System.Windows.Forms.TextBox
    Friend WithEvents lblSconto As System.Windows.Forms.Label
    Friend WithEvents btnSconto As System.Windows.Forms.Button
    Friend WithEvents btnSatisPay As System.Windows.Forms.Button
    Friend WithEvents btnPagamento5 As System.Windows.Forms.Button
    Friend WithEvents btnPagamento6 As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents lblCassaTitolo As System.Windows.Forms.Label
    Friend WithEvents lblIncassato As System.Windows.Forms.Label
    Friend WithEvents btnApriCassetto As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Gruppo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodiceRientro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GuidPagamento As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
