<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTastiera
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.pnlTasti = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnMaiuscolo = New System.Windows.Forms.Button()
        Me.btnSpazio = New System.Windows.Forms.Button()
        Me.btnCanc = New System.Windows.Forms.Button()
        Me.btnInvio = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(700, 40)
        Me.pnlTop.TabIndex = 6
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(700, 40)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "TASTIERA"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTasti
        '
        Me.pnlTasti.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.pnlTasti.Location = New System.Drawing.Point(6, 46)
        Me.pnlTasti.Name = "pnlTasti"
        Me.pnlTasti.Size = New System.Drawing.Size(690, 236)
        Me.pnlTasti.TabIndex = 1
        '
        'btnMaiuscolo
        '
        Me.btnMaiuscolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnMaiuscolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMaiuscolo.FlatAppearance.BorderSize = 0
        Me.btnMaiuscolo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMaiuscolo.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnMaiuscolo.ForeColor = System.Drawing.Color.White
        Me.btnMaiuscolo.Location = New System.Drawing.Point(9, 288)
        Me.btnMaiuscolo.Name = "btnMaiuscolo"
        Me.btnMaiuscolo.Size = New System.Drawing.Size(130, 52)
        Me.btnMaiuscolo.TabIndex = 2
        Me.btnMaiuscolo.Text = "MAIUSC"
        Me.btnMaiuscolo.UseVisualStyleBackColor = False
        '
        'btnSpazio
        '
        Me.btnSpazio.BackColor = System.Drawing.Color.White
        Me.btnSpazio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpazio.FlatAppearance.BorderSize = 0
        Me.btnSpazio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSpazio.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnSpazio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnSpazio.Location = New System.Drawing.Point(145, 288)
        Me.btnSpazio.Name = "btnSpazio"
        Me.btnSpazio.Size = New System.Drawing.Size(270, 52)
        Me.btnSpazio.TabIndex = 3
        Me.btnSpazio.Text = "SPAZIO"
        Me.btnSpazio.UseVisualStyleBackColor = False
        '
        'btnCanc
        '
        Me.btnCanc.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnCanc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCanc.FlatAppearance.BorderSize = 0
        Me.btnCanc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCanc.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnCanc.ForeColor = System.Drawing.Color.White
        Me.btnCanc.Location = New System.Drawing.Point(421, 288)
        Me.btnCanc.Name = "btnCanc"
        Me.btnCanc.Size = New System.Drawing.Size(130, 52)
        Me.btnCanc.TabIndex = 4
        Me.btnCanc.Text = "CANC"
        Me.btnCanc.UseVisualStyleBackColor = False
        '
        'btnInvio
        '
        Me.btnInvio.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnInvio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInvio.FlatAppearance.BorderSize = 0
        Me.btnInvio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInvio.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.btnInvio.ForeColor = System.Drawing.Color.White
        Me.btnInvio.Location = New System.Drawing.Point(557, 288)
        Me.btnInvio.Name = "btnInvio"
        Me.btnInvio.Size = New System.Drawing.Size(134, 52)
        Me.btnInvio.TabIndex = 5
        Me.btnInvio.Text = "INVIO"
        Me.btnInvio.UseVisualStyleBackColor = False
        '
        'btnChiudi
        '
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Calibri", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.ForeColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(660, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(40, 40)
        Me.btnChiudi.TabIndex = 6
        Me.btnChiudi.Text = "X"
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'frmTastiera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(700, 346)
        Me.Controls.Add(Me.btnInvio)
        Me.Controls.Add(Me.btnCanc)
        Me.Controls.Add(Me.btnSpazio)
        Me.Controls.Add(Me.btnMaiuscolo)
        Me.Controls.Add(Me.pnlTasti)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTastiera"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents pnlTasti As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnMaiuscolo As System.Windows.Forms.Button
    Friend WithEvents btnSpazio As System.Windows.Forms.Button
    Friend WithEvents btnCanc As System.Windows.Forms.Button
    Friend WithEvents btnInvio As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
End Class
