' Declares the form's state: a validator, an edit flag, an accounting table, identifiers, a type
' string and a decimal count.
Imports System.Data.SqlClient
Imports RalnoRex.Entities
Imports RalnoRex.cDBConnection
Imports System.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class frmFornitoriFatturaManuale

    Dim clsControllaCampi As clsValidateDati
    Dim BoolModifica As Boolean

    ''' <summary>
    ''' Public fields like this one can be set or read directly from outside the form.
    ''' </summary>
    Public oTableContabilita As DataTable
    Public MC_GUID As String

    Public m_id_fornitore As Long

    Public m_Id_DOC As Long
    Public m_protocollo_fattura As Long
    Public m_Tipo As String

    Dim m_Decimal As Integer

End Class
