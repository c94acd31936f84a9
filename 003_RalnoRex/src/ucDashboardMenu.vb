''' <summary>
''' A menu entry that shows a name, highlights itself when marked selected, and raises its own Click
''' event when either the label or the colour strip is clicked. Setting item_selected changes only
''' this entry's colours, so clearing the other entries is up to the code that sets it.
''' </summary>
Public Class ucDashboardMenu
    Private m_item_id As String = String.Empty
    Private m_item_name As String = String.Empty
    Private m_item_selected As Boolean = False

    Public Event Click As EventHandler

    Public Property item_id As String
        Get
            Return m_item_id
        End Get
        Set(value As String)
            m_item_id = value
        End Set
    End Property

    Public Property item_name As String
        Get
            Return m_item_name
        End Get
        Set(value As String)
            m_item_name = value
            lblMenu.Text = m_item_name
        End Set
    End Property

    Public Property item_selected As Boolean
        Get
            Return m_item_selected
        End Get
        Set(value As Boolean)
            m_item_selected = value


            ' The label and strip share the same blue so the selected entry reads as one block.
            ' When the entry is unselected, the strip turns transparent and shows the parent's
            ' background.
            If m_item_selected Then
                Me.lblMenu.BackColor = Color.FromArgb(0, 103, 192)
                Me.lblMenu.ForeColor = Color.FromArgb(255, 255, 255)
                Me.pnlColor.BackColor = Color.FromArgb(0, 103, 192)
            Else
                Me.lblMenu.BackColor = Color.FromArgb(255, 255, 255)
                Me.lblMenu.ForeColor = Color.FromArgb(0, 0, 0)
                Me.pnlColor.BackColor = Color.Transparent
            End If
        End Set
    End Property


    Private Sub lblMenu_Click(sender As Object, e As EventArgs) Handles lblMenu.Click, pnlColor.Click
        ' Forwards the original EventArgs with this control as sender, so handlers can read
        ' item_id whichever child was clicked.
        RaiseEvent Click(Me, e)
    End Sub
End Class
