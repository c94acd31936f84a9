''' <summary>
''' The console of the Cashmatic cash machine, opened by the till's cash-machine button: the same
''' console as frmCashmaticV2Command, which reaches the machine at its own address.
''' </summary>
Public Class frmCashMaticCommad
    Inherits frmCashmaticV2Command
End Class
