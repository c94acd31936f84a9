' Builds a per-rate VAT summary table from invoice line rows, and prints a food label page with
' ingredients, allergens, nutrition values, packer address, an optional barcode and dates.
' getDataTableIvaFatturaManuale looks up each line's rate in the Articoli table and lets row data
' and the billing type override it. It then sums amounts into fixed buckets for 0, 4, 5, 10 and 22
' percent and emits one row per non-empty bucket. pStampaEtichettaAlimentareT1 is a PrintPage
' handler that reads the article whose id is in m_print_id_art_et_alimentare, so that field must
' be set before printing starts. It lays text out top-down by advancing a running Y coordinate,
' and uses DrawStringBoldWrap for wrapped paragraphs, where text between double asterisks comes
' out bold and uppercase.
Imports System.Data.SqlClient
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Xml
Imports SF20_NET.DevPrime.Link
Imports SF20_NET.DevPrime
Imports System.Data.OleDb

Partial Module mdlPrint

    'variabile globali di stampa --------------------------------------
    Public m_numero_registrazione As String
    ''' <summary>
    ''' Article id read by the label page handler at print time; the handler takes no argument for
    ''' it, so set it before starting the print job.
    ''' </summary>
    Public m_print_id_art_et_alimentare As Long

    ''' <summary>
    ''' Returns a table with columns Aliquota, Imponibile, Iva and Totale, one row per VAT rate
    ''' used, ordered 0, 4, 5, 10, 22. With bolPrezziInclusiIva the row importo values are gross, so
    ''' the net is derived as gross minus the summed VAT. Otherwise prezzo goes through ScorporaIva,
    ''' is multiplied by quantita, and VAT is added on top. A rate outside those five values matches
    ''' no bucket, so that line is left out of every total.
    ''' </summary>
    Public Function getDataTableIvaFatturaManuale(ByRef oTableArticoli As System.Data.DataTable, Optional ByVal nSconto As Decimal = 0, Optional ByVal bolPrezziInclusiIva As Boolean = True, Optional ByVal nTipoFatturazione As Integer = 0, Optional ByVal nAliquotaFattura As Integer = 0) As DataTable

        Dim oTableIva As New DataTable
        Dim nAliquotaIva As Integer = 0

        Dim nImponibile_0 As Decimal = 0
        Dim nImponibile_4 As Decimal = 0
        Dim nImponibile_5 As Decimal = 0
        Dim nImponibile_10 As Decimal = 0
        Dim nImponibile_22 As Decimal = 0

        Dim nIva_0 As Decimal = 0
        Dim nIva_4 As Decimal = 0
        Dim nIva_5 As Decimal = 0
        Dim nIva_10 As Decimal = 0
        Dim nIva_22 As Decimal = 0

        With oTableIva
            .Columns.Add("Aliquota", Type.GetType("System.Decimal"))
            .Columns.Add("Imponibile", Type.GetType("System.Decimal"))
            .Columns.Add("Iva", Type.GetType("System.Decimal"))
            .Columns.Add("Totale", Type.GetType("System.Decimal"))
        End With

        ' The whole Articoli table is loaded once and filtered in memory per line, instead of
        ' being queried per row.
        Dim oTableArticoliDB As DataTable = getDataTable("SELECT id_sys, iva FROM Articoli", "Table", Nothing, True)

        For Each vRow As DataRow In oTableArticoli.Rows

            nAliquotaIva = 0

            ' Lines are only counted when the input table has an id_art column. Without it the
            ' loop adds nothing, and the result can only hold a discount row.
            If oTableArticoli.Columns.Contains("id_art") Then
                ' The Select filter is built by concatenation; an article id with no match in
                ' Articoli falls back to 10 percent.
                Dim vRowsArticoli_db() As DataRow = oTableArticoliDB.Select("id_sys=" & vRow("id_art").ToString)
                If vRowsArticoli_db.Length > 0 Then
                    nAliquotaIva = vRowsArticoli_db(0)("iva")
                Else
                    nAliquotaIva = 10
                End If

                ' Lines whose id_art is below 1 get 10 percent whatever the lookup found; Val
                ' returns 0 for non-numeric text, so those lines land here too.
                If Val(vRow("id_art").ToString) < 1 Then
                    If InStr(m_Attivita_Nome.ToUpper, "BELTARA") > 0 Then
                        If vRow("importo") < 0 Then
                            nAliquotaIva = 10
                        Else
                            nAliquotaIva = 10
                        End If
                    Else
                        nAliquotaIva = 10
                    End If
                End If

                'parte aggiunta 09/07/2020 per importazione automatica xml con iva diversa ed eventuali aliquote diverse nella fattura
                Try

                    ' For activities whose name contains either fixed word, a positive
                    ' nAliquotaFattura also lets an explicit zero in the row's iva column override
                    ' the rate. Elsewhere only a positive iva, or a note marking an XML import,
                    ' overrides the looked-up rate. Any exception in this block, such as a missing
                    ' iva or note column, is swallowed and the earlier rate stays.
                    If InStr(m_Attivita_Nome.ToUpper, "DALRADEX") > 0 Or InStr(m_Attivita_Nome.ToUpper, "ESCA") > 0 Then

                        'Qui sto facendo un pasticcio dovuto alla modifica iva per questo cliente: ovvero in caso di fatturazione pubblica 
                        'prendo solo le aliquote della riga e non prendo le aliquote memorizzate per avere tutte i 22... La parte
                        'importanre e che poi chi dichiara gli scambi loto sia conscio degli errori che gli propiniamo e ne
                        'tenga conto come sta facendo. 26/05/2021
                        If nAliquotaFattura > 0 Then
                            ' Val of empty text is 0, so an empty iva passes this test; the
                            ' assignment then fails to convert, and the catch keeps the earlier
                            ' rate.
                            If Val(vRow("iva").ToString) >= 0 Or vRow("note").ToString = "import xml" Then
                                nAliquotaIva = vRow("iva").ToString
                            End If
                        Else
                            If Val(vRow("iva").ToString) > 0 Or vRow("note").ToString = "import xml" Then
                                nAliquotaIva = vRow("iva").ToString
                            End If
                        End If
                    Else
                        If Val(vRow("iva").ToString) > 0 Or vRow("note").ToString = "import xml" Then
                            nAliquotaIva = vRow("iva").ToString
                        End If
                    End If

                Catch ex As Exception

                End Try

                'CASISTICHE determinate dalle norme fiscali di esportazione, trasferimenti via mare o fatture in italia trasportate all'estero
                If nTipoFatturazione = 2 Then nAliquotaIva = 0
                ' These billing type overrides come last, so they win over every earlier source:
                ' types 2, 3 and 5 force 0 percent and type 4 forces 22. Any other value keeps the
                ' computed rate.
                If nTipoFatturazione = 3 Then nAliquotaIva = 0
                If nTipoFatturazione = 4 Then nAliquotaIva = 22
                If nTipoFatturazione = 5 Then nAliquotaIva = 0

                ' Inclusive-price branch: importo is summed as is into its bucket, and
                ' getIvaDaPrezzo(importo, rate) is summed alongside as that bucket's VAT share.
                If bolPrezziInclusiIva Then
                    If nAliquotaIva = 0 Then
                        nImponibile_0 = nImponibile_0 + vRow("importo")
                        nIva_0 = nIva_0 + getIvaDaPrezzo(vRow("importo"), nAliquotaIva)
                    End If
                    If nAliquotaIva = 4 Then
                        nImponibile_4 = nImponibile_4 + vRow("importo")
                        nIva_4 = nIva_4 + getIvaDaPrezzo(vRow("importo"), nAliquotaIva)
                    End If
                    If nAliquotaIva = 5 Then
                        nImponibile_5 = nImponibile_5 + vRow("importo")
                        nIva_5 = nIva_5 + getIvaDaPrezzo(vRow("importo"), nAliquotaIva)
                    End If
                    If nAliquotaIva = 10 Then
                        nImponibile_10 = nImponibile_10 + vRow("importo")
                        nIva_10 = nIva_10 + getIvaDaPrezzo(vRow("importo"), nAliquotaIva)
                    End If
                    If nAliquotaIva = 22 Then
                        nImponibile_22 = nImponibile_22 + vRow("importo")
                        nIva_22 = nIva_22 + getIvaDaPrezzo(vRow("importo"), nAliquotaIva)
                    End If
                Else
                    If nAliquotaIva = 0 Then
                        ' Non-inclusive branch: the net per line is ScorporaIva(prezzo, rate,
                        ' precision) times quantita, and the VAT is that net times rate / 100. For
                        ' example, a net of 50 at 22 percent adds 50 to nImponibile_22 and 11 to
                        ' nIva_22. The precision argument is 5 for every rate except 22, where it
                        ' is 2.
                        nImponibile_0 = nImponibile_0 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita"))
                        nIva_0 = nIva_0 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita")) * nAliquotaIva / 100
                    End If
                    If nAliquotaIva = 4 Then
                        nImponibile_4 = nImponibile_4 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita"))
                        nIva_4 = nIva_4 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita")) * nAliquotaIva / 100
                    End If
                    If nAliquotaIva = 5 Then
                        nImponibile_5 = nImponibile_5 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita"))
                        nIva_5 = nIva_5 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita")) * nAliquotaIva / 100
                    End If
                    If nAliquotaIva = 10 Then
                        nImponibile_10 = nImponibile_10 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita"))
                        nIva_10 = nIva_10 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 5) * vRow("quantita")) * nAliquotaIva / 100
                    End If
                    If nAliquotaIva = 22 Then
                        nImponibile_22 = nImponibile_22 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 2) * vRow("quantita"))
                        nIva_22 = nIva_22 + (ScorporaIva(vRow("prezzo"), nAliquotaIva, 2) * vRow("quantita")) * nAliquotaIva / 100
                    End If
                End If
            End If
        Next

        ' The discount's sign is ignored: 5 and -5 both lower the 10 percent bucket by 5 and add
        ' the VAT of -5 at 10 percent. The whole discount therefore lands at 10 percent even when
        ' no line has that rate, and in that case a 10 percent row with negative amounts appears.
        If Math.Abs(nSconto) > 0 Then
            nImponibile_10 = nImponibile_10 - Math.Abs(nSconto)
            nIva_10 = nIva_10 + getIvaDaPrezzo(-Math.Abs(nSconto), 10)
        End If

        ' VAT is rounded only once per bucket, after summing, with banker's rounding: 2.345
        ' becomes 2.34 and 2.355 becomes 2.36. Imponibile sums are not rounded here.
        nIva_0 = Math.Round(nIva_0, 2, MidpointRounding.ToEven)
        nIva_4 = Math.Round(nIva_4, 2, MidpointRounding.ToEven)
        nIva_5 = Math.Round(nIva_5, 2, MidpointRounding.ToEven)
        nIva_10 = Math.Round(nIva_10, 2, MidpointRounding.ToEven)
        nIva_22 = Math.Round(nIva_22, 2, MidpointRounding.ToEven)

        ' Inclusive totals: the bucket sum is the Totale and Imponibile is derived by subtraction,
        ' so a summed VAT of 10 on 110 gives the row 10, 100, 10, 110. A bucket whose lines cancel
        ' to exactly zero is omitted.
        If bolPrezziInclusiIva Then
            If nImponibile_0 <> 0 Then
                oTableIva.Rows.Add(0, nImponibile_0 - nIva_0, nIva_0, nImponibile_0)
            End If
            If nImponibile_4 <> 0 Then
                oTableIva.Rows.Add(4, nImponibile_4 - nIva_4, nIva_4, nImponibile_4)
            End If
            If nImponibile_5 <> 0 Then
                oTableIva.Rows.Add(5, nImponibile_5 - nIva_5, nIva_5, nImponibile_5)
            End If
            If nImponibile_10 <> 0 Then
                oTableIva.Rows.Add(10, nImponibile_10 - nIva_10, nIva_10, nImponibile_10)
            End If
            If nImponibile_22 <> 0 Then
                oTableIva.Rows.Add(22, nImponibile_22 - nIva_22, nIva_22, nImponibile_22)
            End If
        Else
            ' Exclusive totals: the bucket sum is the Imponibile and Totale adds the rounded VAT,
            ' so 50 and 11 give the row 22, 50, 11, 61.
            If nImponibile_0 <> 0 Then
                oTableIva.Rows.Add(0, nImponibile_0, nIva_0, nImponibile_0 + nIva_0)
            End If
            If nImponibile_4 <> 0 Then
                oTableIva.Rows.Add(4, nImponibile_4, nIva_4, nImponibile_4 + nIva_4)
            End If
            If nImponibile_5 <> 0 Then
                oTableIva.Rows.Add(5, nImponibile_5, nIva_5, nImponibile_5 + nIva_5)
            End If
            If nImponibile_10 <> 0 Then
                oTableIva.Rows.Add(10, nImponibile_10, nIva_10, nImponibile_10 + nIva_10)
            End If
            If nImponibile_22 <> 0 Then
                oTableIva.Rows.Add(22, nImponibile_22, nIva_22, nImponibile_22 + nIva_22)
            End If
        End If

        ' Only the lookup table is disposed; the returned table is left to the caller.
        oTableArticoliDB.Dispose()

        Return oTableIva

    End Function

    ''' <summary>
    ''' Draws one label page, and HasMorePages is never set, so each print job produces a single
    ''' page. Every value comes from the Articoli row of m_print_id_art_et_alimentare and the first
    ''' Attività row, plus m_numero_registrazione as the lot number on the last line.
    ''' </summary>
    Public Sub pStampaEtichettaAlimentareT1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim fontArticolo As Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)
        Dim fontDescrizione As Font = New Font("Arial", 8)
        Dim fontTestiPiccoli As Font = New Font("Arial", 7)
        Dim fontValoreNutrizionale As Font = New Font("Arial", 7, FontStyle.Bold, GraphicsUnit.Point)
        Dim fontBarCode As Font = New Font("Verdana", 6)

        Dim mySringFormat As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim posizioneY = 0

        ' With On Error Resume Next a failing statement is skipped and execution continues. A
        ' missing column, too few nutrition fields or an invalid packaging date therefore drops or
        ' blanks the affected text instead of aborting the page.
        On Error Resume Next

        Dim oTableDB As DataTable = getDataTable("SELECT * FROM Articoli WHERE id_sys=" & m_print_id_art_et_alimentare, "Table", Nothing, True)
        ' With no article row the page is left empty, since nothing has been drawn yet.
        If oTableDB.Rows.Count = 0 Then Exit Sub

        'PARAMETRI DI STAMPA RAPIDA--------------------------------------------------------------

        Dim sValoriNutrizionali As String = oTableDB.Rows(0)("ValoriNutrizionali").ToString

        ' ValoriNutrizionali holds 13 semicolon-separated fields in fixed order: reference weight,
        ' kJ, kcal, fats, saturates, carbohydrates, sugars, fibre, protein, salt, storage text,
        ' use-by date, packaging date.
        Dim aArrayValoriNutrizionali() As String = Split(sValoriNutrizionali, ";")

        Dim sPesoPorzioneRiferimento As String = aArrayValoriNutrizionali(0).ToString
        ' A reference weight that is empty, non-numeric or below 1 defaults to 100 g.
        If Val(sPesoPorzioneRiferimento) < 1 Then sPesoPorzioneRiferimento = "100"
        Dim sValoreEnergetico_kj As String = aArrayValoriNutrizionali(1).ToString
        Dim sValoreEnergetico_kcal As String = aArrayValoriNutrizionali(2).ToString
        Dim sGrassi As String = aArrayValoriNutrizionali(3).ToString
        Dim sGrassiSaturi As String = aArrayValoriNutrizionali(4).ToString
        Dim sCarboidrati As String = aArrayValoriNutrizionali(5).ToString
        Dim sZuccheri As String = aArrayValoriNutrizionali(6).ToString
        Dim sFibre As String = aArrayValoriNutrizionali(7).ToString
        Dim sProteine As String = aArrayValoriNutrizionali(8).ToString
        Dim sSale As String = aArrayValoriNutrizionali(9).ToString
        Dim sConservazione As String = aArrayValoriNutrizionali(10).ToString
        Dim sDataConsumazione As String = aArrayValoriNutrizionali(11).ToString
        Dim sDataConfezionamento As String = aArrayValoriNutrizionali(12).ToString

        '--ARTICOLO
        posizioneY = posizioneY + 15
        e.Graphics.DrawString(oTableDB.Rows(0)("Articolo").ToString.ToUpper, fontArticolo, Brushes.Black, 5, posizioneY, mySringFormat)

        '--DESCRIZIONE INGREDIENTI
        posizioneY = posizioneY + 15
        ' DrawStringBoldWrap returns the top of the last wrapped line, not its bottom, so the
        ' caller adds a gap before the next block; 300 is the wrap width in page units.
        posizioneY = DrawStringBoldWrap(e.Graphics, "Ingredienti: " & (oTableDB.Rows(0)("Descrizione").ToString.ToLower), fontDescrizione, 5, posizioneY, 300)

        '--DESCRIZIONE ALLERGENI
        posizioneY = posizioneY + 25
        ' Wrapping the allergen list in double asterisks makes DrawStringBoldWrap print it bold
        ' and uppercase, so "latte, uova" comes out as bold "LATTE, UOVA" after the normal
        ' "Allergeni:".
        posizioneY = DrawStringBoldWrap(e.Graphics, "Allergeni: **" & (oTableDB.Rows(0)("Allergeni").ToString.ToLower & "**"), fontDescrizione, 5, posizioneY, 300)

        'DATI NUTRIZIONALI -----------------------------------------------------------------------

        '--TITOLO
        posizioneY = posizioneY + 20
        e.Graphics.DrawString("DICHIARAZIONE NUTRIZIONALE", fontArticolo, Brushes.Black, 5, posizioneY, mySringFormat)

        '--TESTO RIFERIMENTO
        posizioneY = posizioneY + 15
        e.Graphics.DrawString("Valori medi per " & sPesoPorzioneRiferimento & "g di prodotto", fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

        '--RIGA
        posizioneY = posizioneY + 5
        ' The rule line is drawn with underscores; its Y is only 5 below the reference text, so
        ' the underscores sit just beneath it.
        e.Graphics.DrawString("_____________________________________________", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        ' Values are pushed into a column with runs of spaces in a proportional font, so they line
        ' up only roughly, and longer values push further right.
        e.Graphics.DrawString("Energia                                           " & sValoreEnergetico_kj & "kJ / " & sValoreEnergetico_kcal & "kcal", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("Grassi                                                         " & sGrassi & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("di cui acidi grassi e saturi                            " & sGrassiSaturi & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("Carboidarati                                                 " & sCarboidrati & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("di cui zuccheri                                              " & sZuccheri & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("Fibre                                                            " & sFibre & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("Proteine                                                       " & sProteine & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        posizioneY = posizioneY + 18
        e.Graphics.DrawString("Sale                                                             " & sSale & "g", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        '--RIGA
        posizioneY = posizioneY + 5
        e.Graphics.DrawString("_____________________________________________", fontTestiPiccoli, Brushes.Black, 7, posizioneY, mySringFormat)

        '--TITOLO COTNENITORE
        posizioneY = posizioneY + 20
        e.Graphics.DrawString("ALIMENTI CONFEZIONATI IN ATMOSFERA" & ChrW(160) & "PROTETTA ", fontValoreNutrizionale, Brushes.Black, 5, posizioneY, mySringFormat)

        '--CONSERVAZIONE
        posizioneY = posizioneY + 15
        e.Graphics.DrawString("Conservazione: " & sConservazione, fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

        'UBICAZIONE CONFEZIONAMENTO --------------------------------------------------------
        Dim oTableAttivita As DataTable = getDataTable("SELECT * FROM Attività", "Table", Nothing, True)

        posizioneY = posizioneY + 15
        ' Packer name and address come from the first row of Attività. With no rows the index
        ' fails, and the error handler skips these lines.
        e.Graphics.DrawString("Confezionato da " & oTableAttivita.Rows(0)("IntestazioneStampa").ToString, fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

        'blocco aggiuntivo per nuovo laboratorio per pasta fresca
        If m_Attivita_Piva = "07497571211" Then
            ' For one fixed VAT id the address fields are replaced in the in-memory row just
            ' before drawing. The row is not saved here.
            oTableAttivita.Rows(0)("Indirizzo") = "Via Esempio, 1"
            oTableAttivita.Rows(0)("Cap") = "00000"
            oTableAttivita.Rows(0)("Citta") = "Esempiopoli"
            oTableAttivita.Rows(0)("Provincia") = "XX"
        End If
        'fine blocco aggiuntivo

        posizioneY = posizioneY + 12
        e.Graphics.DrawString(oTableAttivita.Rows(0)("Indirizzo").ToString, fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

        posizioneY = posizioneY + 12
        e.Graphics.DrawString(oTableAttivita.Rows(0)("Cap").ToString & " " & oTableAttivita.Rows(0)("Citta").ToString & " (" & oTableAttivita.Rows(0)("Provincia").ToString & ")", fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

        oTableAttivita.Dispose()

        posizioneY = posizioneY + 20

        ' The barcode block runs only for two fixed VAT ids. It draws a resource image scaled to
        ' 150 by 50 at the left and a Code 128 set B barcode of the article's Barcode field at x
        ' 160. It then writes the same code as text 40 units lower.
        If m_Attivita_Piva = "10720321214" Or m_Attivita_Piva = "07497571211" Then
            Dim objGeneratec128 As Barcodes.Barcode128 = New Barcodes.Barcode128(Barcodes.Barcode128.BCEncoding.Code128B, False)

            Dim imgCodc128 As Bitmap = CType(objGeneratec128.DrawBarCode(oTableDB.Rows(0)("Barcode").ToString, 35, 160), Bitmap)
            e.Graphics.DrawImage(My.Resources.etic_pla, 0, posizioneY, 150, 50)
            e.Graphics.DrawImage(imgCodc128, 160, posizioneY)
            posizioneY = posizioneY + 40
            e.Graphics.DrawString(oTableDB.Rows(0)("Barcode").ToString, fontBarCode, Brushes.Black, 200, posizioneY, mySringFormat)
        End If

        posizioneY = posizioneY + 15
        ' Without an explicit use-by date, the date is computed as the packaging date plus 10
        ' days. CDate parses with the current culture, and a parse failure skips the whole line.
        If sDataConsumazione = "" Then
            e.Graphics.DrawString("Da consumarsi entro il: " & CDate(sDataConfezionamento).AddDays(10), fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)
        Else
            e.Graphics.DrawString("Da consumarsi entro il: " & sDataConsumazione, fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)
        End If

        posizioneY = posizioneY + 15
        e.Graphics.DrawString("Data confezionamento - L. " & m_numero_registrazione & " : " & sDataConfezionamento, fontDescrizione, Brushes.Black, 5, posizioneY, mySringFormat)

    End Sub

    ''' <summary>
    ''' Draws text word by word from x, y, wrapping when the next word would pass x + larghezzaMax,
    ''' and returns the Y of the last line. Splitting on "**" gives alternating normal and bold
    ''' parts, and the bold parts are uppercased, so "a **b** c" yields "a" normal, "B" bold and "c"
    ''' normal.
    ''' </summary>
    Private Function DrawStringBoldWrap(ByVal g As Graphics, ByVal riga As String, ByVal fontNormale As Font, ByVal x As Single, ByVal y As Single, ByVal larghezzaMax As Single) As Single
        Dim fontGrassetto = New Font(fontNormale, FontStyle.Bold)
        ' The typographic format is cloned so that setting NoWrap leaves the shared
        ' GenericTypographic instance unchanged; each word is measured tightly, without padding.
        Dim sf = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
        ' questa flag fa in modo che la stringa non venga spezzata su più righe
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap

        ' prepariamo le parole da disegnare e scriviamo se vanno in grassetto o no
        Dim allParole = New List(Of String)()
        Dim allGrassetto = New List(Of Boolean)()
        Dim parole = Split(riga, "**")
        Dim grassetto = False
        For zz As Integer = 0 To parole.Length - 1
            Dim s As String = parole(zz)
            If grassetto Then
                s = s.ToUpper()
            End If
            ' Words are split on single spaces with empties removed, so repeated spaces collapse
            ' to one space width, while tabs or newlines stay inside words.
            Dim parolesingole = s.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For Each stamp In parolesingole
                allParole.Add(stamp)
                allGrassetto.Add(grassetto)
            Next
            grassetto = Not grassetto
        Next

        ' scriviamo le singole parole e andiamo a capo se necessario
        Dim newX = x
        Dim newY = y
        Dim fontHeight = fontNormale.GetHeight(g)
        ' The width of one space is taken as the difference between the widths of "x x" and "xx",
        ' which holds however the format measures a lone space.
        Dim spaceWidth = g.MeasureString("x x", fontNormale, Int32.MaxValue, sf).Width - g.MeasureString("xx", fontNormale, Int32.MaxValue, sf).Width
        For i = 0 To allParole.Count - 1
            Dim font = If(allGrassetto(i), fontGrassetto, fontNormale)
            Dim w1 = g.MeasureString(allParole(i), font, Int32.MaxValue, sf).Width
            Dim w2 = If(newX > x, spaceWidth, 0)
            ' A word moves to a new line only if it is not the first on its line, so a single word
            ' wider than larghezzaMax is drawn anyway and runs past the width.
            If newX > x AndAlso newX + w2 + w1 > x + larghezzaMax Then
                newX = x
                ' The line advance uses the normal font's height for both bold and normal words.
                newY += fontHeight
                w2 = 0
            End If
            newX += w2
            g.DrawString(allParole(i), font, Brushes.Black, newX, newY, sf)
            newX += w1
        Next
        fontGrassetto.Dispose()
        ' newY is the top of the last line drawn; with no words it equals y.
        Return newY
    End Function

End Module
