''' <summary>
''' Closes the current cash-register shift. It stamps each open Documenti row (ChiusuraTurno still
''' 0) with a new shift-close number, prints a shift summary and, when GestioneCompletaCassa is 2,
''' stores the declared amounts and the imbalance in Documenti_Chiusure. The operator enters cash,
''' debit-card and credit-card amounts through a numeric keypad dialog, and SetValue keeps lblTotale
''' equal to their sum. That label text feeds both printouts and the stored declared total.
''' btnChiusuraTurno_Click runs the steps in order: take the number, read shift data, update, print,
''' insert. The print routines compute m_result_sbilancio, which the insert then reads, and
''' DialogResult plus the public m_result_chiusura_turno report the outcome.
''' </summary>
Public Class frmChiusuraTurno

    ''' <summary>
    ''' Shift-close number returned by getNumeroChiusuraTurno. It is public, so code outside the
    ''' form can read it, and it stays 0 until btnChiusuraTurno_Click sets it.
    ''' </summary>
    Public m_result_chiusura_turno As Long = 0
    ''' <summary>
    ''' Declared total minus getTotaleTurnoCassa for this close number, set by one of the print
    ''' routines and written as CT_Sbilancio. It is negative when less was declared than the shift
    ''' total.
    ''' </summary>
    Dim m_result_sbilancio As Decimal = 0

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' A Static local in an instance method is kept per form instance, so the fonts and colours
        ' below are applied only on the first activation, not each time the form regains focus.
        Static bLoadFormMaximized As Boolean = False

        If bLoadFormMaximized = False Then
            uiFormatForm(Me, True, False)
            lblTotale.Font = New Font("Verdana", 16, FontStyle.Bold)
            lblDichiarazione.ForeColor = Color.FromArgb(192, 0, 0)
            lblTotale.ForeColor = Color.FromArgb(192, 0, 0)

            lblMessaggio.Font = New Font("Segoe UI Semibold", 11.35, FontStyle.Bold)

            bLoadFormMaximized = True
        End If

    End Sub

    Private Sub frmChiusuraTurno_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetLanguage()

        ' The declared-amounts panel is shown only in mode 2, the same setting that makes
        ' btnChiusuraTurno_Click insert a Documenti_Chiusure row with those amounts.
        If My.Settings.GestioneCompletaCassa = 2 Then
            pnlDichiarato.Visible = True
        End If

    End Sub

    Private Sub btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click

        ' Cancel reports that no shift was closed, and m_result_chiusura_turno keeps whatever
        ' value it had.
        DialogResult = Windows.Forms.DialogResult.Cancel

        Close()

    End Sub

    Private Sub btnChiusuraTurno_Click(sender As System.Object, e As System.EventArgs) Handles btnChiusuraTurno.Click

        Dim sSQL As String = String.Empty

        ' An error in any step below, or a failed update or insert (clsSqlDB shows its own
        ' message), skips the success message and DialogResult.OK.
        On Error GoTo ErrChiusuraTurno

        ' The number is taken first because the update, CT_Numero and getTotaleTurnoCassa in both
        ' print routines all use it.
        m_result_chiusura_turno = getNumeroChiusuraTurno(connDB)

        Dim sInizioTurno As String = getInizioTurno()
        Dim dtPrelievi As DataTable = getTurnoPrelievi()
        Dim dtVersamenti As DataTable = getTurnoVersamenti()

        Dim objDB As New clsSqlDB
        objDB.sqlConnection = connDB
        objDB.sqlTable = "Documenti"

        ' Sets ChiusuraTurno to the new number on every row still at 0. With Multicassa above 0,
        ' only rows with this register's id_cassa are changed; otherwise id_cassa is not filtered.
        objDB.sqlSetField("ChiusuraTurno", m_result_chiusura_turno, clsSqlDB.sqlTipoDati.Numerico)
        objDB.sqlSetWhere("ChiusuraTurno", 0, clsSqlDB.sqlTipoDati.Numerico)
        If My.Settings.Multicassa > 0 Then
            objDB.sqlSetWhere("id_cassa", My.Settings.CassaID, clsSqlDB.sqlTipoDati.Numerico)
        End If
        ' On failure the sub leaves before printing or inserting the close row, and DialogResult
        ' is not set to OK.
        If Not objDB.sqlUpdate(False) Then Exit Sub

        ' StampaPreconto selects the printout. With any value other than the three handled there,
        ' nothing prints and m_result_sbilancio is not recomputed.
        InitStampaTurno(sInizioTurno, dtPrelievi, dtVersamenti)

        If My.Settings.GestioneCompletaCassa = 2 Then
            objDB = New clsSqlDB
            objDB.sqlConnection = connDB
            objDB.sqlTable = "Documenti_Chiusure"

            ' The declared amounts come straight from the text boxes and lblTotale as displayed,
            ' that is, the text SetValue last wrote there.
            objDB.sqlSetField("Data", Now, clsSqlDB.sqlTipoDati.Testo)
            objDB.sqlSetField("Tipo", "CT", clsSqlDB.sqlTipoDati.Testo)
            objDB.sqlSetField("id_usr", m_Login_Id, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_Numero", m_result_chiusura_turno, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_Contanti", txtContanti.Text, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_Bancomat", txtBancomat.Text, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_CarteDiCredito", txtCartaCredito.Text, clsSqlDB.sqlTipoDati.Numerico)
            ' The form collects no meal-voucher amount, so CT_BuoniPasto is fixed at 0.
            objDB.sqlSetField("CT_BuoniPasto", 0, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_Dichiarato", lblTotale.Text, clsSqlDB.sqlTipoDati.Numerico)
            objDB.sqlSetField("CT_Sbilancio", m_result_sbilancio, clsSqlDB.sqlTipoDati.Numerico)
            If Not objDB.sqlInsert(False) Then Exit Sub
        End If

        dtPrelievi.Dispose()
        objDB = Nothing

        ' Reached only when the update and, in mode 2, the insert both succeeded.
        MsgBoxExt("Comando chiusura turno eseguito con successo.", True, False, False, Nothing, "")

        DialogResult = Windows.Forms.DialogResult.OK
        Exit Sub

ErrChiusuraTurno:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Sets the title, message and close-button captions through getLanguage, one fixed language
    ''' key per control.
    ''' </summary>
    Private Sub SetLanguage()

        getLanguage("key_title_chiusura_turno", lblTitolo.Text, "", True)
        getLanguage("key_caption_messag_chiusura_turno", lblMessaggio.Text, "", False)
        getLanguage("key_button_chiusura_turno", btnChiusuraTurno.Text, "", True)

    End Sub

    ''' <summary>
    ''' Opens the numeric keypad titled PREZZO and writes the entered value into tValue as currency
    ''' with two decimals. It then recomputes lblTotale as the sum of the three boxes. Any box whose
    ''' text is not numeric is reset to zero first, so CDec cannot fail. Example: cash 100,00, debit
    ''' 30,50 and an empty credit box give a total of 130,50.
    ''' </summary>
    Private Sub SetValue(ByRef tValue As TextBox)

        frmTastieraNumerica.m_Title = "PREZZO"
        frmTastieraNumerica.ShowDialog()

        Dim mPrice As Decimal = frmTastieraNumerica.m_Value
        ' Disposing the default instance after reading m_Value means the next reference to
        ' frmTastieraNumerica creates a fresh form.
        frmTastieraNumerica.Dispose()

        tValue.Text = FormatCurrency(mPrice, 2)

        If Not IsNumeric(txtContanti.Text) Then
            txtContanti.Text = "0,00"
        End If
        If Not IsNumeric(txtBancomat.Text) Then
            txtBancomat.Text = "0,00"
        End If
        If Not IsNumeric(txtCartaCredito.Text) Then
            txtCartaCredito.Text = "0,00"
        End If

        lblTotale.Text = FormatCurrency(CDec(txtContanti.Text) + CDec(txtBancomat.Text) + CDec(txtCartaCredito.Text), 2)

    End Sub

    ''' <summary>
    ''' Clicking either the text box or its button opens the keypad for that amount, and the same
    ''' pairing applies to the two handlers below.
    ''' </summary>
    Private Sub btnContanti_Click(sender As System.Object, e As System.EventArgs) Handles txtContanti.Click, btnContanti.Click

        SetValue(txtContanti)

    End Sub

    Private Sub btnBancomat_Click(sender As System.Object, e As System.EventArgs) Handles txtBancomat.Click, btnBancomat.Click

        SetValue(txtBancomat)

    End Sub

    Private Sub btnCartaCredito_Click(sender As System.Object, e As System.EventArgs) Handles txtCartaCredito.Click, btnCartaCredito.Click

        SetValue(txtCartaCredito)

    End Sub

    ''' <summary>
    ''' Chooses the printout from StampaPreconto. The 80mm driver and department-printer settings
    ''' use StampaChiusuraTurnoDriver. The register setting prints only when RegistratoreCassa
    ''' contains MICRELEC ETHERNET. The Boolean results are not checked, so a print that returns
    ''' False does not stop the close.
    ''' </summary>
    Private Sub InitStampaTurno(ByVal sInizioTurno As String, ByRef dtPrelievi As DataTable, ByRef dtVersamenti As DataTable)

        Dim sTipoStampantePreconto As String = My.Settings.StampaPreconto
        Dim sTipoRegistratore As String = My.Settings.RegistratoreCassa

        If sTipoStampantePreconto = "Driver Windows 80mm" Or sTipoStampantePreconto = "Stampante di Reparto" Then
            StampaChiusuraTurnoDriver(sInizioTurno, dtPrelievi, dtVersamenti)
        End If
        ' UCase makes the register-name match case-insensitive, and other register types print
        ' nothing.
        If sTipoStampantePreconto = "Registratore di Cassa" Then If UCase(sTipoRegistratore).Contains("MICRELEC ETHERNET") Then StampaChiusuraTurno_MICRELEC_ETHERNET(sInizioTurno, dtPrelievi, dtVersamenti)

    End Sub

    ''' <summary>
    ''' Builds the summary on a clsPrint80mm object and sends it either to a Windows printer or over
    ''' ESC/POS to an IP address. It returns False without printing when the declared total is not
    ''' numeric, is below 1, or when the printer reports a status problem.
    ''' </summary>
    Private Function StampaChiusuraTurnoDriver(ByVal sInizioTurno As String, ByRef dtPrelievi As DataTable, ByRef dtVersamenti As DataTable) As Boolean

        Dim objPrint As New clsPrint80mm

        Dim sTipoStampantePreconto As String = String.Empty
        Dim m_print_escpos_on As Boolean = False
        Dim m_print_escpos_ip As String = String.Empty

        On Error Resume Next

        ' A declared total under 1, including 0,00, ends the routine before anything is printed or
        ' m_result_sbilancio is computed.
        If IsNumeric(lblTotale.Text) = False Then Return False
        If CDec(lblTotale.Text) < 1 Then Return False

        sTipoStampantePreconto = My.Settings.StampaPreconto

        If sTipoStampantePreconto = "Driver Windows 80mm" Or sTipoStampantePreconto = "Stampante di Reparto" Then

            Dim m_print_escpos_name As String = ""

            ' A named printer replaces the default, while Stampante Predefinita leaves the printer
            ' clsPrint80mm starts with.
            If My.Settings.StampantePreconto <> "Stampante Predefinita" Then
                objPrint.m_printer_name = My.Settings.StampantePreconto
            End If

            If sTipoStampantePreconto = "Stampante di Reparto" Then

                ' For a department printer the stored driver value is either an IP address, which
                ' switches to ESC/POS over the network, or a printer name that overrides the one
                ' set above.
                Dim sTmpDriver As String = getDriverStampante(My.Settings.StampantePreconto)

                If getIpIsValid(sTmpDriver) Then
                    m_print_escpos_on = True
                    m_print_escpos_ip = sTmpDriver
                Else
                    m_print_escpos_on = False
                    m_print_escpos_name = sTmpDriver
                End If

            End If

            If m_print_escpos_name <> "" Then
                objPrint.m_printer_name = m_print_escpos_name
            End If

            objPrint.PrintIntestazioneAzienda(1, 9, False, 0, False, False, True)

            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Operatore: " & m_Login_Name.ToUpper, 0, 10, False, 0, False, "") 'intestazione impiegato 
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota 
            objPrint.PrintRow("Inizio Turno: " & sInizioTurno, 0, 10, False, 0, False, "") 'Inizio Turno 
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Fine Turno: " & Now, 0, 10, False, 0, False, "") 'Fine Turno 
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            ' The deposits and withdrawals sections appear only when rows exist. Each row prints
            ' its note in upper case with its totale, and the section total sums totale; for
            ' example, 50,00 and 20,00 print Totale Versamenti 70,00.
            If dtVersamenti.Rows.Count > 0 Then
                Dim dVersamenti As Decimal = 0
                objPrint.PrintRow("*** RIEPILOGHI VERSAMENTI ***", 1, 10, False, 0, False, "") 'evidenza
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                For Each rHeader As DataRow In dtVersamenti.Rows
                    objPrint.PrintRow(rHeader("note").ToString.ToUpper & " " & FormatNumber(rHeader("totale").ToString, 2), 0, 10, False, 0, False, "")
                    objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                    dVersamenti = dVersamenti + CDec(rHeader("totale").ToString)
                Next
                objPrint.PrintRow("Totale Versamenti: " & FormatNumber(dVersamenti, 2), 0, 10, True, 0, False, "")
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            End If

            If dtPrelievi.Rows.Count > 0 Then
                Dim dPrelievi As Decimal = 0
                objPrint.PrintRow("*** RIEPILOGHI PRELIEVI ***", 1, 10, False, 0, False, "") 'evidenza
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                For Each rHeader As DataRow In dtPrelievi.Rows
                    objPrint.PrintRow(rHeader("note").ToString.ToUpper & " " & FormatNumber(rHeader("totale").ToString, 2), 0, 10, False, 0, False, "")
                    objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                    dPrelievi = dPrelievi + CDec(rHeader("totale").ToString)
                Next
                objPrint.PrintRow("Totale Prelievi: " & FormatNumber(dPrelievi, 2), 0, 10, True, 0, False, "")
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            End If

            ' The declared section is always printed on this path, showing each text box and the
            ' label total.
            objPrint.PrintRow("*** RIEPILOGHI DICHIARATO ***", 1, 10, False, 0, False, "") 'evidenza
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Contanti: " & FormatNumber(txtContanti.Text, 2), 0, 10, False, 0, False, "") 'Contanti
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Bancomat: " & FormatNumber(txtBancomat.Text, 2), 0, 10, False, 0, False, "") 'Bancomat
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Carte di Credito: " & FormatNumber(txtCartaCredito.Text, 2), 0, 10, False, 0, False, "") 'Carte di Credito
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            objPrint.PrintRow("Totale Dichiarato: " & FormatNumber(lblTotale.Text, 2), 0, 10, True, 0, False, "") 'Totale
            objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            ' m_result_sbilancio is set here and on the register path, and the insert into
            ' Documenti_Chiusure reads it afterwards, so printing has to run before that insert.
            ' If neither path computes it, the field keeps its earlier value
            ' (0 on a fresh form). Example: declared 150,50 against 160,00 gives -9,50.
            m_result_sbilancio = CDec(lblTotale.Text) - getTotaleTurnoCassa(CInt(m_result_chiusura_turno))
            If m_result_sbilancio <> 0 Then
                objPrint.PrintRow("Totale Sbilancio: " & FormatNumber(m_result_sbilancio, 2), 0, 10, True, 0, False, "")
                objPrint.PrintRow("", 0, 10, False, 0, False, "") 'Riga vuota
            End If
            objPrint.PrintRow(Today & "  " & TimeOfDay, 2, 10, False, -15, False, "") 'Data e ora
            objPrint.PrintRow(String.Empty, 0, 10, False, 0, False, "") 'Riga vuota

            ' The Windows path asks getStatusPrint first, and any non-empty status text aborts
            ' with False before printing. The ESC/POS path instead queries the printer at the IP
            ' address and aborts if that check fails.
            If m_print_escpos_on = False Then

                If getStatusPrint(objPrint.m_printer_name) <> String.Empty Then
                    Return False
                End If

                objPrint.Print(1)
            Else

                objPrint.m_esc_pos_ip = m_print_escpos_ip

                If objPrint.escposSendGetStatus() = False Then
                    Return False
                End If

                objPrint.PrintEscPos(1, True)

            End If

        End If

        objPrint = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Prints the same summary as a non-fiscal receipt on the register, between NoFiscalOpen and
    ''' NoFiscalClose. Withdrawals come before deposits here, the reverse of the driver printout.
    ''' Its only return statement returns True.
    ''' </summary>
    Private Function StampaChiusuraTurno_MICRELEC_ETHERNET(ByVal sInizioTurno As String, ByRef dtPrelievi As DataTable, ByRef dtVersamenti As DataTable) As Boolean

        Dim objRegCassa As New clsRegMicrelec(1, 0) 'on,Sleep_Time=0

        Dim sTmp As String = String.Empty
        Dim sTipoStampantePreconto As String = String.Empty

        Dim dTotaleTurnoCassa As Decimal = 0

        On Error Resume Next

        objRegCassa.NoFiscalOpen()

        objRegCassa.NoFiscalPrintIntestazioneAzienda()

        objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
        objRegCassa.NoFiscalPrintRow("Operatore: " & m_Login_Name.ToUpper, 0) 'intestazione impiegato 
        objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota 
        objRegCassa.NoFiscalPrintRow("Inizio Turno: " & sInizioTurno, 0) 'Inizio Turno 
        objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
        objRegCassa.NoFiscalPrintRow("Fine Turno: " & Now, 0) 'Fine Turno 
        objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
        objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota

        If dtPrelievi.Rows.Count > 0 Then
            Dim dPrelievi As Decimal = 0
            objRegCassa.NoFiscalPrintRow("*** RIEPILOGHI PRELIEVI ***", 1) 'evidenza
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            For Each rHeader As DataRow In dtPrelievi.Rows
                objRegCassa.NoFiscalPrintRow(rHeader("note").ToString.ToUpper & " " & FormatNumber(rHeader("totale").ToString, 2), 0)
                objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
                dPrelievi = dPrelievi + CDec(rHeader("totale").ToString)
            Next
            objRegCassa.NoFiscalPrintRow("Totale Prelievi: " & FormatNumber(dPrelievi, 2), 0)
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
        End If

        If dtVersamenti.Rows.Count > 0 Then
            Dim dVersamenti As Decimal = 0
            objRegCassa.NoFiscalPrintRow("*** RIEPILOGHI VERSAMENTI ***", 1) 'evidenza
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            For Each rHeader As DataRow In dtVersamenti.Rows
                objRegCassa.NoFiscalPrintRow(rHeader("note").ToString.ToUpper & " " & FormatNumber(rHeader("totale").ToString, 2), 0)
                objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
                dVersamenti = dVersamenti + CDec(rHeader("totale").ToString)
            Next
            objRegCassa.NoFiscalPrintRow("Totale Versamenti: " & FormatNumber(dVersamenti, 2), 0)
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
        End If

        ' The takings section and the imbalance are produced only when the declared total is above
        ' zero; otherwise m_result_sbilancio keeps its earlier value.
        If CDec(lblTotale.Text) > 0 Then
            objRegCassa.NoFiscalPrintRow("*** RIEPILOGHI INCASSI ***", 1) 'evidenza
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("Contanti: " & FormatNumber(txtContanti.Text, 2), 0) 'Contanti
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("Bancomat: " & FormatNumber(txtBancomat.Text, 2), 0) 'Bancomat
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("Carte di Credito: " & FormatNumber(txtCartaCredito.Text, 2), 0) 'Carte di Credito
            objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            objRegCassa.NoFiscalPrintRow("Totale Dichiarato: " & FormatNumber(lblTotale.Text, 2), 0) 'Totale
            ' The result is also kept in m_result_sbilancio for the close row.
            dTotaleTurnoCassa = CDec(lblTotale.Text) - getTotaleTurnoCassa(CInt(m_result_chiusura_turno))
            m_result_sbilancio = dTotaleTurnoCassa
            If dTotaleTurnoCassa <> 0 Then
                ' Only the absolute value is printed, so the receipt does not show whether the
                ' till is short or over. For example, -9,50 prints as 9,50, while the stored
                ' CT_Sbilancio keeps the sign.
                objRegCassa.NoFiscalPrintRow("Sbilancio di : " & FormatNumber(Math.Abs(dTotaleTurnoCassa), 2), 0)
                objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            Else
                objRegCassa.NoFiscalPrintRow("", 0) 'Riga vuota
            End If
        End If

        objRegCassa.NoFiscalClose()

        objRegCassa = Nothing

        Return True

    End Function

End Class
