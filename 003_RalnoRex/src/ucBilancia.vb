''' <summary>
''' User control that keeps an order id, an index, a code and a note, but shows only the code and
''' the note on its two labels. Codice and Note copy each new value into their label when set, while
''' IdOrdine and Index are only stored. The constructor calls Clear after InitializeComponent, so
''' both labels start blank.
''' </summary>
Public Class ucBilancia

#Region " MEMBERS "

    Private m_id_ordine As String

    Private m_index As String
    Private m_codice As String
    Private m_note As String

    ''' <summary>
    ''' Blanks only the label texts and leaves the backing fields alone, so Codice and Note still
    ''' return their last values until they are set again.
    ''' </summary>
    Public Sub Clear()
        lblCodice.Text = String.Empty
        lblNote.Text = String.Empty
    End Sub

#End Region

    Public Sub New()

        ' Aggiunge le necessarie chiamate per la progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali chiamate dopo InitializeComponent().
        Clear()
    End Sub

    Public Property IdOrdine() As String
        Get
            Return m_id_ordine
        End Get
        Set(ByVal value As String)
            m_id_ordine = value
        End Set
    End Property


    Public Property Index() As String
        Get
            Return m_index
        End Get
        Set(ByVal value As String)
            m_index = value
        End Set
    End Property

    Public Property Codice() As String
        Get
            Return m_codice
        End Get
        Set(ByVal value As String)
            m_codice = value
            lblCodice.Text = m_codice
        End Set
    End Property

    Public Property Note() As String
        Get
            Return m_note
        End Get
        Set(ByVal value As String)
            m_note = value
            lblNote.Text = m_note
        End Set
    End Property


    Private Sub GridComanda_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
    End Sub

    Private Sub GridComanda_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
    End Sub


    Private Sub ClickComanda(ByVal nRowIndex As Integer, ByVal nColIndex As Integer)
    End Sub

    Private Sub picPesata_Click(sender As Object, e As EventArgs) Handles picPesata.Click
        ' Clicking the picture opens a MsgBoxExt prompt asking whether to show the selected order.
        MsgBoxExt("Vuoi visualizzare l'ordine selezionato?", False, False, False, Nothing, "")
    End Sub

End Class
