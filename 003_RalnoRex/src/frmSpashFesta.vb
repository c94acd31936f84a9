''' <summary>
''' The holiday splash that Main shows from 18 December to 1 January; it closes by itself.
''' </summary>
Public NotInheritable Class frmSpashFesta

    Private Sub tmrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        tmrTimer.Enabled = False
        Me.Close()
    End Sub

End Class
