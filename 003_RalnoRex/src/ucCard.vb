''' <summary>
''' Card-style user control that holds an id, a caption and an image location, and updates its label
''' and picture box as those properties are set. The id is only stored. The text and image setters
''' reveal their control only for a non-empty value; an empty value leaves the control as it was.
''' </summary>
Public Class ucCard
    Private m_CardID As Long = 0
    Private m_CardText As String = String.Empty
    Private m_CardImageUrl As String = String.Empty
    Public Event CardSelection(ByVal id As Long)

    Public Property CardId() As Long
        Get
            Return m_CardID
        End Get
        Set(ByVal value As Long)
            m_CardID = value
        End Set
    End Property

    Public Property CardText() As String
        Get
            Return m_CardText
        End Get
        Set(ByVal value As String)
            m_CardText = value
            ' Nothing becomes an empty string, so the getter never returns Nothing.
            If m_CardText Is Nothing Then m_CardText = String.Empty

            If m_CardText <> String.Empty Then
                lblText.Text = m_CardText
                lblText.Visible = True
            End If

        End Set
    End Property

    Public Property CardImageUrl() As String
        Get
            Return m_CardImageUrl
        End Get
        Set(ByVal value As String)
            m_CardImageUrl = value

            If m_CardImageUrl <> String.Empty Then
                picIcon.SizeMode = PictureBoxSizeMode.Zoom
                picIcon.ImageLocation = m_CardImageUrl
                picIcon.Visible = True
                ' Load reads from ImageLocation synchronously, so a slow source blocks here and a
                ' failed load throws.
                picIcon.Load()
            End If
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ucCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
