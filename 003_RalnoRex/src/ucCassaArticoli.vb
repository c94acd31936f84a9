''' <summary>
''' A clickable tile for one till article that shows its name, its price (or "Gratis"), its stock, a
''' colour strip, an icon and a selection count. The properties keep their values in private fields,
''' and most setters write them straight into the labels and picture box. Clicks on the tile, its
''' labels, its picture and its colour panel all go to one handler. Depending on the order id and
''' the read-only flag, that handler either raises a selection and raises the count, or raises a
''' removal and disposes the tile.
''' </summary>
Public Class ucCassaArticoli

    ''' <summary>
    ''' A value above zero makes the click handler ignore every click.
    ''' </summary>
    Private m_oridne_id As Long = 0

    Private m_articolo_id As String = String.Empty
    Private m_articolo_name As String = String.Empty
    Private m_articolo_gruppo As String = String.Empty
    Private m_articolo_price As Decimal = 0
    Private m_articolo_stock As Decimal = 0

    Private m_articolo_selection As Integer = 0
    Private m_articolo_read_only As Boolean = False
    Private m_articolo_lable_gratis As Boolean = False
    Private m_articolo_menu_gratis As Integer = 0

    Public Event articolo_select As EventHandler
    Public Event articolo_remove As EventHandler


        Public Property articolo_id As String
            Get
                Return m_articolo_id
        End Get
            Set(ByVal id As String)
                m_articolo_id = id
            End Set
    
        End Property

    ''' <summary>
    ''' The String value is converted to the Long field on assignment, so text that is not numeric
    ''' raises an InvalidCastException.
    ''' </summary>
    Public Property ordine_id As String
        Get
            Return m_oridne_id
        End Get
        Set(ByVal id As String)
            m_oridne_id = id
        End Set

    End Property
    Public Property articolo_name As String
        Get
            Return m_articolo_name
        End Get
        Set(ByVal value As String)
            m_articolo_name = value
            lblProdotto.Text = m_articolo_name
        End Set
    End Property
    Public Property articolo_gruppo As String
        Get
            Return m_articolo_gruppo
        End Get
        Set(ByVal value As String)
            m_articolo_gruppo = value
        End Set
    End Property
    ''' <summary>
    ''' Set the gratis flag before the price, because only this setter chooses between the currency
    ''' text and "Gratis". A zero price shows "Gratis" only while the flag is already True.
    ''' </summary>
    Public Property articolo_price As String
        Get
            Return m_articolo_price
        End Get
        Set(ByVal value As String)
            m_articolo_price = value
            lblPrezzo.Text = FormatCurrency(m_articolo_price, 2)
            If m_articolo_price = 0 And m_articolo_lable_gratis Then
                lblPrezzo.Text = "Gratis"
            End If
        End Set
    End Property
    Public Property articolo_read_only As Boolean
        Get
            Return m_articolo_read_only
        End Get
        Set(ByVal value As Boolean)
            m_articolo_read_only = value
        End Set
    End Property

    Public Property articolo_lable_gratis As Boolean
        Get
            Return m_articolo_lable_gratis
        End Get
        Set(ByVal value As Boolean)
            m_articolo_lable_gratis = value
            ' The background turns green on every assignment, whether the flag is True or False.
            lblPrezzo.BackColor = Color.Green
        End Set
    End Property

    Public Property articolo_menu_gratis As Integer
        Get
            Return m_articolo_menu_gratis
        End Get
        Set(ByVal value As Integer)
            m_articolo_menu_gratis = value
        End Set
    End Property

    Public Property articolo_icon As Image
        Get

            Return picImage.Image
        End Get
        Set(ByVal value As Image)
            Me.picImage.Visible = True
            ' Images 10 pixels wide or narrower are not shown, and the previous image stays in
            ' place.
            If value.Width > 10 Then

                Me.picImage.Visible = True
                ' The image is scaled to a width of 258 and keeps its aspect ratio.
                Me.picImage.Image = ResizeImage(value, 1, 258)



            End If
        End Set
    End Property


    ''' <summary>
    ''' The scale becomes a factor. For type 0 it is a percentage, so 50 gives 0.5. For type 1 it is
    ''' a target width, so 258 on a 516-pixel image gives 0.5. For type 2 it is a target height. Any
    ''' other type uses the scale as the factor unchanged. The result is then a new bitmap of the
    ''' scaled size. For example, a 516x200 image with type 1 gives a 258x100 image.
    ''' </summary>
    Function ResizeImage(ByRef imgSource As Bitmap, ByVal ResizeType As Integer, ByVal scale As Single) As Bitmap


        Select Case ResizeType
            Case 0 ' Crop(ByVal scale As Integer) 0-100
                scale = scale / 100
            Case 1 ' Width(ByVal intWidth As Integer)
                scale = scale / imgSource.Width
            Case 2 ' Height(ByVal intHeight As Integer)
                scale = scale / imgSource.Height
        End Select

        Dim scaleF As Single = Single.Parse(scale)
        Dim bmpNew As New Bitmap(CType(imgSource.Width * scaleF, Integer), CType(imgSource.Height * scaleF, Integer))
        '
        Dim g As Graphics = Graphics.FromImage(bmpNew)
        g.DrawImage(imgSource, 0, 0, bmpNew.Width + 1, bmpNew.Height + 1)
        g.Dispose()
        Return bmpNew

    End Function
    Public Function ScaleImage(image As Image, maxWidth As Integer, maxHeight As Integer) As Image
        Dim bitImage = CType(image, Bitmap)
        Dim newWidth = 258 ' the new with you want
        Dim newHeight = 80 ' the new with you want
        ' The copy region is a fixed 258x80 area centred on the image. For a 400x200 image, x is
        ' 200-129=71 and y is 100-40=60.
        Dim newX = (bitImage.Width / 2) - (newWidth / 2) ' here we are centralizing the new portion to copy into its widthness 
        Dim newY = (bitImage.Height / 2) - (newHeight / 2) ' here we are centralizing the new portion to copy into its heightness

        Dim newRect As New Rectangle(newX, newY, newWidth, newHeight) ' here we are creating the rectangle in place

        Dim newImage As Image

        Try
            ' If the rectangle falls outside the image, the exception is swallowed.
            newImage = bitImage.Clone(newRect, bitImage.PixelFormat)
        Catch exp As Exception
        End Try

        Return newImage
    End Function

    Public Property articolo_stock As Decimal
        Get
            Return m_articolo_stock
        End Get
        Set(ByVal value As Decimal)
            m_articolo_stock = value
            lblStock.Text = m_articolo_stock
            lblStock.Visible = True
            If m_articolo_stock < 0 Then
                ' A negative stock turns the text dark red (192,0,0).
                lblStock.ForeColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            End If
        End Set
    End Property
    Public Property articolo_linecolor As Int32
        Get
            Return pnlColor.BackColor.ToArgb()
        End Get
        Set(ByVal value As Int32)
            ' A value of zero leaves the current panel colour unchanged.
            If value <> 0 Then
                pnlColor.BackColor = Color.FromArgb(value)
            End If

        End Set
    End Property

    Public Property articolo_selection As Integer
        Get
            Return m_articolo_selection
        End Get
        Set(ByVal value As Integer)
            m_articolo_selection = value
            ' A value of zero hides the count label, and any other value shows the number.
            If value = 0 Then
                lblCount.Visible = False
            Else
                lblCount.Text = value
                lblCount.Visible = True
            End If
        End Set
    End Property


    Private Sub lblProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProdotto.Click, Me.Click,
        pnlColor.Click, lblStock.Click, lblPrezzo.Click, picImage.Click, lblCount.Click

        If m_oridne_id > 0 Then Exit Sub

        ' On a read-only tile the listeners are told first, and then the count goes up by one
        ' through the property, which also refreshes lblCount.
        If m_articolo_read_only Then
            RaiseEvent articolo_select(Me, New System.EventArgs())
            articolo_selection += 1
            Exit Sub
        End If

        ' Otherwise the tile raises the remove event and then disposes itself, so listeners must
        ' finish with it inside their handler.
        RaiseEvent articolo_remove(Me, New System.EventArgs())
        Me.Dispose()

    End Sub

End Class
