Imports System.Drawing.Printing
Imports System.Printing
Imports System.Threading
Imports lm
''' <summary>
''' Form di gestione della stampa di reparto e della stampa fiscale
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStampanti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts False for each new instance of the form.
    ''' </summary>
    Dim m_modified As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls. It creates every field
    ''' below, and assigning a WithEvents field is what attaches its Handles methods, so until then
    ''' the fields are Nothing and no handler is wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' may already be finalized, so the container is released only on an explicit Dispose.
        ' components stays Nothing when the designer created no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and comes last, so the window handle and child controls
        ' are released even when the container was skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCassaSetting1 As System.Windows.Forms.Button
    Friend WithEvents btnCassaSetting2 As System.Windows.Forms.Button
    Friend WithEvents txtNomeUtente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeUtente2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAzzeraCoda As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCassaSetDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblDigitalDisplay As System.Windows.Forms.Label
    Friend WithEvents cmbDigitalDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Reparto As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Combo-box columns raise the grid's DataError event for any cell value missing from their
    ''' Items list, so those lists must be filled before rows are loaded.
    ''' </summary>
    Friend WithEvents PortaCom As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Stampante As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents StampanteControllo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents FontSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StampaRiepilogativa As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbFiskaly As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFsApiSecret As System.Windows.Forms.TextBox
    Friend WithEvents txtFsApiKey As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFsApiSystemId As System.Windows.Forms.TextBox

End Class
