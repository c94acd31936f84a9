<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitorComande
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitorComande))
        Me.pnlTitolo = New System.Windows.Forms.Panel()
        Me.btnConnection = New System.Windows.Forms.Button()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.btnStorico = New System.Windows.Forms.Button()
        Me.btnOpzioni = New System.Windows.Forms.Button()
        Me.btnStatistiche = New System.Windows.Forms.Button()
        Me.btnUtentiPush = New System.Windows.Forms.Button()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.flPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.Button()
        Me.pnlStatistiche = New RalnoRex.PanelButton()
        Me.btnClosePanel = New System.Windows.Forms.Button()
        Me.flStatistiche = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlTitolo.SuspendLayout()
        Me.pnlStatistiche.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitolo
        '
        Me.pnlTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlTitolo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTitolo.Controls.Add(Me.btnConnection)
        Me.pnlTitolo.Controls.Add(Me.lblTime)
        Me.pnlTitolo.Controls.Add(Me.btnStorico)
        Me.pnlTitolo.Controls.Add(Me.btnOpzioni)
        Me.pnlTitolo.Controls.Add(Me.btnStatistiche)
        Me.pnlTitolo.Controls.Add(Me.btnUtentiPush)
        Me.pnlTitolo.Controls.Add(Me.lblTitolo)
        Me.pnlTitolo.Controls.Add(Me.btnClose)
        Me.pnlTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitolo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitolo.Name = "pnlTitolo"
        Me.pnlTitolo.Size = New System.Drawing.Size(1022, 40)
        Me.pnlTitolo.TabIndex = 5
        '
        'btnConnection
        '
        Me.btnConnection.BackColor = System.Drawing.Color.Transparent
        Me.btnConnection.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnConnection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnection.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnConnection.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnConnection.FlatAppearance.BorderSize = 0
        Me.btnConnection.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnConnection.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnConnection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnection.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnection.Image = Global.RalnoRex.My.Resources.Resources.connect_ok
        Me.btnConnection.Location = New System.Drawing.Point(50, 0)
        Me.btnConnection.Name = "btnConnection"
        Me.btnConnection.Size = New System.Drawing.Size(50, 40)
        Me.btnConnection.TabIndex = 24
        Me.btnConnection.TabStop = False
        Me.btnConnection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConnection.UseVisualStyleBackColor = False
        '
        'lblTime
        '
        Me.lblTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTime.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTime.Font = New System.Drawing.Font("Segoe UI", 10.25!, System.Drawing.FontStyle.Bold)
        Me.lblTime.ForeColor = System.Drawing.Color.Black
        Me.lblTime.Location = New System.Drawing.Point(690, 0)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(132, 40)
        Me.lblTime.TabIndex = 23
        Me.lblTime.Text = "12:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStorico
        '
        Me.btnStorico.BackColor = System.Drawing.Color.Transparent
        Me.btnStorico.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStorico.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStorico.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStorico.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnStorico.FlatAppearance.BorderSize = 0
        Me.btnStorico.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnStorico.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnStorico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStorico.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStorico.Image = CType(resources.GetObject("btnStorico.Image"), System.Drawing.Image)
        Me.btnStorico.Location = New System.Drawing.Point(822, 0)
        Me.btnStorico.Name = "btnStorico"
        Me.btnStorico.Size = New System.Drawing.Size(50, 40)
        Me.btnStorico.TabIndex = 5
        Me.btnStorico.TabStop = False
        Me.btnStorico.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStorico.UseVisualStyleBackColor = False
        '
        'btnOpzioni
        '
        Me.btnOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.btnOpzioni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOpzioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpzioni.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnOpzioni.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnOpzioni.FlatAppearance.BorderSize = 0
        Me.btnOpzioni.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnOpzioni.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnOpzioni.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpzioni.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpzioni.Image = CType(resources.GetObject("btnOpzioni.Image"), System.Drawing.Image)
        Me.btnOpzioni.Location = New System.Drawing.Point(0, 0)
        Me.btnOpzioni.Name = "btnOpzioni"
        Me.btnOpzioni.Size = New System.Drawing.Size(50, 40)
        Me.btnOpzioni.TabIndex = 4
        Me.btnOpzioni.TabStop = False
        Me.btnOpzioni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpzioni.UseVisualStyleBackColor = False
        '
        'btnStatistiche
        '
        Me.btnStatistiche.BackColor = System.Drawing.Color.Transparent
        Me.btnStatistiche.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStatistiche.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStatistiche.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnStatistiche.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnStatistiche.FlatAppearance.BorderSize = 0
        Me.btnStatistiche.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnStatistiche.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnStatistiche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStatistiche.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStatistiche.Image = CType(resources.GetObject("btnStatistiche.Image"), System.Drawing.Image)
        Me.btnStatistiche.Location = New System.Drawing.Point(872, 0)
        Me.btnStatistiche.Name = "btnStatistiche"
        Me.btnStatistiche.Size = New System.Drawing.Size(50, 40)
        Me.btnStatistiche.TabIndex = 3
        Me.btnStatistiche.TabStop = False
        Me.btnStatistiche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStatistiche.UseVisualStyleBackColor = False
        '
        'btnUtentiPush
        '
        Me.btnUtentiPush.BackColor = System.Drawing.Color.Transparent
        Me.btnUtentiPush.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUtentiPush.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUtentiPush.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnUtentiPush.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnUtentiPush.FlatAppearance.BorderSize = 0
        Me.btnUtentiPush.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnUtentiPush.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnUtentiPush.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUtentiPush.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUtentiPush.Image = CType(resources.GetObject("btnUtentiPush.Image"), System.Drawing.Image)
        Me.btnUtentiPush.Location = New System.Drawing.Point(922, 0)
        Me.btnUtentiPush.Name = "btnUtentiPush"
        Me.btnUtentiPush.Size = New System.Drawing.Size(50, 40)
        Me.btnUtentiPush.TabIndex = 2
        Me.btnUtentiPush.TabStop = False
        Me.btnUtentiPush.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUtentiPush.UseVisualStyleBackColor = False
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitolo.ForeColor = System.Drawing.Color.Black
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Padding = New System.Windows.Forms.Padding(40, 0, 0, 0)
        Me.lblTitolo.Size = New System.Drawing.Size(972, 40)
        Me.lblTitolo.TabIndex = 0
        Me.lblTitolo.Text = "RALVERIX - KITCHEN MONITOR"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(972, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(50, 40)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'flPanel
        '
        Me.flPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flPanel.AutoScroll = True
        Me.flPanel.Location = New System.Drawing.Point(12, 46)
        Me.flPanel.Name = "flPanel"
        Me.flPanel.Size = New System.Drawing.Size(998, 708)
        Me.flPanel.TabIndex = 5
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        Me.tTimer.Interval = 10000
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblInfo.Location = New System.Drawing.Point(22, 408)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(980, 49)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "NON CI SONO COMANDE IN CORSO"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.picLogo.FlatAppearance.BorderSize = 0
        Me.picLogo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.picLogo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.picLogo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.picLogo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(22, 149)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(980, 259)
        Me.picLogo.TabIndex = 6
        Me.picLogo.TabStop = False
        Me.picLogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.picLogo.UseVisualStyleBackColor = False
        '
        'pnlStatistiche
        '
        Me.pnlStatistiche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatistiche.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlStatistiche.Controls.Add(Me.btnClosePanel)
        Me.pnlStatistiche.Controls.Add(Me.flStatistiche)
        Me.pnlStatistiche.Location = New System.Drawing.Point(0, 586)
        Me.pnlStatistiche.Name = "pnlStatistiche"
        Me.pnlStatistiche.Size = New System.Drawing.Size(1022, 180)
        Me.pnlStatistiche.TabIndex = 0
        Me.pnlStatistiche.Visible = False
        '
        'btnClosePanel
        '
        Me.btnClosePanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClosePanel.BackColor = System.Drawing.Color.Transparent
        Me.btnClosePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClosePanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClosePanel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClosePanel.FlatAppearance.BorderSize = 0
        Me.btnClosePanel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnClosePanel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnClosePanel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClosePanel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePanel.Image = CType(resources.GetObject("btnClosePanel.Image"), System.Drawing.Image)
        Me.btnClosePanel.Location = New System.Drawing.Point(972, 0)
        Me.btnClosePanel.Name = "btnClosePanel"
        Me.btnClosePanel.Size = New System.Drawing.Size(50, 40)
        Me.btnClosePanel.TabIndex = 2
        Me.btnClosePanel.TabStop = False
        Me.btnClosePanel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClosePanel.UseVisualStyleBackColor = False
        '
        'flStatistiche
        '
        Me.flStatistiche.AutoScroll = True
        Me.flStatistiche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flStatistiche.Location = New System.Drawing.Point(0, 0)
        Me.flStatistiche.Margin = New System.Windows.Forms.Padding(0)
        Me.flStatistiche.Name = "flStatistiche"
        Me.flStatistiche.Size = New System.Drawing.Size(1022, 180)
        Me.flStatistiche.TabIndex = 0
        '
        'frmMonitorComande
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1022, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.pnlStatistiche)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.flPanel)
        Me.Controls.Add(Me.pnlTitolo)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(306, 234)
        Me.Name = "frmMonitorComande"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTitolo.ResumeLayout(False)
        Me.pnlStatistiche.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitolo As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents flPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnUtentiPush As System.Windows.Forms.Button
    Friend WithEvents btnStatistiche As System.Windows.Forms.Button
    Friend WithEvents pnlStatistiche As RalnoRex.PanelButton
    Friend WithEvents flStatistiche As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClosePanel As System.Windows.Forms.Button
    Friend WithEvents btnOpzioni As System.Windows.Forms.Button
    Friend WithEvents btnStorico As System.Windows.Forms.Button
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.Button
    Friend WithEvents btnConnection As System.Windows.Forms.Button
End Class
