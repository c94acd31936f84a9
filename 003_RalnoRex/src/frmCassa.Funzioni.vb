' Implements cash-desk actions for the register form. These include the fiscal reading on the
' configured register, the back-office window of the installed automatic cash drawer, RFID-tag
' tables billed by elapsed minutes, card payments through a POS terminal, and cash withdrawals
' saved as documents and printed on an 80mm receipt. The methods share the form's state: the
' configured register name, the selected table ID and the ordered-items grid. SalvaPrelievoCassa
' depends on StampaRicevutaPrelievo80MM and CalcolaTotale. fxTagRfid prices an occupied tag with
' TagRfidCalcolaCosto.
Imports Newtonsoft


Imports System.Data.SqlClient

Imports System.Drawing.Printing
Imports System.Printing

Imports RalnoRex.clsAddPay

Partial Public Class frmCassa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the register driver by comparing the upper-cased configured name with fixed labels and
    ''' asks it to run CashReadFiscalClose. Micrelec accepts two labels. When no label matches,
    ''' bEsito stays False and the operator is told the reading is not available on this station.
    ''' </summary>
    Private Function InitLetturaFiscale()

        Dim bEsito As Boolean
        bEsito = False

        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then

            Dim oNewFun As New clsRegXonXoff(1)
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If UCase(m_RegCassaName) = "RCH ETHERNET" Then

            Dim oNewFun As New clsRegRCH(1)
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then

            Dim oNewFun As New clsRegEpsonPos(1)
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then

            Dim oNewFun As New clsRegCustomPos(1)
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then

            Dim oNewFun As New clsRegMicrelec(1, 0)
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If UCase(m_RegCassaName) = "DITRON WINECR" Then

            Dim oNewFun As New clsDitronWinEcr()
            oNewFun.CashReadFiscalClose()

            bEsito = True

        End If

        If Not bEsito Then
            MsgBoxExt("Attenzione, su questa postazione non è possibile eseguire la lettura fiscale!", True, True, False, Nothing, "")
        End If

    End Function

    ''' <summary>
    ''' Runs only for users authorized on the automatic-drawer key. It checks the drawer types in a
    ''' fixed priority (GLORYAPI, GLORY, CASHLOGY, CASHMATIC, VNE, CPI) and opens only the first one
    ''' found, so a station configured for two types always gets the earlier one.
    ''' </summary>
    Friend Shared Sub fxCassaAutomatica()

        Dim nPagam As Long
        nPagam = 0

        If getAutorizzazioneUtente(m_Key_Fun_CassettoAutomatico, True, True) Then

            If getExistPagamento("GLORYAPI") Then
                frmCashGloryV2Command.ShowDialog()
                frmCashGloryV2Command.Dispose()
            Else

                If getExistPagamento("GLORY") Then
                    frmCashGlory.GloryBackOffice()
                    frmCashGlory.Dispose()
                Else

                    If getExistPagamento("CASHLOGY") Then
                        frmCashLogy.cashlogyBackOffice()
                        frmCashLogy.Dispose()
                    Else

                        If getExistPagamento("CASHMATIC") Then
                            frmCashMaticCommad.ShowDialog()
                            frmCashMaticCommad.Dispose()
                        Else

                            ' For VNE and CPI the lookup returns a payment ID rather than a flag,
                            ' and that ID is handed to the command window before it is shown.
                            nPagam = getExistPagamentoVNE("VNE")

                            If nPagam > 0 Then
                                frmCashVNECommand.m_PagamentoID = nPagam
                                frmCashVNECommand.ShowDialog()
                                frmCashVNECommand.Dispose()
                            Else

                                nPagam = getExistPagamentoVNE("CPI")

                                If nPagam > 0 Then
                                    frmCashCPICommand.m_PagamentoID = nPagam
                                    frmCashCPICommand.ShowDialog()
                                    frmCashCPICommand.Dispose()
                                Else
                                    MsgBoxExt("Attenzione, nessuna cassa automatica installata!", False, False, False, Nothing, "")
                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads a tag code through the voucher dialog in RFID mode and prefixes it with "RF_" to get
    ''' the key stored on the table. An unknown tag claims the first free take-away table. A known
    ''' tag is priced by elapsed time: a positive cost is added to that table's order, and a zero
    ''' cost frees the table.
    ''' </summary>
    Private Sub fxTagRfid()

        Dim oFrmInputBadge As New frmVoucher
        Dim sIDRFID As String
        Dim bBonus As Boolean

        sIDRFID = String.Empty
        bBonus = False

        oFrmInputBadge.m_richiesta_rfid = True

        If oFrmInputBadge.ShowDialog = DialogResult.OK Then

            sIDRFID = "RF_" + oFrmInputBadge.m_voucher_codice
            bBonus = oFrmInputBadge.m_richiesta_rfid_bonus

        End If

        oFrmInputBadge.Dispose()

        ' A cancelled dialog leaves sIDRFID empty, so nothing else happens.
        If sIDRFID <> String.Empty Then

            Dim nTavolo As Integer

            nTavolo = getTavoloRFID(sIDRFID)

            If nTavolo = 0 Then

                nTavolo = getPrimoTavoloAsportoLibero(False)

                ' The table is set to state "O" and the tag key is stored on it; later scans find
                ' the table through getTavoloRFID.
                setStatoTavolo(nTavolo, "O", True, True, 0, False, sIDRFID, 0D, 0L, "")

                ' Without a bonus an empty time string is passed. With a bonus the time passed is
                ' 30 minutes past now, for example 14:10:00 when scanned at 13:40:00.
                If Not bBonus Then
                    setOraTavolo(nTavolo, "")
                Else
                    setOraTavolo(nTavolo, TimeOfDay.AddMinutes(30).ToString("HH:mm:ss"))
                End If

                MsgBoxExt("Grazie il Tag Rfid è stato attivato!", True, True, False, Color.FromArgb(0, 192, 0), "")

            Else

                Dim oraApertura As DateTime

                oraApertura = getTavoloOraApertura(nTavolo)

                Dim importoExtra As Decimal
                ' If the stored opening time is still in the future, as after a bonus, the
                ' computed cost is 0 and the no-extra branch runs.
                importoExtra = TagRfidCalcolaCosto(oraApertura)

                If Decimal.Compare(importoExtra, 0) > 0 Then

                    ' Selecting the table and marking the form as an RFID sale must happen before
                    ' the extra line is added and the order is reloaded into the grid.
                    m_ID_Tavolo_Selezionato = nTavolo
                    Me.m_RFID = True
                    lblTavolo.Text = sIDRFID

                    AddCostoConsegna(m_ID_Tavolo_Selezionato, 1, "TIMER EXTRA")

                    getOrdineTavolo(m_ID_Tavolo_Selezionato)

                Else

                    MsgBoxExt("Grazie per questo Tag Rfid non ci sono costi Extra da pagare!" & vbCrLf & vbCrLf & "Ora Apertura: " & oraApertura, False, False, False, Nothing, "")

                    setStatoTavolo(nTavolo, "L", True, True, 0, False, "", 0D, 0L, "")

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The cost is whole minutes since entry multiplied by 1, plus a default of 0. Assigning the
    ''' Double TotalMinutes to Int32 rounds it, so 44.6 minutes becomes 45 and costs 45. An entry
    ''' time at or after now costs 0.
    ''' </summary>
    Public Function TagRfidCalcolaCosto(ByVal oraIngresso As DateTime) As Decimal

        Const m_costo_default As Integer = 0

        Dim nMinuti As Int32
        nMinuti = (Now - oraIngresso).TotalMinutes

        If nMinuti <= 0 Then

            TagRfidCalcolaCosto = 0D

        Else

            TagRfidCalcolaCosto = (nMinuti + m_costo_default) * 1D

        End If

    End Function

    ''' <summary>
    ''' Opens the shared search form on the customer table key, only for authorized users; Dispose
    ''' resets the default instance so the next call starts fresh.
    ''' </summary>
    Private Sub fxClienti()

        If getAutorizzazioneUtente(m_Key_Frm_Clienti, True, True) Then

            frmRicercaForm.m_key = "TAB_CLI"
            frmRicercaForm.ShowDialog()
            frmRicercaForm.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Same flow as fxClienti, with the supplier table key.
    ''' </summary>
    Private Sub fxFornitori()

        If getAutorizzazioneUtente(m_Key_Frm_Fornitori, True, True) Then

            frmRicercaForm.m_key = "TAB_FOR"
            frmRicercaForm.ShowDialog()
            frmRicercaForm.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Charges the displayed total on a POS terminal the operator picks. The total comes from the
    ''' label text, so the label must hold a parsable number. Nothing happens when the total is zero
    ''' or negative, or when the picker is cancelled (ID 0).
    ''' </summary>
    Private Function fxViewPagamentiPos() As Boolean

        Dim bEsito As Boolean
        bEsito = False

        Dim m_id_pagamento As Integer : m_id_pagamento = 0
        Dim m_descrizione_pagamento As String : m_descrizione_pagamento = String.Empty

        Dim TotaleConto As Decimal
        TotaleConto = 0D
        Dim NumeroCoperti As String
        NumeroCoperti = String.Empty
        Dim ImportoMance As Decimal
        ImportoMance = 0D

        TotaleConto = Me.lblTotale.Text

        If Decimal.Compare(TotaleConto, 0) > 0 Then

            Dim oPag As New frmSceltaTouch

            oPag.m_type = "POS"

            If oPag.ShowDialog() = Windows.Forms.DialogResult.OK Then
                m_id_pagamento = oPag.m_result_id
                m_descrizione_pagamento = oPag.m_result_descrizione
            End If

            oPag.Dispose()

            If m_id_pagamento > 0 Then

                ' The provider checks run independently. If more than one matches, bEsito keeps
                ' the result of the last one called.
                If isPayIngenico(m_descrizione_pagamento, m_id_pagamento) Then
                    bEsito = IngenicoPosInitPagamento(FormatNumber(TotaleConto, 2), m_dtPagamenti, m_id_pagamento)
                End If

                If isPaySatisPay(m_descrizione_pagamento, m_id_pagamento) Then
                    bEsito = SatisPayPosInitPagamento(FormatNumber(TotaleConto, 2), m_dtPagamenti, m_id_pagamento)
                End If

                If isPayVivaWallet(m_descrizione_pagamento, m_id_pagamento) Then
                    bEsito = VivaWalletPosInitPagamento(FormatNumber(TotaleConto, 2), m_dtPagamenti, m_id_pagamento, True)
                End If

            End If

            ' Only after the terminal reports success is the payment line added and the selected
            ' table moved to state "S".
            If bEsito Then

                If Decimal.Compare(ImportoMance, 0) > 0 Then
                    AddMancia(ImportoMance)
                End If

                ' AddPagamento receives NumeroCoperti when it holds text, otherwise the
                ' upper-cased payment description.
                If NumeroCoperti <> String.Empty Then
                    AddPagamento(NumeroCoperti.ToUpper)
                Else
                    AddPagamento(m_descrizione_pagamento.ToUpper)
                End If

                If m_ID_Tavolo_Selezionato > 0 Then
                    setStatoTavolo(m_ID_Tavolo_Selezionato, "S", True, True, 0, False, "", 0D, 0L, "")
                End If

            End If

        End If

        fxViewPagamentiPos = bEsito

    End Function

    ''' <summary>
    ''' Finds the first grid row whose id_art is -5 and reads that row's Note from the database. The
    ''' note is split on ";" into transaction ID, card type and tip. For example, "AB12;visa;1.50"
    ''' gives ID "AB12", card "VISA" and tip "1,50". The loop stops at the first -5 row whatever the
    ''' outcome, so only that row is ever examined.
    ''' </summary>
    Private Function getRowTransationPos() As Boolean

        Dim i As Integer : i = 0
        Dim bEsito As Boolean : bEsito = False

        ' From here on, a failing statement is skipped and execution continues with the next one,
        ' so a bad cell value or query does not raise.
        On Error Resume Next

        For i = 0 To dgArticoliOrdinati.RowCount - 1

            If dgArticoliOrdinati.Item("id_art", i).Value = -5 Then

                Dim id_sys As Integer
                id_sys = dgArticoliOrdinati.Item("id_sys", i).Value

                If id_sys > 0 Then

                    Dim dt As DataTable
                    dt = getDataTable("SELECT * FROM Tavoli_Ordini_Articoli WHERE id_sys=" & id_sys)

                    If dt.Rows.Count > 0 Then

                        Dim infoVenduto As String
                        infoVenduto = dt.Rows(0).Item("Note").ToString

                        Dim listInfoVenduto() = Split(infoVenduto, ";")

                        ' Fewer than three parts leaves the result fields untouched and returns
                        ' False.
                        If listInfoVenduto.Length > 2 Then

                            m_pos_result_id = listInfoVenduto(0).ToString.ToUpper
                            m_pos_result_card_type = listInfoVenduto(1).ToString.ToUpper
                            m_pos_result_tips = Replace(listInfoVenduto(2).ToString, ".", ",")

                            bEsito = True

                            Exit For

                        Else

                            Exit For

                        End If

                    Else

                        Exit For

                    End If


                Else

                    Exit For

                End If

            End If

        Next

        getRowTransationPos = bEsito

    End Function

    ''' <summary>
    ''' Moves the cursor to the barcode box so the next scan or typed code goes there.
    ''' </summary>
    Private Sub lblCercar_Click(sender As Object, e As EventArgs)
        Me.txtBarcode.Focus()
    End Sub

    Private Sub fxVincita()
        CalcolaVincita("VINCITA")
    End Sub

    ''' <summary>
    ''' Saves a withdrawal as a "PRE" document numbered for the current year, prints it on 80mm
    ''' setups and optionally zeroes the winnings rows. It returns the new row ID. On a database
    ''' error it shows the message and returns 0, the default for Long.
    ''' </summary>
    Private Function SalvaPrelievoCassa(ByVal nImporto As Decimal, Optional ByVal sNotePrelievo As String = "PRELIEVO", Optional ByVal bolEliminaRigaVincita As Boolean = False) As Long

        Dim oDB As New clsSqlDB
        Dim lAnagraficaID As Long

        Dim sCodice As String : sCodice = String.Empty

        Dim tipoDoc As String : tipoDoc = "PRE"

        lAnagraficaID = 0
        sCodice = getNumeroDocumento(connDB, "Documenti", "numero", "data", Year(Today), tipoDoc, "")

        ' The amount is always stored as negative: 50 becomes -50, and -50 stays -50. Both
        ' Imponibile and Totale get the signed value.
        If Decimal.Compare(nImporto, 0) > 0 Then
            nImporto = nImporto * -1
        End If

        With oDB
            .sqlConnection = connDB
            .sqlTable = "Documenti"

            .sqlSetField("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("TipoDocumento", tipoDoc, clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("Data", Today, clsSqlDB.sqlTipoDati.DataOra)
            .sqlSetField("Ora", TimeOfDay, clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("Numero", sCodice, clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("id_cli", "0", clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("id_for", "0", clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("TipoPagamento", "1", clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("Corrispettivo", 0, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("Imponibile", nImporto, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("Aliquota", 0, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("Iva", 0, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("Totale", nImporto, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("Note", sNotePrelievo, clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            .sqlSetField("GuidRicevutaFiscale", String.Empty, clsSqlDB.sqlTipoDati.Testo)
            .sqlSetField("Pagato", True, clsSqlDB.sqlTipoDati.Booleano)

            ' lAnagraficaID is still 0 at this point, so a new row is inserted.
            If lAnagraficaID = 0 Then

                .sqlInsert(False)

            Else

                .sqlSetWhere("id_sys", lAnagraficaID, clsSqlDB.sqlTipoDati.Numerico)
                .sqlUpdate(False)

            End If

        End With

        If oDB.sqlErrorNumber <> 0 Then

            MsgBox(oDB.sqlErrorDescription, MsgBoxStyle.Critical)

        Else

            ' The receipt is printed only for the two 80mm modes, and it shows the negative
            ' amount. Its own result is ignored, so a print failure does not undo the saved
            ' document.
            If My.Settings.StampaPreconto = "Driver Windows 80mm" Or My.Settings.StampaPreconto = "Stampante di Reparto" Then
                StampaRicevutaPrelievo80MM(nImporto, sNotePrelievo, "")
            End If

            ' Matching is by upper-cased article name "VINCITA". Price and amount are written as
            ' "0,00" strings, and CalcolaTotale is then run so the displayed total drops by the
            ' withdrawn winnings.
            If bolEliminaRigaVincita Then

                Dim i As Integer : i = 0

                For i = 0 To dgArticoliOrdinati.Rows.Count - 1

                    If dgArticoliOrdinati.Item("Articolo", i).Value.ToString.ToUpper = "VINCITA" Then
                        dgArticoliOrdinati.Item("Prezzo", i).Value = "0,00"
                        dgArticoliOrdinati.Item("Importo", i).Value = "0,00"
                    End If

                Next

                CalcolaTotale()

            End If

            lAnagraficaID = oDB.sqlID

            oDB = Nothing

            SalvaPrelievoCassa = lAnagraficaID

        End If

    End Function

    ''' <summary>
    ''' Sums the Importo cells of every row named "VINCITA" in any letter case. Two such rows of 10
    ''' and 5 give 15, and no such rows give 0.
    ''' </summary>
    Private Function getVincitaRow() As Decimal

        Dim i As Integer : i = 0
        Dim nImporto As Decimal : nImporto = 0D

        For i = 0 To dgArticoliOrdinati.Rows.Count - 1

            If dgArticoliOrdinati.Item("Articolo", i).Value.ToString.ToUpper = "VINCITA" Then
                nImporto = nImporto + dgArticoliOrdinati.Item("Importo", i).Value
            End If

        Next

        getVincitaRow = nImporto

    End Function

    ''' <summary>
    ''' Builds a withdrawal receipt and sends it either through a Windows printer or as ESC/POS to a
    ''' network address. It returns True unless the printer status check fails, in which case it
    ''' returns False without printing.
    ''' </summary>
    Private Function StampaRicevutaPrelievo80MM(ByVal nImporto As Decimal, ByVal sDesrizione As String, Optional ByVal sNomeStampante As String = "") As Boolean

        Dim f As New clsPrint80mm

        Dim tipoStampantePreconto As String : tipoStampantePreconto = String.Empty
        Dim modalitaStampa As Boolean : modalitaStampa = False
        Dim modalitaStampaIp As String : modalitaStampaIp = String.Empty

        StampaRicevutaPrelievo80MM = True

        ' Errors in any statement below are skipped, so a layout or driver error does not stop the
        ' method, and the True set above is still returned.
        On Error Resume Next

        tipoStampantePreconto = My.Settings.StampaPreconto
        If tipoStampantePreconto = "Driver Windows 80mm" Or tipoStampantePreconto = "Stampante di Reparto" Then

            ' The configured printer name replaces the default unless the setting says to use the
            ' default printer.
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                f.m_printer_name = My.Settings.StampantePreconto
            End If

            ' For a department printer the configured name is resolved through getDriverStampante.
            ' A valid IP address switches to network ESC/POS. Anything else is treated as a
            ' Windows printer name.
            If tipoStampantePreconto = "Stampante di Reparto" Then

                Dim nomeStampante As String : nomeStampante = getDriverStampante(My.Settings.StampantePreconto)
                If getIpIsValid(nomeStampante) Then
                    modalitaStampa = True
                    modalitaStampaIp = nomeStampante
                Else
                    modalitaStampa = False
                    sNomeStampante = nomeStampante
                End If

            End If

            ' A non-empty name, whether passed by the caller or resolved above, takes priority
            ' over the configured one.
            If sNomeStampante <> String.Empty Then
                f.m_printer_name = sNomeStampante
            End If

            ' All header and body rows are added before either print call, because both Print and
            ' PrintEscPos send what has been accumulated in f.
            f.PrintIntestazioneAzienda(1, 9, False)

            f.PrintRow(String.Empty, 0, 10, False)
            f.PrintRow("TIPO: PRELIEVO", 0, 10, False)
            f.PrintRow(String.Empty, 0, 10, False)
            f.PrintRow(sDesrizione, 0, 10, False)
            f.PrintRow(String.Empty, 0, 10, False)
            f.PrintRow("IMPORTO: EURO " & FormatNumber(nImporto, 2), 0, 10, True)
            f.PrintRow(String.Empty, 0, 10, False)
            f.PrintRow("UTENTE: " & m_Login_Name.ToUpper, 0, 10, False)
            f.PrintRow(String.Empty, 0, 10, False)
            f.PrintRow(Today & "  " & TimeOfDay, 2, 10, False)
            f.PrintRow(String.Empty, 0, 10, False)

            If Not modalitaStampa Then

                ' A non-empty status string from getStatusPrint means the printer is not ready, so
                ' nothing is printed and False is returned.
                If getStatusPrint(f.m_printer_name) <> String.Empty Then
                    Return False
                Else
                    f.Print()
                End If

            Else

                f.m_esc_pos_ip = modalitaStampaIp

                ' The IP must be set before the status request, since escposSendGetStatus talks to
                ' that address.
                If Not f.escposSendGetStatus() Then
                    Return False
                Else
                    f.PrintEscPos(1)
                End If

            End If

        End If

        f = Nothing

    End Function

    ''' <summary>
    ''' Holds the settings of one entry: name, function, font size, background and text colour, and
    ''' visibility. Every value is kept as a string, so callers must convert font size, colours and
    ''' visibility themselves.
    ''' </summary>
    Public Class Voce

        Private _Nome As String
        Private _Funzione As String
        Private _FontSize As String
        Private _ColoreSfondo As String
        Private _ColoreTesto As String
        Private _Visibile As String

        Public Property Nome() As String
            Get
                Return _Nome
            End Get
            Set(ByVal value As String)
                _Nome = value
            End Set
        End Property

        Public Property Funzione() As String
            Get
                Return _Funzione
            End Get
            Set(ByVal value As String)
                _Funzione = value
            End Set
        End Property

        Public Property FontSize() As String
            Get
                Return _FontSize
            End Get
            Set(ByVal value As String)
                _FontSize = value
            End Set
        End Property

        Public Property ColoreSfondo() As String
            Get
                Return _ColoreSfondo
            End Get
            Set(ByVal value As String)
                _ColoreSfondo = value
            End Set
        End Property

        Public Property ColoreTesto() As String
            Get
                Return _ColoreTesto
            End Get
            Set(ByVal value As String)
                _ColoreTesto = value
            End Set
        End Property

        Public Property Visibile() As String
            Get
                Return _Visibile
            End Get
            Set(ByVal value As String)
                _Visibile = value
            End Set
        End Property

    End Class

End Class
