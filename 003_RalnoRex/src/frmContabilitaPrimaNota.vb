' Declares part of a Windows Forms window: the grid columns, buttons, date picker and label it
' exposes as Friend WithEvents fields, plus disposal of its component container and an import of
' the user32 keyboard-state function. The constructor runs InitializeComponent before anything
' else on the form is used. Other code sets the context fields, which start empty, zero or True.
Imports System.Runtime.InteropServices
Imports SpazioFatturazioneDllVB.SpazioFatturazione
Imports System.Web.Script.Serialization
Imports System.Drawing.Printing
Imports System.Security.AccessControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmContabilitaPrimaNota
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal sits in Finally, so the form's own resources are released even if
        ' disposing the component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and
            ' only when it was actually created.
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
    ''' WithEvents lets handlers attach to these columns and controls through Handles clauses.
    ''' </summary>
    Friend WithEvents imgScelta2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_mov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_con As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Conto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescrizioneConto As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteConto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Saldo As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Tipo2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Dare As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Avere As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_for As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_com As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_pro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ragione_sociale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_protocollo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnStampaMovimento As System.Windows.Forms.Button
    Friend WithEvents btnEliminaMovimento As System.Windows.Forms.Button
    Friend WithEvents btnPdc As System.Windows.Forms.Button
    Friend WithEvents dtDataScadenza As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodiceIva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aliquota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Imponibile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' The returned Short has its high bit set, making it negative, while the key is held down;
    ''' Keys values can be passed directly because their low bits are the virtual-key codes.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Keys) As Short

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents fields refer to real controls
    ''' before any handler uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This grid is created together with the form, but no code here adds it to a Controls
    ''' collection.
    ''' </summary>
    Public m_dgScadenze As New DataGridView
    Public m_Tipo As String = String.Empty
    Public m_TipoCausale As String = String.Empty
    ''' <summary>
    ''' Private and True by default, so only code in this class can switch it off.
    ''' </summary>
    Private m_PrimaNota As Boolean = True
    Public m_GuidMovimento As String = String.Empty
    Public m_MC_GUID As String = String.Empty
    Public m_MC_GUID_Numero As String = String.Empty
    Public m_FAT_ID As Long = 0

End Class
