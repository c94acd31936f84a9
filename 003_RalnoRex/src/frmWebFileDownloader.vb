''' <summary>
''' Downloads the RalveRix update installer from the RalveRix server (appSettings RalveRixServer)
''' into the Download folder and starts it. With m_AutoDownload it starts on opening.
''' </summary>
Public Class frmWebFileDownloader
    Inherits Form

    ''' <summary>
    ''' The caller sets this so the download starts when the form is first shown.
    ''' </summary>
    Public m_AutoDownload As Boolean = False
    Private lblStato As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents btnDownload As New Button With {.Dock = DockStyle.Bottom, .Text = "SCARICA AGGIORNAMENTO", .Height = 40}

    Public Sub New()
        Me.Text = "RalveRix - Aggiornamento"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 160)
        Me.Controls.Add(lblStato)
        Me.Controls.Add(btnDownload)
    End Sub

    ''' <summary>
    ''' Shown is used instead of Load so the window and its status text are visible before the
    ''' blocking download.
    ''' </summary>
    Private Sub frmWebFileDownloader_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If m_AutoDownload Then Scarica()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Scarica()
    End Sub

    Private Sub Scarica()
        ' The download folder is joined directly to the file name, so its path must end with a
        ' separator.
        Dim sFile As String = m_Local_Dir_Download & "RalveRixSetup.exe"
        lblStato.Text = "Download in corso ..." : lblStato.Refresh()
        Try
            Using wc As New Net.WebClient
                ' TrimEnd leaves exactly one slash before the file name. DownloadFile blocks the
                ' UI thread until it finishes and overwrites any earlier copy of the installer.
                wc.DownloadFile(Configuration.ConfigurationManager.AppSettings("RalveRixServer").TrimEnd("/"c) & "/RalveRixSetup.exe", sFile)
            End Using
            ' The installer starts and the form closes only after a complete download. Any
            ' exception, in the download or the start, shows its message and leaves the form open
            ' for another try.
            Process.Start(sFile)
            Me.Close()
        Catch ex As Exception
            lblStato.Text = "Aggiornamento non disponibile:" & vbCrLf & ex.Message
        End Try
    End Sub

End Class
