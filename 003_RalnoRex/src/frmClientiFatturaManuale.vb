' Partial designer class of a Windows Form that declares its buttons, labels, combo boxes, a
' picture box, a text box and data-grid columns, plus fields holding the form's working state.
' Dispose releases the designer's component container before the base form cleans up its own
' resources.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmClientiFatturaManuale
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), and only if the
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always frees its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach automatically, and reassigning one of
    ''' these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents btnIncludiDocumento As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnNoContab As System.Windows.Forms.Button
    Friend WithEvents cmbIvaArticoli As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbNaturaIva As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTipoDocumento As System.Windows.Forms.TextBox
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents btnMovimentiContabili As System.Windows.Forms.Button
    Friend WithEvents btnIncludiDDT As System.Windows.Forms.Button
    ''' <summary>
    ''' The image column and the text columns after it are grid columns, not standalone controls.
    ''' </summary>
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_ddt As DataGridViewTextBoxColumn
    Friend WithEvents cmbTipoPagamento As ComboBox
    Friend WithEvents cmbTipoFattura As ComboBox
    Friend WithEvents Label13 As Label

    ''' <summary>
    ''' Until assigned, object and String fields are Nothing, numeric fields are 0 and BoolModifica
    ''' is False.
    ''' </summary>
    Private clsControllaCampi As clsValidateDati
    Private BoolModifica As Boolean
    ''' <summary>
    ''' The Public fields can be read or set by any code holding a reference to the form.
    ''' </summary>
    Public oTableContabilita As System.Data.DataTable
    Public MC_GUID As String
    Public m_id_cliente As Long
    Public m_id_fatt_nota_credito As Long
    Public m_Id_DOC As Long
    Public m_Tipo As String
    Public m_tipo_fatturazione As Long
    Private m_listino_cliente As Integer
End Class
