' Keeps one string for each of five languages behind a single text box, with a combo box of
' language codes, drawn as images, choosing which string the box shows and edits. Picking a
' language copies that language's stored string into the box, and each edit in the box is copied
' back into the field of the language the combo shows. The Text_ language properties set their
' field directly and refresh the box only when their language is on show. The read-only Text
' property instead reads by the language last given to Text_Current.
Imports System.ComponentModel

Public Class ucTextBoxLanguage
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Language read by Text. Only the Text_Current setter changes it, so picking another language
    ''' in the combo leaves it as it was.
    ''' </summary>
    Dim mText_Current As String = "IT"
    Dim mText_Current_Value As String = ""
    Private mMultiline As Boolean = False
    ''' <summary>
    ''' Stored as Long even though the MaxLenght property that sets it is typed String.
    ''' </summary>
    Private mMax_Lenght As Long = 0
    Private mText_IT As String = String.Empty
    Private mText_EN As String = String.Empty
    Private mText_DE As String = String.Empty
    Private mText_FR As String = String.Empty
    Private mText_ES As String = String.Empty

    Private Sub TextBoxLanguage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbLanguage.Items.Add("IT")
        cmbLanguage.Items.Add("EN")
        cmbLanguage.Items.Add("DE")
        cmbLanguage.Items.Add("FR")
        cmbLanguage.Items.Add("ES")

        txtArticolo.Font = Me.Font

        ' Owner drawing makes the combo raise MeasureItem and DrawItem, so each code is shown as
        ' its image.
        cmbLanguage.DrawMode = DrawMode.OwnerDrawVariable
        ' Selecting the first item raises SelectedIndexChanged, which loads the Italian string
        ' into the box.
        cmbLanguage.SelectedIndex = 0
    End Sub

    Public Shadows Sub Clear()
        mText_IT = String.Empty
        mText_EN = String.Empty
        mText_DE = String.Empty
        mText_FR = String.Empty
        mText_ES = String.Empty

        ' Clearing the box raises TextChanged, which writes an empty string into the shown
        ' language's field, matching the fields already cleared above.
        txtArticolo.Clear()
    End Sub
    Public Property Text_Current() As String
        Get
            Return mText_Current
        End Get
        Set(ByVal Value As String)
            ' Codes are upper-cased, so "en" becomes "EN" and selects EN, while an unknown code
            ' such as "XX" reaches Case Else and becomes IT. A Nothing value throws on ToUpper.
            mText_Current = Value.ToUpper()
            Select Case mText_Current
                Case "IT"
                    cmbLanguage.Text = "IT"
                Case "EN"
                    cmbLanguage.Text = "EN"
                Case "DE"
                    cmbLanguage.Text = "DE"
                Case "FR"
                    cmbLanguage.Text = "FR"
                Case "ES"
                    cmbLanguage.Text = "ES"
                Case Else
                    mText_Current = "IT"
                    cmbLanguage.Text = "IT"
            End Select
        End Set
    End Property

    Public Shadows ReadOnly Property Text() As String
        Get
            ' Chooses by mText_Current rather than by the combo, so the result can differ from
            ' what the box currently shows.
            Select Case mText_Current
                Case "IT"
                    mText_Current_Value = mText_IT
                Case "EN"
                    mText_Current_Value = mText_EN
                Case "DE"
                    mText_Current_Value = mText_DE
                Case "FR"
                    mText_Current_Value = mText_FR
                Case "ES"
                    mText_Current_Value = mText_ES
                Case Else
                    mText_Current_Value = mText_IT
            End Select
            Return mText_Current_Value
        End Get
    End Property
    Public Property Text_IT() As String
        Get
            Return mText_IT
        End Get
        Set(ByVal Value As String)
            mText_IT = Value
            ' Only the shown language is pushed to the box. The TextChanged this raises writes the
            ' same value back into mText_IT.
            If cmbLanguage.Text.ToUpper = "IT" Then
                txtArticolo.Text = mText_IT
            End If
        End Set
    End Property
    Public Property MaxLenght() As String
        Get
            Return mMax_Lenght
        End Get
        Set(ByVal Value As String)
            ' The String value is converted implicitly: "50" stores 50 and limits the box to 50
            ' characters, while text that is not a number throws on conversion.
            mMax_Lenght = Value
            txtArticolo.MaxLength = mMax_Lenght
        End Set
    End Property
    Public Property Multiline() As Boolean
        Get
            Return mMultiline
        End Get
        Set(ByVal Value As Boolean)
            mMultiline = Value
            txtArticolo.Multiline = mMultiline
        End Set
    End Property

    Public Property Text_EN() As String
        Get
            Return mText_EN
        End Get
        Set(ByVal Value As String)
            mText_EN = Value
            If cmbLanguage.Text.ToUpper = "EN" Then
                txtArticolo.Text = mText_EN
            End If
        End Set
    End Property

    Public Property Text_DE() As String
        Get
            Return mText_DE
        End Get
        Set(ByVal Value As String)
            mText_DE = Value
            If cmbLanguage.Text.ToUpper = "DE" Then
                txtArticolo.Text = mText_DE
            End If
        End Set
    End Property

    Public Property Text_FR() As String
        Get
            Return mText_FR
        End Get
        Set(ByVal Value As String)
            mText_FR = Value
            If cmbLanguage.Text.ToUpper = "FR" Then
                txtArticolo.Text = mText_FR
            End If
        End Set
    End Property

    Public Property Text_ES() As String
        Get
            Return mText_ES
        End Get
        Set(ByVal Value As String)
            mText_ES = Value
            If cmbLanguage.Text.ToUpper = "ES" Then
                txtArticolo.Text = mText_ES
            End If
        End Set
    End Property

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLanguage.SelectedIndexChanged
        txtArticolo.Focus()
        ' Any combo text matching no code falls back to the Italian string.
        Select Case cmbLanguage.Text.ToUpper
            Case "IT"
                txtArticolo.Text = mText_IT
            Case "EN"
                txtArticolo.Text = mText_EN
            Case "DE"
                txtArticolo.Text = mText_DE
            Case "FR"
                txtArticolo.Text = mText_FR
            Case "ES"
                txtArticolo.Text = mText_ES
            Case Else
                txtArticolo.Text = mText_IT
        End Select
    End Sub

    Private Sub txtArticolo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtArticolo.TextChanged
        ' Saves the edit under the language the combo shows, not under mText_Current. Unknown
        ' combo text is saved as Italian.
        Select Case cmbLanguage.Text.ToUpper
            Case "IT"
                mText_IT = txtArticolo.Text
            Case "EN"
                mText_EN = txtArticolo.Text
            Case "DE"
                mText_DE = txtArticolo.Text
            Case "FR"
                mText_FR = txtArticolo.Text
            Case "ES"
                mText_ES = txtArticolo.Text
            Case Else
                mText_IT = txtArticolo.Text
        End Select
    End Sub

    Private Sub cmbLanguage_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles cmbLanguage.DrawItem

        ' Index is -1 when there is no item to draw, which would be out of range for the image
        ' list.
        If (e.Index <> -1) Then
            ' The image is picked by item index, so imgList must hold its images in the order IT,
            ' EN, DE, FR, ES used in Load. The code text itself is not drawn.
            e.Graphics.DrawImage(imgList.Images(e.Index), e.Bounds.Left, e.Bounds.Top)
        End If

    End Sub

    Private Sub cmbLanguage_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cmbLanguage.MeasureItem
        ' Each item is sized to the image list's image size so the drawn image fits its row.
        e.ItemHeight = imgList.ImageSize.Height
        e.ItemWidth = imgList.ImageSize.Width
    End Sub

End Class
