' Declares the designer-side half of a Windows Forms form: the control fields and the Dispose
' override that releases the designer's component container. The controls come in four matching
' blocks, each made of a Panel, a DataGridView, four text columns and a Label. A few more named
' grid columns and a standalone label sit outside those blocks. Because every control is declared
' WithEvents, event handlers that use a Handles clause can attach to it.
Imports SF20_NET.version5.db
Imports SF20_NET.version5.db.DBQueries
Imports RalnoRex.StaticsClass.EPPlusHelper
Imports RalnoRex.StaticsClass.StampaTermicaClass
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportControlloGestione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws, so
        ' the form's own handle and child controls are still released.
        Try
            ' Managed components are freed only on an explicit Dispose call, when disposing is
            ' True, and never from the finalizer path. The Nothing check covers a form whose
            ' container was never created.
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
    ''' These column fields are WithEvents, so renaming one means also updating every Handles clause
    ''' and every reference that uses the old name.
    ''' </summary>
    Friend WithEvents cf_Totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_id_articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Panel12 through Panel15 each begin a block, listed in order: the panel, its DataGridView,
    ''' four DataGridViewTextBoxColumn fields and a Label. The column numbers skip 17 to 20, so the
    ''' numbering does not show which grid a column belongs to.
    ''' </summary>
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' This label is declared alone, outside the four panel blocks.
    ''' </summary>
    Friend WithEvents lblLog As System.Windows.Forms.Label
    ''' <summary>
    ''' These four columns use the cp_rep prefix style rather than the generic
    ''' DataGridViewTextBoxColumnN naming, so references to them go by these names.
    ''' </summary>
    Friend WithEvents cp_id_rep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_reparto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_rep_quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp_rep_totale As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
