''' <summary>
''' Date tile that shows Data as a short month with a two-digit year, a padded day and a short
''' weekday, and relays clicks on its labels as its own Click.
''' </summary>
Public Class ucDay

    Public Sub New()
        MyBase.New
        InitializeComponent

        ' valori di default
        Me.Data = Today

    End Sub

    Public Property Data() As Date
        Get
            Return m_Data
        End Get
        Set(value As Date)
            m_Data = value
            lblMese.Text = MonthName(m_Data.Month, True).ToUpper() & " " & (m_Data.Year - 2000)
            lblGiorno.Text = Format(m_Data.Day, "00")
            Dim nr As Integer = m_Data.DayOfWeek
            ' DayOfWeek gives Sunday as 0, but it is 7 when Monday counts as day 1.
            If (nr = 0) Then nr = 7
            lblGiornoDesc.Text = WeekdayName(nr, True, FirstDayOfWeek.Monday).ToUpper()
        End Set
    End Property

    Private m_Data As Date

    Private Sub lblGiorno_Click(sender As Object, e As EventArgs) Handles lblGiorno.Click, lblMese.Click, lblGiornoDesc.Click
        Me.OnClick(e)
    End Sub

End Class
