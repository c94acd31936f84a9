''' <summary>
''' Text and number forms the register drivers print with, the register ports, and the fiscal
''' closing.
''' </summary>
Partial Module mdlRegCassa

    ''' <summary>
    ''' The register ports a driver is opened on: the number picks the register's address and
    ''' port settings (1 the first register, 2 the second).
    ''' </summary>
    Public Enum ENUM_PORTE_FISCALI
        m_LAN_PTD800F = 1
        m_LAN_CASSA2 = 2
    End Enum

    ''' <summary>
    ''' An article's description as a register prints it: accented letters plain, quotes and
    ''' marks left out, at most nMaxLenght characters, padded with spaces to that length when
    ''' bolCompleteSpace.
    ''' </summary>
    Public Function CUSTOMgetDescrizioneArticolo(ByVal sArticoloDescrizione As String, Optional ByVal nMaxLenght As Integer = 36, Optional ByVal bolCompleteSpace As Boolean = False) As String
        sArticoloDescrizione = Replace(sArticoloDescrizione, "à", "a")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "è", "e")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "é", "e")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ì", "i")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ò", "o")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "ù", "u")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "'", " ")
        sArticoloDescrizione = Replace(sArticoloDescrizione, """", "")
        sArticoloDescrizione = Replace(sArticoloDescrizione, "®", "")
        sArticoloDescrizione = Trim(sArticoloDescrizione)
        If sArticoloDescrizione.Length > nMaxLenght Then sArticoloDescrizione = Mid(sArticoloDescrizione, 1, nMaxLenght)
        If bolCompleteSpace AndAlso sArticoloDescrizione.Length < nMaxLenght Then sArticoloDescrizione &= Space(nMaxLenght - sArticoloDescrizione.Length)
        Return sArticoloDescrizione
    End Function

    Public Function MICRELECDescrizioneArticolo(ByVal sArticoloDescrizione As String, Optional ByVal nMaxLenght As Integer = 36, Optional ByVal bolCompleteSpace As Boolean = False) As String
        Return CUSTOMgetDescrizioneArticolo(sArticoloDescrizione, nMaxLenght, bolCompleteSpace)
    End Function

    ''' <summary>
    ''' An amount as the Custom protocol takes it: in cents, digits only ("12,50" gives "1250").
    ''' </summary>
    Public Function getCUSTOMValueNumber(ByVal sValue As String) As String
        Dim sImporto As String = Replace(Replace(sValue, "€", ""), " ", "")
        If Not IsNumeric(sImporto) Then Return "0"
        Return CLng(Math.Round(CDec(sImporto) * 100)).ToString
    End Function

    ''' <summary>
    ''' True when the receipt holds a row to be registered: one with a fiscal department (or any
    ''' row when the rows carry no department).
    ''' </summary>
    Public Function ExistAricoliFiscali(ByRef dtScontrino As DataTable) As Boolean
        If dtScontrino Is Nothing Then Return False
        For Each oRow As DataRow In dtScontrino.Rows
            If Not dtScontrino.Columns.Contains("RepartoFiscale") OrElse Val(oRow("RepartoFiscale").ToString) > 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The fiscal closing (Z report) on the till's register, through its driver as the fiscal
    ''' reading goes, once confirmed; then the documents not yet closed take the closing's number
    ''' and date. False when not confirmed or the register can't be reached.
    ''' </summary>
    Public Function ChiusuraFiscaleCassa() As Boolean
        If MsgBoxExt("Vuoi eseguire la chiusura fiscale del registratore di cassa?", False, False, False, Nothing, "") <> DialogResult.OK Then Return False
        Dim oReg As Object = getRegistratoreCassa(1)
        If oReg IsNot Nothing AndAlso Not oReg.CashFiscalClose() Then
            MsgBoxExt("Registratore di cassa non raggiungibile")
            Return False
        End If
        ExecuteQueryParametri("UPDATE Documenti SET ChiusuraCassa=@p0, ChiusuraCassaData=@p1 WHERE (ChiusuraCassa=0 OR ChiusuraCassa IS NULL)" &
                              If(My.Settings.Multicassa > 0, " AND id_cassa=@p2", ""), getNumeroChiusuraCassa(connDB), Today, My.Settings.CassaID)
        m_RegLastChiusuraFiscale = Today
        Return True
    End Function

End Module
