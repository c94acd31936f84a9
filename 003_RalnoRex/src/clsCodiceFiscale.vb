''' <summary>
''' The Italian tax code of a person (codice fiscale): 16 characters, the last one a check letter
''' computed from the other fifteen. Digits may stand as letters (omocodia).
''' </summary>
Public Class clsCodiceFiscale
    Private Const FORMATO As String = "^[A-Z]{6}[0-9LMNPQRSTUV]{2}[ABCDEHLMPRST][0-9LMNPQRSTUV]{2}[A-Z][0-9LMNPQRSTUV]{3}[A-Z]$"
    ' Values of the characters in odd places (1st, 3rd, ...): 0-9 as A-J, then K-Z.
    Private ReadOnly m_dispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

    Public Function CheckFormato(sCodiceFiscale As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(Trim(sCodiceFiscale).ToUpper, FORMATO)
    End Function

    Public Function CheckCodiceFiscale(sCodiceFiscale As String) As Boolean
        Dim s As String = Trim(sCodiceFiscale).ToUpper
        If Not CheckFormato(s) Then Return False
        Return getCarattereControllo(s.Substring(0, 15)) = s(15)
    End Function

    Public Function getCarattereControllo(s15 As String) As Char
        Dim nSomma As Integer = 0
        For i As Integer = 0 To 14
            Dim c As Char = s15(i)
            Dim n As Integer = If(Char.IsDigit(c), Asc(c) - Asc("0"c), Asc(c) - Asc("A"c))
            nSomma += If(i Mod 2 = 0, m_dispari(n), n)
        Next
        Return Chr(Asc("A"c) + nSomma Mod 26)
    End Function
End Class
