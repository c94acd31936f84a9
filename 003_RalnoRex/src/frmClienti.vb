' Holds part of a Windows Forms form: designer-declared controls and grid columns, a per-form
' validator, public client and fidelity settings, and disposal of the designer's component
' container.
Imports System.Data.SqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClienti
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbScontoId As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrenotazioni As System.Windows.Forms.Button
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Punti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Minuti As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Created once per form, during field initialization, before the constructor body runs.
    ''' </summary>
    Private clsControllaCampi As clsValidateDati = New clsValidateDati()

    ''' <summary>
    ''' Public and 0 by default, so any code holding the form can read or set it.
    ''' </summary>
    Public m_id_cliente As Long = 0
    Public m_create_fidelity As Boolean = False

    Private m_modified As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call came from finalization and managed components are left
        ' alone. The Nothing check skips disposal when no container was assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
