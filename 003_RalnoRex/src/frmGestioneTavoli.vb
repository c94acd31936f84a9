' Declares part of a Windows Forms form class: a Dispose override that releases the component
' container before the base form cleans up, WithEvents fields for menu items, a serial port, a
' barcode text box and two timers, and plain fields for selection, colour, timing and drag state.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports NetCms
Imports NetCms.Vettoriale
Imports NetCms.GUI.Icons

Imports System.Math
Imports System.ComponentModel

Imports System.Drawing.Printing
Imports System.Web
Imports System.Threading

Imports System.Data.DataTable
Imports Newtonsoft.Json

Imports System.IO.Ports
Imports ZXing
Imports RalnoRex.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGestioneTavoli
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, where managed objects must
            ' not be touched. The container can be Nothing if no component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuWhatsAppPreparazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWhatsAppPronto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWhatsAppSpedito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWhatsAppLibero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMonitorKicthen As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so any handler bound to this field must
    ''' marshal to the UI thread before touching controls.
    ''' </summary>
    Friend WithEvents cSerialPort As System.IO.Ports.SerialPort
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents tTimerPrenotazioni As System.Windows.Forms.Timer
    Friend WithEvents tTimerPay As System.Windows.Forms.Timer


    Public m_Design As Boolean

    'SELEZIONE DA FORM PRENOTAZIONE
    Public m_SelectMode As Boolean
    ''' <summary>
    ''' These fields are public, so other code can read or set them directly.
    ''' </summary>
    Public m_SalaID_Select As Long
    Public m_SalaNome_Select As String
    Public m_SalaAsporto_Select As Boolean
    Public m_SalaIcon As String
    Public m_SalaSottoTavoli As Boolean
    Public m_Sala_Col As Long
    Public m_Sala_Row As Long
    Public m_Select_TavoloID As Long
    Public m_Select_TavoloCodice As String
    Public m_Select_TavoloStato As String
    Public m_Select_TavoloTotale As Decimal
    Public m_Select_TavoloUnione As Long
    Public m_Select_TavoloSposta As Long
    Public m_PrenotazioneID As Long


    ''' <summary>
    ''' At class level, Dim makes these fields Private, and Boolean fields start as False.
    ''' </summary>
    Dim bolFirstOpen As Boolean
    Dim m_Image_Piantina As String
    Dim m_backcolor_sala_standard As Color
    Dim m_backcolor_sala_select As Color
    Dim m_forecolor_sala_select As Color

    Dim m_button_border_height As Integer

    Dim m_sync_ordini_tavolo As Integer
    Dim m_sync_ordini_count As Long
    Dim m_minuti_timer_inattivita As Integer

    'DRAG AND DROP
    Dim isDragging As Boolean
    Dim draggedControl As Control
    Dim offsetX As Integer
    Dim offsetY As Integer
End Class
