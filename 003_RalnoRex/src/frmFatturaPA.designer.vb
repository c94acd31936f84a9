<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFatturaPA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFatturaPA))
        Me.txtCodiceCUP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodiceCIG = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnGeneraFatturaPA = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCodiceCUP
        '
        Me.txtCodiceCUP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceCUP.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceCUP.Location = New System.Drawing.Point(247, 145)
        Me.txtCodiceCUP.MaxLength = 15
        Me.txtCodiceCUP.Name = "txtCodiceCUP"
        Me.txtCodiceCUP.Size = New System.Drawing.Size(219, 31)
        Me.txtCodiceCUP.TabIndex = 3
        Me.txtCodiceCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(244, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Codice CUP"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(8, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice CIG"
        '
        'txtCodiceCIG
        '
        Me.txtCodiceCIG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiceCIG.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodiceCIG.Location = New System.Drawing.Point(11, 145)
        Me.txtCodiceCIG.MaxLength = 15
        Me.txtCodiceCIG.Name = "txtCodiceCIG"
        Me.txtCodiceCIG.Size = New System.Drawing.Size(220, 31)
        Me.txtCodiceCIG.TabIndex = 1
        Me.txtCodiceCIG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(11, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(455, 115)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnGeneraFatturaPA
        '
        Me.btnGeneraFatturaPA.BackColor = System.Drawing.Color.LightYellow
        Me.btnGeneraFatturaPA.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnGeneraFatturaPA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneraFatturaPA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneraFatturaPA.Location = New System.Drawing.Point(11, 192)
        Me.btnGeneraFatturaPA.Name = "btnGeneraFatturaPA"
        Me.btnGeneraFatturaPA.Size = New System.Drawing.Size(455, 31)
        Me.btnGeneraFatturaPA.TabIndex = 4
        Me.btnGeneraFatturaPA.Text = "Genera Fattura PA"
        Me.btnGeneraFatturaPA.UseVisualStyleBackColor = False
        '
        'frmFatturaPA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(479, 235)
        Me.Controls.Add(Me.btnGeneraFatturaPA)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtCodiceCIG)
        Me.Controls.Add(Me.txtCodiceCUP)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFatturaPA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fattura PA - Pubblica Amministrazione"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCodiceCUP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodiceCIG As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnGeneraFatturaPA As System.Windows.Forms.Button
End Class
