''' <summary>
''' Stand-in console of the CPI cash machine (the till's cash-machine button): the machine's own
''' commands are not part of these files, so, like the VNE console, it shows whether the machine
''' answers at its address.
''' </summary>
Public Class frmCashCPICommand
    Inherits frmCashVNECommand

    Private Sub frmCashCPICommand_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitolo.Text = "CPI - " & getNomeAttivita(False)
    End Sub

End Class
