''' <summary>
''' Pairs a ref string with a name through plain properties, and CatalogData stores these objects in
''' its variants array.
''' </summary>
Public Class Variants

    Private _ref As String
    Private _name As String

    Public Property ref As String
        Get
            Return _ref
        End Get
        Set(value As String)
            _ref = value
        End Set
    End Property

    Public Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

End Class
