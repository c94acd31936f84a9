' Filters the search grid from up to six filter text boxes and handles its button and cell events.
' FilterApply reads each box's Tag as a column name and joins one condition per non-empty box with
' AND. It applies the result as the RowFilter of the grid's data source view, then refreshes the
' title count and colours rows. The click handlers send a row to the new, edit or delete routines,
' or store its id in m_result_id and close the dialog with OK. If the id cannot be read, the
' dialog closes with Cancel.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports Newtonsoft
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class frmRicercaForm
    Inherits System.Windows.Forms.Form

    '************************************************************************
    'GENERIC MEMBER
    '************************************************************************
    '************************************************************************
    '************************************************************************
    Private Sub FilterApply()
        Dim curr As Integer = 0
        ' Any runtime error jumps to the next statement, so a failure while building or applying
        ' the filter never reaches the caller.
        On Error Resume Next
        'GESTIONE DELLA RICERCA
        m_filter = String.Empty
        If txtFilter1.Text <> String.Empty Then
            If m_filter = String.Empty Then
                ' Text conditions are substring matches, and doubling single quotes keeps the text
                ' inside the literal. For example, Tag "Descrizione" with text "d'oro" gives
                ' Descrizione Like '%d''oro%'.
                m_filter += txtFilter1.Tag & " Like '%" & txtFilter1.Text.Replace("'", "''") & "%'"
            Else
                m_filter += " AND " & txtFilter1.Tag & " LIKE '%" & txtFilter1.Text & "%'"
            End If
        End If
        If txtFilter2.Text <> String.Empty Then
            If m_filter = String.Empty Then
                ' When the second box's Tag is "Data", its text must equal the column value
                ' exactly instead of matching as a substring.
                If txtFilter2.Tag = "Data" Then
                    m_filter += txtFilter2.Tag & "= '" & txtFilter2.Text & "'"
                Else
                    m_filter += txtFilter2.Tag & " LIKE '%" & txtFilter2.Text.Replace("'", "''") & "%'"
                End If
            Else
                If txtFilter2.Tag = "Data" Then
                    m_filter += " AND " & txtFilter2.Tag & "= '" & txtFilter2.Text & "'"
                Else
                    m_filter += " AND " & txtFilter2.Tag & " LIKE '%" & txtFilter2.Text.Replace("'", "''") & "%'"
                End If
            End If
        End If
        If txtFilter3.Text <> String.Empty Then
            ' These columns are compared as numbers. Val keeps the leading numeric part of the
            ' text, so "12abc" becomes 12 and non-numeric text becomes 0.
            If txtFilter3.Tag = "VisibileCassa" Then
                If m_filter = String.Empty Then
                    m_filter += txtFilter3.Tag & " = " & Val(txtFilter3.Text) & ""
                Else
                    m_filter += " AND " & txtFilter3.Tag & " = " & Val(txtFilter3.Text) & ""
                End If
            Else
                If m_filter = String.Empty Then
                    ' With Tag "Numero" the match is numeric and exact, so text "7" gives Numero =
                    ' 7 and not a LIKE condition.
                    If txtFilter3.Tag = "Numero" Then
                        m_filter += txtFilter3.Tag & " = " & Val(txtFilter3.Text) & ""
                    Else
                        m_filter += txtFilter3.Tag & " LIKE '%" & txtFilter3.Text.Replace("'", "''") & "%'"
                    End If
                Else
                    If txtFilter3.Tag = "Numero" Then
                        m_filter += " AND " & txtFilter3.Tag & " = " & Val(txtFilter3.Text) & ""
                    Else
                        m_filter += " AND " & txtFilter3.Tag & " LIKE '%" & txtFilter3.Text.Replace("'", "''") & "%'"
                    End If
                End If
            End If

        End If
        If txtFilter4.Text <> String.Empty Then
            If txtFilter4.Tag = "VisibileCassa" Then
                If m_filter = String.Empty Then
                    m_filter += txtFilter4.Tag & " = " & Val(txtFilter4.Text) & ""
                Else
                    m_filter += " AND " & txtFilter4.Tag & " = " & Val(txtFilter4.Text) & ""
                End If
            Else
                If m_filter = String.Empty Then
                    ' Typing NOT NULL in any letter case does not search for that text. It keeps
                    ' only rows where the column differs from the empty string.
                    If txtFilter4.Text.ToUpper = "NOT NULL" Then
                        m_filter += txtFilter4.Tag & " <>''"
                    Else
                        m_filter += txtFilter4.Tag & " LIKE '%" & txtFilter4.Text.Replace("'", "''") & "%'"
                    End If
                Else
                    If txtFilter4.Text.ToUpper = "NOT NULL" Then
                        m_filter += " AND " & txtFilter4.Tag & " <>''"
                    Else
                        m_filter += " AND " & txtFilter4.Tag & " LIKE '%" & txtFilter4.Text.Replace("'", "''") & "%'"
                    End If
                End If
            End If
        End If
        If txtFilter5.Text <> String.Empty Then
            ' Both VisibileCassa and Annata use the numeric equality form. Any other Tag falls
            ' back to a substring match.
            If txtFilter5.Tag = "VisibileCassa" Or txtFilter5.Tag = "Annata" Then
                If m_filter = String.Empty Then
                    m_filter += txtFilter5.Tag & " = " & Val(txtFilter5.Text) & ""
                Else
                    m_filter += " AND " & txtFilter5.Tag & " = " & Val(txtFilter5.Text) & ""
                End If
            Else
                If m_filter = String.Empty Then
                    m_filter += txtFilter5.Tag & " LIKE '%" & txtFilter5.Text & "%'"
                Else
                    m_filter += " AND " & txtFilter5.Tag & " LIKE '%" & txtFilter5.Text & "%'"
                End If
            End If
        End If
        If txtFilter6.Text <> String.Empty Then
            ' The Preferiti column is filtered numerically, for example text "1" gives Preferiti =
            ' 1.
            If txtFilter6.Tag = "Preferiti" Then
                If m_filter = String.Empty Then
                    m_filter += txtFilter6.Tag & " = " & Val(txtFilter6.Text) & ""
                Else
                    m_filter += " AND " & txtFilter6.Tag & " = " & Val(txtFilter6.Text) & ""
                End If
            Else
                If m_filter = String.Empty Then
                    m_filter += txtFilter6.Tag & " LIKE '%" & txtFilter6.Text & "%'"
                Else
                    m_filter += " AND " & txtFilter6.Tag & " LIKE '%" & txtFilter6.Text & "%'"
                End If
            End If
        End If

        '---------------------------------------------------------------
        dgView.DataSource.DefaultView.RowFilter = m_filter
        ' The count shown in brackets is read after the filter is applied, so it reflects the rows
        ' still visible in the grid.
        lblTitleBody.Text = m_title & " (" & dgView.Rows.Count & ")"

        ' Only for the TAB_CAT key, rows whose Tipo cell equals "C" get the group colours. Other
        ' rows are not recoloured here.
        If m_key.ToUpper = "TAB_CAT" Then
            For curr = 0 To dgView.RowCount - 1
                If dgView.Rows(curr).Cells("Tipo").Value = "C" Then
                    dgView.Rows(curr).DefaultCellStyle.BackColor = m_grid_group_backcolor
                    dgView.Rows(curr).DefaultCellStyle.ForeColor = m_grid_group_forecolor
                End If
            Next
        End If

    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The button's caption chooses its role. In selection mode it returns the id of the
        ' current row, and otherwise it starts a new record.
        If btnNew.Text = "SELEZIONA" Then
            Try
                ' With no current cell the lookup throws, and the catch closes the dialog with
                ' Cancel.
                m_result_id = dgView("id", dgView.CurrentCell.RowIndex).Value
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Try
        Else
            setNewRecord("")
        End If
    End Sub
    ''' <summary>
    ''' Takes the id from the current row, not from nId. Val turns non-numeric text into 0 before
    ''' the conversion to Long.
    ''' </summary>
    Private Sub SelezionaArticoloCassa(ByVal nId As String)
        On Error Resume Next
        m_result_id = dgView("id", dgView.CurrentCell.RowIndex).Value
        frmCassa.CompilaArticoloID(CLng(Val(m_result_id)))
        ' Flags frmCassa that an article was just added, then returns focus to the first filter
        ' box so the next search can be typed at once.
        frmCassa.bolAddArticolo = True
        txtFilter1.Focus()
    End Sub
    Private Sub dgView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgView.CellClick

        ' A click in column 1 deletes that row, and a click in any other column opens the row for
        ' editing.
        If e.ColumnIndex = 1 Then
            setDeleteRecord(e.RowIndex)
        End If

        If e.ColumnIndex <> 1 Then
            setEditRecord(e.RowIndex)
        End If
    End Sub
    Private Sub dgView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgView.CellDoubleClick
        ' A double-click on the column header has row index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' Double-click selection applies only when the form was opened with the TAB_CAS key.
        If m_key.ToUpper = "TAB_CAS" Then
            Try
                m_result_id = dgView("id", e.RowIndex).Value
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Catch ex As Exception
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Try
        End If
    End Sub
End Class
