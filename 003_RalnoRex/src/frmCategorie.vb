' Declares the designer-managed part of a Windows Forms window: its buttons, text boxes, combo
' boxes and labels as WithEvents fields, disposal of its component container, and two state
' fields, a public integer and a private Boolean.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCategorie
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the container only on an explicit Dispose call (disposing True), not during
        ' finalization; the Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form still frees its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents btnCategoriaColore As System.Windows.Forms.Button
    Friend WithEvents txtMonitorComandeCategorie As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSottocategoriaEcr As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCategoriaEcr As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFineTurno As System.Windows.Forms.ComboBox
    Friend WithEvents lblFineTurno As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtYouCanEatCount As System.Windows.Forms.TextBox
    Friend WithEvents btnTraduzioni As System.Windows.Forms.Button
    Friend WithEvents txtYouCanEatCountPranzo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnTastiera As System.Windows.Forms.Button

    Public m_ID As Integer
    Private m_modified As Boolean

End Class
