' Loads one article from the articoli table into the edit form, keyed by the number in txtID, and
' then fills the dependent views. CompilaArticolo clears the form with AzzeraForm, copies each
' column into its control, and then calls CompilaGridMenuGiorno, CompilaDistintaBase,
' CompilaSchede and CaricaImmagine. Each of those also reads txtID. CompilaDistintaBase lists the
' components linked to the article, resets each component's stored price to that component's
' current purchase price and saves the change, then recalculates the production cost. Because of
' On Error Resume Next, a column that cannot be converted into its control is skipped and loading
' goes on.
Imports System.Drawing.Imaging
Imports Newtonsoft

Partial Public Class frmArticoli
    Inherits System.Windows.Forms.Form

    Private Sub CompilaArticolo()

        Dim dtRS As DataTable

        dtRS = New DataTable

        ' From here on, a failing assignment (for example a DBNull put into a Text property)
        ' leaves that control as it was, and the next line runs.
        On Error Resume Next

        tabArticolo.SelectedIndex = 0

        ' Val turns the id text into a number, so "12abc" becomes 12 and text with no digits
        ' becomes 0.
        dtRS = getDataTable("SELECT * FROM articoli  WHERE id_sys='" & Val(txtID.Text) & "'", "Table", Nothing, True)

        ' The method exits before AzzeraForm, so with no matching row the form keeps what it
        ' already showed.
        If dtRS.Rows.Count = 0 Then Exit Sub

        AzzeraForm()

        gbDatiArticolo.Text = "Dati Articolo (" & dtRS.Rows(0)("id_sys") & ")"

        txtID.Text = dtRS.Rows(0)("id_sys")
        txtBarcode.Text = dtRS.Rows(0)("barcode")
        txtProgressivoEdicola.Text = dtRS.Rows(0)("ProgressivoEdicola")
        txtArticolo.Text = dtRS.Rows(0)("articolo")
        txtPosizione.Text = dtRS.Rows(0)("posizione")
        cmbPreferiti.SelectedIndex = dtRS.Rows(0)("PreferitiTipo")
        ' A null or empty Preferiti value clears the position box instead of leaving the old text.
        If dtRS.Rows(0)("Preferiti").ToString <> String.Empty Then txtPreferitiPosizione.Text = dtRS.Rows(0)("preferiti") Else txtPreferitiPosizione.Text = String.Empty
        txtDescrizioneArticoloFull.Text = dtRS.Rows(0)("descrizione")
        txtAllergeni.Text = dtRS.Rows(0)("allergeni")
        cmbUM.Text = dtRS.Rows(0)("um")
        cmbTipoArticolo.SelectedIndex = dtRS.Rows(0)("richiedi_quantita")
        txtQntScortaMin.Text = dtRS.Rows(0)("QntScortaMinima")
        If CBool(dtRS.Rows(0)("visibile")) = True Then cmbVisibileCassa.SelectedIndex = 1 Else cmbVisibileCassa.SelectedIndex = 0
        cmbSincroMenuKiosk.SelectedIndex = Val(dtRS.Rows(0)("visibile_cliente"))
        ' If the stored value leaves the combo with no selection, index 1 is used as the default.
        If cmbSincroMenuKiosk.SelectedIndex = -1 Then cmbSincroMenuKiosk.SelectedIndex = 1

        cmbSincroDeliveryTakeAway.SelectedIndex = Val(dtRS.Rows(0)("Sincronizza").ToString)
        If cmbSincroDeliveryTakeAway.SelectedIndex = -1 Then cmbSincroDeliveryTakeAway.SelectedIndex = 1

        ' A boolean column arrives as the text "True", which Val reads as 0, so this line maps
        ' true to index 1.
        If dtRS.Rows(0)("Sincronizza").ToString.ToUpper = "TRUE" Then cmbSincroDeliveryTakeAway.SelectedIndex = 1
        ' Index 1 is set first, so it remains if the stored reparto value cannot be applied.
        cmbRepartoFiscale.SelectedIndex = 1
        cmbRepartoFiscale.SelectedIndex = dtRS.Rows(0)("reparto_fiscale")
        cmbCategoria.SelectedValue = dtRS.Rows(0)("id_cat")

        cmbSottocategoria.SelectedValue = dtRS.Rows(0)("id_sca")
        cmbGestioneMagazzino.SelectedIndex = dtRS.Rows(0)("GestioneMagazzino")

        ' A null TakeAway selects the first entry.
        If IsDBNull(dtRS.Rows(0)("TakeAway")) Then
            cmbYouCanEat.SelectedIndex = 0
        Else
            cmbYouCanEat.SelectedIndex = dtRS.Rows(0)("TakeAway")
        End If

        cmbIvaV.Text = dtRS.Rows(0)("iva")
        cmbIvaA.Text = dtRS.Rows(0)("iva")
        cmbIvaA.Text = dtRS.Rows(0)("ivaA")
        txtPrezzoA.Text = FormatNumber(dtRS.Rows(0)("prezzoA"), 5)
        txtFoodCost.Text = FormatNumber(dtRS.Rows(0)("prezzoA"), 5)

        ' With no purchase price stored and components in the grid, the cost is computed from the
        ' grid instead.
        If dtRS.Rows(0)("prezzoA") = 0 And dgDistintaBase.Rows.Count > 0 Then
            CalcolaCostoProduzione(False)
        End If

        'COSTO
        If m_Attivita_Piva = "07497571211" Then
            ' For this one activity tax number, list prices show 5 decimals; otherwise they show
            ' 2.
            txtListino1.Text = FormatNumber(dtRS.Rows(0)("listino1"), 5)
            txtListino2.Text = FormatNumber(dtRS.Rows(0)("listino2"), 5)
            txtListino3.Text = FormatNumber(dtRS.Rows(0)("listino3"), 5)
            txtListino4.Text = FormatNumber(dtRS.Rows(0)("listino4"), 5)
            txtListino5.Text = FormatNumber(dtRS.Rows(0)("listino5"), 5)
        Else
            txtListino1.Text = FormatNumber(dtRS.Rows(0)("listino1"), 2)
            txtListino2.Text = FormatNumber(dtRS.Rows(0)("listino2"), 2)
            txtListino3.Text = FormatNumber(dtRS.Rows(0)("listino3"), 2)
            txtListino4.Text = FormatNumber(dtRS.Rows(0)("listino4"), 2)
            txtListino5.Text = FormatNumber(dtRS.Rows(0)("listino5"), 2)
        End If

        txtDisponibilità.Text = FormatNumber(dtRS.Rows(0)("disponibilita"), 2)

        txtDisponibilitàGiornaliera.Text = dtRS.Rows(0)("disponibilitaGiornaliera")

        ' Non-numeric daily availability, including empty text, is shown as 0.
        If Not IsNumeric(txtDisponibilitàGiornaliera.Text) Then
            txtDisponibilitàGiornaliera.Text = 0
        End If

        txtNote.Text = dtRS.Rows(0)("note").ToString

        txtCantina.Text = dtRS.Rows(0)("Cantina").ToString
        txtRegione.Text = dtRS.Rows(0)("Regione").ToString

        txtAnnata.Text = dtRS.Rows(0)("Annata").ToString
        ' An Annata of 0 means no vintage and is shown as an empty box.
        If txtAnnata.Text = "0" Then txtAnnata.Clear()

        cmbStampanteReparto1.SelectedValue = dtRS.Rows(0)("StampanteReparto").ToString
        cmbStampanteReparto2.SelectedValue = dtRS.Rows(0)("StampanteReparto2").ToString
        cmbStampanteReparto3.SelectedValue = dtRS.Rows(0)("StampanteReparto3").ToString

        cmbMenuGiorno.SelectedIndex = dtRS.Rows(0)("MenuGiorno").ToString
        cmbMenuPrezzoFisso.SelectedIndex = dtRS.Rows(0)("MenuGiornoPrezzoFisso").ToString
        txtTempoProduzione.Text = dtRS.Rows(0)("TempoProduzione").ToString
        ' The stored text is compared with False: "False" selects index 0, and any other value
        ' selects 1.
        If dtRS.Rows(0)("ControllaPrezzoZero").ToString = False Then cmbControllaPrezzo.SelectedIndex = 0 Else cmbControllaPrezzo.SelectedIndex = 1
        txtFornitore.Tag = dtRS.Rows(0)("id_for").ToString

        ' The supplier name is looked up only for a positive supplier id kept in the Tag.
        If Val(txtFornitore.Tag) > 0 Then txtFornitore.Text = getFornitore(Val(txtFornitore.Tag))

        txtCodiceFornitore.Text = dtRS.Rows(0)("CodiceFornitore").ToString

        cmbTipoScadenzaEdicola.SelectedIndex = Val(dtRS.Rows(0)("TipoScadenza").ToString)
        txtYouCanEatCountPranzo.Text = Val(dtRS.Rows(0)("YouCanEatCountPranzo").ToString)
        txtYouCanEatCountCena.Text = Val(dtRS.Rows(0)("YouCanEatCount").ToString)

        ' Weight and tare are shown with 3 decimals.
        txtPeso.Text = FormatNumber(dtRS.Rows(0)("Peso").ToString, 3)
        txtTara.Text = FormatNumber(dtRS.Rows(0)("Tara").ToString, 3)

        dtRS.Dispose()

        ' These loaders run after the record is shown and read the id from txtID.
        CompilaGridMenuGiorno()
        CompilaDistintaBase()
        CompilaSchede()

        CaricaImmagine("")

        ' Without the price-editing permission, the purchase price, the five list prices and the
        ' menu price column are locked.
        If getAutorizzazioneUtente(m_Key_Fun_ModificaPrezzoArticoli, False, True) = False Then

            txtPrezzoA.Enabled = False
            txtListino1.Enabled = False
            txtListino2.Enabled = False
            txtListino3.Enabled = False
            txtListino4.Enabled = False
            txtListino5.Enabled = False
            dgMenuGiorno.Columns("MenuPrezzo").ReadOnly = True
        Else

            txtPrezzoA.Enabled = True
            txtListino1.Enabled = True
            txtListino2.Enabled = True
            txtListino3.Enabled = True
            txtListino4.Enabled = True
            txtListino5.Enabled = True
            dgMenuGiorno.Columns("MenuPrezzo").ReadOnly = False
        End If

        Select Case cmbMenuGiorno.SelectedIndex

        End Select

        ' Negative stock turns dark red, and anything else turns green. The minimum stock turns
        ' red when it exceeds availability, for example a minimum of 5 against 3 available.
        If DecimaleDB(txtDisponibilità.Text) < 0 Then txtDisponibilità.ForeColor = Color.FromArgb(192, 0, 0) Else txtDisponibilità.ForeColor = Color.Green
        If DecimaleDB(txtQntScortaMin.Text) > DecimaleDB(txtDisponibilità.Text) Then txtQntScortaMin.ForeColor = Color.FromArgb(192, 0, 0) Else txtQntScortaMin.ForeColor = Color.Green

        ' A barcode shared by more than one article raises a warning that gives the count.
        If txtBarcode.Text <> String.Empty Then
            Dim nItem As Long = getBarcodeCount(txtBarcode.Text)
            If nItem > 1 Then
                MsgBoxExt("Attenzione ci sono " & nItem & " articoli associati a questo barcode " & txtBarcode.Text & "!", True, True, False, Nothing, "")
            End If
        End If

        txtArticolo.Focus()
        ' Puts the caret at the end of the article name.
        txtArticolo.Select(txtArticolo.TextLength, 1)

    End Sub

    ''' <summary>
    ''' Fills the bill-of-materials grid for the article in txtID, and writes price corrections back
    ''' to the database as it goes.
    ''' </summary>
    Private Sub CompilaDistintaBase()

        Dim dtRSLEG As DataTable
        Dim pPrezzoConIva As Decimal
        Dim pPrezzoScontoImportoFisso As Decimal
        Dim pPrezzoOriginale As Decimal
        Dim pCassa As Boolean
        Dim aggiornato As Boolean = False

        ' Clearing first stops rows from a previously shown article from building up.
        dgDistintaBase.Rows.Clear()

        dtRSLEG = getDataTable("SELECT Articoli_Legami_Scarico.id_sys, Articoli_Legami_Scarico.id_art, Articoli.barcode, " &
                               " Articoli.Articolo, Articoli_Legami_Scarico.quantita, Articoli.Um, " &
                               " Articoli.PrezzoA, Articoli_Legami_Scarico.Prezzo, Articoli_Legami_Scarico.Prezzo_Meno, " &
                               " Articoli_Legami_Scarico.Cassa FROM Articoli_Legami_Scarico, Articoli WHERE Articoli_Legami_Scarico.id_art=Articoli.id_sys" &
                               " And Articoli_Legami_Scarico.Id_rif='" & Val(txtID.Text) & "'", "Table", Nothing, True)

        For Each R As DataRow In dtRSLEG.Rows

            pPrezzoScontoImportoFisso = R("Prezzo_Meno")
            pPrezzoConIva = R("Prezzo")

            pPrezzoOriginale = CDec(R("PrezzoA"))
            pCassa = CBool(R("Cassa"))
            Dim arrotondato As Boolean = False

            ' When the component's purchase price is set and differs from the stored line price,
            ' the purchase price wins. For example, a PrezzoA of 2.50 against a stored 2.00 shows
            ' 2.50 in blue, and UpdatePrezzoDistintaBase saves 2.50. A PrezzoA of 0 keeps the
            ' stored price.
            If pPrezzoOriginale <> 0 AndAlso pPrezzoOriginale <> pPrezzoConIva Then
                'allineo il prezzo a quello di acquisto
                pPrezzoConIva = pPrezzoOriginale
                arrotondato = True
                aggiornato = True
            End If

            ' The values follow the grid's column order, starting with an empty first cell.
            Dim iRow As Integer = dgDistintaBase.Rows.Add(Nothing, R("id_sys"), R("id_art"), R("Articolo").ToString.ToUpper, R("Um").ToString.ToUpper, pPrezzoScontoImportoFisso, pPrezzoConIva, pCassa, R("quantita"))

            If arrotondato = True Then
                dgDistintaBase.Rows(iRow).Cells("Prezzo").Style.ForeColor = Color.Blue

                UpdatePrezzoDistintaBase(R("id_sys"), pPrezzoOriginale)

            End If

        Next

        dtRSLEG.Dispose()

        ' The cost is recalculated only when there are at least two rows. The article's purchase
        ' price is saved only if some component price was realigned above.
        If dgDistintaBase.Rows.Count > 1 Then
            'ricalcolo il Costo di produzione
            CalcolaCostoProduzione(True)

            If aggiornato = True Then
                UpdatePrezzoAcquisto(Val(txtID.Text), txtPrezzoA.Text, 0)
            End If

        End If

        ' Leaves no row highlighted after loading.
        dgDistintaBase.ClearSelection()

    End Sub

End Class
