' Holds the designer-maintained half of a Windows Forms window: it disposes the form's component
' container and declares its buttons, labels, text boxes, combo box and grid columns as fields,
' along with a few state fields. Because the class is Partial, these members merge with every
' other declaration of frmFornitoriOrdini into one class.
Imports SF20_NET

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFornitoriOrdini
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, which means Dispose was called
        ' explicitly rather than during finalization. The Nothing check covers a form whose
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whichever way the branch went, so the base Form still frees its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind event handlers to these fields.
    ''' </summary>
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents lblSendOrder As System.Windows.Forms.Label
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnExportFIT As System.Windows.Forms.Button
    Friend WithEvents btnGeneraOrdine As System.Windows.Forms.Button
    Friend WithEvents txtNomeOrdine As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeOrdine As System.Windows.Forms.Label
    Friend WithEvents btnStorico As System.Windows.Forms.Button
    Friend WithEvents btnArticoli As System.Windows.Forms.Button
    Friend WithEvents cmbIvaArticoli As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCreaReso As System.Windows.Forms.Button
    Friend WithEvents txtRicercaBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Private clsControllaCampi As clsValidateDati
    Private boolModifica As Boolean
    ''FINE VARIABILI
    Public m_id_fornitore As Long
    Public m_key_export As String
End Class
