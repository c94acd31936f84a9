<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCassaArticoli
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPrezzo = New System.Windows.Forms.Label()
        Me.lblProdotto = New System.Windows.Forms.Label()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.pnlColor = New PanelButton()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPrezzo
        '
        Me.lblPrezzo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrezzo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPrezzo.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrezzo.ForeColor = System.Drawing.Color.White
        Me.lblPrezzo.Location = New System.Drawing.Point(169, 107)
        Me.lblPrezzo.Name = "lblPrezzo"
        Me.lblPrezzo.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblPrezzo.Size = New System.Drawing.Size(51, 22)
        Me.lblPrezzo.TabIndex = 1
        Me.lblPrezzo.Text = "€ 0,00"
        Me.lblPrezzo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProdotto
        '
        Me.lblProdotto.BackColor = System.Drawing.Color.White
        Me.lblProdotto.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblProdotto.Font = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblProdotto.Location = New System.Drawing.Point(4, 132)
        Me.lblProdotto.Name = "lblProdotto"
        Me.lblProdotto.Size = New System.Drawing.Size(216, 38)
        Me.lblProdotto.TabIndex = 2
        Me.lblProdotto.Text = "PRODOTTO"
        Me.lblProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStock
        '
        Me.lblStock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStock.BackColor = System.Drawing.Color.Transparent
        Me.lblStock.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStock.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStock.Location = New System.Drawing.Point(6, 150)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(44, 17)
        Me.lblStock.TabIndex = 8
        Me.lblStock.Text = "+01"
        Me.lblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStock.Visible = False
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Location = New System.Drawing.Point(196, 0)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(24, 24)
        Me.lblCount.TabIndex = 41
        Me.lblCount.Text = "1"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCount.Visible = False
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.White
        Me.picImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage.Image = My.Resources.Resources.icon_ralverix
        Me.picImage.Location = New System.Drawing.Point(4, 0)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(216, 132)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.TabIndex = 42
        Me.picImage.TabStop = False
        Me.picImage.Visible = False
        '
        'pnlColor
        '
        Me.pnlColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlColor.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlColor.Location = New System.Drawing.Point(0, 0)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(4, 170)
        Me.pnlColor.TabIndex = 0
        '
        'ucCassaArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblPrezzo)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.picImage)
        Me.Controls.Add(Me.lblProdotto)
        Me.Controls.Add(Me.lblStock)
        Me.Controls.Add(Me.pnlColor)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucCassaArticoli"
        Me.Size = New System.Drawing.Size(220, 170)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlColor As PanelButton
    Friend WithEvents lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents lblProdotto As System.Windows.Forms.Label
    Friend WithEvents lblStock As System.Windows.Forms.Label

    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
End Class
