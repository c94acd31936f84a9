''' <summary>
''' Fills lblInfo, when the form loads, with the program title and the version number of the running
''' assembly, and closes the form on OK.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblInfo.Text = "belneVex - Ricerca dati touch" & vbCrLf & _
                          "Versione " & GetType(frmAbout).Assembly.GetName().Version.ToString()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
