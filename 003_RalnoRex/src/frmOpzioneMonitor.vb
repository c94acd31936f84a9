''' <summary>
''' The kitchen monitor's options: the departments shown (KitchenMonitorFilter, a list of id_rep
''' such as "1,3"), the card size and the statistics font. OK saves them.
''' </summary>
Public Class frmOpzioneMonitor
    Inherits Form

    Private txtFilter As New TextBox With {.Dock = DockStyle.Top}
    ''' <summary>
    ''' Minimum stays at the default 0, which the height label reads as full screen.
    ''' </summary>
    Private numWidth As New NumericUpDown With {.Dock = DockStyle.Top, .Maximum = 2000}
    Private numHeight As New NumericUpDown With {.Dock = DockStyle.Top, .Maximum = 2000}
    Private numFont As New NumericUpDown With {.Dock = DockStyle.Top, .Minimum = 6, .Maximum = 40}
    Private WithEvents btnOK As New Button With {.Dock = DockStyle.Bottom, .Text = "OK", .Height = 40}

    Public Sub New()
        Me.Text = "Opzioni Monitor"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 260)
        Me.Padding = New Padding(10)
        ' Top-docked controls stack from the last added. Each field is listed before its label so
        ' that the label shows above it, and the top-to-bottom order on screen is departments,
        ' width, height, font.
        For Each oCampo As Control In {numFont, New Label With {.Text = "Font statistiche", .Dock = DockStyle.Top},
                                       numHeight, New Label With {.Text = "Altezza card (0 = schermo)", .Dock = DockStyle.Top},
                                       numWidth, New Label With {.Text = "Larghezza card", .Dock = DockStyle.Top},
                                       txtFilter, New Label With {.Text = "Reparti (es. 1,3)", .Dock = DockStyle.Top}}
            Me.Controls.Add(oCampo)
        Next
        Me.Controls.Add(btnOK)
        txtFilter.Text = My.Settings.KitchenMonitorFilter
        numWidth.Value = My.Settings.KitchenMonitorCardWidth
        numHeight.Value = My.Settings.KitchenMonitorCardHeight
        ' A NumericUpDown throws on a Value below its Minimum, so a stored font under 6 is raised
        ' to 6.
        numFont.Value = Math.Max(6, My.Settings.KitchenMonitorFontStat)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Spaces are removed first, so "1, 3" is saved as "1,3".
        Dim sFilter As String = txtFilter.Text.Replace(" ", "")
        ' The filter goes into the monitor's SQL as it is: only a list of numbers is kept.
        If sFilter <> String.Empty AndAlso Not sFilter.Split(","c).All(Function(s) IsNumeric(s)) Then
            MsgBoxExt("Attenzione, indicare i reparti come numeri separati da virgola!", True, True, False, Nothing, "")
            Exit Sub
        End If
        My.Settings.KitchenMonitorFilter = sFilter
        My.Settings.KitchenMonitorCardWidth = CInt(numWidth.Value)
        My.Settings.KitchenMonitorCardHeight = CInt(numHeight.Value)
        My.Settings.KitchenMonitorFontStat = CInt(numFont.Value)
        ' Persists the values across runs. The form closes with OK only after saving.
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
