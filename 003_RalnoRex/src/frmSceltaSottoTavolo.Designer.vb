<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSceltaSottoTavolo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSceltaSottoTavolo))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnTagA = New System.Windows.Forms.Button()
        Me.btnTagB = New System.Windows.Forms.Button()
        Me.btnTagC = New System.Windows.Forms.Button()
        Me.btnTagD = New System.Windows.Forms.Button()
        Me.btnTagE = New System.Windows.Forms.Button()
        Me.btnTagF = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.ForeColor = System.Drawing.Color.White
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(898, 40)
        Me.pnlTop.TabIndex = 1
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lblTitolo.Size = New System.Drawing.Size(854, 40)
        Me.lblTitolo.TabIndex = 30
        Me.lblTitolo.Text = "SELEZIONA SOTTOTAVOLO"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChiudi
        '
        Me.btnChiudi.BackColor = System.Drawing.Color.Transparent
        Me.btnChiudi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudi.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.BorderSize = 0
        Me.btnChiudi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.btnChiudi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudi.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = My.Resources.Resources.app_icon_close
        Me.btnChiudi.Location = New System.Drawing.Point(854, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 28
        Me.btnChiudi.TabStop = False
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        '
        'btnTagA
        '
        Me.btnTagA.AccessibleName = ""
        Me.btnTagA.BackColor = System.Drawing.Color.White
        Me.btnTagA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagA.FlatAppearance.BorderSize = 0
        Me.btnTagA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagA.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTagA.ForeColor = System.Drawing.Color.Black
        Me.btnTagA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagA.Location = New System.Drawing.Point(15, 66)
        Me.btnTagA.Name = "btnTagA"
        Me.btnTagA.Size = New System.Drawing.Size(280, 150)
        Me.btnTagA.TabIndex = 28
        Me.btnTagA.Tag = "A"
        Me.btnTagA.Text = "A"
        Me.btnTagA.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagA.UseVisualStyleBackColor = False
        '
        'btnTagB
        '
        Me.btnTagB.AccessibleName = ""
        Me.btnTagB.BackColor = System.Drawing.Color.White
        Me.btnTagB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagB.FlatAppearance.BorderSize = 0
        Me.btnTagB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagB.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnTagB.ForeColor = System.Drawing.Color.Black
        Me.btnTagB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagB.Location = New System.Drawing.Point(308, 66)
        Me.btnTagB.Name = "btnTagB"
        Me.btnTagB.Size = New System.Drawing.Size(280, 150)
        Me.btnTagB.TabIndex = 28
        Me.btnTagB.Tag = "B"
        Me.btnTagB.Text = "B"
        Me.btnTagB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagB.UseVisualStyleBackColor = False
        '
        'btnTagC
        '
        Me.btnTagC.AccessibleName = ""
        Me.btnTagC.BackColor = System.Drawing.Color.White
        Me.btnTagC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagC.FlatAppearance.BorderSize = 0
        Me.btnTagC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagC.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnTagC.ForeColor = System.Drawing.Color.Black
        Me.btnTagC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagC.Location = New System.Drawing.Point(601, 66)
        Me.btnTagC.Name = "btnTagC"
        Me.btnTagC.Size = New System.Drawing.Size(280, 150)
        Me.btnTagC.TabIndex = 28
        Me.btnTagC.Tag = "C"
        Me.btnTagC.Text = "C"
        Me.btnTagC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagC.UseVisualStyleBackColor = False
        '
        'btnTagD
        '
        Me.btnTagD.AccessibleName = ""
        Me.btnTagD.BackColor = System.Drawing.Color.White
        Me.btnTagD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagD.FlatAppearance.BorderSize = 0
        Me.btnTagD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagD.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTagD.ForeColor = System.Drawing.Color.Black
        Me.btnTagD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagD.Location = New System.Drawing.Point(15, 232)
        Me.btnTagD.Name = "btnTagD"
        Me.btnTagD.Size = New System.Drawing.Size(280, 150)
        Me.btnTagD.TabIndex = 28
        Me.btnTagD.Tag = "D"
        Me.btnTagD.Text = "D"
        Me.btnTagD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagD.UseVisualStyleBackColor = False
        '
        'btnTagE
        '
        Me.btnTagE.AccessibleName = ""
        Me.btnTagE.BackColor = System.Drawing.Color.White
        Me.btnTagE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagE.FlatAppearance.BorderSize = 0
        Me.btnTagE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagE.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnTagE.ForeColor = System.Drawing.Color.Black
        Me.btnTagE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagE.Location = New System.Drawing.Point(308, 232)
        Me.btnTagE.Name = "btnTagE"
        Me.btnTagE.Size = New System.Drawing.Size(280, 150)
        Me.btnTagE.TabIndex = 28
        Me.btnTagE.Tag = "E"
        Me.btnTagE.Text = "E"
        Me.btnTagE.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagE.UseVisualStyleBackColor = False
        '
        'btnTagF
        '
        Me.btnTagF.AccessibleName = ""
        Me.btnTagF.BackColor = System.Drawing.Color.White
        Me.btnTagF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTagF.FlatAppearance.BorderSize = 0
        Me.btnTagF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagF.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold)
        Me.btnTagF.ForeColor = System.Drawing.Color.Black
        Me.btnTagF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTagF.Location = New System.Drawing.Point(601, 232)
        Me.btnTagF.Name = "btnTagF"
        Me.btnTagF.Size = New System.Drawing.Size(280, 150)
        Me.btnTagF.TabIndex = 28
        Me.btnTagF.Tag = "F"
        Me.btnTagF.Text = "F"
        Me.btnTagF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTagF.UseVisualStyleBackColor = False
        '
        'frmSceltaSottoTavolo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(898, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnTagF)
        Me.Controls.Add(Me.btnTagC)
        Me.Controls.Add(Me.btnTagE)
        Me.Controls.Add(Me.btnTagB)
        Me.Controls.Add(Me.btnTagD)
        Me.Controls.Add(Me.btnTagA)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSceltaSottoTavolo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents btnTagA As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnTagB As System.Windows.Forms.Button
    Friend WithEvents btnTagC As System.Windows.Forms.Button
    Friend WithEvents btnTagD As System.Windows.Forms.Button
    Friend WithEvents btnTagE As System.Windows.Forms.Button
    Friend WithEvents btnTagF As System.Windows.Forms.Button
End Class
