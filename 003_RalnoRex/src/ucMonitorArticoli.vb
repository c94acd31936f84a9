''' <summary>
''' User control that shows one item's name and quantity on two labels and tells its container when
''' the name is clicked. The name and quantity setters store the value and copy it to the matching
''' label. The id is only stored, so a handler can read it back. A click on the name label raises
''' item_select with this control as the sender.
''' </summary>
Public Class ucMonitorArticoli
    Inherits UserControl

    ''' <summary>
    ''' These fields start as String.Empty, so each getter returns an empty string rather than
    ''' Nothing until it is set.
    ''' </summary>
    Private m_item_id As String = String.Empty
    Private m_item_name As String = String.Empty
    Private m_item_quantita As String = String.Empty

    Public Event item_select As EventHandler

    Public Sub New()

        ' Aggiunge le necessarie chiamate per la progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali chiamate dopo InitializeComponent().

    End Sub

    Public Property articolo_id() As String
        Get
            Return m_item_id
        End Get
        Set(ByVal value As String)
            m_item_id = value
        End Set
    End Property

    Public Property articolo_name() As String
        Get
            Return m_item_name
        End Get
        Set(ByVal value As String)
            m_item_name = value
            lblProdotto.Text = m_item_name
        End Set
    End Property

    Public Property articolo_quantita() As String
        Get
            Return m_item_quantita
        End Get
        Set(ByVal value As String)
            m_item_quantita = value
            lblQuantita.Text = m_item_quantita
        End Set
    End Property


    Private Sub lblProdotto_Click(sender As Object, e As EventArgs) Handles lblProdotto.Click
        RaiseEvent item_select(Me, New EventArgs())
    End Sub
End Class
