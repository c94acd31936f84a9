' Declares frmCassa's controls and shared data: a timer, a grid's typed columns, a label and four
' DataTable fields, with no logic of its own.
Imports System.ComponentModel
Imports System.Threading
Imports System.Web.Script.Serialization
Imports ZXing
Imports System.ServiceProcess
Imports System.Web.UI
Imports Newtonsoft.Json
Imports ZXing.QrCode
Imports SF20_NET

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle this timer's Tick through Handles clauses, and the same holds
    ''' for each control declared this way.
    ''' </summary>
    Friend WithEvents tTimerInfo As System.Windows.Forms.Timer
    ''' <summary>
    ''' Column fields are typed by cell kind: text for most, check boxes for Variante and
    ''' HasVariante, and an image for stato_comanda.
    ''' </summary>
    Friend WithEvents id_sys As DataGridViewTextBoxColumn
    Friend WithEvents id_art As DataGridViewTextBoxColumn
    Friend WithEvents Quantita As DataGridViewTextBoxColumn
    Friend WithEvents Articolo As DataGridViewTextBoxColumn
    Friend WithEvents Prezzo As DataGridViewTextBoxColumn
    Friend WithEvents Importo As DataGridViewTextBoxColumn
    Friend WithEvents Variante As DataGridViewCheckBoxColumn
    Friend WithEvents Note As DataGridViewTextBoxColumn
    Friend WithEvents QntRichiesta As DataGridViewTextBoxColumn
    Friend WithEvents id_rep As DataGridViewTextBoxColumn
    Friend WithEvents RepartoFiscale As DataGridViewTextBoxColumn
    Friend WithEvents MenuGiorno As DataGridViewTextBoxColumn
    Friend WithEvents Turno As DataGridViewTextBoxColumn
    Friend WithEvents DataComanda As DataGridViewTextBoxColumn
    Friend WithEvents QuantitaSelezionate As DataGridViewTextBoxColumn
    Friend WithEvents HasVariante As DataGridViewCheckBoxColumn
    Friend WithEvents stato_comanda As DataGridViewImageColumn
    Friend WithEvents id_for As DataGridViewTextBoxColumn
    Friend WithEvents Posto As DataGridViewTextBoxColumn

#End Region

    ''' <summary>
    ''' Public, so code outside the form can read or replace this table; m_dtPagamenti and
    ''' m_dtTicket use Dim, which in a class means Private.
    ''' </summary>
    Public m_booking_food_datatable As DataTable

    Public m_dtArticoli As DataTable
    Dim m_dtPagamenti As DataTable
    Dim m_dtTicket As DataTable

    ''' <summary>
    ''' Declared outside the designer region, yet it uses WithEvents like the designer's controls.
    ''' </summary>
    Friend WithEvents lblCercar As System.Windows.Forms.Label

End Class
