' Handles the article side of the cash-register form: it adds articles to the order grid
' dgArticoliOrdinati, draws the article and category button grids, runs the article-button context
' menu, and opens the latest receipt. A scanned code goes to CompilaArticolo, which tries
' Articoli.barcode first, then the Articoli_Barcode table, and finally CompilaArticoloEdicola,
' which tries a scratch-card win and then a four-character prefix lookup. The form state these
' paths share is the multiplier m_PER, the keypad text in txtDisplay, the price list chosen on
' btnListino, and m_current_turno and m_current_posto, which are stamped onto each added row;
' CalcolaTotale runs after each grid row is added. The menu handlers take the article id from the
' first field of the selected button's pipe-separated Tag, the same string dgArticoli_CellPainting
' splits to draw the button.
Imports System.Data.SqlClient

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the id_sys of the article added to the order, -1 when the code was a scratch-card
    ''' win, or 0 when nothing matched. nPrezzo, when positive, replaces every price list; nPeso,
    ''' when positive, replaces the quantity.
    ''' </summary>
    Private Function CompilaArticolo(sBarcode As String, Optional bolMessage As Boolean = True, Optional nPrezzo As Decimal = 0, Optional nPeso As Decimal = 0) As Long

        Dim rsArticoli As New DataTable, nPrezzoBarcode As Object = String.Empty
        Dim id_rep As Long = 0

        ' Execution carries on past any runtime error; the read of Quantita_Barcode below relies
        ' on this when its column is absent.
        On Error Resume Next

        ' An empty code returns the Function default of 0 without touching the grid.
        If sBarcode = String.Empty Then Exit Function

        ' Single quotes are doubled so the code can sit inside the SQL string literals below; the
        ' fallback call further down undoes this because CompilaArticoloEdicola escapes the code
        ' itself.
        sBarcode = Replace(sBarcode, "'", "''")

        Dim strSQL As String = "SELECT Articoli.id_sys, Articoli.articolo, Articoli.Um, Articoli.Listino1, Articoli.Listino2, Articoli.Listino3, Articoli.Listino4, Articoli.Listino5, " _
                                & " Articoli.richiedi_quantita, Categorie.id_rep, Articoli. StampanteReparto, Articoli.reparto_fiscale, Articoli.MenuGiorno" _
                                & " FROM Articoli, Categorie" _
                                & " WHERE Articoli.id_sca=Categorie.id_sys AND Articoli.barcode='" & sBarcode & "'"
        rsArticoli = getDataTable(strSQL, "Table", Nothing, True)

        ' Only the second query returns the Quantita_Barcode column, which holds the pack quantity
        ' linked to an alternative barcode.
        If rsArticoli.Rows.Count = 0 Then
            'Cerco con il barcodeExt
            strSQL = "SELECT Articoli.Id_sys, Articoli.Articolo, Articoli.Um, Articoli.Listino1, Articoli.Listino2, Articoli.Listino3, Articoli.Listino4, Articoli.Listino5, " _
                    & " Articoli.Richiedi_Quantita, Categorie.id_rep, Articoli.StampanteReparto, Articoli.Reparto_Fiscale, " _
                    & " Articoli.MenuGiorno, Articoli_Barcode.Quantita AS Quantita_Barcode" _
                    & " FROM Articoli " _
                    & " INNER JOIN Categorie ON Articoli.Id_sca = Categorie.Id_sys " _
                    & " LEFT OUTER JOIN Articoli_Barcode ON Articoli.Id_sys = Articoli_Barcode.id_art" _
                    & " WHERE ( Articoli_Barcode.Barcode = '" & sBarcode & "')"

            rsArticoli = getDataTable(strSQL, "Table", Nothing, True)
        End If

        If rsArticoli.Rows.Count > 0 Then
            Dim nQta_Barcode As Decimal = 0

            CompilaArticolo = rsArticoli.Rows(0).Item("id_sys").ToString
            id_rep = Val(rsArticoli.Rows(0).Item("id_rep").ToString)
            ' A positive StampanteReparto on the article overrides the department taken from its
            ' category.
            If Val(rsArticoli.Rows(0).Item("StampanteReparto").ToString) > 0 Then id_rep = Val(rsArticoli.Rows(0).Item("StampanteReparto").ToString)

            ' Writing the forced price into all five list columns means the later price-list
            ' choice cannot bring back a stored price.
            If nPrezzo > 0 Then
                rsArticoli.Rows(0).Item("listino1") = FormatNumber(nPrezzo, 2)
                rsArticoli.Rows(0).Item("listino2") = FormatNumber(nPrezzo, 2)
                rsArticoli.Rows(0).Item("listino3") = FormatNumber(nPrezzo, 2)
                rsArticoli.Rows(0).Item("listino4") = FormatNumber(nPrezzo, 2)
                rsArticoli.Rows(0).Item("listino5") = FormatNumber(nPrezzo, 2)
            End If


            ' m_PER is the quantity multiplier. Val reads only a period as the decimal separator,
            ' so the reset text "0,00" gives 0 and the multiplier stays as it is.
            If m_PER = 0 Then m_PER = 1
            If Val(txtDisplay.Text) > 0 Then m_PER = Val(txtDisplay.Text)

            ' If the row came from the first query, this read raises an error that is skipped, so
            ' nQta_Barcode stays 0. A null quantity does the same. A pack quantity of 1 or less is
            ' also replaced by the multiplier.
            nQta_Barcode = rsArticoli.Rows(0).Item("Quantita_Barcode")
            If nQta_Barcode <= 1 Then nQta_Barcode = m_PER

            If nPeso > 0 Then
                nQta_Barcode = nPeso
            End If

            ' Convert.ToInt32 rounds to the nearest integer, with halves going to the even
            ' neighbour. The test below is true only for a nonzero whole quantity. For example, 3
            ' gives 3/3 = 1, a piece line with quantity 3. A weight of 0.75 rounds to 1, and
            ' 0.75/1 is not 1, so it takes the weighed branch. A quantity of 0 is turned into a
            ' divisor of 1, and 0/1 is not 1, so it also takes the weighed branch.
            Dim nPeso_Valore As Integer = Convert.ToInt32(nQta_Barcode)
            If nPeso_Valore = 0 Then nPeso_Valore = 1

            If nQta_Barcode / nPeso_Valore = 1 Then

                ' The price defaults to list 1 and is replaced only when btnListino reads 1 to 5.
                Dim nPrezzo_UM As Decimal = rsArticoli.Rows(0).Item("listino1").ToString
                nQta_Barcode = Convert.ToInt32(nQta_Barcode)

                If Val(btnListino.Text) = 1 Then nPrezzo_UM = rsArticoli.Rows(0).Item("listino1").ToString
                If Val(btnListino.Text) = 2 Then nPrezzo_UM = rsArticoli.Rows(0).Item("listino2").ToString
                If Val(btnListino.Text) = 3 Then nPrezzo_UM = rsArticoli.Rows(0).Item("listino3").ToString
                If Val(btnListino.Text) = 4 Then nPrezzo_UM = rsArticoli.Rows(0).Item("listino4").ToString
                If Val(btnListino.Text) = 5 Then nPrezzo_UM = rsArticoli.Rows(0).Item("listino5").ToString

                ' Grid columns are filled by position: row marker, article id, quantity,
                ' description, unit price, line total, then flags, department, fiscal department,
                ' daily-menu value, shift, time, image and seat. Changing the column order of
                ' dgArticoliOrdinati means changing every Rows.Add in this file.
                dgArticoliOrdinati.Rows.Add(
                        "0",
                        rsArticoli.Rows(0).Item("id_sys").ToString,
                        nQta_Barcode,
                        rsArticoli.Rows(0).Item("articolo").ToString.ToUpper,
                        FormatNumber(nPrezzo_UM, 2),
                        FormatNumber(nQta_Barcode * nPrezzo_UM, 2),
                        False, "", "0",
                        id_rep,
                        rsArticoli.Rows(0).Item("reparto_fiscale").ToString,
                        rsArticoli.Rows(0).Item("MenuGiorno").ToString,
                        m_current_turno, Now(), "", False, bmpImageNull, "", m_current_posto)
            Else
                ' Weighed line. The quantity is 1, the weight and unit are written into the
                ' description, and the weight also goes into the ninth column. The price is weight
                ' times listino1, whatever btnListino says. For example, 0.750 at 12.00 gives a
                ' line priced 9.00.
                dgArticoliOrdinati.Rows.Add(
                        "0",
                        rsArticoli.Rows(0).Item("id_sys").ToString,
                        "1",
                        rsArticoli.Rows(0).Item("articolo").ToString.ToUpper & " " & FormatNumber(nQta_Barcode, 3) & " " & rsArticoli.Rows(0).Item("um").ToString.ToUpper,
                        FormatNumber(Convert.ToDouble(nQta_Barcode) * rsArticoli.Rows(0).Item("listino1").ToString, 2),
                        FormatNumber(Convert.ToDouble(nQta_Barcode) * rsArticoli.Rows(0).Item("listino1").ToString, 2),
                        False, "", nQta_Barcode,
                        id_rep,
                        rsArticoli.Rows(0).Item("reparto_fiscale").ToString,
                        rsArticoli.Rows(0).Item("MenuGiorno").ToString,
                        m_current_turno, Now(), "", False, bmpImageNull, "", m_current_posto)
            End If

            ' Once the line is added, the total is recomputed and the multiplier and keypad
            ' display are reset so the next scan starts from one. Then the grid scrolls to the new
            ' last row and selects it.
            CalcolaTotale()

            m_PER = 1
            txtDisplay.Text = "0,00"

            dgArticoliOrdinati.FirstDisplayedScrollingRowIndex = dgArticoliOrdinati.RowCount - 1
            dgArticoliOrdinati.Rows(dgArticoliOrdinati.RowCount - 1).Selected = True

        Else

            ' Cerco nella tabella dei barcode
            CompilaArticolo = CompilaArticoloEdicola(Replace(sBarcode, "''", "'"))

            ' The warning is shown only for a real miss (0). The scratch-card result of -1 passes
            ' silently, and so does any call made with bolMessage False.
            If CompilaArticolo = 0 And bolMessage = True Then
                nPrezzoBarcode = "Attenzione, controllare il seguente barcode " & sBarcode
                ' The Italian default text and a key are passed to getLanguage before MsgBoxExt
                ' shows the message in dark red.
                getLanguage("key_message_controlla_barcode", nPrezzoBarcode, nPrezzoBarcode, False)
                MsgBoxExt(nPrezzoBarcode, False, False, False, Color.FromArgb(192, 0, 0), "")
            End If

        End If

        rsArticoli.Dispose()

    End Function

    ''' <summary>
    ''' Adds an article to the order by its id_sys, using m_PER as the quantity (at least 1) and
    ''' list 1 as the price. It leaves m_PER as it is, then clears the barcode box.
    ''' </summary>
    Public Sub CompilaArticoloID(id_art As Long)
        Dim rsArticoli As New DataTable
        Dim id_rep As Long = 0

        rsArticoli = getDataTable("SELECT Articoli.id_sys, Articoli.articolo, Articoli.listino1, " _
                                  & " Articoli.listino2, Articoli.listino3, Articoli.richiedi_quantita, " _
                                  & " Articoli.reparto_fiscale, Articoli.StampanteReparto, Categorie.id_rep" _
                                  & " FROM Articoli, Categorie WHERE Articoli.id_sca=Categorie.id_sys" _
                                  & " AND Articoli.id_sys='" & id_art & "'", "Table", Nothing, True)

        If rsArticoli.Rows.Count > 0 Then

            id_rep = Val(rsArticoli.Rows(0).Item("id_rep").ToString)
            ' The department rule is the same as in CompilaArticolo: a positive StampanteReparto
            ' overrides the category's id_rep.
            If Val(rsArticoli.Rows(0).Item("StampanteReparto").ToString) > 0 Then id_rep = Val(rsArticoli.Rows(0).Item("StampanteReparto").ToString)

            If m_PER < 1 Then m_PER = 1

            ' Only the first thirteen grid columns are given here; the quantity is the multiplier
            ' and the total is the multiplier times listino1.
            dgArticoliOrdinati.Rows.Add(
                        "0",
                        rsArticoli.Rows(0).Item("id_sys").ToString,
                        m_PER,
                        rsArticoli.Rows(0).Item("articolo").ToString.ToUpper,
                        FormatNumber(rsArticoli.Rows(0).Item("listino1").ToString, 2),
                        FormatNumber(m_PER * rsArticoli.Rows(0).Item("listino1").ToString, 2),
                        False, "", "0",
                        id_rep,
                        rsArticoli.Rows(0).Item("reparto_fiscale").ToString,
                        False, m_current_turno)

            ' Putting the current cell on column 2 of the new row places the quantity cell under
            ' focus for editing. The selection highlight is then cleared and a system sound
            ' confirms the addition.
            dgArticoliOrdinati.CurrentCell = dgArticoliOrdinati(2, dgArticoliOrdinati.RowCount - 1)
            dgArticoliOrdinati.ClearSelection()

            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)

            CalcolaTotale()

        End If

        rsArticoli.Dispose()

        txtBarcode.Clear()

    End Sub

    ''' <summary>
    ''' Fallback for codes not found as article barcodes. Returns -1 after a scratch-card payout and
    ''' the found id_sys after a prefix match. It returns 0 when nothing matched or the code was
    ''' empty, since that case reaches the end of the Function without a Return.
    ''' </summary>
    Private Function CompilaArticoloEdicola(sBarcode As String) As Long
        Dim rsArticoli As New DataTable
        Dim id_sys As Long = 0
        Dim oIngresso As String = String.Empty

        If sBarcode <> String.Empty Then
            oIngresso = sBarcode

            ' A positive winning value means the code is handled as a scratch-card payout and not
            ' as a sale.
            Dim mGrattaValore As Decimal = getVincitaGrattaVinci(sBarcode)
            If mGrattaValore > 0 Then

                ' Acquisizione del prezzo di vincita del gratta e vinci
                frmCassaPrelievi.mGrattaVinciCodice = sBarcode
                ' The code and the winning value are set on frmCassaPrelievi before it is shown
                ' modally; it is then disposed once it closes.
                frmCassaPrelievi.mGrattaVinciPrezzo = mGrattaValore
                frmCassaPrelievi.ShowDialog()
                frmCassaPrelievi.Dispose()

                Return -1

            Else

                ' Prendo i primi 4 caratteri come barcode
                sBarcode = Replace(Mid(sBarcode, 1, 4), "'", "''")

                rsArticoli = getDataTable("SELECT Articoli.id_sys, Articoli.articolo, Articoli.listino1, " _
                                        & " Articoli.listino2, Articoli.listino3, Articoli.richiedi_quantita, " _
                                        & " Categorie.id_rep, Articoli.reparto_fiscale FROM Articoli, Categorie WHERE Articoli.id_sca=Categorie.id_sys" _
                                        & " AND Articoli.barcode='" & sBarcode & "'", "Table", Nothing, True)

                If rsArticoli.Rows.Count > 0 Then
                    id_sys = rsArticoli.Rows(0).Item("id_sys").ToString


                    ' Unlike CompilaArticolo, prices go in as the raw listino1 text with quantity
                    ' 1, and the department is always the category's id_rep with no
                    ' StampanteReparto override.
                    dgArticoliOrdinati.Rows.Add(
                            "0",
                            rsArticoli.Rows(0).Item("id_sys").ToString,
                            "1",
                            rsArticoli.Rows(0).Item("articolo").ToString.ToUpper,
                            rsArticoli.Rows(0).Item("listino1").ToString,
                            rsArticoli.Rows(0).Item("listino1").ToString,
                            False, oIngresso, "0",
                            rsArticoli.Rows(0).Item("id_rep").ToString,
                            rsArticoli.Rows(0).Item("reparto_fiscale").ToString,
                            0, m_current_turno, Now(), "", False, bmpImageNull, "", m_current_posto)

                    dgArticoliOrdinati.CurrentCell = dgArticoliOrdinati(2, dgArticoliOrdinati.RowCount - 1)
                    dgArticoliOrdinati.ClearSelection()

                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)

                    CalcolaTotale()

                End If

            End If

            rsArticoli.Dispose()

            txtBarcode.Clear()

            Return id_sys

        End If

    End Function


    ''' <summary>
    ''' Having any handler stops the grid from showing its default data-error dialog; the handler
    ''' does nothing else.
    ''' </summary>
    Private Sub dgArticoli_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgArticoli.DataError

        e.Cancel = False

    End Sub

    ''' <summary>
    ''' Owner-draws each article button from its Tag, a pipe-separated string. Field 0 is the
    ''' article id, 1 the name, 2 the price, 9 and 10 a second caption and its number, 11 a type
    ''' that can contain SPECIAL, 12 an availability figure, and 13 a flag. A cell whose ErrorText
    ''' is "image" is treated as a picture button.
    ''' </summary>
    Private Sub dgArticoli_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgArticoli.CellPainting
        Dim sfCentrato As StringFormat = New StringFormat()
        Dim foreBrush As SolidBrush = New SolidBrush(e.CellStyle.ForeColor)

        Dim sT() As String = Split(dgArticoli(e.ColumnIndex, e.RowIndex).Tag, "|")
        Dim sValue As String = ""
        Dim sPrezzo As String = ""
        Dim bolImage As Boolean = False


        ' The default cell, including any picture, is painted first so the texts and icons below
        ' are drawn on top of it.
        e.Paint(e.CellBounds, DataGridViewPaintParts.All)

        ' A Tag with at least two fields is expected to have all fourteen, since fields 9 to 13
        ' are read without a length check.
        If sT.Length > 1 Then
            If e.ErrorText.ToString = "image" Then bolImage = True

            sValue = sT(1).ToString
            sPrezzo = FormatCurrency(sT(2).ToString, 2)

            If My.Settings.CassaFoto = 1 Then
                sValue = sValue.ToUpper
            End If

            ' Gestione della visualizzazione del prezzo dell'articolo =========================
            sfCentrato.Alignment = StringAlignment.Center
            sfCentrato.LineAlignment = StringAlignment.Center
            ' The price line is appended only when m_cassa_viewprezzi is not 0, and only for a
            ' positive price or a negative id. In the other case, with prices on, the price is
            ' replaced by "...". Picture buttons push their text to the bottom edge.
            If CDec(sPrezzo) > 0 Or Val(sT(0).ToString) < 0 Then
                If bolImage = False Then
                    If m_cassa_viewprezzi = 0 Then
                        sValue = sValue
                    Else
                        sValue = sValue & vbCrLf & sPrezzo
                    End If
                Else

                    sfCentrato.Alignment = StringAlignment.Center
                    sfCentrato.LineAlignment = StringAlignment.Far
                    If m_cassa_viewprezzi = 0 Then
                        sValue = sValue
                    Else
                        sValue = sValue & vbCrLf & sPrezzo
                    End If
                End If
            Else
                If m_cassa_viewprezzi = 1 Then
                    If bolImage = False Then
                        sValue = sValue & vbCrLf & vbCrLf & "..."
                    Else

                        sfCentrato.Alignment = StringAlignment.Center
                        sfCentrato.LineAlignment = StringAlignment.Far
                        sValue = sValue & vbCrLf & "..."
                    End If
                Else
                    If bolImage = True Then
                        sfCentrato.Alignment = StringAlignment.Center
                        sfCentrato.LineAlignment = StringAlignment.Far
                    End If
                End If
            End If
            ' =================================================================================


            If bolImage = True Then
                ' On picture buttons the caption sits in a translucent band along the bottom. The
                ' band is a third of the cell when prices are shown and a smaller share when they
                ' are not. For a 120-pixel cell that is 33 pixels (120/3.6) or 25 pixels
                ' (120/4.8).
                Dim mia_altezza As Integer = e.CellBounds.Height / 3.6

                If m_cassa_viewprezzi = 0 Then
                    mia_altezza = e.CellBounds.Height / 4.8
                    ' Modifica 2/12/2012 with Prezzo
                    sfCentrato.Alignment = StringAlignment.Center
                    sfCentrato.LineAlignment = StringAlignment.Center
                End If

                Dim backBrush As SolidBrush = _
                    New SolidBrush _
                    (Color.FromArgb(220, 213, 224, 246))
                ' The band sits 1 pixel inside the left, right and bottom edges of the cell.
                Dim backRect As New Rectangle( _
                    e.CellBounds.Left + 1, _
                    e.CellBounds.Top + e.CellBounds.Height - mia_altezza - 1, _
                    e.CellBounds.Width - 2, _
                    mia_altezza)

                e.Graphics.FillRectangle(backBrush, backRect)
                backBrush.Dispose()

                e.Graphics.DrawString(sValue.ToUpper, m_Font_Articolo, Brushes.Black, backRect, sfCentrato)

            Else

                e.Graphics.DrawString(sValue, m_Font_Articolo, foreBrush, e.CellBounds, sfCentrato)
            End If

            ' The second caption is drawn at the bottom of plain buttons and at the top of picture
            ' buttons, so it does not cover the bottom band. Its number is added only when it is
            ' positive.
            If sT(9).ToString <> String.Empty Then

                sfCentrato.Alignment = StringAlignment.Center
                sfCentrato.LineAlignment = StringAlignment.Far
                If bolImage = True Then sfCentrato.LineAlignment = StringAlignment.Near

                If Val(sT(10).ToString) > 0 Then
                    e.Graphics.DrawString(sT(9).ToString.ToUpper & " " & sT(10).ToString, m_Font_Vino, foreBrush, e.CellBounds, sfCentrato)
                Else
                    e.Graphics.DrawString(sT(9).ToString.ToUpper, m_Font_Vino, foreBrush, e.CellBounds, sfCentrato)
                End If

            End If

            If m_cassa_disponibilita > 0 Then
                ' And binds tighter than Or. Mode 1 therefore shows the figure only when it is
                ' positive, and mode 2 always shows it, in a 40 by 20 box at the top right.
                If m_cassa_disponibilita = 1 And Val(sT(12).ToString) > 0 Or m_cassa_disponibilita = 2 Then   ' 1= disponibilita personale da visualizzare
                    ' disponibilita' personale

                    sfCentrato.Alignment = StringAlignment.Far
                    sfCentrato.LineAlignment = StringAlignment.Near

                    Dim backRect As New Rectangle(e.CellBounds.Right - 45, e.CellBounds.Top + 5, 40, 20)

                    e.Graphics.DrawString(sT(12).ToString, m_Font_Disponibilita, foreBrush, backRect, sfCentrato)

                End If
            End If

            ' A star marks SPECIAL articles; when field 13 is "False" or "0", a bullet icon is
            ' drawn in the same top-left spot.
            If sT(11).ToString.ToUpper.Contains("SPECIAL") Then
                Dim backRect As New Rectangle(e.CellBounds.Left + 2, e.CellBounds.Top + 2, 16, 16)
                e.Graphics.DrawImage(My.Resources.icon_star, backRect)
            End If


            If sT(13) = "False" Or sT(13) = "0" Then
                Dim backRect As New Rectangle(e.CellBounds.Left + 2, e.CellBounds.Top + 2, 16, 16)
                e.Graphics.DrawImage(My.Resources.mnu_bullet, backRect)
            End If


        End If

        ' Template 1 gives every button a thick, light border.
        If m_Template = 1 Then

            Dim p As New Pen(Color.FromArgb(235, 240, 245), 8)
            e.Graphics.DrawRectangle(p, e.CellBounds)
            p.Dispose()

        End If

        foreBrush.Dispose()
        sfCentrato.Dispose()

        ' Marking the event handled stops the grid from painting over the custom drawing.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Category buttons are custom drawn only under template 1; otherwise the grid paints them
    ''' itself.
    ''' </summary>
    Private Sub dgCategorie_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgCategorie.CellPainting

        If m_Template = 1 Then

            e.Paint(e.CellBounds, DataGridViewPaintParts.All)

            Dim p As New Pen(Color.FromArgb(235, 240, 245), 8)
            e.Graphics.DrawRectangle(p, e.CellBounds)
            p.Dispose()

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Returns False when the dialog closes with no file name, for example when it is cancelled.
    ''' Otherwise the article's photo row is deleted, a new row is inserted with only id_art, and
    ''' sqlSetImage is then called with the file path for img_foto.
    ''' </summary>
    Private Function ImpostaImmagineArticolo(id_art As Long) As Boolean
        Dim strImageFile As String = String.Empty
        Dim myDB As New clsSqlDB()

        Dim dialog As OpenFileDialog = New OpenFileDialog()

        dialog.ShowDialog()

        strImageFile = dialog.FileName

        If strImageFile <> String.Empty Then

            ' Cancello la vecchia immagine
            ExecuteQuery("DELETE FROM Articoli_Foto WHERE id_art ='" & id_art & "'", True, Nothing)

            myDB.sqlConnection = connDB
            myDB.sqlTable = "Articoli_Foto"

            myDB.sqlSetField("id_art", CStr(id_art), clsSqlDB.sqlTipoDati.Numerico)
            myDB.sqlInsert(False)

            myDB.sqlSetImage("img_foto", strImageFile)

            myDB = Nothing

            Return True

        End If
        Return False
    End Function

    ''' <summary>
    ''' Removes the photo and resets both custom cell colours to 0; it always returns True.
    ''' </summary>
    Private Function AnnullaImmagineArticolo(id_art As Long) As Boolean

        ' Cancello la vecchia immagine
        ExecuteQuery("DELETE FROM Articoli_Foto WHERE id_art ='" & id_art & "'", True, Nothing)

        ' Cancellazione del backcolor
        ExecuteQuery("UPDATE Articoli SET CellBackColor=0, CellForeColor=0 WHERE id_sys ='" & id_art & "'", True, Nothing)


        Return True
    End Function

    Private Sub mnuImpostaImmagine_Click(sender As Object, e As EventArgs) Handles mnuImpostaImmagine.Click
        Dim myIdArt As Long = 0

        ' If no cell is selected or the Tag cannot be split, the error is skipped, myIdArt stays
        ' 0, and the handler exits.
        On Error Resume Next
        myIdArt = Split(dgArticoli.SelectedCells(0).Tag, "|")(0)

        If myIdArt = 0 Then Exit Sub


        Cursor = Cursors.WaitCursor
        If ImpostaImmagineArticolo(myIdArt) = True Then
            ' The cached photo table m_RegFotoArticoli is reloaded before the current page is
            ' redrawn, so the new picture appears. Focus then returns to the barcode box for the
            ' next scan.
            m_RegFotoArticoli = getDataTable("SELECT id_art, img_foto FROM Articoli_Foto", "Table", Nothing, True)

            CompilaArticoli(m_PageCurrent)
        End If
        Cursor = Cursors.Default

        txtBarcode.Focus()

    End Sub

    Private Sub mnuAnnullaImmagine_Click(sender As Object, e As EventArgs) Handles mnuAnnullaImmagine.Click
        Dim myIdArt As Long = 0
        Dim myRow As Integer = 0
        Dim myCol As Integer = 0
        Dim oMessaggio As Object = String.Empty

        On Error Resume Next
        myIdArt = Split(dgArticoli.SelectedCells(0).Tag, "|")(0)
        ' The cell position is remembered so its style can be reset to white and black after the
        ' page has been rebuilt.
        myRow = dgArticoli.SelectedCells(0).RowIndex
        myCol = dgArticoli.SelectedCells(0).ColumnIndex

        If myIdArt = 0 Then Exit Sub

        oMessaggio = "Attenzione, annullare la grafica dell'Articolo selezionato?"
        ' Nothing changes unless the confirmation returns OK.
        If MsgBoxExt(oMessaggio, False, False, False, Nothing, "") <> Windows.Forms.DialogResult.OK Then
            txtBarcode.Focus()
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        If AnnullaImmagineArticolo(myIdArt) = True Then
            m_RegFotoArticoli = getDataTable("SELECT id_art, img_foto FROM Articoli_Foto", "Table", Nothing, True)
            CompilaArticoli(m_PageCurrent)
            dgArticoli.Rows(myRow).Cells(myCol).Style.BackColor = Color.White
            dgArticoli.Rows(myRow).Cells(myCol).Style.ForeColor = Color.Black
        End If
        Cursor = Cursors.Default

        txtBarcode.Focus()

    End Sub

    Private Sub mnuGestioneArticolo_Click(sender As Object, e As EventArgs) Handles mnuGestioneArticolo.Click
        Dim myIdArt As Long = 0

        On Error Resume Next
        myIdArt = Split(dgArticoli.SelectedCells(0).Tag, "|")(0)

        If myIdArt = 0 Then Exit Sub

        ' Richiedo i permessi amministrativi per entrare in gestione articoli
        If getAutorizzazioneUtente(m_Key_Frm_Prodotti, True, True) = False Then Exit Sub


        ' The article form takes the id through its txtID box. After it closes, the page and its
        ' articles are rebuilt so any changes to the article appear on its button.
        frmArticoli.txtID.Text = myIdArt
        frmArticoli.ShowDialog()
        frmArticoli.Dispose()

        ' Ricarico gli articoli della pagina corrente
        CompilaPage(m_id_cat, m_id_sca, "", "", True)
        CompilaArticoli(m_PageCurrent)

        txtBarcode.Focus()
    End Sub


    ''' <summary>
    ''' Opens the receipt form for the Documenti row with the highest id_sys, run on connDB, which
    ''' ExecuteReader needs to be open.
    ''' </summary>
    Private Sub VisualizzaScontrino()
        Dim rsScontrini As New SqlCommand
        Dim rsData As SqlDataReader
        Dim lastId As Integer = 0

        rsScontrini.Connection = connDB
        rsScontrini.CommandText = "SELECT max(Documenti.id_sys) as MaxId FROM Documenti"
        rsData = rsScontrini.ExecuteReader

        If rsData.Read = True Then
            ' MAX returns null on an empty table, so lastId stays 0 and no form is shown.
            If Not IsDBNull(rsData.Item("MaxId")) Then lastId = rsData.Item("MaxId").ToString
        End If
        rsData.Close()

        rsScontrini.Dispose()

        If lastId = 0 Then Exit Sub

        Dim frmStampaScontrino As New frmScontrino() With {
            .m_Id_DOC = lastId
        }
        frmStampaScontrino.ShowDialog()
        frmStampaScontrino.Dispose()

    End Sub
End Class
