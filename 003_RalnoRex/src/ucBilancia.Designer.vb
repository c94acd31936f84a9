<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBilancia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucBilancia))
        Me.lblCodice = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.picPesata = New System.Windows.Forms.PictureBox()
        CType(Me.picPesata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCodice
        '
        Me.lblCodice.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCodice.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodice.Location = New System.Drawing.Point(0, 0)
        Me.lblCodice.Name = "lblCodice"
        Me.lblCodice.Size = New System.Drawing.Size(300, 25)
        Me.lblCodice.TabIndex = 8
        Me.lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNote
        '
        Me.lblNote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNote.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(0, 175)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(300, 25)
        Me.lblNote.TabIndex = 9
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picPesata
        '
        Me.picPesata.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.picPesata.BackgroundImage = CType(resources.GetObject("picPesata.BackgroundImage"), System.Drawing.Image)
        Me.picPesata.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picPesata.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPesata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPesata.Location = New System.Drawing.Point(0, 25)
        Me.picPesata.Name = "picPesata"
        Me.picPesata.Size = New System.Drawing.Size(300, 150)
        Me.picPesata.TabIndex = 10
        Me.picPesata.TabStop = False
        '
        'ucBilancia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Controls.Add(Me.picPesata)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblCodice)
        Me.Name = "ucBilancia"
        Me.Size = New System.Drawing.Size(300, 200)
        CType(Me.picPesata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCodice As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents picPesata As System.Windows.Forms.PictureBox

End Class
