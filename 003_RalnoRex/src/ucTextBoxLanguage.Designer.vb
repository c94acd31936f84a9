<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTextBoxLanguage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTextBoxLanguage))
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.txtArticolo = New System.Windows.Forms.TextBox()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'cmbLanguage
        '
        Me.cmbLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLanguage.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbLanguage.FormattingEnabled = True
        Me.cmbLanguage.Location = New System.Drawing.Point(202, 2)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(44, 24)
        Me.cmbLanguage.TabIndex = 1
        Me.cmbLanguage.TabStop = False
        '
        'txtArticolo
        '
        Me.txtArticolo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArticolo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticolo.ForeColor = System.Drawing.Color.Black
        Me.txtArticolo.Location = New System.Drawing.Point(0, 0)
        Me.txtArticolo.MaxLength = 0
        Me.txtArticolo.Name = "txtArticolo"
        Me.txtArticolo.Size = New System.Drawing.Size(251, 27)
        Me.txtArticolo.TabIndex = 2
        '
        'imgList
        '
        Me.imgList.Images.AddStrip(CType(resources.GetObject("imgList.Strip"), System.Drawing.Image))
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "Gosquared-Flag-Italy-flat.ico")
        Me.imgList.Images.SetKeyName(1, "Gosquared-Flag-United-Kingdom-flat.ico")
        Me.imgList.Images.SetKeyName(2, "Gosquared-Flag-Germany-flat.ico")
        Me.imgList.Images.SetKeyName(3, "Gosquared-Flag-France-flat.ico")
        Me.imgList.Images.SetKeyName(4, "Gosquared-Flag-Spain-flat.ico")
        '
        'TextBoxLanguage
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cmbLanguage)
        Me.Controls.Add(Me.txtArticolo)
        Me.Name = "TextBoxLanguage"
        Me.Size = New System.Drawing.Size(251, 28)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents txtArticolo As System.Windows.Forms.TextBox
    Friend WithEvents imgList As System.Windows.Forms.ImageList

End Class
