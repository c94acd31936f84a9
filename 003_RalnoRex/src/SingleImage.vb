''' <summary>
''' Holds a number, caption and image as plain strings that are not parsed or checked, so unset ones
''' stay Nothing.
''' </summary>
Public Class SingleImage
    '=========================================================
    Public Property number As String
    Public Property caption As String
    Public Property image As String
    '=========================================================
End Class
