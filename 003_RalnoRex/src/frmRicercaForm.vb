' Declares the designer half of a Windows Forms search window: a top bar with a title, connection
' and login labels, action buttons, a data grid with edit and delete image columns, and six filter
' rows, each made of a label, panel, text box and picture box. The constructor calls
' InitializeComponent to build these controls, and Dispose releases the components container when
' the form closes. The private fields store the form's title, SQL text, filter and row-selection
' state, and two public fields, m_key and m_result_id, are readable from outside the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRicercaForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base disposal run even if disposing the components container
        ' throws, and managed components are released only when disposing is True.
        Try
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
    ''' WithEvents lets handlers elsewhere bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlTop As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents btnChiudi As Button
    Friend WithEvents dgView As DataGridView
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents txtFilter1 As TextBox
    Friend WithEvents btnNew As Button
    Friend WithEvents txtFilterLabel1 As Label
    Friend WithEvents txtFilterLabel2 As Label
    Friend WithEvents txtFilterLabel3 As Label
    Friend WithEvents txtFilterLabel4 As Label
    Friend WithEvents txtFilterLabel5 As Label
    Friend WithEvents pLine As Panel
    Friend WithEvents picFilter1 As PictureBox
    Friend WithEvents pnFilter1 As Panel
    Friend WithEvents pnFilter2 As Panel
    Friend WithEvents txtFilter2 As TextBox
    Friend WithEvents picFilter2 As PictureBox
    Friend WithEvents pnFilter3 As Panel
    Friend WithEvents txtFilter3 As TextBox
    Friend WithEvents picFilter3 As PictureBox
    Friend WithEvents pnFilter4 As Panel
    Friend WithEvents txtFilter4 As TextBox
    Friend WithEvents picFilter4 As PictureBox
    Friend WithEvents pnFilter5 As Panel
    Friend WithEvents txtFilter5 As TextBox
    Friend WithEvents picFilter5 As PictureBox
    Friend WithEvents tTimer As Timer
    Friend WithEvents btnTastiera As Button
    Friend WithEvents lblConnection As Label
    Friend WithEvents picProgress As PictureBox
    Friend WithEvents btnImportFit As Button
    Friend WithEvents btnStampa As Button
    Friend WithEvents edit As DataGridViewImageColumn
    Friend WithEvents delete As DataGridViewImageColumn
    Friend WithEvents lblTitleBody As Label
    Friend WithEvents btnImpostazioni As Button
    Friend WithEvents txtFilterLabel6 As Label
    Friend WithEvents pnFilter6 As Panel
    Friend WithEvents txtFilter6 As TextBox
    Friend WithEvents picFilter6 As PictureBox
    Friend WithEvents btnWhatsApp As Button
    Friend WithEvents btnDisponibilitàGiornaliere As Button
    Friend WithEvents btnAllineaMagazzino As Button
    Friend WithEvents lblLogin As Label

    Public m_key As String = String.Empty
    Private m_title As String = String.Empty
    Private m_sql As String = String.Empty
    ''' <summary>
    ''' Both row fields start at -1, which is never a valid grid row index.
    ''' </summary>
    Private m_select_first_row As Long = -1
    Private m_select_current_row As Long = -1
    ''' <summary>
    ''' CStr(0) makes the starting result id the string "0", not an empty string.
    ''' </summary>
    Public m_result_id As String = CStr(0)
    Private m_filter As String = String.Empty
    ''' <summary>
    ''' Field initializers run before the constructor body, so before InitializeComponent;
    ''' txtFilter1 is still Nothing here, and this field stays Nothing until it is assigned again.
    ''' </summary>
    Private m_active_control As Control = txtFilter1

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
