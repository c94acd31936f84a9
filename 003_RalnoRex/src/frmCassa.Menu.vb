''' <summary>
''' Daily menus and all-you-can-eat in the till: a menu is its head row (MenuGiorno 1) followed by
''' the courses chosen (MenuGiorno 101, at price zero, or at their own price with bolPrezzi).
''' </summary>
Partial Public Class frmCassa

    ''' <summary>
    ''' Adds a menu at nPosizione (0 at the end): the head at nPrezzo (its list price when 0) for
    ''' nQuantita, the chosen rows (id_art, Articolo, Quantita, Prezzo) under it. nTipo 100 keeps
    ''' the courses' prices (check menu).
    ''' </summary>
    Private Sub AddMenuGiorno(nIdArt As Long, nQuantita As Decimal, dtArticoli As DataTable, nPosizione As Integer, nPrezzo As Decimal, nTurno As Integer, nTipo As Integer, bolCalcola As Boolean)
        If nQuantita <= 0 Then nQuantita = 1
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo, Listino1, StampanteReparto, reparto_fiscale FROM Articoli WHERE id_sys=@p0", nIdArt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 Then Exit Sub
        If nPrezzo = 0 And nTipo <> 100 Then nPrezzo = CDec(Val(dt.Rows(0)("Listino1").ToString.Replace(",", ".")))
        Dim sTurno As String = If(nTurno > 0, nTurno & "T", m_current_turno)
        Dim nRow As Integer = If(nPosizione > 0 And nPosizione <= dgArticoliOrdinati.RowCount, nPosizione, dgArticoliOrdinati.RowCount)
        If nPosizione > 0 Then
            While nRow < dgArticoliOrdinati.RowCount AndAlso Val(dgArticoliOrdinati.Item("MenuGiorno", nRow).Value) = 101
                dgArticoliOrdinati.Rows.RemoveAt(nRow)
            End While
        Else
            dgArticoliOrdinati.Rows.Insert(nRow, "0", nIdArt, nQuantita, dt.Rows(0)("Articolo").ToString.ToUpper, FormatNumber(nPrezzo, 2), FormatNumber(nQuantita * nPrezzo, 2), False, "", "0",
                                           dt.Rows(0)("StampanteReparto").ToString, dt.Rows(0)("reparto_fiscale").ToString, 1, sTurno, Now, "", True, bmpImageNull, "", m_current_posto)
            dgArticoliOrdinati.Rows(nRow).DefaultCellStyle.BackColor = Color.Yellow
            nRow += 1
        End If
        For Each r As DataRow In dtArticoli.Rows
            Dim nPrezzoRiga As Decimal = If(nTipo = 100, CDec(Val(r("Prezzo").ToString.Replace(",", "."))), 0)
            Dim nQta As Decimal = Val(r("Quantita").ToString) * nQuantita
            dgArticoliOrdinati.Rows.Insert(nRow, "0", r("id_art").ToString, nQta, "  " & r("Articolo").ToString.ToUpper, FormatNumber(nPrezzoRiga, 2), FormatNumber(nQta * nPrezzoRiga, 2), True, "", "0",
                                           r("id_rep").ToString, dt.Rows(0)("reparto_fiscale").ToString, 101, sTurno, Now, "", False, bmpImageNull, "", m_current_posto)
            nRow += 1
        Next
        If bolCalcola Then CalcolaTotale()
    End Sub

    ''' <summary>
    ''' A product composed with its dressings: the dressings chosen keep their price.
    ''' </summary>
    Private Sub AddMenuGiornoV2(nIdArt As Long, nQuantita As Decimal, dtArticoli As DataTable, nPosizione As Integer, nPrezzo As Decimal, nTurno As Integer, nTipo As Integer, bolCalcola As Boolean)
        AddMenuGiorno(nIdArt, nQuantita, dtArticoli, nPosizione, nPrezzo, nTurno, 100, bolCalcola)
    End Sub

    ''' <summary>
    ''' Type 7: the article goes in at price zero (its course of a menu already paid).
    ''' </summary>
    Private Sub AddMenuGiornoAzzeraItem(nIdArt As Long)
        Dim dt As New DataTable("Table")
        Try
            dt = getDataTableParametri("SELECT Articolo FROM Articoli WHERE id_sys=@p0", nIdArt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count > 0 Then AggiungiRiga(nIdArt, dt.Rows(0)("Articolo").ToString, m_PER, 0)
        m_PER = 1
    End Sub

    ''' <summary>
    ''' A menu at its fixed price with every course (bolTutti) or asking which (frmMenuGiornoNew).
    ''' </summary>
    Private Sub CompilaMenuPrezzoNormale(nIdArt As Long, bolTutti As Boolean, bolCalcola As Boolean)
        Dim frm As New frmMenuGiornoNew With {.m_IdArticolo = nIdArt, .m_TurnoMenuDay = Val(m_current_turno), .m_Posto = Val(m_current_posto), .m_Listino = Val(btnListino.Text)}
        If bolTutti Then
            frm.CaricaArticoli()
            frm.SelezionaTutti()
        ElseIf frm.ShowDialog() <> DialogResult.OK Then
            frm.Dispose()
            Exit Sub
        End If
        AddMenuGiorno(nIdArt, Math.Max(m_PER, frm.m_Quantita), frm.m_ArticoliSelezionati, 0, frm.m_MenuPrezzoCustom, 0, 0, bolCalcola)
        frm.Dispose()
        m_PER = 1
    End Sub

    ''' <summary>
    ''' All you can eat: the menu head for the covers (nRow -1 asks them), or, on a row already in
    ''' the order, the dishes of the next round at price zero.
    ''' </summary>
    Private Sub getMenuAllYouCanEat(nIdArt As Long, nQuantita As Decimal, bolNuovo As Boolean, nRow As Integer, nIdOrdArticolo As Long)
        Dim frm As New frmMenuGiornoNew With {.m_IdArticolo = nIdArt, .m_Quantita = If(nQuantita > 0, nQuantita, m_PER), .m_TurnoMenuDay = Val(m_current_turno), .m_Posto = Val(m_current_posto), .m_RowIndex = nRow}
        If frm.ShowDialog() = DialogResult.OK Then
            AddMenuGiorno(nIdArt, frm.m_Quantita, frm.m_ArticoliSelezionati, If(bolNuovo, 0, nRow + 1), frm.m_MenuPrezzoCustom, frm.m_TurnoMenuDay, 0, True)
        End If
        frm.Dispose()
        m_PER = 1
    End Sub

End Class
