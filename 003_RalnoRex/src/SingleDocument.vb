''' <summary>
''' Holds three string properties for one document entry, with no checks, so each stays Nothing
''' until assigned.
''' </summary>
Public Class SingleDocument
    '=========================================================
    Public Property number As String
    Public Property document As String
    Public Property filename As String
    '=========================================================
End Class
