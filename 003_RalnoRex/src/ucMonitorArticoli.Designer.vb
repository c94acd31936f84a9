<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMonitorArticoli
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
        Me.lblProdotto = New System.Windows.Forms.Label()
        Me.lblQuantita = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblProdotto
        '
        Me.lblProdotto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdotto.BackColor = System.Drawing.Color.Transparent
        Me.lblProdotto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblProdotto.ForeColor = System.Drawing.Color.Black
        Me.lblProdotto.Location = New System.Drawing.Point(37, 0)
        Me.lblProdotto.Name = "lblProdotto"
        Me.lblProdotto.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblProdotto.Size = New System.Drawing.Size(150, 53)
        Me.lblProdotto.TabIndex = 2
        Me.lblProdotto.Text = "PRODOTTO"
        Me.lblProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuantita
        '
        Me.lblQuantita.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblQuantita.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblQuantita.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblQuantita.ForeColor = System.Drawing.Color.White
        Me.lblQuantita.Location = New System.Drawing.Point(4, 10)
        Me.lblQuantita.Name = "lblQuantita"
        Me.lblQuantita.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblQuantita.Size = New System.Drawing.Size(34, 33)
        Me.lblQuantita.TabIndex = 3
        Me.lblQuantita.Text = "01"
        Me.lblQuantita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucMonitorArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblQuantita)
        Me.Controls.Add(Me.lblProdotto)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucMonitorArticoli"
        Me.Size = New System.Drawing.Size(187, 53)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProdotto As System.Windows.Forms.Label
    Friend WithEvents lblQuantita As System.Windows.Forms.Label

End Class
