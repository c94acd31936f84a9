' Turns an order into summary rows in two stages. RaggruppaArticoliOrdinati reads the order grid
' and builds an untyped table. It folds repeated plain article lines into one row and copies rows
' with zero or negative article ids unchanged. RaggruppaArticoliPerCategoria takes a table with
' id_art, articolo, quantita, prezzo and importo columns, such as the first stage's result, and
' collapses its rows by the subcategory that mdlGenerale returns, summing amounts per group. Both
' keep rows in the order in which each line or group first appears, and neither writes to its
' input.
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the grid from top to bottom and returns a new table. The columns are added without a
    ''' type, so they hold text, and the later arithmetic on them is late-bound. The grid must have
    ''' all of these cells: id_art, id_sys, id_rep, id_for, Articolo, Quantita, QntRichiesta,
    ''' Prezzo, Importo, MenuGiorno, Turno, Variante, Note, HasVariante and Posto.
    ''' </summary>
    Private Function RaggruppaArticoliOrdinati(ByVal dtOrdine As DataGridView) As DataTable
        Dim xCont As Integer = 0
        Dim yCont As Integer = 0

        Dim dtOrder As New DataTable("dtOrder")

        dtOrder.Columns.Add("id_sys")
        dtOrder.Columns.Add("id_art")
        dtOrder.Columns.Add("id_rep")
        dtOrder.Columns.Add("id_for")
        dtOrder.Columns.Add("articolo")
        dtOrder.Columns.Add("quantita")
        dtOrder.Columns.Add("quantitaScarico")
        dtOrder.Columns.Add("prezzo")
        dtOrder.Columns.Add("importo")
        dtOrder.Columns.Add("MenuGiorno")
        dtOrder.Columns.Add("turno")
        dtOrder.Columns.Add("variante")
        dtOrder.Columns.Add("note")
        dtOrder.Columns.Add("HasVariante")
        dtOrder.Columns.Add("posto")

        For xCont = 0 To dtOrdine.Rows.Count - 1
            Dim idArt As Object = dtOrdine.Item("id_art", xCont).Value
            ' Only positive ids are ordinary articles, and only these can be merged. The
            ' comparison is late-bound on whatever the cell holds.
            If idArt > 0 Then 'articolo normale
                Dim aRigaTrovata As Integer = -1
                ' Only rows with no id_sys, Variante or MenuGiorno value are candidates for
                ' merging. Any other positive row skips the search, keeps aRigaTrovata at -1 and
                ' gets its own line.
                If Val(dtOrdine.Item("id_sys", xCont).Value) = 0 AndAlso Val(dtOrdine.Item("Variante", xCont).Value) = 0 AndAlso Val(dtOrdine.Item("MenuGiorno", xCont).Value) = 0 Then
                    ' The search runs backward from the last output row, so when several rows
                    ' qualify the newest one absorbs the quantity.
                    yCont = dtOrder.Rows.Count - 1
                    While yCont >= 0
                        ' A match needs an existing plain row with the same id_art, articolo,
                        ' prezzo, Turno and Posto. The incoming row must also have a QntRichiesta
                        ' whose Val is 0 and a non-zero price, and neither side may be flagged
                        ' HasVariante. Posto is compared as text because the output column stores
                        ' text. For example, a second 2.00 line for the same article, Posto and
                        ' Turno merges, but one with a different price or Posto starts a new line.
                        If Val(dtOrder.Rows(yCont)("id_sys")) = 0 AndAlso _
                        dtOrdine.Item("id_art", xCont).Value = dtOrder.Rows(yCont)("id_art") AndAlso _
                        dtOrdine.Item("Articolo", xCont).Value = dtOrder.Rows(yCont)("articolo") AndAlso _
                        dtOrdine.Item("Prezzo", xCont).Value = dtOrder.Rows(yCont)("prezzo") AndAlso _
                        dtOrdine.Item("Turno", xCont).Value = dtOrder.Rows(yCont)("turno") AndAlso _
                        dtOrdine.Item("Posto", xCont).Value.ToString() = dtOrder.Rows(yCont)("posto") AndAlso _
                        Val(dtOrder.Rows(yCont)("variante").ToString) = 0 AndAlso _
                        (Val(dtOrdine.Item("QntRichiesta", xCont).Value) = 0 And dtOrdine.Item("Prezzo", xCont).Value <> 0) AndAlso _
                        (CBool(dtOrder.Rows(yCont)("HasVariante").ToString()) = False And dtOrdine.Item("HasVariante", xCont).Value = False) Then

                            aRigaTrovata = yCont
                            Exit While
                        End If
                        yCont -= 1
                    End While
                End If

                ' With no match, the grid row is copied into a fresh output row, and later rows
                ' may merge into it.
                If aRigaTrovata = -1 Then
                    Dim row As DataRow = dtOrder.Rows.Add()

                    row("id_sys") = dtOrdine.Item("id_sys", xCont).Value
                    row("id_art") = dtOrdine.Item("id_art", xCont).Value
                    row("id_rep") = dtOrdine.Item("id_rep", xCont).Value
                    row("id_for") = dtOrdine.Item("id_for", xCont).Value
                    row("articolo") = dtOrdine.Item("Articolo", xCont).Value
                    row("quantita") = dtOrdine.Item("Quantita", xCont).Value
                    ' quantitaScarico takes QntRichiesta when it is numeric and otherwise falls
                    ' back to Quantita, so a row with no requested quantity unloads what was sold.
                    If IsNumeric(dtOrdine.Item("QntRichiesta", xCont).Value) Then
                        row("quantitaScarico") = dtOrdine.Item("QntRichiesta", xCont).Value
                    Else
                        row("quantitaScarico") = dtOrdine.Item("Quantita", xCont).Value
                    End If
                    row("prezzo") = dtOrdine.Item("Prezzo", xCont).Value
                    row("importo") = dtOrdine.Item("Importo", xCont).Value
                    row("MenuGiorno") = dtOrdine.Item("MenuGiorno", xCont).Value
                    row("turno") = dtOrdine.Item("Turno", xCont).Value
                    row("variante") = dtOrdine.Item("Variante", xCont).Value
                    row("note") = dtOrdine.Item("Note", xCont).Value
                    ' A missing HasVariante cell is stored as False, so the CBool in the match
                    ' test has text it can parse when later rows are compared with this one.
                    If dtOrdine.Item("HasVariante", xCont).Value Is Nothing Then
                        row("HasVariante") = False
                    Else
                        row("HasVariante") = dtOrdine.Item("HasVariante", xCont).Value
                    End If
                    row("posto") = dtOrdine.Item("Posto", xCont).Value

                Else
                    With dtOrder.Rows(aRigaTrovata)
                        ' Quantities add up and importo is recomputed from the new total, e.g. 1 +
                        ' 2 at 3.50 gives quantita 3 and importo 10.50. quantitaScarico adds what the
                        ' row would unload alone: its quantita when QntRichiesta is not numeric.
                        .Item("quantita") += CDec(dtOrdine.Item("Quantita", xCont).Value)
                        If Not IsNumeric(dtOrdine.Item("QntRichiesta", xCont).Value) Then .Item("quantitaScarico") += CDec(dtOrdine.Item("Quantita", xCont).Value)
                        ' prezzo is written again from the incoming row. The match already
                        ' required the prices to compare equal, so the value stays the same.
                        dtOrder.Rows(aRigaTrovata)("prezzo") = dtOrdine.Item("Prezzo", xCont).Value
                        dtOrder.Rows(aRigaTrovata)("importo") = CDec(dtOrder.Rows(aRigaTrovata)("quantita")) * CDec(dtOrdine.Item("Prezzo", xCont).Value)
                    End With
                End If
            ElseIf idArt = "0" OrElse idArt = "-1" Then 'ricevuta / associato kit
                ' Ids 0 and -1 are always appended as separate lines and never merged. Unlike the
                ' plain branch, quantitaScarico copies QntRichiesta as it is, with no fallback to
                ' Quantita.
                Dim row As DataRow = dtOrder.Rows.Add()

                row("id_sys") = dtOrdine.Item("id_sys", xCont).Value
                row("id_art") = dtOrdine.Item("id_art", xCont).Value
                row("id_rep") = dtOrdine.Item("id_rep", xCont).Value
                row("id_for") = dtOrdine.Item("id_for", xCont).Value
                row("articolo") = dtOrdine.Item("Articolo", xCont).Value
                row("quantita") = dtOrdine.Item("Quantita", xCont).Value
                row("quantitaScarico") = dtOrdine.Item("QntRichiesta", xCont).Value
                row("prezzo") = dtOrdine.Item("Prezzo", xCont).Value
                row("importo") = dtOrdine.Item("Importo", xCont).Value
                row("MenuGiorno") = dtOrdine.Item("MenuGiorno", xCont).Value
                row("turno") = dtOrdine.Item("Turno", xCont).Value
                row("variante") = dtOrdine.Item("Variante", xCont).Value
                row("note") = dtOrdine.Item("Note", xCont).Value
                If dtOrdine.Item("HasVariante", xCont).Value Is Nothing Then
                    row("HasVariante") = False
                Else
                    row("HasVariante") = dtOrdine.Item("HasVariante", xCont).Value
                End If
                row("posto") = dtOrdine.Item("Posto", xCont).Value
            ElseIf idArt = "-2" OrElse idArt = "-3" OrElse idArt = "-4" Then 'mezza pizza / pranzo Ristobar
                ' Ids -2 to -4 are tested separately but get exactly the same unmerged copy as the
                ' branch above.
                Dim row As DataRow = dtOrder.Rows.Add()

                row("id_sys") = dtOrdine.Item("id_sys", xCont).Value
                row("id_art") = dtOrdine.Item("id_art", xCont).Value
                row("id_rep") = dtOrdine.Item("id_rep", xCont).Value
                row("id_for") = dtOrdine.Item("id_for", xCont).Value
                row("articolo") = dtOrdine.Item("Articolo", xCont).Value
                row("quantita") = dtOrdine.Item("Quantita", xCont).Value
                row("quantitaScarico") = dtOrdine.Item("QntRichiesta", xCont).Value
                row("prezzo") = dtOrdine.Item("Prezzo", xCont).Value
                row("importo") = dtOrdine.Item("Importo", xCont).Value
                row("MenuGiorno") = dtOrdine.Item("MenuGiorno", xCont).Value
                row("turno") = dtOrdine.Item("Turno", xCont).Value
                row("variante") = dtOrdine.Item("Variante", xCont).Value
                row("note") = dtOrdine.Item("Note", xCont).Value
                If dtOrdine.Item("HasVariante", xCont).Value Is Nothing Then
                    row("HasVariante") = False
                Else
                    row("HasVariante") = dtOrdine.Item("HasVariante", xCont).Value
                End If
                row("posto") = dtOrdine.Item("Posto", xCont).Value
            ElseIf idArt < -4 Then
                ' Ids below -4 are also copied unmerged. A row whose id passes none of the tests
                ' in this chain is left out of the result.
                Dim row As DataRow = dtOrder.Rows.Add()

                row("id_sys") = dtOrdine.Item("id_sys", xCont).Value
                row("id_art") = dtOrdine.Item("id_art", xCont).Value
                row("id_rep") = dtOrdine.Item("id_rep", xCont).Value
                row("id_for") = dtOrdine.Item("id_for", xCont).Value
                row("articolo") = dtOrdine.Item("Articolo", xCont).Value
                row("quantita") = dtOrdine.Item("Quantita", xCont).Value
                row("quantitaScarico") = dtOrdine.Item("QntRichiesta", xCont).Value
                row("prezzo") = dtOrdine.Item("Prezzo", xCont).Value
                row("importo") = dtOrdine.Item("Importo", xCont).Value
                row("MenuGiorno") = dtOrdine.Item("MenuGiorno", xCont).Value
                row("turno") = dtOrdine.Item("Turno", xCont).Value
                row("variante") = dtOrdine.Item("Variante", xCont).Value
                row("note") = dtOrdine.Item("Note", xCont).Value
                If dtOrdine.Item("HasVariante", xCont).Value Is Nothing Then
                    row("HasVariante") = False
                Else
                    row("HasVariante") = dtOrdine.Item("HasVariante", xCont).Value
                End If
                row("posto") = dtOrdine.Item("Posto", xCont).Value
            End If
        Next

        Return dtOrder
    End Function
    ''' <summary>
    ''' Builds a typed table with one row per category key. The dictionary maps each key to the
    ''' output row already created for it, so later rows with the same key update that row in place.
    ''' Keys use the default string comparer, so they are case-sensitive.
    ''' </summary>
    Private Function RaggruppaArticoliPerCategoria(ByVal dtOrdine As DataTable) As DataTable
        Dim itemCategoria As String = String.Empty
        Dim dtOrder As New DataTable
        dtOrder.Columns.Add("id_art", GetType(String))
        dtOrder.Columns.Add("RepartoFiscale", GetType(String))
        dtOrder.Columns.Add("articolo", GetType(String))
        dtOrder.Columns.Add("quantita", GetType(Decimal))
        dtOrder.Columns.Add("prezzo", GetType(Decimal))
        dtOrder.Columns.Add("importo", GetType(Decimal))
        Dim dictCategoriaRigaStampa As System.Collections.Generic.Dictionary(Of String, DataRow) = New System.Collections.Generic.Dictionary(Of String, DataRow)

        For Each ItemRow As DataRow In dtOrdine.Rows

            ' id_art is read as text and converted to Integer, so a blank or non-numeric id raises
            ' a conversion error.
            Dim idArticolo As Integer = ItemRow("id_art").ToString()

            ' Only positive ids look up a subcategory. itemCategoria is not reset between rows, so
            ' a row with id zero or below and a non-negative price reuses the previous row's key
            ' and is summed into that group. If it is the first row, it goes into a group keyed by
            ' the empty string.
            If (idArticolo > 0) Then

                'Cerco la sottocategoria
                itemCategoria = mdlGenerale.getSottoCategoriaArticoli(idArticolo)

                ' An article without a subcategory is grouped by its own name, so rows with the
                ' same name still merge.
                If (itemCategoria = String.Empty) Then
                    itemCategoria = ItemRow("articolo").ToString()
                End If
            End If


            ' A negative price overrides any subcategory and groups the row by its own name, which
            ' keeps it apart from the category totals.
            If (ItemRow("prezzo") < 0) Then
                itemCategoria = ItemRow("articolo").ToString()
            End If

            Dim quantita As Decimal = Convert.ToDecimal(ItemRow("quantita"))
            Dim prezzoUnitario As Decimal = Convert.ToDecimal(ItemRow("prezzo"))
            Dim prezzoTotale As Decimal = Convert.ToDecimal(ItemRow("importo"))

            'Caso Coperto posto
            If (dictCategoriaRigaStampa.ContainsKey(itemCategoria)) Then
                ' Once a group has two or more rows it becomes a single unit: quantita is set to
                ' 1, importo accumulates and prezzo copies importo. For example, rows with importo
                ' 4.00 and 6.00 in one group end as quantita 1, prezzo 10.00, importo 10.00.
                dictCategoriaRigaStampa.Item(itemCategoria)("quantita") = 1
                dictCategoriaRigaStampa.Item(itemCategoria)("importo") = Convert.ToDecimal(dictCategoriaRigaStampa.Item(itemCategoria)("importo")) + prezzoTotale
                dictCategoriaRigaStampa.Item(itemCategoria)("prezzo") = Convert.ToDecimal(dictCategoriaRigaStampa.Item(itemCategoria)("importo"))
            Else
                Dim AppoDataRow As DataRow = dtOrder.NewRow
                ' The new row keeps the first source row's id, quantita and prezzo. RepartoFiscale
                ' is set to 1 for every group, whatever the source holds.
                AppoDataRow.Item("id_art") = idArticolo
                AppoDataRow.Item("RepartoFiscale") = 1
                AppoDataRow.Item("articolo") = itemCategoria
                AppoDataRow.Item("quantita") = quantita
                AppoDataRow.Item("prezzo") = prezzoUnitario
                AppoDataRow.Item("importo") = prezzoTotale
                dtOrder.Rows.Add(AppoDataRow)
                dictCategoriaRigaStampa.Add(itemCategoria, AppoDataRow)
            End If

        Next

        Return dtOrder
    End Function

End Class
