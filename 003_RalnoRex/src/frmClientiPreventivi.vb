' Declares part of a Windows Forms form class: a Dispose override, WithEvents fields for two
' DataGridViews with their column objects, several buttons, a text box and labels, and a few state
' fields. Dispose releases the designer's components container before handing off to the base
' form, so anything placed in that container is freed along with the form. Because the control
' fields are WithEvents, any Handles clauses in the class stay bound to whichever instance each
' field currently holds.
Imports System.Runtime.CompilerServices

Imports RalnoRex.cls.ClassUtility
Imports RalnoRex.cls.clsOrdini
Imports RalnoRex.cls.clsMagazzino
Imports RalnoRex.cls.clsScadenze
Imports RalnoRex.cls.clsDistinta
Imports RalnoRex.cls.clsNumerazioni
Imports RalnoRex.cls.clsLog
Imports RalnoRex.cls.clsDocumenti
Imports RalnoRex.cls.clsClienti
Imports RalnoRex.cls.clsFornitori
Imports RalnoRex.cls.clsPagamenti
Imports RalnoRex.cls.clsArticoli
Imports RalnoRex.cls.clsConst
Imports RalnoRex.cls.clsLocalizzazione

Imports RalnoRex.frmTastiera

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientiPreventivi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so the container is touched only on the explicit-dispose path
        ' and only when it was actually created; without the Nothing check a form with no
        ' components would throw here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form still releases its own handle and child controls
        ' even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles bindings to that instance;
    ''' setting it to Nothing unhooks them.
    ''' </summary>
    Friend WithEvents dgCosti As System.Windows.Forms.DataGridView
    Friend WithEvents dgMagazzino As System.Windows.Forms.DataGridView
    Friend WithEvents btnRigaDown As System.Windows.Forms.Button
    Friend WithEvents btnRigaUp As System.Windows.Forms.Button
    ''' <summary>
    ''' Each column object can belong to only one DataGridView at a time; adding it to a second grid
    ''' throws.
    ''' </summary>
    Friend WithEvents imgScelta As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrezzoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiDescrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiQuantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiUM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiPrezzoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiPrezzoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiImportoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostiImportoV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagArticolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagQuantita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagUM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MagCosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnArticoli As System.Windows.Forms.Button
    Friend WithEvents txtNazione As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button

    Private clsControllaCampi As clsValidateDati
    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private BoolModifica As Boolean
    ''' <summary>
    ''' Public and 0 until a caller sets it; the same holds for m_id_cliente below.
    ''' </summary>
    Public m_id_preventivo As Long
    Public m_id_cliente As Long

End Class
