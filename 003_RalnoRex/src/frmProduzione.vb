' Designer-side half of a partial form class that declares its buttons, menu items and grid
' columns, along with a few state fields. The constructor builds the controls through
' InitializeComponent. Dispose releases the designer's component container before handing off to
' the base form. WithEvents on each control lets Handles clauses in the other half of the class
' bind to their events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProduzione
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose, not from the finalizer path,
            ' and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnMinimize As System.Windows.Forms.Button
    Friend WithEvents btnIniziaProduzione As System.Windows.Forms.Button
    Friend WithEvents btnNuovoOrdine As System.Windows.Forms.Button
    Friend WithEvents mnuProduzioneInterna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportFornitori As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Grid columns are text columns, except Pagato (checkbox) and icon_view (image).
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Riferimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Destinazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Piattaforma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataConsegna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pagato As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents icon_view As System.Windows.Forms.DataGridViewImageColumn

    Dim bolFirstOpen As Boolean = False
    Dim bolPrint As Boolean = False
    ''' <summary>
    ''' The table is created here, so it is not Nothing unless other code reassigns it.
    ''' </summary>
    Public oTableContabilita As New DataTable
    Public MC_GUID As String = ""
    Public nIdFattura As Long = 0
    Dim m_KeyImport As String = String.Empty

    ''' <summary>
    ''' Field initializers above run before this body, so those values are already set when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
