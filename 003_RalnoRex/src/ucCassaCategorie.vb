''' <summary>
''' A clickable tile that shows an item's name and colour and reports clicks on its label through
''' item_select, passing itself as sender so the handler can read articolo_id and articolo_name. The
''' id is only stored, while setting the name also updates the label text.
''' </summary>
Public Class ucCassaCategorie
    Private m_item_id As String = String.Empty
    Private m_item_name As String = String.Empty

    Public Event item_select As EventHandler

    Public Property articolo_id As String
        Get
            Return m_item_id
        End Get
        Set(value As String)
            m_item_id = value
        End Set
    End Property

    Public Property articolo_name As String
        Get
            Return m_item_name
        End Get
        Set(value As String)
            m_item_name = value
            lblProdotto.Text = m_item_name
        End Set
    End Property

    Public Property articolo_backcolor As Integer
        Get
            Return Me.pnlColor.BackColor.ToArgb
        End Get
        Set(value As Integer)
            ' A value of 0 is ignored, so the panel keeps its current colour rather than becoming
            ' fully transparent black.
            If value <> 0 Then
                Me.pnlColor.BackColor = Color.FromArgb(value)
            End If
        End Set
    End Property

    Private Sub lblProdotto_Click(sender As Object, e As EventArgs) Handles lblProdotto.Click
        RaiseEvent item_select(Me, New EventArgs)
    End Sub
End Class
