Imports System.Data.SqlClient

Module mdlLanguage

    ' Dizionario della lingua m_Language_System: chiave -> testo.
    Private m_Dizionario As New Dictionary(Of String, String)

    ''' <summary>
    ''' Loads the dictionary of m_Language_System from Launguage\&lt;lingua&gt;.txt, one "key=text"
    ''' line a key, where "/n" stands for a line break. It runs before the database is open; an
    ''' absent file leaves it empty.
    ''' </summary>
    Public Sub LoadLanguage()
        m_Dizionario.Clear()
        Dim sFile As String = m_Local_Dir_Launguage & m_Language_System & ".txt"
        If Not IO.File.Exists(sFile) Then Exit Sub
        For Each sRiga As String In IO.File.ReadAllLines(sFile, System.Text.Encoding.UTF8)
            Dim n As Integer = sRiga.IndexOf("=")
            If n > 0 Then m_Dizionario(sRiga.Substring(0, n).Trim) = sRiga.Substring(n + 1).Replace("/n", vbCrLf)
        Next
    End Sub

    ''' <summary>
    ''' Puts the text of sKey into oTarget, upper-cased when bolUpper. A missing key sets sDefault
    ''' when it is not empty, and otherwise leaves oTarget as it is.
    ''' </summary>
    Public Sub getLanguage(sKey As String, ByRef oTarget As Object, Optional sDefault As String = "", Optional bolUpper As Boolean = False)
        Dim sTesto As String = String.Empty
        If Not m_Dizionario.TryGetValue(sKey, sTesto) Then
            If sDefault = String.Empty Then Exit Sub
            sTesto = sDefault
        End If
        If bolUpper Then sTesto = sTesto.ToUpper
        oTarget = sTesto
    End Sub

    Public Function getLanguageName() As String
        Return m_Language_System
    End Function

    ''' <summary>
    ''' The name of the article in sLingua (table Articoli_Traduzioni), or its own name when it has
    ''' no translation.
    ''' </summary>
    Public Function getArticoloTraslate(id_art As String, sLingua As String) As String
        Dim dt As New DataTable
        Try
            Using cn As New SqlConnection(connDB.ConnectionString), da As New SqlDataAdapter("SELECT Articoli.Articolo, Articoli_Traduzioni.Articolo AS Traduzione FROM Articoli LEFT JOIN Articoli_Traduzioni ON Articoli_Traduzioni.id_art=Articoli.id_sys AND Articoli_Traduzioni.Lingua=@lingua WHERE Articoli.id_sys=@id_art", cn)
                da.SelectCommand.Parameters.AddWithValue("@lingua", sLingua)
                da.SelectCommand.Parameters.AddWithValue("@id_art", Val(id_art))
                da.Fill(dt)
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
        If dt.Rows.Count = 0 Then Return String.Empty
        If dt.Rows(0)("Traduzione").ToString <> String.Empty Then Return dt.Rows(0)("Traduzione").ToString
        Return dt.Rows(0)("Articolo").ToString
    End Function

End Module
