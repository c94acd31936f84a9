''' <summary>
''' Windows Forms dialog with buttons for fiscal cash register functions: the fiscal close, the
''' daily reading, the daily department, financial and VAT reports, a connection test, sending
''' pending data, clearing an open receipt, and a few sub-dialogs. Most handlers upper-case the
''' model name held in m_RegCassaName and compare it against fixed literals. For the matching model
''' they create a new driver object and call one method on it. The Ifs are separate rather than
''' ElseIf, but the literals all differ, so at most one branch runs per click, and a name that
''' matches none makes the click do nothing. No driver object is kept between clicks, and the only
''' outside value the form writes is m_RegLastChiusuraFiscale, after a confirmed fiscal close.
''' </summary>
Public Class frmRtFunzioni
    ''' <summary>
    ''' Per-instance flag that starts at False and is set to True only after the user confirms a
    ''' fiscal close. A new instance of the form starts over at False.
    ''' </summary>
    Dim bolChiusuraFiscale As Boolean = False

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' A Static local in an instance method lives as long as the form instance, so the flag
        ' survives between activations. Activated fires every time the form regains focus, and
        ' without the flag the formatting would be applied again on each return.
        Static bActivated As Boolean = False

        If Not (bActivated) Then
            ' Formatting runs once per form instance, on the first activation rather than in Load.
            Call uiFormatForm(Me, True, False)
            bActivated = True
        End If
    End Sub
    Private Sub frmRtFunzioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnChiusuraFiscale_Click(sender As Object, e As EventArgs) Handles btnChiusuraFiscale.Click


        ' Only the fiscal close asks for confirmation; the other device handlers send their
        ' command at once. Nothing in this block runs unless the dialog returns OK.
        If MsgBoxExt("Vuoi eseguire la chiusura fiscale del registartore di cassa?", False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then
            'CASSA CUSTOM XON/XOFF

            If UCase(m_RegCassaName) = "CUSTOM" Or UCase(m_RegCassaName) = "XON/XOFF" Then
                ' The two non-Ethernet names share one routine that is handed cSerialPort, instead
                ' of using a per-model class like the Ethernet names below.
                Call CUSTOMChiusuraGiornaliera(cSerialPort)
            End If
            '-------------------------------------------------------------------------------------
            'CASSA XONXOFF --> USARLA PER LO STAR E ANCHE PER EPSON MA LA ESCO APPOSITAMENTE
            '-------------------------------------------------------------------------------------
            If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                ' Each Ethernet branch builds a new driver with argument 1, and the object goes
                ' out of scope at the end of the block. No connection object is reused between
                ' clicks.
                Dim xon As New clsRegXonXoff(1)
                xon.CashFiscalClose()
            End If
            '-------------------------------------------------------------------------------------
            'CASSA RCH
            '-------------------------------------------------------------------------------------
            If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                Dim rch As New clsRegRCH(1)
                rch.CashFiscalClose()
            End If
            '-------------------------------------------------------------------------------------
            'CASSA EPSON
            '-------------------------------------------------------------------------------------
            If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
                ' The Epson and Custom Ethernet drivers follow the same pattern as XON/XOFF and
                ' RCH: construct with 1, then call CashFiscalClose.
                Dim epson As New clsRegEpsonPos(1)
                epson.CashFiscalClose()
            End If
            '-------------------------------------------------------------------------------------
            'CASSA CUSTOM
            If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
                Dim custom As New clsRegCustomPos(1)
                custom.CashFiscalClose()
            End If
            '-------------------------------------------------------------------------------------
            'CASSA MICRELEC
            '-------------------------------------------------------------------------------------
            If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
                ' Both Micrelec names map to the same class. Only this fiscal-close call passes
                ' 45000 as the second constructor argument; the reading, the reports and the
                ' receipt clearing all pass 0.
                Dim mic As New clsRegMicrelec(1, 45000)
                mic.CashFiscalClose()
            End If

            '-------------------------------------------------------------------------------------
            'CASSA DITRON
            '-------------------------------------------------------------------------------------
            If UCase(m_RegCassaName) = "DITRON WINECR" Then
                ' The Ditron driver is constructed without arguments, unlike every other model
                ' class in this form.
                Dim custom As New clsDitronWinEcr
                custom.CashFiscalClose()
            End If

            ' Set after whichever branch ran, once the user confirmed. Today has a zero time part,
            ' so two closes on the same day store the same value. There is no Try block, so if a
            ' driver call throws, neither this line nor the flag below is reached.
            m_RegLastChiusuraFiscale = Today
            bolChiusuraFiscale = True
        End If

    End Sub

    ''' <summary>
    ''' The daily reading mirrors the fiscal close dispatch, with the same model names and
    ''' constructor arguments except Micrelec's 0, and calls CashReadFiscalClose. It asks for no
    ''' confirmation and leaves the close date and the flag unchanged.
    ''' </summary>
    Private Sub BtnLetturaGiornaliera_Click(sender As Object, e As EventArgs) Handles btnLetturaGiornaliera.Click
        'CASSA CUSTOM XON/XOFF PER EPSON
        If UCase(m_RegCassaName) = "CUSTOM" Or UCase(m_RegCassaName) = "XON/XOFF" Then
            ' As in the close, the non-Ethernet names go through a shared routine given
            ' cSerialPort.
            Call CUSTOMLetturaGiornaliera(cSerialPort)
        End If
        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim xon As New clsRegXonXoff(1)
            xon.CashReadFiscalClose()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            rch.CashReadFiscalClose()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.CashReadFiscalClose()
        End If

        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim cm As New clsRegCustomPos(1)
            cm.CashReadFiscalClose()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            ' The second Micrelec argument is 0 here, where the fiscal close passes 45000.
            Dim mic As New clsRegMicrelec(1, 0)
            mic.CashReadFiscalClose()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA DITRON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim custom As New clsDitronWinEcr
            custom.CashReadFiscalClose()
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it and hands Cancel to the
    ''' caller. The caller gets Cancel whether or not a fiscal close was done in this session.
    ''' </summary>
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The department report passes the code "REP" to ReportGiornalieri. The financial and VAT
    ''' handlers below are identical except for the code, "FIN" and "IVA". None of the three has a
    ''' branch for the plain "CUSTOM" or "XON/XOFF" names, so the click has no effect with those
    ''' models.
    ''' </summary>
    Private Sub btnGiornalieroReparti_Click(sender As Object, e As EventArgs) Handles btnGiornalieroReparti.Click
        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim xon As New clsRegXonXoff(1)
            xon.ReportGiornalieri("REP")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            rch.ReportGiornalieri("REP")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.ReportGiornalieri("REP")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.ReportGiornalieri("REP")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            ' Micrelec is again built with 0 as its second argument. Both Micrelec names share
            ' this branch.
            Dim mic As New clsRegMicrelec(1, 0)
            mic.ReportGiornalieri("REP")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA DITRON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim custom As New clsDitronWinEcr
            custom.ReportGiornalieri("REP")
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the department report, with code "FIN". A model added to one report handler
    ''' has to be added to all three, or that report stays silent for it.
    ''' </summary>
    Private Sub BtnGiornalieroFinanziari_Click(sender As Object, e As EventArgs) Handles btnGiornalieroFinanziari.Click

        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim xon As New clsRegXonXoff(1)
            xon.ReportGiornalieri("FIN")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            rch.ReportGiornalieri("FIN")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.ReportGiornalieri("FIN")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.ReportGiornalieri("FIN")
        End If

        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            Dim mic As New clsRegMicrelec(1, 0)
            mic.ReportGiornalieri("FIN")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA DITRON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim custom As New clsDitronWinEcr
            custom.ReportGiornalieri("FIN")
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the other two report handlers, with code "IVA".
    ''' </summary>
    Private Sub BtnGiornalieroIva_Click(sender As Object, e As EventArgs) Handles btnGiornalieroIva.Click
        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim xon As New clsRegXonXoff(1)
            xon.ReportGiornalieri("IVA")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            rch.ReportGiornalieri("IVA")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.ReportGiornalieri("IVA")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.ReportGiornalieri("IVA")
        End If

        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            Dim mic As New clsRegMicrelec(1, 0)
            mic.ReportGiornalieri("IVA")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA DITRON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim custom As New clsDitronWinEcr
            custom.ReportGiornalieri("IVA")
        End If
    End Sub

    ''' <summary>
    ''' Uses the VB default instance of frmRTFunzioniLeggiDgfe. A form shown with ShowDialog is not
    ''' disposed when it closes, so it is disposed here, and the next reference through the default
    ''' instance creates a fresh form.
    ''' </summary>
    Private Sub BtnStampaDGFE_Click(sender As Object, e As EventArgs) Handles btnStampaDGFE.Click
        frmRTFunzioniLeggiDgfe.ShowDialog()
        frmRTFunzioniLeggiDgfe.Dispose()
    End Sub

    ''' <summary>
    ''' Only RCH, Epson and Custom Ethernet run the test. XON/XOFF Ethernet and Micrelec get a
    ''' not-available message. Ditron and the serial names match no branch, so the click is silent
    ''' for them.
    ''' </summary>
    Private Sub BtnTestConnessione_Click(sender As Object, e As EventArgs) Handles btnTestConnessione.Click
        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            ' Each supported driver is built with 1 and asked once for TestConnessioneAGE; the
            ' result is not examined here.
            Dim rch As New clsRegRCH(1)
            rch.TestConnessioneAGE()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.TestConnessioneAGE()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.TestConnessioneAGE()
        End If

        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            ' Both Micrelec names get the same not-available message instead of a device call.
            MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
        End If
        '-------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Same model coverage as the connection test. RCH, Epson and Custom Ethernet call
    ''' InviaDatiPendentiAGE, XON/XOFF Ethernet and Micrelec get the not-available message, and the
    ''' rest fall through without feedback.
    ''' </summary>
    Private Sub btnInviaFilePendenti_Click(sender As Object, e As EventArgs) Handles btnInviaFilePendenti.Click
        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            rch.InviaDatiPendentiAGE()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ep.InviaDatiPendentiAGE()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.InviaDatiPendentiAGE()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
        End If
        '-------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Each model clears an open receipt differently. XON/XOFF Ethernet opens a receipt first and
    ''' then closes it with -1 and zero. RCH, Micrelec and Ditron close directly with 1 and zero,
    ''' and RCH and Ditron also pass True. Epson and Custom call setClear instead. The plain serial
    ''' names have no branch here.
    ''' </summary>
    Private Sub BtnChiudiScontrinoAperto_Click(sender As Object, e As EventArgs) Handles btnChiudiScontrinoAperto.Click
        ' Declared once but assigned a new DataTable in each branch that calls FiscalClose. Each
        ' call therefore receives a table with no columns and no rows.
        Dim dt As DataTable

        '-------------------------------------------------------------------------------------
        'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
            Dim xon As New clsRegXonXoff(1)
            ' XON/XOFF Ethernet is the only model that calls FiscalOpen before FiscalClose, and
            ' the only one that passes -1 as the second argument.
            xon.FiscalOpen()
            dt = New DataTable
            xon.FiscalClose(dt, -1, 0D)
        End If
        '-------------------------------------------------------------------------------------
        'CASSA RCH
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "RCH ETHERNET" Then
            Dim rch As New clsRegRCH(1)
            dt = New DataTable
            rch.FiscalClose(dt, 1, 0D, True)
        End If
        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
            Dim ep As New clsRegEpsonPos(1)
            ' Epson and Custom Ethernet skip FiscalClose and the DataTable entirely and call
            ' setClear.
            ep.setClear()
        End If
        '-------------------------------------------------------------------------------------
        'CASSA CUSTOM
        If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
            Dim ep As New clsRegCustomPos(1)
            ep.setClear()
        End If

        '-------------------------------------------------------------------------------------
        'CASSA MICRELEC
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
            Dim mic As New clsRegMicrelec(1, 0)
            dt = New DataTable
            ' Micrelec passes only three arguments, without the trailing True used by RCH and
            ' Ditron.
            mic.FiscalClose(dt, 1, 0D)
        End If
        '-------------------------------------------------------------------------------------
        'CASSA DITRON
        '-------------------------------------------------------------------------------------
        If UCase(m_RegCassaName) = "DITRON WINECR" Then
            Dim custom As New clsDitronWinEcr
            dt = New DataTable
            custom.FiscalClose(dt, 1, 0D, True)
        End If
    End Sub

    Private Sub btnEliminaScontrinoRT_Click(sender As Object, e As EventArgs) Handles btnEliminaScontrinoRt.Click
        ' A new frmScontrinoElimina is created for each click, so no state carries over from a
        ' previous deletion.
        Dim frm As New frmScontrinoElimina
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The success alert depends only on the dialog returning OK. Any other result closes
            ' it silently.
            MsgAlert("Comando eseguito con successo!", "info", False, False)
        End If
        ' ShowDialog does not dispose the form, so it is disposed here whatever the result.
        frm.Dispose()
    End Sub

    Private Sub btnImpostaDataOra_Click(sender As Object, e As EventArgs) Handles btnImpostaDataOra.Click
        ' The result of the date and time dialog is ignored. The form is disposed after it closes,
        ' as with the other modal sub-dialogs.
        Dim frm As New frmRTSetTime
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnDGFESpazioLibero_Click(sender As Object, e As EventArgs) Handles btnDGFESpazioLibero.Click
        ' Two gates come before any device command: getFormPassword must return True, and then the
        ' user must confirm the out-of-service warning.
        If getFormPassword() Then
            Dim strMsg As String = "Attenzione, lanciando il comando in corso lo stato del Registratore di Cassa andrà in FUORI SERVIZIO. " & vbCrLf & vbCrLf & " Si ricorda che per riattivare il registratore di cassa sarà necessario effettuare una nuova chiusura di cassa."
            ' The message warns that the register goes out of service and that a new close is
            ' needed to reactivate it. Cancelling here leaves the device untouched.
            If MsgBoxExt(strMsg, False, False, False, Nothing, "") = Windows.Forms.DialogResult.OK Then

                '-------------------------------------------------------------------------------------
                'CASSA RCH
                '-------------------------------------------------------------------------------------
                If UCase(m_RegCassaName) = "RCH ETHERNET" Then
                    Dim rch As New clsRegRCH(1)
                    ' Only RCH has a device command in this handler. Exit Sub ends the handler
                    ' right after it; the later checks could not match the same name, so this only
                    ' skips the remaining comparisons.
                    rch.EventoFuoriServizio()
                    Exit Sub
                End If
                '-------------------------------------------------------------------------------------
                'CASSA XONXOFF --> QUESTA SCOOK FUNZIONA PER LO STAR
                '-------------------------------------------------------------------------------------
                If UCase(m_RegCassaName) = "XON/XOFF ETHERNET" Then
                    ' Every listed model other than RCH gets the same not-available message. The
                    ' plain serial names get nothing.
                    MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                End If
                '-------------------------------------------------------------------------------------
                'CASSA MICRELEC
                '-------------------------------------------------------------------------------------
                If UCase(m_RegCassaName) = "MICRELEC ETHERNET" Or UCase(m_RegCassaName) = "MICRELEC ETHERNET 2.0" Then
                    MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                End If
                '-------------------------------------------------------------------------------------
                'CASSA DITRON
                '-------------------------------------------------------------------------------------
                If UCase(m_RegCassaName) = "DITRON WINECR" Then

                    MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                End If
                '-------------------------------------------------------------------------------------
                'CASSA EPSON
                '-------------------------------------------------------------------------------------
                If UCase(m_RegCassaName) = "EPSON ETHERNET" Then
                    MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                End If
                '-------------------------------------------------------------------------------------
                'CASSA CUSTOM
                If UCase(m_RegCassaName) = "CUSTOM ETHERNET" Then
                    MsgBoxExt("Comando ancora non disponibile per questa stampante fiscale!", False, False, False, Nothing, "")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the title label always targets the Epson driver, whatever m_RegCassaName holds, and
    ''' calls FiscalPrintRistampaUltimoScontrino on it without asking for confirmation.
    ''' </summary>
    Private Sub lblTitolo_Click(sender As Object, e As EventArgs) Handles lblTitolo.Click

        '-------------------------------------------------------------------------------------
        'CASSA EPSON
        '-------------------------------------------------------------------------------------
        Dim epson As New clsRegEpsonPos(1)
        epson.FiscalPrintRistampaUltimoScontrino()


    End Sub
End Class
