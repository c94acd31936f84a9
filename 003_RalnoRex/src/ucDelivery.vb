Imports System.Data.SqlClient

''' <summary>
''' An order card of the kitchen monitor: header (reference, time, address), the items still to
''' prepare, and a close button. A click on an item marks it done (StatoComanda E) and raises
''' CardGridClick; the close button marks the whole card done and raises CardSelect.
''' </summary>
Public Class ucDelivery
    Inherits UserControl

    Public Event CardSelect As EventHandler
    Public Event CardGridClick As EventHandler

    Friend WithEvents pTop As New Panel
    Friend WithEvents picLogo As New PictureBox
    Friend WithEvents lblReference As New Label
    Friend WithEvents lblTime As New Label
    Friend WithEvents lblIndirizzo As New Label
    Friend WithEvents lblTotQuantità As New Label
    Friend WithEvents lstItem As New ListBox
    Friend WithEvents btnClose As New Button

    Public OrderId As String = String.Empty
    Public OrderTableId As Object = 0
    Public OrderClientId As Object = 0
    Public OrderType As String = String.Empty
    Public OrderDelivery As String = String.Empty
    Public OrderRemote As Boolean = False
    Private m_items() As DataRow = {}

    Public Sub New()
        pTop.Dock = DockStyle.Top : pTop.Height = 70 : pTop.BackColor = Color.FromArgb(60, 145, 220)
        picLogo.Dock = DockStyle.Right : picLogo.Width = 40
        lblReference.Dock = DockStyle.Top : lblReference.Height = 24 : lblReference.ForeColor = Color.White
        lblReference.Font = New Font("Segoe UI", 11.0!, FontStyle.Bold)
        lblTime.Dock = DockStyle.Top : lblTime.Height = 20 : lblTime.ForeColor = Color.White
        lblIndirizzo.Dock = DockStyle.Fill : lblIndirizzo.ForeColor = Color.White
        pTop.Controls.AddRange({lblIndirizzo, lblTime, lblReference, picLogo})
        lblTotQuantità.Dock = DockStyle.Bottom : lblTotQuantità.Height = 24 : lblTotQuantità.TextAlign = ContentAlignment.MiddleRight
        btnClose.Dock = DockStyle.Bottom : btnClose.Height = 40 : btnClose.Text = "EVASO" : btnClose.Visible = False
        lstItem.Dock = DockStyle.Fill : lstItem.Font = New Font("Segoe UI", 12.0!)
        Me.Controls.AddRange({lstItem, lblTotQuantità, btnClose, pTop})
        Me.Margin = New Padding(5)
        Me.BackColor = Color.White
    End Sub

    Public Property OrderReference As String
        Get
            Return lblReference.Text
        End Get
        Set(value As String)
            lblReference.Text = value
        End Set
    End Property

    Public Property OrderTime As String
        Get
            Return lblTime.Text
        End Get
        Set(value As String)
            lblTime.Text = value
        End Set
    End Property

    Public Property OrderIndirizzo As String
        Get
            Return lblIndirizzo.Text
        End Get
        Set(value As String)
            lblIndirizzo.Text = value
        End Set
    End Property

    Public Property OrderCloseComanda As Boolean
        Get
            Return btnClose.Visible
        End Get
        Set(value As Boolean)
            btnClose.Visible = value
        End Set
    End Property

    ''' <summary>The order's items (Tavoli_Ordini_Articoli rows) still to prepare.</summary>
    Public Property OrderTableItem As DataRow()
        Get
            Return m_items
        End Get
        Set(value As DataRow())
            m_items = value
            lstItem.Items.Clear()
            Dim nQuantita As Decimal = 0
            For Each oRow As DataRow In m_items
                lstItem.Items.Add(FormatNumber(oRow("Quantita"), 0) & " x " & oRow("Articolo").ToString)
                nQuantita += CDec(Val(oRow("Quantita").ToString))
            Next
            lblTotQuantità.Text = "TOT. " & FormatNumber(nQuantita, 0)
        End Set
    End Property

    Private Sub setEseguito(oRows As IEnumerable(Of DataRow))
        For Each oRow As DataRow In oRows
            Using cmd As New SqlCommand("UPDATE Tavoli_Ordini_Articoli SET StatoComanda='E' WHERE id_sys=@id_sys", connDB)
                cmd.Parameters.AddWithValue("@id_sys", oRow("id_sys"))
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Sub lstItem_Click(sender As Object, e As EventArgs) Handles lstItem.Click
        If lstItem.SelectedIndex < 0 Then Exit Sub
        setEseguito({m_items(lstItem.SelectedIndex)})
        lstItem.Items(lstItem.SelectedIndex) = "✓ " & lstItem.Items(lstItem.SelectedIndex).ToString
        RaiseEvent CardGridClick(Me, EventArgs.Empty)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        setEseguito(m_items)
        RaiseEvent CardSelect(Me, EventArgs.Empty)
    End Sub

End Class
