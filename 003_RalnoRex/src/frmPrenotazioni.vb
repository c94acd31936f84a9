<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrenotazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UcDay6 As ucDay
    Friend WithEvents UcDay7 As ucDay
    Friend WithEvents picSend As System.Windows.Forms.PictureBox
    Friend WithEvents picSendNotify As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFiltroPranzoCena As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFiltroSala As System.Windows.Forms.ComboBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents btnDaAccettare As System.Windows.Forms.Button
    Friend WithEvents dgOrariAll As System.Windows.Forms.DataGridView
    Friend WithEvents picArrivati As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The lunch and dinner column fields have matching names apart from the Pranzo and Cena
    ''' prefix. Keep both sets in step when adding or renaming a column.
    ''' </summary>
    Friend WithEvents PranzoID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PranzoCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents PranzoStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CenaID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CenaStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents calID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calOspiti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CalTelefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calOperatore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calTavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calInfo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents calCard As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents calStato As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents KeyOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents calSend As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents lblMeteo As System.Windows.Forms.Label

    Private clsControllaCampi As New clsValidateDati
    Private mFilterStato As Integer = 0
    ''' <summary>
    ''' Lunch and dinner covers are counted separately, and both counts start at zero.
    ''' </summary>
    Private nCopertiPranzo As Integer = 0
    Private nCopertiCena As Integer = 0
    ''' <summary>
    ''' One 1x1 bitmap is created per form instance; unlike Nothing, it is a real Image.
    ''' </summary>
    Private picNothing As Bitmap = New Bitmap(1, 1)
    Private bolThreadImport As Boolean = True
    Private nOraInizioCena As Integer = 15

    ''' <summary>
    ''' InitializeComponent creates and assigns every control field. Code added to this constructor
    ''' must come after it, or the WithEvents fields are still Nothing and their Handles clauses are
    ''' not yet wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose passes disposing as True. The check also covers components
        ' staying Nothing when no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whether or not disposing is True, so the form's handle and
        ' child controls are released even when the container is skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
