''' <summary>
''' The required fields of a form: each control registered with addControl must be filled, and
''' hold a number or a date when its type says so. controllaDati marks the ones that fail and
''' getError lists their names.
''' </summary>
Public Class clsValidateDati
    Implements IDisposable

    Public Enum tipoControlli
        testo
        numerico
        data
    End Enum

    Private ReadOnly m_controlli As New List(Of Control)
    Private ReadOnly m_nomi As New List(Of String)
    Private ReadOnly m_tipi As New List(Of tipoControlli)
    Private ReadOnly m_colori As New Dictionary(Of Control, Color)
    Private ReadOnly m_errori As New List(Of String)

    Public Sub addControl(ctl As Control, sNome As String, nTipo As tipoControlli)
        m_controlli.Add(ctl)
        m_nomi.Add(sNome)
        m_tipi.Add(nTipo)
    End Sub

    ''' <summary>
    ''' True when every registered control is valid; the others turn red until clearError.
    ''' </summary>
    Public Function controllaDati() As Boolean
        clearError()
        For i As Integer = 0 To m_controlli.Count - 1
            Dim sText As String = m_controlli(i).Text.Trim
            Dim bolValid As Boolean = sText <> String.Empty
            If bolValid And m_tipi(i) = tipoControlli.numerico Then bolValid = IsNumeric(sText)
            If bolValid And m_tipi(i) = tipoControlli.data Then bolValid = IsDate(sText)
            If Not bolValid Then
                m_colori(m_controlli(i)) = m_controlli(i).BackColor
                m_controlli(i).BackColor = Color.MistyRose
                m_errori.Add(m_nomi(i))
            End If
        Next
        Return m_errori.Count = 0
    End Function

    Public Function getError() As String
        Return String.Join(vbNewLine, m_errori)
    End Function

    Public Sub clearError()
        For Each ctl As Control In m_colori.Keys
            ctl.BackColor = m_colori(ctl)
        Next
        m_colori.Clear()
        m_errori.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_controlli.Clear()
        m_nomi.Clear()
        m_tipi.Clear()
        m_colori.Clear()
        m_errori.Clear()
    End Sub
End Class
