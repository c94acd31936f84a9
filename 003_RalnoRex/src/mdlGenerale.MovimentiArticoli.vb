' Records stock movements in the Magazzino_Articoli table through clsSqlDB commands on the shared
' connDB connection, and returns the ID of the last write. Each function first fixes the sign of
' the quantity from the movement type. When asked, it then explodes the main article into the
' articles linked to it, or into a single variant row for ids below -4, and one level further into
' each linked article's bill of materials from getDistintaBaseTable. It then writes the main
' article's own row, either as an insert or as an update of an existing row. Every write is
' followed by AggiornaQntArticoli on that row's article, and the DDT production variant differs in
' which types it explodes and when it consults the bill of materials.
Partial Module mdlGenerale

    ''' <summary>
    ''' Saves a movement of type S, R or C for id_art_principale and returns the new row ID, or 0
    ''' when nothing is written or the main write reports an error. With bolScaricaDistintaBase left
    ''' True, S and R movements also record the linked articles before the main row. A non-zero
    ''' id_grid turns the main write into an update of that row.
    ''' </summary>
    Public Function SalvaMovimentiArticoli(sTipo As String, sData As Date, id_rif As Long, tab_rif As String, id_art_principale As Long, sDestinatario As String, nPrezzoA As Decimal, nPrezzoV As Decimal, nQuantita As Decimal,
                                           nScadenza As String, nProgressivo As String, Optional id_grid As Long = 0, Optional sTipoMovimento As String = "", Optional bolReso As Boolean = False,
                                           Optional sNote As String = "", Optional bolScaricaDistintaBase As Boolean = True, Optional sDescrizione As String = "", Optional id_riga_ordine As Long = 0) As Long

        Dim sSQL As String = String.Empty
        Dim objCommand As New clsSqlDB
        Dim nID As Long = 0
        Dim nQuantitaRecord As Decimal = 0
        Dim bolScaricaDistinta As Boolean = True
        Dim dtDistintaBase As New DataTable

        ' A row needs either an article or a free description; with both missing, nothing is
        ' written and 0 is returned.
        If id_art_principale = 0 And sDescrizione = String.Empty Then Return 0

        ' S and R movements are stored with a negative quantity whatever sign the caller passes,
        ' so 3 becomes -3. The linked and component quantities below inherit that sign.
        If sTipo = "S" Or sTipo = "R" Then
            If nQuantita > 0 Then
                nQuantita = nQuantita * -1
            End If
        End If

        ' C movements are forced positive, so -5 becomes 5.
        If sTipo = "C" Then
            If nQuantita < 0 Then
                nQuantita = nQuantita * -1
            End If
        End If

        'scarica distinta base art principale
        If (sTipo = "S" Or sTipo = "R") And bolScaricaDistintaBase = True Then

            ' primo giro
            If id_art_principale < -4 Then

                ' For ids below -4, the absolute value is looked up as a variant in
                ' Categorie_Varianti, so -12 is matched as '12'. TOP 1 limits the explosion to at
                ' most one row, and that row's Quantita is the multiplier.
                sSQL = "SELECT TOP 1 Categorie_Varianti.id_dis AS id_art, Articoli.Articolo, articoli.PrezzoA,  Articoli.Listino1, Categorie_Varianti.Quantita FROM Categorie_Varianti, Articoli " &
                    " WHERE Categorie_Varianti.id_dis=articoli.id_sys AND Categorie_Varianti.id_dis='" & Math.Abs(id_art_principale) & "'"

            Else
                ' Otherwise every article linked to id_art_principale in Articoli_Legami_Scarico
                ' is returned with its prices and per-unit Quantita. No rows means no linked
                ' movements, only the main row below.
                sSQL = "SELECT Articoli_Legami_Scarico.id_art, Articoli.Articolo, Articoli.PrezzoA,  Articoli.Listino1, Articoli_Legami_Scarico.Quantita FROM Articoli_Legami_Scarico, Articoli " &
                " WHERE Articoli_Legami_Scarico.id_art=Articoli.id_sys AND id_rif='" & id_art_principale & "'"
            End If

            Dim dtArt As DataTable = getDataTable(sSQL, "Table", Nothing, True)

            For Each drArt As DataRow In dtArt.Rows
                bolScaricaDistinta = True

                ' The bill of materials is fetched only for positive ids. For a non-positive id
                ' the table from the previous linked row is reused; on the first row that is the
                ' empty table created above, so the linked article is recorded directly.
                If drArt("id_art") > 0 Then
                    dtDistintaBase = getDistintaBaseTable(drArt("id_art"))
                End If

                ' A linked article without components gets one row tagged DISTINTABASE, priced at
                ' its catalogue PrezzoA and Listino1 rather than the caller's prices.
                If dtDistintaBase.Rows.Count = 0 Then
                    objCommand = New clsSqlDB
                    objCommand.sqlConnection = connDB
                    objCommand.sqlTable = "Magazzino_Articoli"
                    objCommand.sqlSetField("Tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("id_art", drArt("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("destinatario", "DISTINTABASE", clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("prezzoA", drArt("PrezzoA"), clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("prezzoV", drArt("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
                    ' The quantity scales by the link's per-unit amount: unloading 3 of an article
                    ' linked with Quantita 2 gives -3 * 2 = -6.
                    nQuantitaRecord = nQuantita * drArt("Quantita")
                    objCommand.sqlSetField("quantita", nQuantitaRecord, clsSqlDB.sqlTipoDati.Numerico)
                    ' Only S or R reach this block, so each row is tagged SCO or RES.
                    If sTipo = "S" Then
                        objCommand.sqlSetField("TipoMovimento", "SCO", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    If sTipo = "R" Then
                        objCommand.sqlSetField("TipoMovimento", "RES", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    If sTipo = "C" Then
                        objCommand.sqlSetField("TipoMovimento", "CAR", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    ' id_art_db ties the linked row back to the main article that produced it.
                    objCommand.sqlSetField("id_art_db", id_art_principale, clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("id_riga_ordine", id_riga_ordine, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlInsert(False)

                    nID = objCommand.sqlID

                    ' The linked article's stock is recalculated right after its row is inserted.
                    AggiornaQntArticoli(drArt("id_art"))

                Else

                    ' With a bill of materials, the linked article itself gets no row; each of its
                    ' components is written instead.
                    For Each drDistintaBase As DataRow In dtDistintaBase.Rows

                        objCommand = New clsSqlDB
                        objCommand.sqlConnection = connDB
                        objCommand.sqlTable = "Magazzino_Articoli"
                        objCommand.sqlSetField("Tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("id_art", drDistintaBase("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("destinatario", "DISTINTABASE", clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("prezzoA", drDistintaBase("PrezzoA"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("prezzoV", drDistintaBase("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
                        ' Both multipliers apply here. For 3 units of the main article, 2 linked
                        ' units each and 0.5 of a component per linked unit, the result is -3 * 2
                        ' * 0.5 = -3.
                        nQuantitaRecord = nQuantita * drArt("Quantita") * drDistintaBase("Quantita")
                        objCommand.sqlSetField("quantita", nQuantitaRecord, clsSqlDB.sqlTipoDati.Numerico)
                        If sTipo = "S" Then
                            objCommand.sqlSetField("TipoMovimento", "SCO", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        If sTipo = "R" Then
                            objCommand.sqlSetField("TipoMovimento", "RES", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        If sTipo = "C" Then
                            objCommand.sqlSetField("TipoMovimento", "CAR", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        ' Here id_art_db is the linked article whose bill of materials produced
                        ' this component, not id_art_principale.
                        objCommand.sqlSetField("id_art_db", drArt("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlInsert(False)
                        nID = objCommand.sqlID

                        ' Each component's stock is recalculated as soon as its row exists.
                        AggiornaQntArticoli(drDistintaBase("id_art"))

                    Next
                End If

            Next
            dtArt.Dispose()

        End If

        ' The main article's own row is written for S, R and C. For any other sTipo no row is
        ' written here, and nID stays 0.
        If sTipo = "S" Or sTipo = "R" Or sTipo = "C" Or bolScaricaDistinta = False Then

            'scarico art principale

            objCommand = New clsSqlDB
            objCommand.sqlConnection = connDB
            objCommand.sqlTable = "Magazzino_Articoli"
            objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("id_art", id_art_principale, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Destinatario", sDestinatario, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("prezzoA", nPrezzoA, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("prezzoV", nPrezzoV, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("quantita", nQuantita, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("scadenza", nScadenza, clsSqlDB.sqlTipoDati.DataOra)
            objCommand.sqlSetField("progressivo", nProgressivo, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("TipoMovimento", sTipoMovimento, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Reso", bolReso, clsSqlDB.sqlTipoDati.Booleano)
            ' A return without its own note is labelled RESO DA CASSA; a note supplied by the
            ' caller is kept.
            If bolReso And sNote = String.Empty Then
                sNote = "RESO DA CASSA"
            End If
            objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("id_riga_ordine", id_riga_ordine, clsSqlDB.sqlTipoDati.Testo)
            ' An id_grid of 0 adds a new movement; any other value overwrites the existing row
            ' whose id_sys matches it.
            If id_grid = 0 Then
                objCommand.sqlInsert(False)
            Else
                objCommand.sqlSetWhere("id_sys", id_grid, clsSqlDB.sqlTipoDati.Testo)
                objCommand.sqlUpdate(False)
            End If

            nID = objCommand.sqlID

            ' Quantities are recalculated before the error check, so this runs even when the write
            ' failed.
            AggiornaQntArticoli(id_art_principale)

            ' Only this command's outcome is checked. On error the message is shown and 0 is
            ' returned, while linked and component rows already inserted above stay in place.
            If objCommand.sqlErrorNumber <> 0 Then
                MsgBox(objCommand.sqlErrorDescription, MsgBoxStyle.Critical)
                Return 0
            End If

        End If

        ' Returns the ID reported by the main row's write when sTipo is S, R or C, and 0 for other
        ' types.
        Return nID

    End Function


    ''' <summary>
    ''' Same parameters and result as SalvaMovimentiArticoli, with three differences. R is not
    ''' handled, C movements also explode into linked articles tagged CAR, and components come only
    ''' for two m_Attivita_Piva values.
    ''' </summary>
    Public Function SalvaMovimentiArticoliDDTProduzione(sTipo As String, sData As Date, id_rif As Long, tab_rif As String, id_art_principale As Long, sDestinatario As String, nPrezzoA As Decimal, nPrezzoV As Decimal, nQuantita As Decimal,
                                           nScadenza As String, nProgressivo As String, Optional id_grid As Long = 0, Optional sTipoMovimento As String = "", Optional bolReso As Boolean = False,
                                           Optional sNote As String = "", Optional bolScaricaDistintaBase As Boolean = True, Optional sDescrizione As String = "", Optional id_riga_ordine As Long = 0) As Long

        Dim sSQL As String = String.Empty
        Dim objCommand As New clsSqlDB
        Dim nID As Long = 0
        Dim nQuantitaRecord As Decimal = 0
        Dim bolScaricaDistinta As Boolean = True
        Dim dtDistintaBase As New DataTable

        ' As in the first function, either an article or a description is required, otherwise 0 is
        ' returned.
        If id_art_principale = 0 And sDescrizione = String.Empty Then Return 0

        ' Only S is forced negative here. An R movement keeps the caller's sign and writes
        ' nothing, because neither block below accepts it.
        If sTipo = "S" Then
            If nQuantita > 0 Then
                nQuantita = nQuantita * -1
            End If
        End If

        ' C is forced positive, so loading -4 records +4 for the main article and positive
        ' multiples for the linked ones.
        If sTipo = "C" Then
            If nQuantita < 0 Then
                nQuantita = nQuantita * -1
            End If
        End If

        'scarica distinta base art principale
        If (sTipo = "S" Or sTipo = "C") And bolScaricaDistintaBase = True Then

            ' primo giro
            If id_art_principale < -4 Then

                ' Same variant lookup as the first function: an id below -4 is searched by its
                ' absolute value, returning at most one row.
                sSQL = "SELECT TOP 1 Categorie_Varianti.id_dis AS id_art, Articoli.Articolo, articoli.PrezzoA,  Articoli.Listino1, Categorie_Varianti.Quantita FROM Categorie_Varianti, Articoli " &
                    " WHERE Categorie_Varianti.id_dis=articoli.id_sys AND Categorie_Varianti.id_dis='" & Math.Abs(id_art_principale) & "'"

            Else
                ' Returns the linked articles of id_art_principale, each with its own per-unit
                ' Quantita.
                sSQL = "SELECT Articoli_Legami_Scarico.id_art, Articoli.Articolo, Articoli.PrezzoA,  Articoli.Listino1, Articoli_Legami_Scarico.Quantita FROM Articoli_Legami_Scarico, Articoli " &
                " WHERE Articoli_Legami_Scarico.id_art=Articoli.id_sys AND id_rif='" & id_art_principale & "'"
            End If

            Dim dtArt As DataTable = getDataTable(sSQL, "Table", Nothing, True)

            For Each drArt As DataRow In dtArt.Rows
                bolScaricaDistinta = True

                ' The bill of materials is consulted only when m_Attivita_Piva equals one of these
                ' two values. For any other value dtDistintaBase stays empty, so each linked
                ' article gets exactly one row.
                If m_Attivita_Piva = "01111111111" Or m_Attivita_Piva = "02222222222" Then
                    If drArt("id_art") > 0 Then
                        dtDistintaBase = getDistintaBaseTable(drArt("id_art"))
                    End If
                End If


                ' Without components, the linked article is recorded once. Loading 3 with a link
                ' Quantita of 2 gives +6 tagged CAR.
                If dtDistintaBase.Rows.Count = 0 Then
                    objCommand = New clsSqlDB
                    objCommand.sqlConnection = connDB
                    objCommand.sqlTable = "Magazzino_Articoli"
                    objCommand.sqlSetField("Tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("id_art", drArt("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("destinatario", "DISTINTABASE", clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("prezzoA", drArt("PrezzoA"), clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("prezzoV", drArt("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
                    nQuantitaRecord = nQuantita * drArt("Quantita")
                    objCommand.sqlSetField("quantita", nQuantitaRecord, clsSqlDB.sqlTipoDati.Numerico)
                    ' Any type other than S that reaches here is C, so the else branch tags it
                    ' CAR.
                    If sTipo = "S" Then
                        objCommand.sqlSetField("TipoMovimento", "SCO", clsSqlDB.sqlTipoDati.Testo)
                    Else
                        objCommand.sqlSetField("TipoMovimento", "CAR", clsSqlDB.sqlTipoDati.Testo)
                    End If
                    objCommand.sqlSetField("id_art_db", id_art_principale, clsSqlDB.sqlTipoDati.Numerico)
                    objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlSetField("id_riga_ordine", id_riga_ordine, clsSqlDB.sqlTipoDati.Testo)
                    objCommand.sqlInsert(False)

                    nID = objCommand.sqlID

                    AggiornaQntArticoli(drArt("id_art"))

                Else
                    ' With components, the linked article is recorded itself before them, but only
                    ' when id_art_principale is positive. A variant lookup (id below -4) records
                    ' the components alone.
                    If id_art_principale > 0 Then

                        objCommand = New clsSqlDB
                        objCommand.sqlConnection = connDB
                        objCommand.sqlTable = "Magazzino_Articoli"
                        objCommand.sqlSetField("Tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("id_art", drArt("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("destinatario", "DISTINTABASE", clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("prezzoA", drArt("PrezzoA"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("prezzoV", drArt("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
                        nQuantitaRecord = nQuantita * drArt("Quantita")
                        objCommand.sqlSetField("quantita", nQuantitaRecord, clsSqlDB.sqlTipoDati.Numerico)
                        If sTipo = "S" Then
                            objCommand.sqlSetField("TipoMovimento", "SCO", clsSqlDB.sqlTipoDati.Testo)
                        Else
                            objCommand.sqlSetField("TipoMovimento", "CAR", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        objCommand.sqlSetField("id_art_db", id_art_principale, clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("id_riga_ordine", id_riga_ordine, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlInsert(False)

                        nID = objCommand.sqlID

                        AggiornaQntArticoli(drArt("id_art"))

                    End If

                    ' Each component then gets its own row, with id_art_db pointing to the linked
                    ' article.
                    For Each drDistintaBase As DataRow In dtDistintaBase.Rows

                        objCommand = New clsSqlDB
                        objCommand.sqlConnection = connDB
                        objCommand.sqlTable = "Magazzino_Articoli"
                        objCommand.sqlSetField("Tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("id_art", drDistintaBase("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("destinatario", "DISTINTABASE", clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("prezzoA", drDistintaBase("PrezzoA"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("prezzoV", drDistintaBase("Listino1"), clsSqlDB.sqlTipoDati.Numerico)
                        ' For a C movement, 3 * 2 * 0.5 gives +3 for each such component.
                        nQuantitaRecord = nQuantita * drArt("Quantita") * drDistintaBase("Quantita")
                        objCommand.sqlSetField("quantita", nQuantitaRecord, clsSqlDB.sqlTipoDati.Numerico)
                        If sTipo = "S" Then
                            objCommand.sqlSetField("TipoMovimento", "SCO", clsSqlDB.sqlTipoDati.Testo)
                        Else
                            objCommand.sqlSetField("TipoMovimento", "CAR", clsSqlDB.sqlTipoDati.Testo)
                        End If
                        objCommand.sqlSetField("id_art_db", drArt("id_art"), clsSqlDB.sqlTipoDati.Numerico)
                        objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
                        objCommand.sqlInsert(False)
                        nID = objCommand.sqlID

                        AggiornaQntArticoli(drDistintaBase("id_art"))

                    Next
                End If

            Next
            dtArt.Dispose()

        End If

        ' The main article's row is written only for S and C; R or any other type leaves nID at 0.
        If sTipo = "S" Or sTipo = "C" Or bolScaricaDistinta = False Then

            'scarico art principale

            objCommand = New clsSqlDB
            objCommand.sqlConnection = connDB
            objCommand.sqlTable = "Magazzino_Articoli"
            objCommand.sqlSetField("data", sData, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Id_rif", id_rif, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("id_art", id_art_principale, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("tipo", sTipo, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("tab_rif", tab_rif, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Destinatario", sDestinatario, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("prezzoA", nPrezzoA, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("prezzoV", nPrezzoV, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("quantita", nQuantita, clsSqlDB.sqlTipoDati.Numerico)
            objCommand.sqlSetField("scadenza", nScadenza, clsSqlDB.sqlTipoDati.DataOra)
            objCommand.sqlSetField("progressivo", nProgressivo, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("TipoMovimento", sTipoMovimento, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Reso", bolReso, clsSqlDB.sqlTipoDati.Booleano)
            If bolReso And sNote = String.Empty Then
                sNote = "RESO DA CASSA"
            End If
            objCommand.sqlSetField("Note", sNote, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("Descrizione", sDescrizione, clsSqlDB.sqlTipoDati.Testo)
            objCommand.sqlSetField("id_riga_ordine", id_riga_ordine, clsSqlDB.sqlTipoDati.Testo)
            ' Same insert-or-update choice by id_grid as in the first function.
            If id_grid = 0 Then
                objCommand.sqlInsert(False)
            Else
                objCommand.sqlSetWhere("id_sys", id_grid, clsSqlDB.sqlTipoDati.Testo)
                objCommand.sqlUpdate(False)
            End If

            nID = objCommand.sqlID

            AggiornaQntArticoli(id_art_principale)

            ' Same single error check: the failure is shown, 0 is returned, and earlier linked and
            ' component rows stay written.
            If objCommand.sqlErrorNumber <> 0 Then
                MsgBox(objCommand.sqlErrorDescription, MsgBoxStyle.Critical)
                Return 0
            End If

        End If

        ' Returns the ID of the main row's write for S and C, and 0 otherwise.
        Return nID

    End Function


End Module
