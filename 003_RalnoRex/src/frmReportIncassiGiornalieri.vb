' Declares the designer-held part of a Windows Forms window: the controls it owns, a few public
' and private settings fields, a constructor and a disposal override. The constructor runs
' InitializeComponent first, so every WithEvents control field refers to a live control before any
' handler or caller uses it. Dispose releases the components container, when one exists, before
' passing on to the base form's own disposal. The grid's columns are also declared here as fields,
' so code can reach each one by name rather than by index.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.IO.File

Imports System.ComponentModel
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportIncassiGiornalieri
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents keeps handlers bound through Handles clauses attached to whichever control the
    ''' field currently holds, even if the field is later reassigned.
    ''' </summary>
    Friend WithEvents lblIncassi As System.Windows.Forms.Label
    Friend WithEvents dtData1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtData2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAl As System.Windows.Forms.Label
    Friend WithEvents cmbOperatore As System.Windows.Forms.ComboBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblUtente As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's text columns are the typed fields from id_sys through Importo below, eight in
    ''' all.
    ''' </summary>
    Friend WithEvents dgDati As System.Windows.Forms.DataGridView
    Friend WithEvents btnUltimaChiusura As System.Windows.Forms.Button
    Friend WithEvents cmbVisualizzaAsporto As System.Windows.Forms.ComboBox
    Friend WithEvents lblVisualizza As System.Windows.Forms.Label
    Friend WithEvents btnLeggiAzzeramento As System.Windows.Forms.Button
    Friend WithEvents btnCassaAutomatica As System.Windows.Forms.Button
    Friend WithEvents cmbTipoReport As System.Windows.Forms.ComboBox
    Friend WithEvents lblArticoli As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents cmbChiusuraFiscale As System.Windows.Forms.ComboBox
    Friend WithEvents lblChiusuraTurno As System.Windows.Forms.Label
    Friend WithEvents btnAggiorna As System.Windows.Forms.Button
    Friend WithEvents btnChiusuraCassa As System.Windows.Forms.Button
    Friend WithEvents btnChiusuraTurno As System.Windows.Forms.Button
    Friend WithEvents cmbTurno As System.Windows.Forms.ComboBox
    Friend WithEvents lblTurno As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch these controls
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnRegistroCorrispettivi As System.Windows.Forms.Button
    Friend WithEvents cmbCassa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picProgress As System.Windows.Forms.PictureBox
    Friend WithEvents btnStampaPdf As System.Windows.Forms.Button
    Friend WithEvents btnStampa80m As System.Windows.Forms.Button
    Friend WithEvents btnLetturaFiscale As System.Windows.Forms.Button
    Friend WithEvents btnFunzioniRT As System.Windows.Forms.Button
    Friend WithEvents id_sys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tavolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields start as empty strings, False or zero, so callers always read a defined value
    ''' before anything assigns them.
    ''' </summary>
    Public m_data_view As String = String.Empty
    Public bolTraining As Boolean = False
    Public nNumeroChiusuraFiscale As Integer = 0
    Private sDataChiusuraFiscale As String = String.Empty
    Private bolFirstOpen As Boolean = False

    'Per connessione stampante fiscale
    Public m_gs_retail_store_id As String = String.Empty
    Public m_gs_retail_user As String = String.Empty
    Public m_gs_retail_password As String = String.Empty

    ''' <summary>
    ''' All control fields stay Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is Nothing when no container was ever created, so the check avoids a null
            ' reference during disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally means the base form is still disposed even if releasing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
