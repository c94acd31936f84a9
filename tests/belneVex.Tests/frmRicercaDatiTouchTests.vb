Imports System.Data.SqlClient
Imports System.Reflection
Imports belneVex
Imports Xunit

''' <summary>
''' The dialog as a host opens it: owner form, connection to the stand-in, two TextBoxes as targets.
''' A timer answers the modal boxes the dialog opens (its About box by OK, message boxes by closing)
''' and records what it answered.
''' </summary>
Public Class frmRicercaDatiTouchTests
    Implements IClassFixture(Of SqlServerFixture), IDisposable

    Private ReadOnly m_Fixture As SqlServerFixture
    Private ReadOnly m_Host As New Form With {.Size = New Size(1000, 700)}
    Private ReadOnly m_ID As New TextBox
    Private ReadOnly m_Text As New TextBox
    ''' <summary>
    ''' Type names of the boxes the timer has dismissed, in order; the tests count and compare them.
    ''' </summary>
    Private ReadOnly m_Answered As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it still runs while a modal box pumps
    ''' messages.
    ''' </summary>
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal oFixture As SqlServerFixture)
        m_Fixture = oFixture
        ' Shown before any dialog, so Show(m_Host) in Apri has a visible owner.
        m_Host.Show()
        m_Timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Stop()
        m_Host.Close()
    End Sub

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        ' Copied with ToList because closing a form while looping over Application.OpenForms would
        ' change the collection mid-loop.
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If oForm Is m_Host OrElse TypeOf oForm Is frmRicercaDatiTouch Then Continue For
            m_Answered.Add(oForm.GetType().Name)
            ' An About box is dismissed through its OK button and any other box by Close, so each
            ' records one entry.
            If TypeOf oForm Is frmAbout Then Ctl(Of Button)(oForm, "btnOK").PerformClick() Else oForm.Close()
        Next
    End Sub

    Private Shared Function Ctl(Of T As Control)(ByVal oForm As Form, ByVal sName As String) As T
        ' Searches nested containers too, and throws on index 0 when no control has that name.
        Return CType(oForm.Controls.Find(sName, True)(0), T)
    End Function

    ''' <summary>A key as the control sees it: there is no window manager here to route a real one.</summary>
    Private Shared Sub Premi(ByVal oControl As Control, ByVal nKey As Keys)
        ' Calls the protected OnKeyDown, so only this control's KeyDown handlers run; there is no
        ' KeyPreview routing, which is why the Enter test presses on the form itself.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oControl, {New KeyEventArgs(nKey)})
    End Sub

    ''' <summary>A left click in the middle of a cell, as the grid receives it.</summary>
    Private Shared Sub Clicca(ByVal dGrid As DataGridView, ByVal oCell As DataGridViewCell)
        ' Relative to the grid's client area; a cell scrolled out of view gives an empty
        ' rectangle, and the click would land at 0,0.
        Dim r As Rectangle = dGrid.GetCellDisplayRectangle(oCell.ColumnIndex, oCell.RowIndex, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' Down, up, then click, in the order a real click raises them, so handlers that rely on
        ' the press see it first.
        For Each sEvento As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(Control).GetMethod(sEvento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dGrid, {e})
        Next
    End Sub

    Private Function Apri(ByVal sTitle As String, ByVal bMulti As Boolean) As frmRicercaDatiTouch
        Dim frm As New frmRicercaDatiTouch
        frm.m_Conn = New SqlConnection(m_Fixture.ConnectionString)
        frm.m_SQL = "SELECT Codice, Descrizione, Prezzo FROM Articoli"
        frm.m_TitleForm = sTitle
        frm.m_ControlFieldId = "Codice"
        frm.m_ControlFieldText = "Descrizione"
        frm.m_FieldOrder = "Codice"
        frm.m_FieldSearch = "Descrizione"
        frm.m_MultiSelect = bMulti
        frm.ctr_ID = m_ID
        frm.ctr_Text = m_Text
        frm.Show(m_Host)
        ' Lets the dialog load and open its About box, which the timer answers, before the test
        ' goes on.
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub TouchKeysFilterAndThePickedRowGoesToTheHost()
        Dim frm = Apri("Articoli", False)
        Assert.Equal({"frmAbout"}, m_Answered)
        ' All four Articoli rows are loaded, and the record count appears in the title.
        Assert.Equal("Articoli (Record: 4)", frm.Text)

        Ctl(Of Button)(frm, "btnKeyTouch").PerformClick()
        Ctl(Of Button)(frm, "bP").PerformClick()
        Ctl(Of Button)(frm, "bI").PerformClick()
        Assert.Equal("PI", Ctl(Of TextBox)(frm, "txtTesto").Text)
        Assert.Equal("Articoli (Record: 2)", frm.Text)

        ' One row down from the text box, with the picked row then expected to be P02.
        Premi(Ctl(Of TextBox)(frm, "txtTesto"), Keys.Down)
        Ctl(Of Button)(frm, "btnSeleziona").PerformClick()

        Assert.Equal("P02", m_ID.Text)
        Assert.Equal("Pizza marinara", m_Text.Text)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub EnterInMultiSelectReturnsTheTickedRows()
        Dim frm = Apri("Articoli multipla", True)
        Dim dGrid = Ctl(Of DataGridView)(frm, "dGrid")
        ' Row 0 ticked by a click on its box, row 2 by two rows down and Space.
        Clicca(dGrid, dGrid.Rows(0).Cells("select_icon"))
        Premi(dGrid, Keys.Down)
        Premi(dGrid, Keys.Down)
        Premi(dGrid, Keys.Space)

        ' Enter as the form sees it with KeyPreview on.
        Premi(frm, Keys.Enter)

        ' The ticked rows come back joined by CrLf in grid order, row 0 before row 2.
        Assert.Equal("A01" & vbCrLf & "P02", m_ID.Text)
        Assert.Equal("Acqua naturale" & vbCrLf & "Pizza marinara", m_Text.Text)
        Assert.Equal({"frmAbout"}, m_Answered)
    End Sub

    <Fact>
    Public Sub AnEmptyResultPicksNothing()
        Dim frm = Apri("Articoli vuoto", False)
        Ctl(Of TextBox)(frm, "txtTesto").Text = "ZZZ"
        Assert.Equal("Articoli vuoto (Record: 0)", frm.Text)

        Ctl(Of Button)(frm, "btnSeleziona").PerformClick()
        Application.DoEvents()

        ' The About box on opening plus one box for selecting with no rows; the dialog stays open
        ' and the targets are untouched.
        Assert.Equal(2, m_Answered.Count)
        Assert.Equal("", m_ID.Text)
        Assert.Equal("", m_Text.Text)
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub OperatorsCompareAndAPrefixOnANumberFallsBackToEquality()
        Dim frm = Apri("Articoli prezzo", False)
        Dim txtTesto = Ctl(Of TextBox)(frm, "txtTesto")
        Ctl(Of ComboBox)(frm, "cmbField").SelectedItem = "Prezzo"
        Ctl(Of ComboBox)(frm, "cmbOperazione").SelectedItem = "<"
        txtTesto.Text = "5"
        ' With Prezzo and "<", the text 5 leaves two rows; with "=", 6.5 leaves one.
        Assert.Equal("Articoli prezzo (Record: 2)", frm.Text)

        Ctl(Of ComboBox)(frm, "cmbOperazione").SelectedItem = "="
        txtTesto.Text = "6.5"
        Assert.Equal("Articoli prezzo (Record: 1)", frm.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EachFormKeepsItsOwnSearchField()
        ' Each title keeps its own field, so the choice made under Clienti must not replace the
        ' one under ClientiFornitori.
        ScegliCampo("ClientiFornitori", "Codice")
        ScegliCampo("Clienti", "Prezzo")

        Dim frm = Apri("ClientiFornitori", False)
        Assert.Equal("Codice", Ctl(Of ComboBox)(frm, "cmbField").Text)
        frm.Close()
    End Sub

    Private Sub ScegliCampo(ByVal sTitle As String, ByVal sField As String)
        Dim frm = Apri(sTitle, False)
        Dim cmbField = Ctl(Of ComboBox)(frm, "cmbField")
        ' The combo is focused and events are pumped first, so the change happens while it has
        ' focus, as a user's choice would.
        cmbField.Focus()
        Application.DoEvents()
        cmbField.SelectedItem = sField
        frm.Close()
    End Sub
End Class
