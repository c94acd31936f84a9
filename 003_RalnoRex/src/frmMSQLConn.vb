' A waiting form whose progress bar is repainted every 250 ms by a background thread. The title
' changes when the form is used for document printing. A timer closes the form, and closing
' suspends the thread if it is still running.
Imports System.Threading
Public NotInheritable Class frmMSQLConn
    Public m_stampa_documento As Boolean = False
    Private Sub frmMSQLConn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If refreshThread.ThreadState = ThreadState.Running Then
            refreshThread.Suspend()
        End If
    End Sub
    Private Sub frmMSQLConn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refreshThread.Start()
        ' The flag must be set before the form loads for the title change to apply.
        If m_stampa_documento Then
            lblTitolo.Text = "RalveRix - Stampa documento in corso ..."
            lblTitolo.Refresh()
        End If
        Me.Refresh()
    End Sub
    Private refreshThread As Thread = New Thread(New ThreadStart(AddressOf RefreshForm))
    Private Sub RefreshForm()
        Do While refreshThread.ThreadState = ThreadState.Running AndAlso Not pBar.IsDisposed
            ' BeginInvoke queues the repaint on the UI thread, because the worker thread cannot
            ' touch the control directly.
            pBar.BeginInvoke(New MethodInvoker(Sub() pBar.Refresh()))
            Thread.Sleep(250)
        Loop
    End Sub
    Private Sub tmrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        Me.Close()
    End Sub
End Class
