<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucConnection))
        Me.lblCardName = New System.Windows.Forms.Label()
        Me.pState = New System.Windows.Forms.PictureBox()
        Me.pTop = New RalnoRex.PanelButton()
        Me.lblCardIndex = New System.Windows.Forms.Label()
        CType(Me.pState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCardName
        '
        Me.lblCardName.BackColor = System.Drawing.Color.White
        Me.lblCardName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCardName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCardName.Location = New System.Drawing.Point(0, 182)
        Me.lblCardName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCardName.Name = "lblCardName"
        Me.lblCardName.Padding = New System.Windows.Forms.Padding(5)
        Me.lblCardName.Size = New System.Drawing.Size(313, 53)
        Me.lblCardName.TabIndex = 1
        Me.lblCardName.Text = "..."
        Me.lblCardName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pState
        '
        Me.pState.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pState.BackColor = System.Drawing.Color.White
        Me.pState.BackgroundImage = My.Resources.Resources.connect_ko
        Me.pState.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pState.Location = New System.Drawing.Point(5, 198)
        Me.pState.Name = "pState"
        Me.pState.Size = New System.Drawing.Size(24, 24)
        Me.pState.TabIndex = 2
        Me.pState.TabStop = False
        '
        'pTop
        '
        Me.pTop.BackColor = System.Drawing.Color.Transparent
        Me.pTop.BackgroundImage = CType(resources.GetObject("pTop.BackgroundImage"), System.Drawing.Image)
        Me.pTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pTop.Controls.Add(Me.lblCardIndex)
        Me.pTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pTop.Location = New System.Drawing.Point(0, 0)
        Me.pTop.Name = "pTop"
        Me.pTop.Size = New System.Drawing.Size(313, 182)
        Me.pTop.TabIndex = 3
        '
        'lblCardIndex
        '
        Me.lblCardIndex.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCardIndex.BackColor = System.Drawing.Color.Transparent
        Me.lblCardIndex.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!)
        Me.lblCardIndex.ForeColor = System.Drawing.Color.White
        Me.lblCardIndex.Location = New System.Drawing.Point(284, 3)
        Me.lblCardIndex.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCardIndex.Name = "lblCardIndex"
        Me.lblCardIndex.Size = New System.Drawing.Size(25, 25)
        Me.lblCardIndex.TabIndex = 0
        Me.lblCardIndex.Text = "001"
        Me.lblCardIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCardIndex.Visible = False
        '
        'ucConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.pTop)
        Me.Controls.Add(Me.pState)
        Me.Controls.Add(Me.lblCardName)
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(10)
        Me.Name = "ucConnection"
        Me.Size = New System.Drawing.Size(313, 235)
        CType(Me.pState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCardName As System.Windows.Forms.Label
    Friend WithEvents pState As System.Windows.Forms.PictureBox
    Friend WithEvents lblCardIndex As System.Windows.Forms.Label
    Friend WithEvents pTop As PanelButton

End Class
