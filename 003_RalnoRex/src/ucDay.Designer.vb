<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDay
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
        Me.lblMese = New System.Windows.Forms.Label()
        Me.lblGiornoDesc = New System.Windows.Forms.Label()
        Me.lblGiorno = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMese
        '
        Me.lblMese.AccessibleName = "nf"
        Me.lblMese.AccessibleRole = System.Windows.Forms.AccessibleRole.Character
        Me.lblMese.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMese.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.lblMese.Location = New System.Drawing.Point(0, 0)
        Me.lblMese.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMese.Name = "lblMese"
        Me.lblMese.Size = New System.Drawing.Size(100, 22)
        Me.lblMese.TabIndex = 0
        Me.lblMese.Text = "SET 24"
        Me.lblMese.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGiornoDesc
        '
        Me.lblGiornoDesc.AccessibleName = "nf"
        Me.lblGiornoDesc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGiornoDesc.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.lblGiornoDesc.Location = New System.Drawing.Point(0, 78)
        Me.lblGiornoDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGiornoDesc.Name = "lblGiornoDesc"
        Me.lblGiornoDesc.Size = New System.Drawing.Size(100, 22)
        Me.lblGiornoDesc.TabIndex = 2
        Me.lblGiornoDesc.Text = "GIO"
        Me.lblGiornoDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGiorno
        '
        Me.lblGiorno.AccessibleName = "nf"
        Me.lblGiorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGiorno.Font = New System.Drawing.Font("Tahoma", 21.25!, System.Drawing.FontStyle.Bold)
        Me.lblGiorno.Location = New System.Drawing.Point(0, 22)
        Me.lblGiorno.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGiorno.Name = "lblGiorno"
        Me.lblGiorno.Size = New System.Drawing.Size(100, 56)
        Me.lblGiorno.TabIndex = 3
        Me.lblGiorno.Text = "05"
        Me.lblGiorno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucDay
        '
        Me.AccessibleName = "nf"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblGiorno)
        Me.Controls.Add(Me.lblGiornoDesc)
        Me.Controls.Add(Me.lblMese)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucDay"
        Me.Size = New System.Drawing.Size(100, 100)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMese As System.Windows.Forms.Label
    Friend WithEvents lblGiornoDesc As System.Windows.Forms.Label
    Friend WithEvents lblGiorno As System.Windows.Forms.Label

End Class
