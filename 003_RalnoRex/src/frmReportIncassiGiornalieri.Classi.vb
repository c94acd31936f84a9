' Adds to the form an empty label click handler and two nested property-only classes: one pairing
' a success flag with error text, and one sales row per store, date and category.
Imports RalnoRex.Utility
Imports System.Xml.Serialization
Imports System.IO.Compression
Imports RalnoRex.classWSRistoranti.TestoVociScontrino
Imports ZXing
Imports RalnoRex.classWSRistoranti.DocumentoFiscale
Imports RalnoRex.MatrixToImageWriter
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization

Partial Public Class frmReportIncassiGiornalieri
    Inherits Form

    Private Sub lblVisualizza_Click(sender As Object, e As EventArgs) Handles lblVisualizza.Click

    End Sub

    Public Class ResponseNfdSendEmailExt

        Public Property Success As Boolean
        ''' <summary>
        ''' Square brackets are needed because Error is a Visual Basic keyword.
        ''' </summary>
        Public Property [Error] As String

    End Class

    Public Class gs_vendite

        Public Property storeId As String
        ''' <summary>
        ''' The date is held as a String, so this class does no date parsing or checking.
        ''' </summary>
        Public Property dataVendite As String
        Public Property categoria As String
        ''' <summary>
        ''' Net and gross totals are separate Doubles, and nothing here keeps them consistent.
        ''' </summary>
        Public Property vendutoNetto As Double
        Public Property vendutoLordo As Double
        Public Property numScontrini As Integer

    End Class

End Class
