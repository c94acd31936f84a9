' A user control that shows a card's name, index and reachability, and raises CardSelect when its
' name label or panels are clicked. Setting CardIp drives the status picture. A value with a comma
' is split into host and port and probed with an asynchronous TCP connect, whose callback reports
' back through SetIndicators. A value without a comma is shown as connected at once. CardState
' limits visibility: 1 hides the control while it is not connected, and 2 hides it once connected.
' Set CardState before CardIp, because the setter reads it straight away.
Imports System.Net.Sockets

Public Class ucConnection

    Public Event CardSelect As EventHandler

    Public Sub New()
        MyBase.New
        InitializeComponent
    End Sub

    Private m_CardID As String = String.Empty
    Public Property CardID() As String
        Get
            Return m_CardID
        End Get
        Set(value As String)
            m_CardID = value
        End Set
    End Property

    Private m_CardIndex As String = String.Empty
    Public Property CardIndex() As String
        Get
            Return m_CardIndex
        End Get
        Set(value As String)
            m_CardIndex = value
            lblCardIndex.Visible = True
            lblCardIndex.Text = m_CardIndex.ToUpper()
        End Set
    End Property

    Private m_CardName As String = String.Empty
    Public Property CardName() As String
        Get
            Return m_CardName
        End Get
        Set(value As String)
            m_CardName = value
            lblCardName.Text = m_CardName.ToUpper()
        End Set
    End Property

    Private m_CardIp As String = String.Empty
    Public Property CardIp() As String
        Get
            Return m_CardIp
        End Get
        Set(value As String)
            m_CardIp = value
            ' The status starts as not connected, so state 1 hides the control until the probe
            ' succeeds.
            pState.BackgroundImage = My.Resources.connect_ko
            If m_CardState = 1 Then Me.Visible = False
            If value.Contains(",") Then
                Dim ipdetails = Split(value, ",")
                checkport(ipdetails(0), ipdetails(1))
            Else
                pState.BackgroundImage = My.Resources.connect_ok
                If m_CardState = 2 Then
                    Me.Visible = False
                Else
                    Me.Visible = True
                End If

            End If


        End Set
    End Property

    Private m_CardState As Integer = 0
    Public Property CardState() As Integer
        Get
            Return m_CardState
        End Get
        Set(value As Integer)
            m_CardState = value
        End Set
    End Property


    Private Sub lblCardName_Click(sender As Object, e As EventArgs) Handles lblCardName.Click, pState.Click, pTop.Click
        RaiseEvent CardSelect(Me, New EventArgs())
    End Sub

    Private Function checkport(ByVal hostname As String, ByVal port As Integer) As Boolean

        Dim result As New TcpClient(AddressFamily.InterNetwork)

        ' The TcpClient is passed as state so the callback can end and close it. The False return
        ' is fixed, and the real outcome arrives later.
        result.BeginConnect(hostname, port, New AsyncCallback(AddressOf CB_Connection), result)

        Return False
    End Function

    Private Sub CB_Connection(ByVal ar As IAsyncResult)
        'DirectCast will cast the state object in the right format
        Dim tc As TcpClient = DirectCast(ar.AsyncState, TcpClient)
        Try
            ' EndConnect throws when the connection failed, which selects the not-connected
            ' indicator.
            tc.EndConnect(ar)
            SetIndicators(True)
        Catch ex As Exception
            SetIndicators(False)
        End Try
        tc.Close()
    End Sub

    Private Sub SetIndicators(ok As Boolean)
        ' The callback runs off the UI thread, so it re-enters through Invoke on the control's own
        ' thread.
        If pState.InvokeRequired Then
            Dim d As New Action(Of Boolean)(AddressOf SetIndicators)
            Try
                Me.Invoke(d, New Object() {ok})
            Catch ex As Exception
            End Try
        Else
            If ok Then
                pState.BackgroundImage = My.Resources.connect_ok
                If m_CardState = 2 Then
                    Me.Visible = False
                Else
                    Me.Visible = True
                End If
            Else
                pState.BackgroundImage = My.Resources.connect_ko
                If m_CardState = 1 Then Me.Visible = False
            End If
        End If
    End Sub

End Class
