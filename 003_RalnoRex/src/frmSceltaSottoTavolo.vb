' Dialog for choosing a sub-table, lettered A to F, of one table. The caller sets
' m_Select_TavoloID and m_Select_TavoloName before showing it. A timer tick queries that table's
' orders with state 'A', totals them per sub-table tag, and marks each matching button in red with
' its amount. Clicking a button stores its Tag and closes with OK. Escape or the close button
' closes with Cancel.
Option Explicit On
Imports System.Data.SqlClient
Public Class frmSceltaSottoTavolo
    ''' <summary>
    ''' Keeps the font setup in Activated from running again each time the form regains focus.
    ''' </summary>
    Dim bolFirst As Boolean = False

    ''' <summary>
    ''' Used directly in the query string, so it must be set before the timer fires.
    ''' </summary>
    Public m_Select_TavoloID As Long = 0
    Public m_Select_TavoloName As String = String.Empty
    ''' <summary>
    ''' Holds the result only after an OK close; it stays empty on Cancel.
    ''' </summary>
    Public m_Select_TagSottoTavolo As String = String.Empty

    'CONTROLLO CHE IL TASTO CHIAVE
    Private Sub frmSceltaSottoTavolo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Setting DialogResult on a modal form closes it, so no explicit Close call is needed.
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If bolFirst = False Then
            ' The fonts are assigned after uiFormatForm, so they override whatever that call sets
            ' on these buttons.
            uiFormatForm(Me, True, False)

            btnTagA.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
            btnTagB.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
            btnTagC.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
            btnTagD.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
            btnTagE.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
            btnTagF.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)

            bolFirst = True
        End If
    End Sub

    Private Sub frmSceltaSottoTavolo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The name must be set before showing, because Load runs before the first Activated.
        Me.lblTitolo.Text = " SELEZIONA SOTTOTAVOLO - " & m_Select_TavoloName.ToUpper
        setLanguage()
    End Sub

#Region "*********************** LINGUA ****************************"


    Private Sub setLanguage()

    End Sub
#End Region

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

#Region "********** CARICAMENTO TABELLA ***********"

    Private Sub tTimer_Tick(sender As System.Object, e As System.EventArgs) Handles tTimer.Tick
        ' The timer is disabled first so the query runs once per showing.
        Me.tTimer.Enabled = False
        Compila()
    End Sub

    Private Sub Compila()
        ' Each returned row is one tag with its summed Importo. For example, tag B with items 10
        ' and 5.5 gives the row B, 15.5, and btnTagB then shows B and € 15.50.
        Dim dt As DataTable = getDataTable("SELECT DISTINCT Tavoli_Ordini.Tag_Sottotavolo, SUM(Tavoli_Ordini_Articoli.Importo) AS Importo FROM Tavoli_Ordini INNER JOIN Tavoli_Ordini_Articoli ON Tavoli_Ordini_Articoli.id_ord=Tavoli_Ordini.id_sys WHERE Tavoli_Ordini.id_tav= " & m_Select_TavoloID & " AND Tavoli_Ordini.Stato='A' AND (Tavoli_Ordini.Tag_Sottotavolo<>'' OR Tavoli_Ordini.Tag_Sottotavolo IS NOT NULL)  GROUP BY Tavoli_Ordini.Tag_Sottotavolo", "Table", Nothing, True)
        For Each dr As DataRow In dt.Rows

            Dim btnTag As New Button
            Dim bolTavoloTrovato As Boolean = False

            ' Only the tags A to F match a button. Any other tag leaves bolTavoloTrovato False,
            ' and that row is ignored.
            If dr("Tag_Sottotavolo") = "A" Then btnTag = btnTagA : bolTavoloTrovato = True
            If dr("Tag_Sottotavolo") = "B" Then btnTag = btnTagB : bolTavoloTrovato = True
            If dr("Tag_Sottotavolo") = "C" Then btnTag = btnTagC : bolTavoloTrovato = True
            If dr("Tag_Sottotavolo") = "D" Then btnTag = btnTagD : bolTavoloTrovato = True
            If dr("Tag_Sottotavolo") = "E" Then btnTag = btnTagE : bolTavoloTrovato = True
            If dr("Tag_Sottotavolo") = "F" Then btnTag = btnTagF : bolTavoloTrovato = True

            If bolTavoloTrovato = True Then
                btnTag.BackColor = Color.FromArgb(192, 0, 0)
                btnTag.ForeColor = Color.FromArgb(255, 255, 255)
                btnTag.Text = dr("Tag_Sottotavolo").ToString & vbCrLf & " € " & FormatNumber(dr("Importo").ToString, 2)
            End If

        Next
        dt.Dispose()
    End Sub

#End Region

    Private Sub btnTagA_Click(sender As System.Object, e As System.EventArgs) Handles btnTagA.Click, btnTagB.Click, btnTagC.Click, btnTagD.Click, btnTagE.Click, btnTagF.Click
        ' Reads the Tag through late binding so one handler serves all six buttons. The value is
        ' also copied to m_TAG_SottoTavolo.
        m_Select_TagSottoTavolo = sender.tag.ToString
        m_TAG_SottoTavolo = sender.tag.ToString
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
