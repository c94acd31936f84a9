Imports System.Drawing.Drawing2D
Imports System.Reflection

''' <summary>
''' Look of the program's forms: grid and total-row colours, the house style applied once per
''' form, screen fitting, and the small window helpers the forms share (on-screen keyboard,
''' double buffering, rounded corners, sounds).
''' </summary>
Module mdlWindowsUI

#Region "Colori"
    Public m_color_button As Color = Color.FromArgb(74, 141, 175)
    Public m_grid_header_backcolor As Color = Color.FromArgb(0, 55, 80)
    Public m_grid_alternate_backcolor As Color = Color.FromArgb(237, 240, 245)
    Public m_grid_total_backcolor As Color = Color.FromArgb(0, 55, 80)
    Public m_grid_total_forecolor As Color = Color.White
    Public m_grid_group_backcolor As Color = Color.FromArgb(198, 217, 230)
    Public m_grid_group_forecolor As Color = Color.FromArgb(0, 55, 80)
    Public m_grid_traning_backcolor As Color = Color.FromArgb(255, 224, 192)
#End Region

#Region "Formattazione"
    ''' <summary>
    ''' Applies the house style to every grid of the form (bolGrid) and, with bolResolution, fits
    ''' the form to the screen. Forms call it once, from their first Activated.
    ''' </summary>
    Public Sub uiFormatForm(frm As Form, Optional bolGrid As Boolean = True, Optional bolResolution As Boolean = False)
        If bolGrid Then uiFormatControls(frm.Controls)
        If bolResolution Then setResolutionScreen(frm)
    End Sub

    Private Sub uiFormatControls(oControls As Control.ControlCollection)
        For Each ctl As Control In oControls
            If TypeOf ctl Is DataGridView Then
                uiFormatGrid(CType(ctl, DataGridView))
            ElseIf ctl.HasChildren Then
                uiFormatControls(ctl.Controls)
            End If
        Next
    End Sub

    Public Sub uiFormatGrid(dg As DataGridView)
        dg.EnableHeadersVisualStyles = False
        dg.ColumnHeadersDefaultCellStyle.BackColor = m_grid_header_backcolor
        dg.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dg.ColumnHeadersDefaultCellStyle.SelectionBackColor = m_grid_header_backcolor
        dg.AlternatingRowsDefaultCellStyle.BackColor = m_grid_alternate_backcolor
        dg.DefaultCellStyle.SelectionBackColor = m_color_button
        dg.DefaultCellStyle.SelectionForeColor = Color.White
        dg.BackgroundColor = Color.White
    End Sub

    ''' <summary>
    ''' A form larger than the working area of its screen is shown maximized instead.
    ''' </summary>
    Public Sub setResolutionScreen(frm As Form)
        Dim rArea As Rectangle = Screen.FromControl(frm).WorkingArea
        If frm.Width > rArea.Width Or frm.Height > rArea.Height Then
            frm.WindowState = FormWindowState.Maximized
        End If
    End Sub
#End Region

#Region "Controlli"
    Public Sub SetControlDoubleBuffered(c As Control)
        GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(c, True, Nothing)
    End Sub

    Public Sub SetRoundedCorners(c As Control, nRadius As Integer)
        Dim oPath As New GraphicsPath
        Dim d As Integer = nRadius * 2
        oPath.AddArc(0, 0, d, d, 180, 90)
        oPath.AddArc(c.Width - d, 0, d, d, 270, 90)
        oPath.AddArc(c.Width - d, c.Height - d, d, d, 0, 90)
        oPath.AddArc(0, c.Height - d, d, d, 90, 90)
        oPath.CloseFigure()
        c.Region = New Region(oPath)
    End Sub

    ''' <summary>
    ''' Plays a WAV resource through the PlaySound declaration of mdlGenerale, without waiting.
    ''' A machine with no sound device stays silent.
    ''' </summary>
    Public Sub PlayWaveResource(oStream As IO.Stream)
        Try
            Dim bWave(CInt(oStream.Length) - 1) As Byte
            oStream.Read(bWave, 0, bWave.Length)
            PlaySound(bWave, 0, SND_MEMORY Or SND_ASYNC)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Tastiera"
    ''' <summary>
    ''' Shows the program's on-screen keyboard (the default frmTastiera) for frmOwner: it types
    ''' into the owner's active control. bolMaiuscolo starts it in capitals; bolInBasso docks it
    ''' at the bottom of the screen rather than under the owner.
    ''' </summary>
    Public Sub ApriTastieraRalveRixNew(frmOwner As Form, bolMaiuscolo As Boolean, bolInBasso As Boolean)
        If frmOwner Is Nothing Then Exit Sub
        Dim frm As frmTastiera = My.Forms.frmTastiera
        frm.m_Owner = frmOwner
        frm.m_Maiuscolo = bolMaiuscolo
        Dim rArea As Rectangle = Screen.FromControl(frmOwner).WorkingArea
        If bolInBasso Then
            frm.Location = New Point(rArea.Left + (rArea.Width - frm.Width) \ 2, rArea.Bottom - frm.Height)
        Else
            frm.Location = New Point(Math.Max(rArea.Left, frmOwner.Left + (frmOwner.Width - frm.Width) \ 2),
                                     Math.Min(rArea.Bottom - frm.Height, frmOwner.Bottom))
        End If
        If frm.Visible Then
            frm.Owner = frmOwner
        Else
            frm.Show(frmOwner)
            AddHandler frmOwner.Resize, Sub() frm.Posiziona()
        End If
        frm.BringToFront()
        frm.BeginInvoke(New MethodInvoker(AddressOf frm.Posiziona))
    End Sub

    ''' <summary>
    ''' The Windows on-screen keyboard is not to be had on every system: the program's own
    ''' keyboard opens in its place.
    ''' </summary>
    Public Sub ApriTastieraWindows(frmOwner As Form, bolMaiuscolo As Boolean, bolInBasso As Boolean)
        ApriTastieraRalveRixNew(frmOwner, bolMaiuscolo, bolInBasso)
    End Sub
#End Region

End Module
