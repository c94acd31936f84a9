<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRtFunzioni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRtFunzioni))
        Me.btnGiornalieroFinanziari = New System.Windows.Forms.Button()
        Me.cSerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.tTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnGiornalieroReparti = New System.Windows.Forms.Button()
        Me.btnChiudiScontrinoAperto = New System.Windows.Forms.Button()
        Me.btnGiornalieroIva = New System.Windows.Forms.Button()
        Me.btnChiusuraFiscale = New System.Windows.Forms.Button()
        Me.btnLetturaGiornaliera = New System.Windows.Forms.Button()
        Me.btnStampaDGFE = New System.Windows.Forms.Button()
        Me.btnEliminaScontrinoRt = New System.Windows.Forms.Button()
        Me.btnTestConnessione = New System.Windows.Forms.Button()
        Me.btnImpostaDataOra = New System.Windows.Forms.Button()
        Me.btnInviaFilePendenti = New System.Windows.Forms.Button()
        Me.btnDGFESpazioLibero = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGiornalieroFinanziari
        '
        Me.btnGiornalieroFinanziari.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnGiornalieroFinanziari.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGiornalieroFinanziari.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGiornalieroFinanziari.FlatAppearance.BorderSize = 0
        Me.btnGiornalieroFinanziari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiornalieroFinanziari.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnGiornalieroFinanziari.ForeColor = System.Drawing.Color.White
        Me.btnGiornalieroFinanziari.Location = New System.Drawing.Point(202, 63)
        Me.btnGiornalieroFinanziari.Name = "btnGiornalieroFinanziari"
        Me.btnGiornalieroFinanziari.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnGiornalieroFinanziari.Size = New System.Drawing.Size(180, 40)
        Me.btnGiornalieroFinanziari.TabIndex = 0
        Me.btnGiornalieroFinanziari.Text = "&GIORNALIERIO FINANZAIARI"
        Me.btnGiornalieroFinanziari.UseVisualStyleBackColor = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTop.Controls.Add(Me.lblTitolo)
        Me.pnlTop.Controls.Add(Me.btnChiudi)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(586, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblTitolo
        '
        Me.lblTitolo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitolo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Padding = New System.Windows.Forms.Padding(44, 0, 0, 0)
        Me.lblTitolo.Size = New System.Drawing.Size(542, 40)
        Me.lblTitolo.TabIndex = 28
        Me.lblTitolo.Text = "RALVERIX - FUNZIONI RT"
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
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.Location = New System.Drawing.Point(542, 0)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(44, 40)
        Me.btnChiudi.TabIndex = 14
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'tTimer
        '
        Me.tTimer.Enabled = True
        Me.tTimer.Interval = 1000
        '
        'btnGiornalieroReparti
        '
        Me.btnGiornalieroReparti.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnGiornalieroReparti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGiornalieroReparti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGiornalieroReparti.FlatAppearance.BorderSize = 0
        Me.btnGiornalieroReparti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiornalieroReparti.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGiornalieroReparti.ForeColor = System.Drawing.Color.White
        Me.btnGiornalieroReparti.Location = New System.Drawing.Point(12, 63)
        Me.btnGiornalieroReparti.Name = "btnGiornalieroReparti"
        Me.btnGiornalieroReparti.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnGiornalieroReparti.Size = New System.Drawing.Size(180, 40)
        Me.btnGiornalieroReparti.TabIndex = 4
        Me.btnGiornalieroReparti.Text = "&GIORNALIERO REPARTI"
        Me.btnGiornalieroReparti.UseVisualStyleBackColor = False
        '
        'btnChiudiScontrinoAperto
        '
        Me.btnChiudiScontrinoAperto.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnChiudiScontrinoAperto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiudiScontrinoAperto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiudiScontrinoAperto.FlatAppearance.BorderSize = 0
        Me.btnChiudiScontrinoAperto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiudiScontrinoAperto.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnChiudiScontrinoAperto.ForeColor = System.Drawing.Color.White
        Me.btnChiudiScontrinoAperto.Location = New System.Drawing.Point(12, 114)
        Me.btnChiudiScontrinoAperto.Name = "btnChiudiScontrinoAperto"
        Me.btnChiudiScontrinoAperto.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnChiudiScontrinoAperto.Size = New System.Drawing.Size(180, 40)
        Me.btnChiudiScontrinoAperto.TabIndex = 0
        Me.btnChiudiScontrinoAperto.Text = "&CHIUDI SCONTRINO APERTO"
        Me.btnChiudiScontrinoAperto.UseVisualStyleBackColor = False
        '
        'btnGiornalieroIva
        '
        Me.btnGiornalieroIva.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnGiornalieroIva.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGiornalieroIva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGiornalieroIva.FlatAppearance.BorderSize = 0
        Me.btnGiornalieroIva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGiornalieroIva.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnGiornalieroIva.ForeColor = System.Drawing.Color.White
        Me.btnGiornalieroIva.Location = New System.Drawing.Point(393, 63)
        Me.btnGiornalieroIva.Name = "btnGiornalieroIva"
        Me.btnGiornalieroIva.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnGiornalieroIva.Size = New System.Drawing.Size(180, 40)
        Me.btnGiornalieroIva.TabIndex = 4
        Me.btnGiornalieroIva.Text = "&GIORNALIERO IVA"
        Me.btnGiornalieroIva.UseVisualStyleBackColor = False
        '
        'btnChiusuraFiscale
        '
        Me.btnChiusuraFiscale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnChiusuraFiscale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChiusuraFiscale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChiusuraFiscale.FlatAppearance.BorderSize = 0
        Me.btnChiusuraFiscale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChiusuraFiscale.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnChiusuraFiscale.ForeColor = System.Drawing.Color.White
        Me.btnChiusuraFiscale.Location = New System.Drawing.Point(393, 114)
        Me.btnChiusuraFiscale.Name = "btnChiusuraFiscale"
        Me.btnChiusuraFiscale.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnChiusuraFiscale.Size = New System.Drawing.Size(180, 40)
        Me.btnChiusuraFiscale.TabIndex = 4
        Me.btnChiusuraFiscale.Text = "&CHIUSURA FISCALE REG"
        Me.btnChiusuraFiscale.UseVisualStyleBackColor = False
        '
        'btnLetturaGiornaliera
        '
        Me.btnLetturaGiornaliera.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnLetturaGiornaliera.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnLetturaGiornaliera.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLetturaGiornaliera.FlatAppearance.BorderSize = 0
        Me.btnLetturaGiornaliera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLetturaGiornaliera.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnLetturaGiornaliera.ForeColor = System.Drawing.Color.White
        Me.btnLetturaGiornaliera.Location = New System.Drawing.Point(202, 114)
        Me.btnLetturaGiornaliera.Name = "btnLetturaGiornaliera"
        Me.btnLetturaGiornaliera.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnLetturaGiornaliera.Size = New System.Drawing.Size(180, 40)
        Me.btnLetturaGiornaliera.TabIndex = 4
        Me.btnLetturaGiornaliera.Text = "&LETTURA GIORNALIERA"
        Me.btnLetturaGiornaliera.UseVisualStyleBackColor = False
        '
        'btnStampaDGFE
        '
        Me.btnStampaDGFE.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnStampaDGFE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStampaDGFE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStampaDGFE.FlatAppearance.BorderSize = 0
        Me.btnStampaDGFE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStampaDGFE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnStampaDGFE.ForeColor = System.Drawing.Color.White
        Me.btnStampaDGFE.Location = New System.Drawing.Point(12, 165)
        Me.btnStampaDGFE.Name = "btnStampaDGFE"
        Me.btnStampaDGFE.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnStampaDGFE.Size = New System.Drawing.Size(180, 40)
        Me.btnStampaDGFE.TabIndex = 4
        Me.btnStampaDGFE.Text = "&STAMPA DA DGFE"
        Me.btnStampaDGFE.UseVisualStyleBackColor = False
        '
        'btnEliminaScontrinoRt
        '
        Me.btnEliminaScontrinoRt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEliminaScontrinoRt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnEliminaScontrinoRt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminaScontrinoRt.FlatAppearance.BorderSize = 0
        Me.btnEliminaScontrinoRt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEliminaScontrinoRt.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnEliminaScontrinoRt.ForeColor = System.Drawing.Color.White
        Me.btnEliminaScontrinoRt.Location = New System.Drawing.Point(202, 165)
        Me.btnEliminaScontrinoRt.Name = "btnEliminaScontrinoRt"
        Me.btnEliminaScontrinoRt.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnEliminaScontrinoRt.Size = New System.Drawing.Size(180, 40)
        Me.btnEliminaScontrinoRt.TabIndex = 0
        Me.btnEliminaScontrinoRt.Text = "&ELIMINA SCONTRINO"
        Me.btnEliminaScontrinoRt.UseVisualStyleBackColor = False
        '
        'btnTestConnessione
        '
        Me.btnTestConnessione.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnTestConnessione.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnTestConnessione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTestConnessione.FlatAppearance.BorderSize = 0
        Me.btnTestConnessione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestConnessione.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnTestConnessione.ForeColor = System.Drawing.Color.White
        Me.btnTestConnessione.Location = New System.Drawing.Point(393, 165)
        Me.btnTestConnessione.Name = "btnTestConnessione"
        Me.btnTestConnessione.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnTestConnessione.Size = New System.Drawing.Size(180, 40)
        Me.btnTestConnessione.TabIndex = 4
        Me.btnTestConnessione.Text = "&TEST CONNESSIONE"
        Me.btnTestConnessione.UseVisualStyleBackColor = False
        '
        'btnImpostaDataOra
        '
        Me.btnImpostaDataOra.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnImpostaDataOra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnImpostaDataOra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImpostaDataOra.FlatAppearance.BorderSize = 0
        Me.btnImpostaDataOra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImpostaDataOra.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnImpostaDataOra.ForeColor = System.Drawing.Color.White
        Me.btnImpostaDataOra.Location = New System.Drawing.Point(12, 216)
        Me.btnImpostaDataOra.Name = "btnImpostaDataOra"
        Me.btnImpostaDataOra.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnImpostaDataOra.Size = New System.Drawing.Size(180, 40)
        Me.btnImpostaDataOra.TabIndex = 0
        Me.btnImpostaDataOra.Text = "&IMPOSTA DATA ORA"
        Me.btnImpostaDataOra.UseVisualStyleBackColor = False
        '
        'btnInviaFilePendenti
        '
        Me.btnInviaFilePendenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnInviaFilePendenti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInviaFilePendenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInviaFilePendenti.FlatAppearance.BorderSize = 0
        Me.btnInviaFilePendenti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInviaFilePendenti.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnInviaFilePendenti.ForeColor = System.Drawing.Color.White
        Me.btnInviaFilePendenti.Location = New System.Drawing.Point(202, 216)
        Me.btnInviaFilePendenti.Name = "btnInviaFilePendenti"
        Me.btnInviaFilePendenti.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnInviaFilePendenti.Size = New System.Drawing.Size(180, 40)
        Me.btnInviaFilePendenti.TabIndex = 4
        Me.btnInviaFilePendenti.Text = "&INVIA FILE PENDENTI"
        Me.btnInviaFilePendenti.UseVisualStyleBackColor = False
        '
        'btnDGFESpazioLibero
        '
        Me.btnDGFESpazioLibero.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.btnDGFESpazioLibero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDGFESpazioLibero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDGFESpazioLibero.FlatAppearance.BorderSize = 0
        Me.btnDGFESpazioLibero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDGFESpazioLibero.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnDGFESpazioLibero.ForeColor = System.Drawing.Color.White
        Me.btnDGFESpazioLibero.Location = New System.Drawing.Point(393, 216)
        Me.btnDGFESpazioLibero.Name = "btnDGFESpazioLibero"
        Me.btnDGFESpazioLibero.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnDGFESpazioLibero.Size = New System.Drawing.Size(180, 40)
        Me.btnDGFESpazioLibero.TabIndex = 4
        Me.btnDGFESpazioLibero.Text = "&EVENTO FUORI SERVIZIO"
        Me.btnDGFESpazioLibero.UseVisualStyleBackColor = False
        '
        'frmRtFunzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(586, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnStampaDGFE)
        Me.Controls.Add(Me.btnLetturaGiornaliera)
        Me.Controls.Add(Me.btnDGFESpazioLibero)
        Me.Controls.Add(Me.btnGiornalieroIva)
        Me.Controls.Add(Me.btnEliminaScontrinoRt)
        Me.Controls.Add(Me.btnChiudiScontrinoAperto)
        Me.Controls.Add(Me.btnTestConnessione)
        Me.Controls.Add(Me.btnChiusuraFiscale)
        Me.Controls.Add(Me.btnInviaFilePendenti)
        Me.Controls.Add(Me.btnImpostaDataOra)
        Me.Controls.Add(Me.btnGiornalieroReparti)
        Me.Controls.Add(Me.btnGiornalieroFinanziari)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 280)
        Me.Name = "frmRtFunzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cSerialPort As System.IO.Ports.SerialPort
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnGiornalieroFinanziari As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents tTimer As System.Windows.Forms.Timer
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents btnGiornalieroReparti As System.Windows.Forms.Button
    Friend WithEvents btnChiudiScontrinoAperto As System.Windows.Forms.Button
    Friend WithEvents btnGiornalieroIva As System.Windows.Forms.Button
    Friend WithEvents btnChiusuraFiscale As System.Windows.Forms.Button
    Friend WithEvents btnLetturaGiornaliera As System.Windows.Forms.Button
    Friend WithEvents btnStampaDGFE As System.Windows.Forms.Button
    Friend WithEvents btnEliminaScontrinoRt As System.Windows.Forms.Button
    Friend WithEvents btnTestConnessione As System.Windows.Forms.Button
    Friend WithEvents btnImpostaDataOra As System.Windows.Forms.Button
    Friend WithEvents btnInviaFilePendenti As System.Windows.Forms.Button
    Friend WithEvents btnDGFESpazioLibero As System.Windows.Forms.Button
End Class
