Imports System.IO
Imports System.Net
Imports System.Xml
Imports Newtonsoft.Json

''' <summary>
''' Checks of the values typed into the forms (numbers, dates, VAT number, tax code, e-mail, IP),
''' and the small helpers for web calls, logs and XML nodes that the forms share.
''' </summary>
Partial Module mdlGenerale

#Region "Validazione"
    ''' <summary>
    ''' Checks the text of a control (a TextBox, a grid's editing control) for its type and, when
    ''' valid, writes it back in its standard form. Returns True when the text is NOT valid, as
    ''' every Validating handler assigns it to e.Cancel. nDecimali below zero means 2.
    ''' </summary>
    Public Function ValidateControl(nTipo As ValidateTipoDati, oControl As Object, nDecimali As Integer) As Boolean
        If oControl Is Nothing Then Return False
        Dim sText As String = CStr(oControl.Text).Trim
        Dim bolValid As Boolean = True
        If nDecimali < 0 Then nDecimali = 2

        Select Case nTipo
            Case ValidateTipoDati.Numerico
                bolValid = sText = String.Empty OrElse IsNumeric(sText)
            Case ValidateTipoDati.Valuta
                If sText = String.Empty Then sText = "0"
                bolValid = IsNumeric(sText)
                If bolValid Then oControl.Text = FormatNumber(CDec(sText), nDecimali)
            Case ValidateTipoDati.Data
                bolValid = sText = String.Empty OrElse IsDate(sText)
                If bolValid And sText <> String.Empty Then oControl.Text = Format(CDate(sText), "dd/MM/yyyy")
            Case ValidateTipoDati.Ora
                bolValid = sText = String.Empty OrElse IsDate(sText)
                If bolValid And sText <> String.Empty Then oControl.Text = Format(CDate(sText), "HH:mm")
            Case ValidateTipoDati.CoficeFiscale
                bolValid = sText = String.Empty OrElse CheckCodiceFiscale(sText, True) OrElse CheckPartitaIVA(sText, False, False)
            Case ValidateTipoDati.PartitaIva
                bolValid = CheckPartitaIVA(sText, False, False)
            Case ValidateTipoDati.PasswordNumerica
                bolValid = Text.RegularExpressions.Regex.IsMatch(sText, "^[0-9]*$")
        End Select

        If Not bolValid Then MsgAlert("Attenzione, valore non valido: " & sText, "warning")
        Return Not bolValid
    End Function

    ''' <summary>
    ''' Italian VAT number: 11 digits, the last one the check digit (an "IT" prefix is allowed).
    ''' An empty number passes unless bolObbligatoria.
    ''' </summary>
    Public Function CheckPartitaIVA(sPartitaIva As String, bolObbligatoria As Boolean, bolMessaggio As Boolean) As Boolean
        Dim s As String = Trim(sPartitaIva).ToUpper
        Dim bolValid As Boolean
        If s.StartsWith("IT") Then s = s.Substring(2)

        If s = String.Empty Then
            bolValid = Not bolObbligatoria
        ElseIf Text.RegularExpressions.Regex.IsMatch(s, "^[0-9]{11}$") Then
            Dim nSomma As Integer = 0
            For i As Integer = 0 To 9
                Dim n As Integer = Val(s(i))
                If i Mod 2 = 1 Then
                    n = n * 2
                    If n > 9 Then n = n - 9
                End If
                nSomma += n
            Next
            bolValid = (10 - nSomma Mod 10) Mod 10 = Val(s(10))
        End If

        If Not bolValid And bolMessaggio Then
            MsgBoxExt("Attenzione, controllare la partita iva inserita!", True, False, False, Nothing, "")
        End If
        Return bolValid
    End Function

    ''' <summary>
    ''' Italian tax code of a person: its layout, and with bolCarattereControllo its check letter.
    ''' </summary>
    Public Function CheckCodiceFiscale(sCodiceFiscale As String, bolCarattereControllo As Boolean) As Boolean
        Dim oCF As New clsCodiceFiscale
        If bolCarattereControllo Then Return oCF.CheckCodiceFiscale(sCodiceFiscale)
        Return oCF.CheckFormato(sCodiceFiscale)
    End Function

    Public Function IsValidEmailFormat(ByVal sEmail As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(sEmail, "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
    End Function

    ''' <summary>
    ''' True for a dotted IPv4 address such as 192.168.1.20 (a printer name is not one).
    ''' </summary>
    Public Function getIpIsValid(sIp As String) As Boolean
        Dim oIp As IPAddress = Nothing
        If sIp Is Nothing OrElse sIp.Split("."c).Length <> 4 Then Return False
        Return IPAddress.TryParse(sIp.Trim, oIp)
    End Function

    ''' <summary>
    ''' A phone number as a messaging service wants it: digits only.
    ''' </summary>
    Public Function FormatTelefonoText(sTelefono As String) As String
        Return Text.RegularExpressions.Regex.Replace(If(sTelefono, String.Empty), "[^0-9]", String.Empty)
    End Function
#End Region

#Region "Web e file"
    ''' <summary>
    ''' Sends an HTTP request and returns the body of the answer, an error answer's body included.
    ''' oData is sent as it is when a String, as JSON otherwise, and not at all when Nothing.
    ''' sToken goes as a Bearer authorization; sContentType replaces application/json; bolJson asks
    ''' for a JSON answer. Returns Nothing when the server can't be reached.
    ''' </summary>
    Public Function postDataStringV2(sUrl As String, oData As Object, sMethod As String, Optional sToken As String = "", Optional sContentType As String = "", Optional bolJson As Boolean = False) As String
        Try
            Dim oRequest As HttpWebRequest = CType(WebRequest.Create(sUrl), HttpWebRequest)
            oRequest.Method = sMethod
            oRequest.ContentType = If(sContentType <> String.Empty, sContentType, "application/json")
            If bolJson Then oRequest.Accept = "application/json"
            If sToken <> String.Empty Then oRequest.Headers.Add("Authorization", "Bearer " & sToken)

            If oData IsNot Nothing Then
                Dim sBody As String = If(TypeOf oData Is String, CStr(oData), JsonConvert.SerializeObject(oData))
                Dim aBody() As Byte = Text.Encoding.UTF8.GetBytes(sBody)
                oRequest.ContentLength = aBody.Length
                Using oStream As Stream = oRequest.GetRequestStream()
                    oStream.Write(aBody, 0, aBody.Length)
                End Using
            End If

            Dim oResponse As WebResponse
            Try
                oResponse = oRequest.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                oResponse = ex.Response
            End Try
            Using oReader As New StreamReader(oResponse.GetResponseStream())
                Return oReader.ReadToEnd()
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends a timestamped text to the day's log file Log\sName_yyyyMMdd.txt beside the program.
    ''' </summary>
    Public Sub CreateLogFiletTxt(sText As String, sName As String)
        Try
            Dim sDir As String = m_Local_Dir_Application & "Log\"
            Directory.CreateDirectory(sDir)
            File.AppendAllText(sDir & sName & "_" & Format(Now, "yyyyMMdd") & ".txt", Format(Now, "dd/MM/yyyy HH:mm:ss") & " " & sText & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a child by name and returns its text. With sKeyValue2 it reads a grandchild inside
    ''' that named element, and the last match wins. With only sValue it returns the first non-empty
    ''' grandchild. With neither it returns the first non-empty child. Errors are skipped rather
    ''' than raised, so a missing element usually yields an empty string.
    ''' </summary>
    Public Function getValueNode(ByRef xmlListNode As XmlNodeList, sKeyValue As String, Optional sKeyValue2 As String = "", Optional sValue As String = "") As String
        Dim s As String = String.Empty
        On Error Resume Next
        For Each ChildNode As XmlNode In xmlListNode
            If ChildNode.Name = sKeyValue Then
                If sKeyValue2 <> String.Empty Then
                    Dim xmlListNode2 As XmlNodeList = ChildNode(sKeyValue2).ChildNodes

                    For Each ChildNode2 As XmlNode In xmlListNode2
                        ' For CODICEFISCALE every child matches regardless of name, so the text of
                        ' the last child is returned.
                        If ChildNode2.Name = sValue Or sKeyValue2.ToUpper = "CODICEFISCALE" Then
                            s = ChildNode2.InnerText
                        End If
                    Next
                Else
                    If sValue <> String.Empty Then
                        For Each ChildNode2 As XmlNode In ChildNode
                            If ChildNode2.Name = sValue Then
                                s = ChildNode2.InnerText
                                ' This value is passed over, so the next CodiceValore is tried,
                                ' either in the same element or in a later CodiceArticolo.
                                If sKeyValue = "CodiceArticolo" And s = "22042138" Then
                                    Continue For
                                End If
                                If s <> String.Empty Then
                                    Return s
                                End If
                            End If
                        Next
                    Else
                        s = ChildNode.InnerText
                        If s <> String.Empty Then
                            Return s
                        End If
                    End If
                End If
            End If
        Next
        Return s
    End Function
#End Region

#Region "Apertura di file e cartelle"
    ''' <summary>
    ''' Mono 6.8 can't shell-open a document, a folder or an address: Process.Start with
    ''' UseShellExecute ends in "Cannot find the specified file", as its own fallback to xdg-open is
    ''' never reached. Set up with this module, before any screen: under Mono such a start goes to
    ''' ShellExecute (the Windows API stand-in, which opens it with xdg-open, or lp for PRINT), so
    ''' the program's calls stay as they are. Windows opens them itself.
    ''' </summary>
    Private ReadOnly m_ShellExecuteMono As Boolean = setShellExecuteMono()

    Private Function setShellExecuteMono() As Boolean
        If Type.GetType("Mono.Runtime") Is Nothing Then Return False
        Dim oPrefisso As New HarmonyLib.HarmonyMethod(GetType(mdlGenerale).GetMethod("ProcessStartShell", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic))
        Call New HarmonyLib.Harmony("RalnoRex.ShellExecute").Patch(GetType(Process).GetMethod("Start", Type.EmptyTypes), prefix:=oPrefisso)
        Return True
    End Function

    ''' <summary>Runs before Process.Start: False when ShellExecute has opened the file, folder or address.</summary>
    Private Function ProcessStartShell(__instance As Process, ByRef __result As Boolean) As Boolean
        Dim sFile As String = __instance.StartInfo.FileName
        If Not __instance.StartInfo.UseShellExecute Then Return True
        If Not sFile.Contains("://") Then sFile = sFile.Replace("\"c, "/"c)
        If Not (Directory.Exists(sFile) OrElse File.Exists(sFile) OrElse sFile.Contains("://")) Then Return True
        Dim nEsito As Long = ShellExecute(0, __instance.StartInfo.Verb, sFile, __instance.StartInfo.Arguments, __instance.StartInfo.WorkingDirectory, SW_SHOW)
        If nEsito <= 32 Then Throw New ComponentModel.Win32Exception(CInt(nEsito))
        __result = True
        Return False
    End Function
#End Region

#Region "Porte seriali"
    ''' <summary>
    ''' Mono on Linux never raises SerialPort.DataReceived. Set up with this module, before any
    ''' screen: under Mono, AscoltaPortaSeriale runs after every SerialPort.Open, so the program's
    ''' calls stay as they are. Windows raises the event itself.
    ''' </summary>
    Private ReadOnly m_AscoltoSerialeMono As Boolean = setAscoltoSerialeMono()

    Private Function setAscoltoSerialeMono() As Boolean
        If Type.GetType("Mono.Runtime") Is Nothing Then Return False
        Dim oDopo As New HarmonyLib.HarmonyMethod(GetType(mdlGenerale).GetMethod("AscoltaPortaSeriale", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic))
        Call New HarmonyLib.Harmony("RalnoRex.SerialPort").Patch(GetType(IO.Ports.SerialPort).GetMethod("Open", Type.EmptyTypes), postfix:=oDopo)
        Return True
    End Function

    ''' <summary>
    ''' Runs after SerialPort.Open: while the port stays open, a background thread raises the
    ''' event (through the port's own OnDataReceived) whenever bytes wait, so the form's handler
    ''' reads them as on Windows.
    ''' </summary>
    Private Sub AscoltaPortaSeriale(__instance As IO.Ports.SerialPort)
        Dim sp As IO.Ports.SerialPort = __instance
        Const Membri As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim oEvento As Reflection.MethodInfo = GetType(IO.Ports.SerialPort).GetMethod("OnDataReceived", Membri, Nothing, {GetType(IO.Ports.SerialDataReceivedEventArgs)}, Nothing)
        If oEvento Is Nothing OrElse Not sp.IsOpen Then Exit Sub
        Dim oArgs As Object = Activator.CreateInstance(GetType(IO.Ports.SerialDataReceivedEventArgs), Membri, Nothing, {IO.Ports.SerialData.Chars}, Nothing)
        Dim t As New Threading.Thread(Sub()
                                          Do While sp.IsOpen
                                              Try
                                                  If sp.BytesToRead > 0 Then oEvento.Invoke(sp, {oArgs})
                                              Catch ex As Exception
                                              End Try
                                              Threading.Thread.Sleep(50)
                                          Loop
                                      End Sub) With {.IsBackground = True}
        t.Start()
    End Sub
#End Region

End Module
