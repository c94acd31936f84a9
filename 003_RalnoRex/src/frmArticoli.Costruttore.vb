Imports SautinSoft
Imports System.IO.IsolatedStorage 'For use with storage.
Imports System.Drawing.Printing 'For use with cPrintDocument.
Imports System.Drawing
Imports System.Runtime.InteropServices

Partial Public Class frmArticoli
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Dim clsControllaCampi As New clsValidateDati
    Public m_id_cat_select As Long = 0
    Public m_id_sca_select As Long = 0
    Public m_save_closing As Boolean = False 'se la form è in chiusura dovuto ad un pulsante salva
    Public m_save_last_id As Long = 0 'memorizza l'id dell'articolo in maschera al momento del salva chiudi
    Public m_menu_guidato As Integer = 0
    Private mFirstOpen As Boolean = False

#Region "FORM MANAGEMENT EVENTS"

    Private m_modified As Boolean = False
    ''' <summary>
    ''' Price-list amounts use two decimal places unless this is changed.
    ''' </summary>
    Private nListinoDecimal As Integer = 2

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, never from the finalizer, and only
        ' if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub

End Class
