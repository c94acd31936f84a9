<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCassaCategorie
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
    'Non modificarla in nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProdotto = New System.Windows.Forms.Label()
        Me.pnlColor = New RalnoRex.PanelButton()
        Me.SuspendLayout()
        '
        'lblProdotto
        '
        Me.lblProdotto.BackColor = System.Drawing.Color.Transparent
        Me.lblProdotto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProdotto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblProdotto.ForeColor = System.Drawing.Color.Black
        Me.lblProdotto.Location = New System.Drawing.Point(4, 0)
        Me.lblProdotto.Name = "lblProdotto"
        Me.lblProdotto.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblProdotto.Size = New System.Drawing.Size(183, 53)
        Me.lblProdotto.TabIndex = 2
        Me.lblProdotto.Text = "PRODOTTO"
        Me.lblProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlColor
        '
        Me.pnlColor.BackColor = System.Drawing.Color.Teal
        Me.pnlColor.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlColor.Location = New System.Drawing.Point(0, 0)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(4, 53)
        Me.pnlColor.TabIndex = 0
        '
        'ucCassaCategorie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lblProdotto)
        Me.Controls.Add(Me.pnlColor)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ucCassaCategorie"
        Me.Size = New System.Drawing.Size(187, 53)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlColor As PanelButton
    Friend WithEvents lblProdotto As System.Windows.Forms.Label

End Class
