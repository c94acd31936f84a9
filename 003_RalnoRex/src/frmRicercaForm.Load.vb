''' <summary>
''' The list screen of a master table, picked by m_key: its query, title and search boxes, and
''' the card that opens on new, edit (any cell of a row) and delete (the bin column).
''' </summary>
Partial Public Class frmRicercaForm

    ''' <summary>
    ''' Per key: title, query (first column "id"), search columns (Tag of txtFilter1..), table
    ''' and key field that delete removes.
    ''' </summary>
    Private Function getDefinizione(sKey As String) As String()
        ' The key is matched in any letter case, and callers read the array by position: 0 title,
        ' 1 query, 2 search columns split on ";", 3 table for delete, 4 key field for delete.
        Select Case sKey.ToUpper
            Case "TAB_CLI"
                Return {"Clienti", "SELECT id_sys AS id, Cognome, Nome, PartitaIva, NTessera AS FidelityCard, Telefono, Citta, Provincia FROM Clienti ORDER BY Cognome, Nome", "Cognome;Nome;PartitaIva;FidelityCard", "Clienti", "id_sys"}
            Case "TAB_FOR"
                Return {"Fornitori", "SELECT id_sys AS id, RagioneSociale, PartitaIva, Telefono, Citta, Provincia FROM Fornitori ORDER BY RagioneSociale", "RagioneSociale;PartitaIva", "Fornitori", "id_sys"}
            Case "TAB_CAT"
                ' Rows with no id_rif, or id_rif 0, are categories ("C"); the others are
                ' subcategories ("S") shown as "Parent / Child". The ORDER BY keeps each category
                ' just above its own subcategories. For example, category id 5 at position 1 and
                ' its subcategory with id_rif 5 both sort by position 1 and then id 5;
                ' ISNULL(id_rif,0) then gives 0 for the category and 5 for the child, so the
                ' category comes first.
                Return {"Categorie", "SELECT Categorie.id_sys AS id, CASE WHEN ISNULL(Categorie.id_rif,0)=0 THEN 'C' ELSE 'S' END AS Tipo, CASE WHEN ISNULL(Categorie.id_rif,0)=0 THEN Categorie.Descrizione ELSE ISNULL(Padre.Descrizione,'') + ' / ' + Categorie.Descrizione END AS Descrizione, Categorie.posizione AS Posizione FROM Categorie LEFT JOIN Categorie AS Padre ON Categorie.id_rif=Padre.id_sys ORDER BY ISNULL(Padre.posizione, Categorie.posizione), ISNULL(Padre.id_sys, Categorie.id_sys), ISNULL(Categorie.id_rif,0), Categorie.posizione", "Descrizione", "Categorie", "id_sys"}
            Case "TAB_CAU"
                Return {"Causali", "SELECT Id_sys AS id, Codice, Descrizione, Tipo, Posizione, Stato FROM Causali ORDER BY Posizione", "Codice;Descrizione", "Causali", "Id_sys"}
            Case "TAB_CAS"
                Return {"Articoli", "SELECT id_sys AS id, Articolo, barcode AS Barcode, Listino1 AS Prezzo, Disponibilita AS Stock FROM Articoli ORDER BY Articolo", "Articolo;Barcode", "Articoli", "id_sys"}
        End Select
        ' An unknown key gives Nothing, and Load closes the form on it.
        Return Nothing
    End Function

    Private Sub frmRicercaForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A Static flag survives between activations, so uiFormatForm runs only the first time the
        ' form is activated and not each time it regains focus.
        Static mBln As Boolean = False
        If mBln = False Then
            uiFormatForm(Me, True, False)
            mBln = True
        End If
    End Sub

    Private Sub frmRicercaForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim aDef As String() = getDefinizione(m_key)
        ' An unknown key closes the form before any control or query is set up.
        If aDef Is Nothing Then
            Me.Close()
            Exit Sub
        End If
        m_title = aDef(0)
        m_sql = aDef(1)
        lblTitle.Text = m_title
        ' The search columns fill the boxes in order. For example,
        ' "Cognome;Nome;PartitaIva;FidelityCard" tags boxes 1 to 4, and panels 5 and 6 are hidden.
        Dim aFiltri As String() = aDef(2).Split(";"c)
        Dim aBox As TextBox() = {txtFilter1, txtFilter2, txtFilter3, txtFilter4, txtFilter5, txtFilter6}
        Dim aLabel As Label() = {txtFilterLabel1, txtFilterLabel2, txtFilterLabel3, txtFilterLabel4, txtFilterLabel5, txtFilterLabel6}
        Dim aPanel As Panel() = {pnFilter1, pnFilter2, pnFilter3, pnFilter4, pnFilter5, pnFilter6}
        For i As Integer = 0 To aBox.Length - 1
            ' The Tag is the column name that FilterApply puts into the RowFilter. A box past the
            ' end of the list gets an empty Tag, and its label and panel are hidden.
            aBox(i).Tag = If(i < aFiltri.Length, aFiltri(i), String.Empty)
            aLabel(i).Text = aBox(i).Tag
            aLabel(i).Visible = i < aFiltri.Length
            aPanel(i).Visible = i < aFiltri.Length
        Next
        ' btnNew_Click checks this caption to return the chosen article instead of opening a new
        ' card.
        If m_key.ToUpper = "TAB_CAS" Then btnNew.Text = "SELEZIONA"
        ' The grid can be filled only now, since m_sql and the box tags must be set first.
        CompilaGriglia()
    End Sub

    Private Sub CompilaGriglia()
        picProgress.Visible = False
        dgView.Visible = True
        ' Each reload queries the database again, so changes made on a card show up here.
        dgView.DataSource = getDataTable(m_sql, "Table", Nothing, True)
        setRisezeColumns()
        ' The text in the boxes survives a reload, so FilterApply puts back the same search, the
        ' title count and the category colours on the new rows.
        FilterApply()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter1.TextChanged, txtFilter2.TextChanged, txtFilter3.TextChanged, txtFilter4.TextChanged, txtFilter5.TextChanged, txtFilter6.TextChanged
        ' Each change in any box rebuilds the whole filter from all six boxes.
        FilterApply()
    End Sub

    Private Sub frmRicercaForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the card of the record sId ("" = a new one) and reloads the list after it.
    ''' </summary>
    Private Sub setNewRecord(sId As String)
        ' An unknown key exits before the reload below.
        Select Case m_key.ToUpper
            Case "TAB_CLI"
                Dim frm As New frmClienti
                ' Val("") gives 0, so an empty id reaches the card as 0, which means a new record.
                frm.m_id_cliente = Val(sId)
                frm.ShowDialog()
                frm.Dispose()
            Case "TAB_CAT"
                Dim frm As New frmCategorieEdit
                frm.m_ID = Val(sId)
                ' For an existing record, the category card gets the Tipo of the grid's current
                ' row.
                If sId <> String.Empty Then frm.m_Tipo = dgView("Tipo", dgView.CurrentCell.RowIndex).Value.ToString
                ' NUOVO on a category row offers a new subcategory of it (m_Tipo "S" with its parent).
                If sId = String.Empty AndAlso dgView.CurrentCell IsNot Nothing AndAlso dgView("Tipo", dgView.CurrentCell.RowIndex).Value.ToString = "C" AndAlso
                    MsgBoxExt("Nuova sottocategoria di " & dgView("Descrizione", dgView.CurrentCell.RowIndex).Value.ToString & "?", False, False, True) = DialogResult.OK Then
                    ' The new subcategory's parent goes in txtCategoria: its id in the Tag and its
                    ' description in the Text.
                    frm.m_Tipo = "S"
                    frm.txtCategoria.Tag = dgView("id", dgView.CurrentCell.RowIndex).Value.ToString
                    frm.txtCategoria.Text = dgView("Descrizione", dgView.CurrentCell.RowIndex).Value.ToString
                End If
                frm.ShowDialog()
                frm.Dispose()
            Case "TAB_FOR"
                ' No supplier card: a supplier is made and kept by the supplier invoice.
                Dim frm As New frmFornitoriFatturaManuale
                frm.m_Tipo = "F"
                frm.m_id_fornitore = Val(sId)
                frm.ShowDialog()
                frm.Dispose()
            Case "TAB_CAU"
                Dim frm As New frmCausaliEdit
                frm.m_ID = Val(sId)
                frm.ShowDialog()
                frm.Dispose()
            Case "TAB_CAS"
                Dim frm As New frmArticoli
                ' The article card takes the id as text, which is "" for a new article.
                frm.txtID.Text = sId
                frm.ShowDialog()
                frm.Dispose()
            Case Else
                Exit Sub
        End Select
        ' The list is reloaded after any card closes, whether or not it saved anything.
        CompilaGriglia()
    End Sub

    Private Sub setEditRecord(nRow As Integer)
        ' A header click passes -1 and is ignored.
        If nRow < 0 Then Exit Sub
        ' From the till a till article goes on the order; from the back office it opens its card.
        If m_key.ToUpper = "TAB_CAS" AndAlso Application.OpenForms.OfType(Of frmCassa).Any Then
            SelezionaArticoloCassa(dgView("id", nRow).Value.ToString)
        Else
            setNewRecord(dgView("id", nRow).Value.ToString)
        End If
    End Sub

    Private Sub setDeleteRecord(nRow As Integer)
        ' The till's article list never deletes a row, and a header click is ignored.
        If nRow < 0 OrElse m_key.ToUpper = "TAB_CAS" Then Exit Sub
        ' A category or subcategory that articles use stays, as its card's delete refuses it.
        If m_key.ToUpper = "TAB_CAT" AndAlso If(dgView("Tipo", nRow).Value.ToString = "S", getCountSottoCategoriaArticoli(CLng(dgView("id", nRow).Value)), getCountCategoriaArticoli(CLng(dgView("id", nRow).Value))) > 0 Then
            Dim strMSG As Object = "Attenzione, non è possibile eliminare questa categoria perchè ci sono articoli legati."
            getLanguage("key_no_delete_categoria_causa_articoli", strMSG, strMSG, False)
            MsgBox(strMSG, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Without the user's authorization for deleting documents, nothing is deleted.
        If Not getAutorizzazioneUtente(m_Key_Fun_EliminaDocumenti, True, True) Then Exit Sub
        Dim aDef As String() = getDefinizione(m_key)
        ' The table and key field come from positions 3 and 4 of the definition. The grid is
        ' reloaded only when recordDelete reports success.
        If recordDelete(connDB, aDef(3), aDef(4), dgView("id", nRow).Value.ToString, True) Then CompilaGriglia()
    End Sub

End Class
