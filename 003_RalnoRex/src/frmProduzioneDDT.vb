' Designer-generated half of a Windows Forms form that declares its text boxes, labels, combo box,
' duplicate button, data-grid columns and a few state fields. Dispose releases the designer's
' component container before handing off to the base form, and the other partial part can reach
' every field declared here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProduzioneDDT
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose (disposing True), not from the
        ' finalizer, and only if the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs even when components is Nothing, so the form's own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other partial part bind to these controls' events.
    ''' </summary>
    Friend WithEvents txtIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtCittà As System.Windows.Forms.TextBox
    Friend WithEvents txtCap As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDuplica As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmbStampaImporti As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Scadenza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Progressivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantitaRiga As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_riga_ordine As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level is Private. The field stays Nothing until assigned elsewhere.
    ''' </summary>
    Dim clsControllaCampi As clsValidateDati
    Public m_NOTE As String
    ''' <summary>
    ''' The table starts as Nothing and both Long identifiers start at 0 until a caller sets them.
    ''' </summary>
    Public oTableOrdini As DataTable
    Public m_IdCliente As Long
    Public m_IdOrdine As Long
    ''' <summary>
    ''' The flag defaults to False.
    ''' </summary>
    Private m_modified As Boolean

End Class
