''' <summary>
''' Drives an external cash machine by exchanging plain files in a shared folder: commands and
''' amounts are written as text files, and results are read back from response files. A payment
''' starts in MisterUpInitPagamento, which may replace the amount with an earlier recorded MisterUp
''' total and then shows frmCashMisterUp as a dialog. The amount goes out through ingresso.txt, and
''' MisterUpGetSaldato parses the outcome from uscita.txt. Service operations write keywords to a
''' file named cmd, and MisterUpCheckLevels requests levels.xml. Every write goes through
''' CreteTextFile, which is gated by runDriverCashMisterUp.
''' </summary>
Module mdlCashMisterUp
#Region "Gestione istruzioni driver CASH DRO"
    Private m_DriverCashMisterUp As String = m_Local_Dir_RegCassa & "Cashmatic\CashmaticNetworkDriver.exe"
    ''' <summary>
    ''' Each exchange file path is built by appending a bare file name, so the trailing backslash is
    ''' required.
    ''' </summary>
    Private m_FolderCashMisterUp As String = "C:\MisterUp\"
    Private Function runDriverCashMisterUp() As Boolean
        ' Returns True unconditionally, so every "= False" guard in this module currently lets
        ' execution continue.
        runDriverCashMisterUp = True
    End Function
    ''' <summary>
    ''' File.Create truncates an existing file of the same name, so each write fully replaces the
    ''' previous command. Errors are shown to the user and reported as False rather than thrown.
    ''' </summary>
    Private Function CreteTextFile(ByVal sFileName As String, ByVal sFileContent As String) As Boolean
        Dim bolRet As Boolean = True
        If runDriverCashMisterUp() = False Then
            CreteTextFile = False
            Exit Function
        End If
        Try
            Dim sFile = System.IO.File.Create(sFileName)
            ' The True argument only affects GetPreamble; GetBytes emits no byte-order mark, so
            ' the file holds only the content bytes.
            Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(sFileContent)
            sFile.Write(info, 0, info.Length)
            sFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            bolRet = False
        End Try
        CreteTextFile = bolRet
    End Function
#End Region

#Region "Gestione fasi di pagamento"

    ''' <summary>
    ''' sValue is a local copy, but it is passed ByRef to checkTotaleCassaAutomatica and can be
    ''' changed there. For example, with sValue 30 and a MISTERUP row whose totale is 12.50, the
    ''' form is asked for 12.50.
    ''' </summary>
    Public Function MisterUpInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, Optional ByVal bolRunDriver As Boolean = False) As Boolean
        MisterUpInitPagamento = False
        On Error Resume Next
        If bolRunDriver = True Then
            If runDriverCashMisterUp() = False Then Exit Function
        End If

        checkTotaleCassaAutomatica(m_dtPagamenti, sValue)

        Dim frmCashMister As New frmCashMisterUp
        frmCashMister.m_ValoreDaPagare = sValue
        ' vbOK equals DialogResult.OK, so only an OK close counts as a completed payment.
        If frmCashMister.ShowDialog = vbOK Then
            MisterUpInitPagamento = True
            If m_dtPagamenti IsNot Nothing Then
                ' A caller table with two or more rows is kept as is. A shorter one is replaced by
                ' the form's table.
                If m_dtPagamenti.Rows.Count < 2 Then
                    m_dtPagamenti = frmCashMister.m_dtPagamenti
                End If
            Else
                If frmCashMister.m_dtPagamenti IsNot Nothing Then
                    m_dtPagamenti = frmCashMister.m_dtPagamenti
                End If
            End If
        Else
            MisterUpInitPagamento = False
        End If
        frmCashMister.Dispose()

    End Function

    ''' <summary>
    ''' Uses the first row whose Descrizione equals MISTERUP, ignoring case. Only a positive totale
    ''' overwrites the caller's amount. The function returns that total, or 0 when no row is found.
    ''' </summary>
    Private Function checkTotaleCassaAutomatica(ByRef m_dtPagamenti As DataTable, ByRef nValueDocument As Decimal) As Decimal
        checkTotaleCassaAutomatica = 0

        On Error Resume Next

        Dim nTotalePagatoMisterUp As Decimal = 0
        For Each row As DataRow In m_dtPagamenti.Rows
            If row("Descrizione").ToString.ToUpper = "MISTERUP" Then
                ' The string-to-Decimal conversion follows the current culture's decimal
                ' separator.
                nTotalePagatoMisterUp = row("totale").ToString
                Exit For
            End If
        Next
        If nTotalePagatoMisterUp > 0 Then
            nValueDocument = nTotalePagatoMisterUp
        End If
        checkTotaleCassaAutomatica = nTotalePagatoMisterUp
    End Function

    Public Function MisterUpSendTotale(ByVal nValore As Decimal) As Boolean
        MisterUpSendTotale = False
        If runDriverCashMisterUp() = False Then Exit Function
        Dim sValore As String

        ' The fourth optional argument turns off digit grouping. In a comma-decimal culture,
        ' 1234.5 becomes "1234,50", and the Replace below turns it into "I1234.50".
        sValore = "I" & FormatNumber(nValore, 2, , , TriState.False)
        sValore = sValore.Replace(",", ".")

        MisterUpSendTotale = CreteTextFile(m_FolderCashMisterUp & "ingresso.txt", sValore)
    End Function

    ''' <summary>
    ''' Expects four lines in uscita.txt: the inserted amount prefixed by S or I, the change
    ''' prefixed by R, the undispensed amount prefixed by M, and a payment line. Dots are turned
    ''' into commas before conversion, so "I12.50" gives 12.5 under a comma-decimal culture. Because
    ''' errors are skipped, any value that fails to parse stays at -1, which is also the return
    ''' value in that case.
    ''' </summary>
    Public Function MisterUpGetSaldato(ByRef inserito As Object, ByRef resto As Object, ByRef mancata_erogazione As Object, ByRef pagamento As Object) As Decimal
        MisterUpGetSaldato = -1
        Dim importo_inserito_decimal As Decimal = -1
        Dim importo_resto_decimal As Decimal = -1
        Dim importo_mancata_erogazione_decimal As Decimal = -1
        Dim m_pagamento As String = String.Empty


        On Error Resume Next

        Dim sReader As System.IO.StreamReader
        Dim sLine As String

        sReader = My.Computer.FileSystem.OpenTextFileReader(m_FolderCashMisterUp & "uscita.txt")
        sLine = sReader.ReadLine.ToUpper
        sLine = Replace(sLine, "S", "")
        sLine = Replace(sLine, "I", "")
        sLine = Replace(sLine, ".", ",")
        importo_inserito_decimal = FormatNumber(sLine, 2)

        sLine = UCase(sReader.ReadLine)
        sLine = Replace(sLine, "R", "")
        sLine = Replace(sLine, ".", ",")
        importo_resto_decimal = FormatNumber(sLine, 2)

        sLine = UCase(sReader.ReadLine)
        sLine = Replace(sLine, "M", "")
        sLine = Replace(sLine, ".", ",")
        importo_mancata_erogazione_decimal = FormatNumber(sLine, 2)

        sLine = UCase(sReader.ReadLine)
        m_pagamento = sLine

        inserito = importo_inserito_decimal
        resto = importo_resto_decimal
        mancata_erogazione = importo_mancata_erogazione_decimal
        pagamento = m_pagamento

        ' ReadLine yields Nothing when the file has fewer than four lines, so the output is
        ' normalized to an empty string.
        If pagamento Is Nothing Then pagamento = String.Empty
        sReader.Close()

        MisterUpGetSaldato = importo_inserito_decimal
    End Function

    Public Function MisterUpAnnulla() As Boolean
        MisterUpAnnulla = False
        If runDriverCashMisterUp() = False Then Exit Function
        ' Cancelling is signalled by overwriting the same ingresso.txt that carries the amount.
        MisterUpAnnulla = CreteTextFile(m_FolderCashMisterUp & "ingresso.txt", "ANNULLA")
    End Function
#End Region

#Region "Gestione carico e stato cassa"
    ''' <summary>
    ''' The empty checklevels.txt acts as the request. After a fixed 100 ms wait, levels.xml is
    ''' read. Any read failure is swallowed, so callers can receive an empty DataSet.
    ''' </summary>
    Public Function MisterUpCheckLevels() As DataSet
        Dim dsLevels As New DataSet
        If runDriverCashMisterUp() = False Then Exit Function

        Call CreteTextFile(m_FolderCashMisterUp & "checklevels.txt", "")
        Threading.Thread.Sleep(100)

        Try
            dsLevels.ReadXml(m_FolderCashMisterUp & "levels.xml")
        Catch ex As Exception
        End Try

        MisterUpCheckLevels = dsLevels
    End Function

    Public Function MisterUpSvuotaParzialeMonete() As Boolean
        MisterUpSvuotaParzialeMonete = False
        If runDriverCashMisterUp() = False Then Exit Function
        ' All service commands share the extensionless file cmd, so a new command overwrites any
        ' one not yet consumed.
        MisterUpSvuotaParzialeMonete = CreteTextFile(m_FolderCashMisterUp & "cmd", "coins_partial_withdrawal")
    End Function

    Public Function MisterUpSvuotaTotaleMonete() As Boolean
        MisterUpSvuotaTotaleMonete = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpSvuotaTotaleMonete = CreteTextFile(m_FolderCashMisterUp & "cmd", "coins_total_withdrawal")
    End Function

    Public Function MisterUpTrasferimentoParzialeBanconote() As Boolean
        MisterUpTrasferimentoParzialeBanconote = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpTrasferimentoParzialeBanconote = CreteTextFile(m_FolderCashMisterUp & "cmd", "notes_partial_transfer")
    End Function

    Public Function MisterUpTrasferimentoTotaleBanconote() As Boolean
        MisterUpTrasferimentoTotaleBanconote = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpTrasferimentoTotaleBanconote = CreteTextFile(m_FolderCashMisterUp & "cmd", "notes_total_transfer")
    End Function

    Public Function MisterUpSvuotamentoTotaleBanconote() As Boolean
        MisterUpSvuotamentoTotaleBanconote = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpSvuotamentoTotaleBanconote = CreteTextFile(m_FolderCashMisterUp & "cmd", "notes_total_withdrawal")
    End Function


    Public Function MisterUpInitRicarica() As Boolean
        MisterUpInitRicarica = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpInitRicarica = CreteTextFile(m_FolderCashMisterUp & "cmd", "start_refill")
    End Function
    Public Function MisterUpStopRicarica() As Boolean
        MisterUpStopRicarica = False
        If runDriverCashMisterUp() = False Then Exit Function
        MisterUpStopRicarica = CreteTextFile(m_FolderCashMisterUp & "cmd", "stop_refill")
    End Function


#End Region

#Region "Gestione utility"


    ''' <summary>
    ''' File.Delete does not throw for a missing file, and other errors are skipped, so the function
    ''' always returns True.
    ''' </summary>
    Public Function MisterUpClearFile() As Boolean
        MisterUpClearFile = True
        On Error Resume Next
        If runDriverCashMisterUp() = False Then Exit Function
        IO.File.Delete(m_FolderCashMisterUp & "ingresso.txt")
        IO.File.Delete(m_FolderCashMisterUp & "uscita.txt")
    End Function

#End Region


End Module
