' Shows a lookup grid filled from a caller-supplied SQL query and connection, lets the user narrow
' it by typing on a physical or on-screen keyboard against a chosen column and comparison, and
' writes the chosen row's values into caller-supplied controls. The caller sets the public fields
' and shows the form with an owner; Load positions it against that owner and calls CompilaGrid,
' which fills the DataSet, lists the columns and configures the grid. Every text change goes
' through filtraDati, which sets a RowFilter on the view the grid is bound to. The last column
' picked per form title is kept in My.Settings.SelectField by SelectFieldUpdate and read back by
' SelectFieldGet.
Imports System.Data.SqlClient

Public Class frmRicercaDatiTouch
    ''' <summary>
    ''' Adapter and DataSet are shared by CompilaGrid and filtraDati; the DataSet is released in the
    ''' Disposed handler.
    ''' </summary>
    Private mySqlDA As New SqlDataAdapter
    Private mySqlDs As New DataSet

    ''' <summary>
    ''' When this differs from a fixed value, Load shows the About dialog modally before building
    ''' the grid.
    ''' </summary>
    Public m_Key As String
    Public m_Conn As SqlConnection
    Public m_SQL As String
    Public m_TitleForm As String
    ''' <summary>
    ''' Column names read from the selected row; their values go to ctr_ID and ctr_Text.
    ''' </summary>
    Public m_ControlFieldId As String
    Public m_ControlFieldText As String
    Public m_FieldOrder As String
    Public m_FieldSearch As String
    Public m_FieldDefaultValue As String
    Public m_MultiSelect As Boolean
    ''' <summary>
    ''' Index of the column that takes the leftover width; 0 means the last column. m_ColFill2 adds
    ''' a second fill column only when above 0.
    ''' </summary>
    Public m_ColFill As Integer = 0
    Public m_ColFill2 As Integer = 0
    ''' <summary>
    ''' Late-bound targets: any object with a settable Text property; Nothing skips that target.
    ''' </summary>
    Public ctr_ID As Object
    Public ctr_Text As Object

    Private Sub frmRicercaDatiTouch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sCustomerSearchField As String = String.Empty

        System.Windows.Forms.Application.EnableVisualStyles()
        If m_Key <> "prinezo" Then
            Dim About As New frmAbout
            About.ShowDialog()
        End If

        ' Owner must be set before the form loads, since it is read here and in CompilaGrid. The
        ' form sits along the owner's bottom edge, inset 5 pixels, and is 10 pixels narrower than
        ' the owner.
        Me.Left = Me.Owner.Left + 5
        Me.Top = Me.Owner.Top + Me.Owner.Height - Me.Height - 5
        Me.Width = Me.Owner.Width - 10

        ' The comparison chosen here decides which filter expression filtraDati builds.
        Me.cmbOperazione.SelectedIndex = 0

        'Leggo l'ultimo campo utilizzato dall'utilizzatore in relazione
        'al nome della maschere.
        sCustomerSearchField = SelectFieldGet(Me.m_TitleForm)
        ' The saved column replaces m_FieldSearch only when an entry for this title exists.
        If sCustomerSearchField <> String.Empty Then
            m_FieldSearch = sCustomerSearchField
        End If

        'Grid Impostata
        CompilaGrid()
    End Sub

    Private Sub frmRicercaDati_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.mySqlDs.Dispose()
    End Sub

    Private Sub frmRicercaDati_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSeleziona_Click(sender, e)
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtTesto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTesto.KeyDown
        ' Errors, such as stepping past the first or last row, skip only the failing line, so at
        ' the grid's ends the key just moves focus to the grid.
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            If dGrid.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            ' Marking the key handled stops the text box from also moving its caret.
            e.Handled = True
            dGrid.Select()
            dGrid.Rows(dGrid.SelectedRows.Item(0).Index + 1).Selected = True
            dGrid.SelectedCells.Item(0).Selected = True
        End If

        If e.KeyCode = Keys.Up Then
            If dGrid.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            e.Handled = True
            dGrid.Select()
            dGrid.Rows(dGrid.SelectedRows.Item(0).Index - 1).Selected = True
            dGrid.SelectedCells.Item(0).Selected = True
        End If
    End Sub

    Private Sub txtTesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTesto.TextChanged
        ' Each keystroke refilters with the column name currently shown in cmbField.
        filtraDati(Me.cmbField.Text, Me.txtTesto.Text)
    End Sub

    Private Sub SelezionaRecord()
        If dGrid.SelectedRows.Count = 0 Then
            MsgBox("Attenzione, non è stato selezionato nessun Record.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not Me.ctr_ID Is Nothing Then
            ' The value is read by column name from the first selected row.
            Me.ctr_ID.Text = Me.dGrid.Item(m_ControlFieldId, dGrid.SelectedRows.Item(0).Index).Value
        End If

        If Not Me.ctr_Text Is Nothing Then
            Me.ctr_Text.Text = Me.dGrid.Item(m_ControlFieldText, dGrid.SelectedRows.Item(0).Index).Value
        End If

        Me.Close()
    End Sub

    Private Sub SelezionaRecordMultipla()
        Dim nContr As Integer

        Dim sListCode As String = String.Empty
        Dim sListDescr As String = String.Empty

        ' A box ticked by Space just before Enter is still being edited: its tick counts too.
        dGrid.EndEdit()

        ' Rows are counted from 1 and read at nContr - 1; only rows whose select_icon box is
        ' ticked are collected.
        For nContr = 1 To dGrid.RowCount
            If CType(Me.dGrid.Item(dGrid.Columns.Item("select_icon").Index, nContr - 1).Value, Boolean) Then
                ' The first match has no leading separator and later ones are prefixed with CR LF,
                ' so ticked rows with IDs 4, 7 and 9 give "4", "7", "9" on three lines, with
                ' descriptions in the same line order.
                If sListCode = String.Empty Then
                    sListCode = sListCode & Me.dGrid.Item(dGrid.Columns.Item("" & m_ControlFieldId & "").Index, nContr - 1).Value
                    sListDescr = sListDescr & Me.dGrid.Item(dGrid.Columns.Item("" & m_ControlFieldText & "").Index, nContr - 1).Value
                Else
                    sListCode = sListCode & Chr(13) + Chr(10) & _
                                Me.dGrid.Item(dGrid.Columns.Item("" & m_ControlFieldId & "").Index, nContr - 1).Value
                    sListDescr = sListDescr & Chr(13) + Chr(10) & _
                                 Me.dGrid.Item(dGrid.Columns.Item("" & m_ControlFieldText & "").Index, nContr - 1).Value
                End If
            End If
        Next

        ' With nothing ticked the form stays open.
        If sListCode = String.Empty Then
            MsgBox("Attenzione, non è stato selezionato nessun Record.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Not Me.ctr_ID Is Nothing Then
            Me.ctr_ID.Text = sListCode
        End If

        If Not Me.ctr_Text Is Nothing Then
            Me.ctr_Text.Text = sListDescr
        End If

        Me.Close()
    End Sub

    Public Sub CompilaGrid()
        Dim nContr As Integer

        Me.Owner.Cursor = Cursors.WaitCursor

        ' Rows and headers are 35 pixels tall for touch use.
        Me.dGrid.RowTemplate.Height = 35
        Me.dGrid.ColumnHeadersHeight = 35
        Me.dGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.Maroon
        Me.dGrid.ColumnHeadersDefaultCellStyle.Font = New Font("Verdana", 9.0, FontStyle.Bold)

        Me.mySqlDA = New SqlDataAdapter(m_SQL, m_Conn)
        ' Fill writes into the table named "Table"; calling CompilaGrid again adds the column
        ' names to cmbField a second time.
        Me.mySqlDA.Fill(mySqlDs, "Table")

        For nContr = 0 To Int(mySqlDs.Tables(0).Columns.Count) - 1
            Me.cmbField.Items.Add(mySqlDs.Tables(0).Columns(nContr).Caption)
        Next

        ' In Visual Basic an empty string equals Nothing, so an empty m_FieldSearch counts as
        ' unset.
        If m_FieldSearch <> Nothing Then
            Me.cmbField.Text = m_FieldSearch
        End If
        ' If no column text was set, the first column becomes the search field.
        If Me.cmbField.Text = String.Empty Then Me.cmbField.SelectedIndex = 0

        ' The default value is filtered on m_FieldSearch, put in the text box (which raises
        ' TextChanged and filters again on cmbField) and then cleared so a later CompilaGrid call
        ' does not apply it twice.
        If m_FieldDefaultValue <> Nothing Then
            Me.filtraDati(Me.m_FieldSearch, Me.m_FieldDefaultValue)
            Me.txtTesto.Text = Me.m_FieldDefaultValue
            ' Caret placed at the end so typing extends the default value.
            Me.txtTesto.SelectionStart = Len(Me.txtTesto.Text)
            Me.m_FieldDefaultValue = Nothing
        End If

        Me.SuspendLayout()

        ' Multiple selection needs the checkbox column editable and cell selection; single
        ' selection keeps the grid read-only with whole-row selection.
        If Me.m_MultiSelect Then
            Me.dGrid.Columns("select_icon").Visible = True
            Me.dGrid.ReadOnly = False
            Me.dGrid.Columns("select_icon").ReadOnly = False
            Me.dGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
        Else
            Me.dGrid.Columns("select_icon").Visible = False
            Me.dGrid.ReadOnly = True
            Me.dGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End If

        ' Binding to the table shows its DefaultView, which is the view filtraDati filters.
        Me.dGrid.DataSource = mySqlDs.Tables("Table")

        If m_FieldOrder <> Nothing Then
            ' Sorting happens only when a column name is given.
            Me.dGrid.Sort(dGrid.Columns.Item("" & Me.m_FieldOrder & ""), System.ComponentModel.ListSortDirection.Ascending)
        End If

        For nContr = 0 To dGrid.ColumnCount - 1
            Me.dGrid.Columns(nContr).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' The guard keeps nContr + 1 inside the grid's columns; the type of table column
            ' nContr sets right alignment on grid column nContr + 1.
            If nContr < dGrid.ColumnCount - 1 Then
                Select Case mySqlDs.Tables(0).Columns(nContr).DataType.Name
                    Case "Int32", "UInt32", "Decimal", "Double"
                        Me.dGrid.Columns(nContr + 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select

                ' A column named ID_SYS, in any letter case, is always left-aligned.
                If UCase(Me.dGrid.Columns.Item(nContr).Name) = "ID_SYS" Then
                    Me.dGrid.Columns(nContr).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End If
            End If
        Next

        ' Below 1000 rows every cell is measured for width; from 1000 rows on only the displayed
        ' rows are measured, which keeps loading quick on large results.
        If dGrid.Rows.Count < 1000 Then
            dGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
            If Me.m_ColFill = 0 Then
                Me.dGrid.Columns(dGrid.Columns.Count - 1).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            Else
                Me.dGrid.Columns(m_ColFill).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End If
            If m_ColFill2 > 0 Then
                Me.dGrid.Columns(m_ColFill2).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End If
        Else
            dGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
            If Me.m_ColFill = 0 Then
                Me.dGrid.Columns(dGrid.Columns.Count - 1).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            Else
                Me.dGrid.Columns(m_ColFill).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End If
            If m_ColFill2 > 0 Then
                Me.dGrid.Columns(m_ColFill2).AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            End If
        End If

        ' The count shown is the number of rows left after any default filter.
        Me.Text = Me.m_TitleForm & " (Record: " & Me.dGrid.Rows.Count & ")"

        'Passo il focus al Campo di riferimento
        Me.txtTesto.Select()

        Me.Owner.Cursor = Cursors.Default

        Me.ResumeLayout(False)
    End Sub

    Private Sub dGrid_DoubleClick(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles dGrid.DoubleClick
        ' In multiple selection a double-click is ignored, so clicking checkboxes never closes the
        ' form.
        If m_MultiSelect Then Exit Sub

        If dGrid.SelectedCells.Count > 0 Then SelezionaRecord()
    End Sub

    Public Sub New()
        MyBase.New()

        'InitializeComponent() è richiesto da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Public Sub filtraDati(ByVal sField As String, _
                          ByVal sValue As String)
        Me.Cursor = Cursors.WaitCursor
        'Raddoppio l'Apice
        sValue = Replace(sValue, "'", "''")
        If sValue = Nothing Then sValue = String.Empty

        ' Empty text clears the filter and shows every row again.
        If sValue = String.Empty Then
            mySqlDs.Tables("table").DefaultView.RowFilter = ""
            Me.Text = Me.m_TitleForm & " (Record: " & Me.dGrid.Rows.Count & ")"
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        '20041015: Risolto bug caso di ricerca con alcuni campi con opz '<>'
        Try
            ' "=" is a prefix match: typing ROS on a column named Nome gives "Nome like 'ROS*'".
            ' The other operators compare the whole text as a quoted literal.
            If Me.cmbOperazione.Text = "=" Then
                mySqlDs.Tables("table").DefaultView.RowFilter = sField & " like '" & sValue & "*'"
            End If

            If Me.cmbOperazione.Text = ">" Then
                mySqlDs.Tables("table").DefaultView.RowFilter = sField & " > '" & sValue & "'"
            End If

            If Me.cmbOperazione.Text = "<" Then
                mySqlDs.Tables("table").DefaultView.RowFilter = sField & " < '" & sValue & "'"
            End If

            If Me.cmbOperazione.Text = "<>" Then
                mySqlDs.Tables("table").DefaultView.RowFilter = sField & " <> '" & sValue & "'"
            End If
        Catch
            ' When the expression is rejected, the filter becomes an equality on the numeric part
            ' of the text: "12abc" gives Val 12 and the filter "Nome='12'".
            mySqlDs.Tables("table").DefaultView.RowFilter = sField & "='" & Val(sValue) & "'"
        Finally
            Me.Text = Me.m_TitleForm & " (Record: " & Me.dGrid.Rows.Count & ")"
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub About()
        Dim About As New frmAbout
        About.ShowDialog()
    End Sub

    Private Sub cmbOperazione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOperazione.SelectedIndexChanged
        ' Only changes made by the user refilter, so setting SelectedIndex in Load does not.
        If Not Me.cmbOperazione.Focused Then Exit Sub
        txtTesto_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub btnSeleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleziona.Click
        If m_MultiSelect = False Then
            SelezionaRecord()
        Else
            SelezionaRecordMultipla()
        End If
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

        Me.Close()
    End Sub

    Private Sub cmbField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbField.SelectedIndexChanged
        ' Programmatic changes of the column, as in CompilaGrid, neither save the choice nor
        ' refilter.
        If Not cmbField.Focused Then Exit Sub
        SelectFieldUpdate(Me.m_TitleForm, Me.cmbField.Text)
        txtTesto_TextChanged(Nothing, Nothing)
        txtTesto.Focus()
    End Sub

    Private Sub SelectFieldUpdate(ByRef sFormName As String, _
                                  ByRef sFieldName As String)
        Dim nContr As Long
        Dim isExist As Boolean
        Dim sSelectField() As String = Nothing
        Dim sSelectFieldValue As String


        nContr = 0
        isExist = False
        ' The setting holds entries of the form "formTitle,field" separated by semicolons.
        sSelectField = Split(My.Settings.SelectField.ToString, ";")
        For nContr = 0 To sSelectField.Length - 1
            ' An entry matches when its form name, before the comma, is sFormName.
            If sSelectField(nContr).StartsWith(sFormName & ",") Then
                sSelectField(nContr) = sFormName & "," & sFieldName & ";"
                isExist = True
            End If
        Next
        'Non trovato elemento 
        If isExist = False Then
            ' With no entry for this form the array is grown and the new entry placed in its last
            ' slot, so the join writes it at the end.
            ReDim Preserve sSelectField(sSelectField.Length + 1)
            sSelectField(sSelectField.Length - 1) = sFormName & "," & sFieldName & ";"
        End If
        sSelectFieldValue = String.Join(";", sSelectField)

        ' Saved immediately, so the choice survives a restart.
        My.Settings.SelectField = sSelectFieldValue
        My.Settings.Save()
    End Sub

    Private Function SelectFieldGet(ByRef sFormName As String) As String
        Dim nContr As Long
        Dim sSelectField() As String = Nothing
        Dim sSelectFieldFind As String = String.Empty
        Dim sReturnValue As String = String.Empty

        nContr = 0
        sSelectField = Split(My.Settings.SelectField.ToString, ";")
        For nContr = 0 To sSelectField.Length - 1
            ' The first matching entry wins and the text between its first and second comma is
            ' returned; with no match the result is empty.
            If sSelectField(nContr).StartsWith(sFormName & ",") Then
                sSelectFieldFind = sSelectField(nContr)
                sReturnValue = Split(sSelectFieldFind, ",")(1).ToString
                Exit For
            End If
        Next

        Return sReturnValue
    End Function

    Private Sub dGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dGrid.MouseMove
    End Sub

    Private Sub btnKeyTouch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyTouch.Click
        ' Shows or hides the on-screen keyboard panel.
        Me.pnlTouch.Visible = Not Me.pnlTouch.Visible
    End Sub

    Private Sub geCommand(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        bA.Click, bB.Click, bC.Click, bD.Click, bE.Click, bF.Click, bG.Click, bH.Click, bI.Click, bJ.Click, bK.Click, bL.Click, bM.Click, _
        bN.Click, bO.Click, bP.Click, bQ.Click, bR.Click, bS.Click, bT.Click, bU.Click, bV.Click, bW.Click, bX.Click, bY.Click, bZ.Click, _
        b0.Click, b1.Click, b2.Click, b3.Click, b4.Click, b5.Click, b6.Click, b7.Click, b8.Click, b9.Click, bSpace.Click, bCanc.Click
        ' Keys are told apart by caption: "CANC" removes the last character, "SPA" adds a space,
        ' any other caption is appended. Each change raises TextChanged, so the grid refilters.
        Dim tasto As Button = CType(sender, Button)
        If tasto.Text = "CANC" Then
            ' Deleting from empty text does nothing.
            If Len(Me.txtTesto.Text) < 1 Then Exit Sub
            Me.txtTesto.Text = Mid(txtTesto.Text, 1, Len(Me.txtTesto.Text) - 1)
        ElseIf tasto.Text = "SPA" Then
            Me.txtTesto.Text = Me.txtTesto.Text & " "
        Else
            Me.txtTesto.Text = Me.txtTesto.Text & tasto.Text
        End If
    End Sub
End Class
