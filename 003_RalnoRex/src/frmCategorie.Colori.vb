' Edits colours and VAT for a category form. A key handler rewrites VAT and fiscal department for
' every article in the current subcategory. Two colour buttons open a picker dialog, and when
' confirmed they can push the chosen colours to the related articles through UpdateColorArticoli.
' Category and subcategory ids come from the Tag of their text boxes; an empty Tag gives 0 through
' Val, and then no article update is offered or run.
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System
Imports System.Drawing.Printing
Imports RalnoRex.clsImportFatture
Imports System.Threading.Thread
Imports System.Globalization
Imports System.Web
Imports Newtonsoft.Json
Partial Public Class frmCategorie
    Inherits System.Windows.Forms.Form

    Private Sub frmCategorie_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim n_reparto As Integer
        Dim n_sottocategoria As Integer = Val(txtSottoCategoria.Tag)

        ' Set on every key press, before the key is checked, so any keystroke marks the form as
        ' modified.
        m_modified = True

        If e.KeyCode = Keys.F2 Then 'aggiorna iva articoli sottocategoria
            If n_sottocategoria > 0 Then
                Dim strIva As String = InputBox("Inserire aliquota iva da aggiornare per gli articoli:", "")
                ' Val only reads a dot as the decimal separator, so "5,5" would otherwise become
                ' 5.
                strIva = strIva.Replace(",", ".")
                If Val(strIva) > 0 Then
                    If MsgBox("Vuoi aggiornare l'iva alla sottocategoria " & txtSottoCategoria.Text & vbCrLf & vbCrLf & "Con aliquota: " & strIva, vbYesNo + vbQuestion) = vbYes Then
                        ' Maps the rate to a fiscal department: 10→1, 4→2, 22→3. Any other rate,
                        ' such as 5, leaves n_reparto at 0 and still updates iva.
                        If Val(strIva) = 10 Then n_reparto = 1
                        If Val(strIva) = 4 Then n_reparto = 2
                        If Val(strIva) = 22 Then n_reparto = 3
                        If CDbl(strIva) = 0 Then n_reparto = 4
                        ' The rate is written with the invariant culture so the SQL literal keeps
                        ' a dot, for example 5.5 rather than 5,5.
                        mdlGenerale.ExecuteQuery("UPDATE Articoli  SET iva=" & Val(strIva).ToString(CultureInfo.InvariantCulture) & ", Reparto_Fiscale=" & n_reparto & " WHERE id_sca=" & n_sottocategoria, True, Nothing)

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnCategoriaColore_Click(sender As System.Object, e As System.EventArgs) Handles btnCategoriaColore.Click
        Dim frm As New frmSetColor

        frm.m_back_color = btnCategoriaColore.BackColor
        frm.m_fore_color = btnCategoriaColore.ForeColor

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The Tag marks the button as changed by the user, apart from its initial colours.
            btnCategoriaColore.Tag = "CHANGE"
            btnCategoriaColore.BackColor = frm.m_back_color
            btnCategoriaColore.ForeColor = frm.m_fore_color

            'chiedere di aggiornare tutti gli articoli di questa categoria??
            If CStr(txtCategoria.Tag) <> String.Empty Then
                ' Passing bolForce=True overwrites the colours of every article in the category,
                ' not just articles that have no colours yet.
                If MsgBoxExt("Vuoi aggiornare i colori degli articoli associati?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                    UpdateColorArticoli(Val(txtCategoria.Tag), , True)
                End If
            End If

        End If

        frm.Dispose()
    End Sub

    Private Sub btnSottocategoriaColore_Click(sender As System.Object, e As System.EventArgs) Handles btnSottocategoriaColore.Click
        Dim frm As New frmSetColor
        frm.m_back_color = btnSottocategoriaColore.BackColor
        frm.m_fore_color = btnSottocategoriaColore.ForeColor

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            btnSottocategoriaColore.Tag = "CHANGE"
            btnSottocategoriaColore.BackColor = frm.m_back_color
            btnSottocategoriaColore.ForeColor = frm.m_fore_color

            If CStr(txtSottoCategoria.Tag) <> String.Empty Then
                ' The subcategory id goes in the second optional parameter, so only the id_sca
                ' update runs.
                If MsgBoxExt("Vuoi aggiornare i colori degli articoli associati?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
                    UpdateColorArticoli(, Val(txtSottoCategoria.Tag), True)
                End If
            End If

        End If

        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the current button colours as ARGB integers, for example Color.White gives -1. A zero
    ''' id skips that part, so one call can update by category, by subcategory, or both.
    ''' </summary>
    Private Sub UpdateColorArticoli(Optional id_cat As Integer = 0, Optional id_sca As Integer = 0, Optional bolForce As Boolean = False)
        Dim strSQL As String = String.Empty
        If id_cat > 0 Then
            strSQL = "UPDATE  Articoli  SET CellBackColor=" & btnCategoriaColore.BackColor.ToArgb & ", CellforeColor=" & btnCategoriaColore.ForeColor.ToArgb & " WHERE id_cat=" & id_cat
            ' Without force, a row is updated only if either colour is 0 or NULL, so custom
            ' colours on both sides are kept.
            If bolForce = False Then strSQL = strSQL & " AND (CellBackColor=0 OR CellBackColor IS NULL OR CellForeColor=0 OR CellForeColor IS NULL)"
            ExecuteQuery(strSQL, True, Nothing)
        End If

        If id_sca > 0 Then
            strSQL = "UPDATE  Articoli  SET CellBackColor=" & btnSottocategoriaColore.BackColor.ToArgb & ", CellforeColor=" & btnSottocategoriaColore.ForeColor.ToArgb & " WHERE id_sca=" & id_sca
            If bolForce = False Then strSQL = strSQL & " AND (CellBackColor=0 OR CellBackColor IS NULL OR CellForeColor=0 OR CellForeColor IS NULL)"
            ExecuteQuery(strSQL, True, Nothing)
        End If
    End Sub

    Private Sub cmbCategoriaEcr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCategoriaEcr.SelectedIndexChanged
        ' Copies the chosen ECR category text into the subcategory combo.
        cmbSottocategoriaEcr.Text = cmbCategoriaEcr.Text
    End Sub

    Private Sub btnTraduzioni_Click(sender As System.Object, e As System.EventArgs) Handles btnTraduzioni.Click
        frmTraduzioneLista.m_tipo = "C"
        frmTraduzioneLista.ShowDialog()
        ' frmTraduzioneLista is the form's default instance; it is disposed after the modal dialog
        ' closes.
        frmTraduzioneLista.Dispose()
    End Sub

    Private Sub btnTastiera_Click(sender As System.Object, e As System.EventArgs) Handles btnTastiera.Click
        ApriTastieraWindows(Me, True, False)
    End Sub


End Class
