' Partial Windows Forms class that declares the form's control references, wired with WithEvents
' so handlers can attach to them, and a set of public fields holding per-instance state that code
' outside the class can read or set on an instance. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientiFatture
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only when disposing is True, that is on an explicit
        ' Dispose call and not during finalization; the base form is disposed in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnPercentuale As Button
    Friend WithEvents gbPubblicaAmministrazione As GroupBox
    Friend WithEvents txtCIG As TextBox
    Friend WithEvents txtCUP As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbRegistro As ComboBox
    Friend WithEvents lblRegistro As Label
    Friend WithEvents txtNazione As TextBox
    Friend WithEvents lblTitolo As Label
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents btnStampa As Button
    Friend WithEvents btnDocumentView As Button
    Friend WithEvents btnTextDown As Button
    Friend WithEvents txtTipoPagamento As TextBox
    Friend WithEvents btnTastiera As Button
    Friend WithEvents cmbTipoFattura As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents btnNotaCredito As Button

  Public m_RistampaFattura As Boolean = False
  Public m_RistampaDataOra As String = String.Empty
  Public m_FatturaDaSospesiClienti As Boolean = False
  Public m_RicevuteIDCliente As Long = 0
  Public m_FidelityIDCliente As Long = 0
  Public m_RicevuteGUID As String = String.Empty

  Public m_PageStampa As Integer = 0
  Public m_PageStampaCount As Decimal = 0

  Public m_TavoloID As Long = 0
  Public m_TavoloSelezionato As String = ""
  Public m_TavoloAsporto As Boolean = False
  Public m_ResultIDFattura As Long = 0
  Public m_Listino As Integer = 1

  Public m_TotaleFattura As Decimal = 0


  ''' <summary>
  ''' Both tables are created with the form, so they are never Nothing on a new instance, while
  ''' m_dtPagamenti stays Nothing until something assigns it.
  ''' </summary>
  Public mDataTableOrdine As New DataTable
  Public mDataTableArticoli As New DataTable
  Public m_dtPagamenti As DataTable

  ''' <summary>
  ''' Starts at -1, while the other numeric fields start at 0, or at 1 for m_Listino.
  ''' </summary>
  Public m_TipoPagamento As Integer = -1
  Public m_Sconto As Decimal = 0

  Dim EpsonFP As New Object()

  Dim m_modified As Boolean = False
  Private clsControllaCampi As New clsValidateDati

  ''' <summary>
  ''' Field initializers such as the two DataTables run before InitializeComponent, so they already
  ''' exist when the controls are created.
  ''' </summary>
  Public Sub New()
      InitializeComponent()
  End Sub

End Class
