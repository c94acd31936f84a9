' Holds the designer-maintained half of a Windows Forms form: the button, label, text box and grid
' column fields, plus the Dispose override that releases the form's component container. Fields
' declared WithEvents let Handles clauses bind to their events, and assigning a new instance to
' one moves those bindings to the new control.
Imports RalnoRex.WareHouse
Imports RalnoRex.WareHouse.ClsWareHouse

Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArticoliCaricoScarico
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only release the container on an explicit Dispose call, not from finalization;
        ' components stays Nothing when the form owns no non-control components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run in both cases, or the form's window handle and child controls
        ' would not be released.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access makes these controls reachable from any code in the same assembly, not just
    ''' this form.
    ''' </summary>
    Friend WithEvents btnArticoloFornitore As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button
    Friend WithEvents txtIndirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents txtCittà As System.Windows.Forms.TextBox
    Friend WithEvents txtCap As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDuplica As System.Windows.Forms.Button
    Friend WithEvents btnbImportQRCode As System.Windows.Forms.Button
    ''' <summary>
    ''' The columns ending in 2 repeat the second set below except for Iva, Importo, Disponibilita
    ''' and Scadenza; each column field name must stay unique within the form.
    ''' </summary>
    Friend WithEvents imgScelta2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoA2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoV2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Progressivo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An image column, so its cells carry images rather than text values.
    ''' </summary>
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Disponibilita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Scadenza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Progressivo As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Campi"

#End Region

End Class
