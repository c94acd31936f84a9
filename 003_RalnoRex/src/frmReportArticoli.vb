' Designer half of the article report form: it declares the form's selection combo boxes, labels
' and food cost button, two flags, and a constructor that builds the controls through
' InitializeComponent, while Dispose releases the component container before the base form cleans
' up.
Imports System.Data.SqlClient
Imports System.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports ZXing
Imports System.Threading
Imports SF20_NET
Imports System.Security.Cryptography
Imports Newtonsoft


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportArticoli
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents cmbOrdinamento As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTurni As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbScarichiZero As System.Windows.Forms.ComboBox
    Friend WithEvents btnFoodCost As System.Windows.Forms.Button

    Private bolFirstOpen As Boolean = False
    Public bolTraining As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents controls stay Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    protected overrides sub Dispose(ByVal disposing as Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call and only if the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
