<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTextBox))
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.picCombo = New System.Windows.Forms.PictureBox()
        Me.picCalendario = New System.Windows.Forms.PictureBox()
        Me.picSearch = New System.Windows.Forms.PictureBox()
        CType(Me.picCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtText
        '
        Me.txtText.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtText.BackColor = System.Drawing.Color.White
        Me.txtText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtText.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Bold)
        Me.txtText.Location = New System.Drawing.Point(5, 7)
        Me.txtText.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(231, 20)
        Me.txtText.TabIndex = 0
        '
        'picCombo
        '
        Me.picCombo.BackColor = System.Drawing.Color.White
        Me.picCombo.BackgroundImage = CType(resources.GetObject("picCombo.BackgroundImage"), System.Drawing.Image)
        Me.picCombo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picCombo.Dock = System.Windows.Forms.DockStyle.Right
        Me.picCombo.Location = New System.Drawing.Point(236, 0)
        Me.picCombo.Name = "picCombo"
        Me.picCombo.Size = New System.Drawing.Size(24, 34)
        Me.picCombo.TabIndex = 1
        Me.picCombo.TabStop = False
        Me.picCombo.Visible = False
        '
        'picCalendario
        '
        Me.picCalendario.BackColor = System.Drawing.Color.White
        Me.picCalendario.BackgroundImage = CType(resources.GetObject("picCalendario.BackgroundImage"), System.Drawing.Image)
        Me.picCalendario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picCalendario.Dock = System.Windows.Forms.DockStyle.Right
        Me.picCalendario.Location = New System.Drawing.Point(188, 0)
        Me.picCalendario.Name = "picCalendario"
        Me.picCalendario.Size = New System.Drawing.Size(24, 34)
        Me.picCalendario.TabIndex = 2
        Me.picCalendario.TabStop = False
        Me.picCalendario.Visible = False
        '
        'picSearch
        '
        Me.picSearch.BackColor = System.Drawing.Color.White
        Me.picSearch.BackgroundImage = CType(resources.GetObject("picSearch.BackgroundImage"), System.Drawing.Image)
        Me.picSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.picSearch.Location = New System.Drawing.Point(212, 0)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(24, 34)
        Me.picSearch.TabIndex = 1
        Me.picSearch.TabStop = False
        Me.picSearch.Visible = False
        '
        'ucTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picCalendario)
        Me.Controls.Add(Me.picSearch)
        Me.Controls.Add(Me.picCombo)
        Me.Controls.Add(Me.txtText)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ucTextBox"
        Me.Size = New System.Drawing.Size(260, 34)
        CType(Me.picCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents picCombo As System.Windows.Forms.PictureBox
    Friend WithEvents picCalendario As System.Windows.Forms.PictureBox
    Friend WithEvents picSearch As System.Windows.Forms.PictureBox

End Class
