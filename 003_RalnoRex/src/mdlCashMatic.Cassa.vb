Imports IngenicoClass
Imports IngenicoClass.clsIngenicoInterop

''' <summary>
''' Card and online payments of the till (POSA): the Ingenico terminal through IngenicoClass and
''' its driver IAE17 (the terminal at the payment type's DriverPosIp/DriverPosPort), MultiSafePay
''' through frmCashMultiSafePay. SatisPay and Viva Wallet are outside payment services that
''' cannot be had here: their calls answer unpaid.
''' </summary>
Partial Module mdlCashMatic

    Private Sub AddRigaPagamento(ByRef dtPagamenti As DataTable, sCodice As String, nTotale As Decimal)
        If dtPagamenti Is Nothing Then dtPagamenti = New DataTable
        If Not dtPagamenti.Columns.Contains("Codice") Then
            dtPagamenti.Columns.Add("Codice", GetType(String))
            dtPagamenti.Columns.Add("Totale", GetType(Decimal))
            dtPagamenti.Columns.Add("Resto", GetType(Decimal))
        End If
        dtPagamenti.Rows.Add(sCodice, nTotale, 0D)
    End Sub

    Private Function Campo(sTesto As String) As String
        Return sTesto.TrimEnd(ChrW(0)).Trim
    End Function

    ''' <summary>
    ''' Pays sValue on the Ingenico terminal of the payment type oCodicePagamento. Approved (result
    ''' 00): the payment joins dtPagamenti and m_pos_result_id / m_pos_result_card_type hold the
    ''' transaction's STAN and card type; refused or unreachable: its reason is shown, False.
    ''' </summary>
    Public Function IngenicoPosInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, ByVal oCodicePagamento As Object) As Boolean
        Dim sCodice As String = If(oCodicePagamento, "").ToString
        Dim dt As New DataTable
        Try
            dt = getDataTableParametri("SELECT ISNULL(DriverPosIp,'') AS Ip, ISNULL(DriverPosPort,'') AS Porta, ISNULL(DriverTerminalId,'') AS Terminale FROM Tipo_Pagamenti WHERE Codice=@p0", sCodice)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        If dt.Rows.Count = 0 OrElse dt.Rows(0)("Ip").ToString = String.Empty Then
            MsgBoxExt("Attenzione, indirizzo del POS non impostato nel tipo pagamento!", False, False, False, Color.FromArgb(192, 0, 0), "")
            Return False
        End If
        Dim pos As New TPOSData, ecr As New TECRData, com As New TCOMParameters, eth As New TETHParameters
        Try
            initStructures(pos, ecr, com, eth)
            clsUtility.EncodeStringValueInField(dt.Rows(0)("Ip").ToString, eth.IPAddress)
            clsUtility.EncodeStringValueInField(dt.Rows(0)("Porta").ToString, eth.Port)
            IAE17AX_InitEth(eth)
            IAE17AX_SetTimeout(60)
            clsUtility.EncodeStringValueInField(CLng(Math.Round(sValue * 100)).ToString.PadLeft(8, "0"c), ecr.Amount)
            clsUtility.EncodeStringValueInField(My.Settings.CassaID.ToString.PadLeft(8, "0"c), ecr.ECRId)
            If dt.Rows(0)("Terminale").ToString <> String.Empty Then clsUtility.EncodeStringValueInField(dt.Rows(0)("Terminale").ToString, ecr.TerminalId)
            Dim nEsito As Integer = IAE17AX_Payment(ecr, pos)
            Dim oRisposta As structResponse = getResponse(pos)
            If nEsito < 0 OrElse Campo(oRisposta.TransactionResult) <> "00" Then
                MsgBoxExt("Pagamento POS non riuscito: " & Campo(oRisposta.KODescription), False, False, False, Color.FromArgb(192, 0, 0), "")
                Return False
            End If
            m_pos_result_id = Campo(oRisposta.STAN)
            m_pos_result_card_type = Campo(oRisposta.CardType)
            AddRigaPagamento(m_dtPagamenti, sCodice, sValue)
            Return True
        Catch ex As Exception
            MsgBoxExt("Pagamento POS non riuscito: " & ex.Message, False, False, False, Color.FromArgb(192, 0, 0), "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pays sValue through the MultiSafePay window; its payments and tip come back.
    ''' </summary>
    Public Function MultisafePayInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, ByVal oCodicePagamento As Object, ByVal bolMessage As Boolean) As Boolean
        Dim frm As New frmCashMultiSafePay With {.m_ValoreDaPagare = sValue, .m_CodicePagamento = If(oCodicePagamento, "").ToString}
        Dim bolPagato As Boolean = (frm.ShowDialog() = DialogResult.OK)
        If bolPagato Then
            m_dtPagamenti = frm.m_dtPagamenti
            m_pos_result_id = frm.m_result_pos_id
            m_pos_result_card_type = frm.m_result_card_type
            m_pos_result_tips = frm.m_result_mancia
        End If
        frm.Dispose()
        Return bolPagato
    End Function

    ''' <summary>
    ''' SatisPay: an outside payment service, not to be had here; the payment stays unpaid.
    ''' </summary>
    Public Function SatisPayPosInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, ByVal oCodicePagamento As Object) As Boolean
        MsgBoxExt("Servizio di pagamento SatisPay non raggiungibile.", False, False, False, Color.FromArgb(192, 0, 0), "")
        Return False
    End Function

    ''' <summary>
    ''' Viva Wallet: an outside payment service, not to be had here; the payment stays unpaid.
    ''' </summary>
    Public Function VivaWalletPosInitPagamento(ByVal sValue As Decimal, ByRef m_dtPagamenti As DataTable, ByVal oCodicePagamento As Object, ByVal bolMessage As Boolean) As Boolean
        MsgBoxExt("Servizio di pagamento Viva Wallet non raggiungibile.", False, False, False, Color.FromArgb(192, 0, 0), "")
        Return False
    End Function

End Module
