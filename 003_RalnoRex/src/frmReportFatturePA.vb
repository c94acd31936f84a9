' Declares a Windows Forms report form with designer-style disposal and a set of per-instance
' fields: report type, licence state, a count, a company DataTable, three feature flags and
' web-service endpoint settings.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports SF20_NET

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportFatturePA
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer path,
            ' and only when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The only public field, so code outside the class can set the report type.
    ''' </summary>
    Public m_tipo_report As String
    Private m_license_active As Boolean
    Private m_count_fatture_attive As Long
    Private m_dt_azienda As DataTable
    Private m_gestione_fatture_vendite As Boolean
    Private m_gestione_fatture_acquisti As Boolean
    Private m_gestione_fatture_conservazione As Boolean

    ''' <summary>
    ''' At class level, Dim declares private fields, like the Private members above.
    ''' </summary>
    Dim m_ws_url_base As String
    Dim m_ws_fattura_licenza As String
    Dim m_ws_fattura_invio As String
    Dim m_ws_fattura_ricezione As String
    Dim m_ws_fattura_ricezione_pdf As String
    Dim m_ws_fattura_stati As String
    Dim m_ws_fattura_notifiche As String
    Dim m_ws_token As String
    Dim m_ws_applicationName As String

End Class
