Imports System.Text
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Builds and runs SQL INSERT and UPDATE statements on the connection and table set through the
''' properties, from values queued as text. Callers queue column/value pairs with sqlSetField, which
''' formats each value as a SQL literal by its sqlTipoDati kind, and add equality conditions with
''' sqlSetWhere. Then they call sqlInsert or sqlUpdate, which join the queue into one statement.
''' sqlInsert clears the queue and stores the highest id_sys in sql_id, the row key that sqlSetImage
''' and sqlSetFile use to write binary columns afterwards. The image helpers shrink pictures wider
''' than 1140 pixels and re-encode them as JPEG before storage.
''' </summary>
Public Class clsSqlDB
    Private sql_connection As SqlConnection
    Private sql_table As String
    ''' <summary>
    ''' Holds the text that sqlSetWhere builds, from "WHERE" through each "AND" condition; nothing
    ''' in this class empties it, so conditions keep adding up for the life of the object.
    ''' </summary>
    Private sql_where As String
    ''' <summary>
    ''' Row key: set from the last sqlSetWhere value or, after sqlInsert, from getIdMax; sqlSetImage
    ''' and sqlSetFile put it in their WHERE id_sys clause.
    ''' </summary>
    Private sql_id As String
    ''' <summary>
    ''' sql_ErrorNumber and sql_ErrorDescription keep the last caught error, so callers can read
    ''' them after sqlInsert or sqlUpdate returns False.
    ''' </summary>
    Private sql_ErrorNumber As Long
    Private sql_ErrorDescription As String
    ''' <summary>
    ''' Parallel 1-based collections: item i of colField is the column name for item i of
    ''' colFieldValue, which already holds a finished SQL literal.
    ''' </summary>
    Private colField As New Collection
    Private colFieldValue As New Collection
#Region "Properties"
    ''' <summary>
    ''' The numeric values 1 to 4 are the Case labels used by sqlSetField and sqlSetWhere.
    ''' </summary>
    Public Enum sqlTipoDati
        Testo = 1
        Numerico = 2
        DataOra = 3
        Booleano = 4
    End Enum
    Public Property sqlConnection() As SqlConnection
        Get
            Return sql_connection
        End Get
        Set(ByVal value As SqlConnection)
            sql_connection = value
        End Set
    End Property
    Public Property sqlTable() As String
        Get
            Return sql_table
        End Get
        Set(ByVal value As String)
            sql_table = value
        End Set
    End Property
    Public ReadOnly Property sqlID() As Long
        Get
            Return sql_id
        End Get
    End Property
    Public ReadOnly Property sqlErrorNumber() As String
        Get
            Return sql_ErrorNumber
        End Get
    End Property
    Public ReadOnly Property sqlErrorDescription() As String
        Get
            Return sql_ErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' Reads the largest id_sys in sql_table through a short-lived reader; returns 0 only if the
    ''' query gives back no row.
    ''' </summary>
    Private Function getIdMax() As Long
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader

        cmd.Connection = sql_connection
        cmd.CommandText = "SELECT max(id_sys) as IdMax FROM " & sql_table

        rs = cmd.ExecuteReader()

        If rs.Read Then
            Dim dbid As Long = rs("IdMax")

            rs.Close()
            cmd.Dispose()

            Return dbid
        Else
            rs.Close()
            cmd.Dispose()

            Return 0
        End If
    End Function
    ''' <summary>
    ''' Queues one column and its literal. Nothing reaches the database until sqlInsert or sqlUpdate
    ''' runs. A Nothing value is treated as an empty string.
    ''' </summary>
    Public Sub sqlSetField(ByVal strNomeCampo As String, ByVal strValueCampo As String, Optional ByVal IsStringa As sqlTipoDati = sqlTipoDati.Testo)
        If strValueCampo Is Nothing Then
            strValueCampo = String.Empty
        End If
        colField.Add(strNomeCampo)
        Select Case Val(IsStringa)
            Case 1  'Stringa
                ' Replace starts at position 1 and replaces every match, so both typographic and
                ' plain apostrophes become two plain ones; for example O'Neil becomes 'O''Neil'.
                strValueCampo = Replace(strValueCampo, "’", "''", 1)
                strValueCampo = Replace(strValueCampo, "'", "''", 1)
                colFieldValue.Add("'" & strValueCampo & "'")
            Case 2  'Numerico
                If IsNumeric(strValueCampo) Then
                    ' CDec parses with the current culture, and the result is printed with a dot
                    ' decimal separator: "3,5" under a comma-decimal culture becomes '3.5'. Text
                    ' that is not numeric is stored as an unquoted 0.
                    strValueCampo = Replace(CDec(strValueCampo), ",", ".", 1)
                    colFieldValue.Add("'" & strValueCampo & "'")
                Else
                    colFieldValue.Add("0")
                End If
            Case 3  'Data
                If IsDate(strValueCampo) Then
                    ' The date becomes an eight-digit year-month-day string in the invariant
                    ' culture; text that is not a date becomes the SQL Null keyword.
                    strValueCampo = CDate(strValueCampo).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                    colFieldValue.Add("'" & strValueCampo & "'")
                Else
                    colFieldValue.Add("Null")
                End If
            Case 4  'Booleano
                ' Empty text counts as False, and any other text goes through CBool ("True", "1",
                ' etc.), giving a bare 1 or 0.
                If strValueCampo = String.Empty Then strValueCampo = False
                If CBool(strValueCampo) Then
                    colFieldValue.Add("1")
                Else
                    colFieldValue.Add("0")
                End If
        End Select
    End Sub
    Public Sub sqlSetImage(ByVal strNomeCampoImage As String, ByVal strFileImage As String)
        On Error GoTo L0

        Dim fs As New FileStream(strFileImage, FileMode.Open, FileAccess.Read)
        Dim br As New BinaryReader(fs)
        Dim intImageOriginal() As Byte = br.ReadBytes(fs.Length)
        Dim intImage() As Byte = getCompressImageFromBinary(intImageOriginal)
        br.Close()
        fs.Close()

        Dim cmd As New SqlCommand("UPDATE " & sql_table & " SET " & strNomeCampoImage _
                                  & "=@Logo WHERE id_sys='" & sql_id & "'", sql_connection)

        cmd.Parameters.Add( _
            "@Logo", SqlDbType.Image, intImage.Length).Value _
            = intImage
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
L0:
        sql_ErrorNumber = Err.Number
        sql_ErrorDescription = Err.Description
        Throw Err.GetException()
    End Sub
    ''' <summary>
    ''' Same flow as sqlSetImage, but the file bytes are stored unchanged as a Binary parameter,
    ''' with no image processing.
    ''' </summary>
    Public Sub sqlSetFile(ByVal strNomeCampoFile As String, ByVal strFile As String)
        On Error GoTo L0
        Dim fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
        Dim br As New BinaryReader(fs)
        Dim intFile() As Byte = br.ReadBytes(fs.Length)
        br.Close()
        fs.Close()

        Dim cmd As New SqlCommand("UPDATE " & sql_table & " SET " & strNomeCampoFile _
                                  & "=@Logo WHERE id_sys='" & sql_id & "'", sql_connection)

        cmd.Parameters.Add( _
            "@Logo", SqlDbType.Binary, intFile.Length).Value _
            = intFile
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Exit Sub
L0:
        sql_ErrorNumber = Err.Number
        sql_ErrorDescription = Err.Description
        Throw Err.GetException()
    End Sub
    ''' <summary>
    ''' Adds "column=value" to sql_where; the first call adds the WHERE keyword, and each later call
    ''' adds AND. Plain apostrophes in the value become typographic ones. The value is also copied
    ''' to sql_id, converted according to its kind.
    ''' </summary>
    Public Sub sqlSetWhere(ByVal strNomeCampo As String, ByVal strValueCampo As String, ByVal IsStringa As sqlTipoDati)
        strValueCampo = Replace(strValueCampo, "'", "’", 1)
        If sql_where = String.Empty Then
            sql_where = "WHERE " & strNomeCampo & "="
        Else
            sql_where &= " AND " & strNomeCampo & "="
        End If
        Select Case IsStringa
            Case 1  'Stringa
                sql_where &= "'" & strValueCampo & "'"
                sql_id = strValueCampo
            Case 2  'Numerico
                sql_where &= CDbl(strValueCampo)
                sql_id = CDbl(strValueCampo)
            Case 3  'Data
                ' Date conditions keep the time of day as well, unlike sqlSetField, which stores
                ' only the date part.
                sql_where &= "'" & CDate(strValueCampo).ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                sql_id = CDate(strValueCampo)
            Case 4  'Booleano
                sql_where &= If(CBool(strValueCampo), "1", "0")
                sql_id = CBool(strValueCampo)
        End Select
    End Sub
    ''' <summary>
    ''' Joins the queued pairs into INSERT INTO table (cols) VALUES (vals). It does nothing and
    ''' returns False when the table is unset or the queue is empty.
    ''' </summary>
    Public Function sqlInsert(Optional ByVal bolForceId As Boolean = False) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim sql_cmd_temp As String
        Dim i As Integer
        Dim strCampo As String = ""
        Dim strCampoValue As String = ""
        On Error GoTo L0
        sqlInsert = False
        If sql_table = Nothing OrElse colField.Count = 0 Then Exit Function

        sql_cmd_temp = "INSERT INTO " & sql_table & " "
        For i = 1 To colFieldValue.Count
            strCampo &= colField.Item(i) & ","
            strCampoValue &= colFieldValue.Item(i) & ","
        Next
        ' Removes the trailing comma left by the loop; for example "a,b," becomes "a,b".
        strCampo = Left(strCampo, Len(strCampo) - 1)
        strCampoValue = Left(strCampoValue, Len(strCampoValue) - 1)
        sql_cmd_temp &= " (" & strCampo & ")"
        sql_cmd_temp &= " VALUES "
        sql_cmd_temp &= " (" & strCampoValue & ")"
        If bolForceId Then
            ' With bolForceId the INSERT is wrapped in SET identity_insert ON/OFF, so the queue
            ' can hold an explicit value for the identity column.
            sql_cmd_temp = "SET identity_insert " & sql_table & " ON;" & vbCrLf & sql_cmd_temp & ";" & vbCrLf & "SET identity_insert " & sql_table & " OFF" & vbCrLf
        End If

        cmd.Connection = sql_connection
        cmd.CommandText = sql_cmd_temp
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The queue is cleared only after a successful run. On failure the pairs stay queued, and
        ' the message box shows the SQL text that failed.
        colField = New Collection
        colFieldValue = New Collection
        sql_id = getIdMax()

        Return True
L0:
        sql_ErrorNumber = Err.Number
        sql_ErrorDescription = Err.Description

        MsgBox(Err.Description & vbCrLf & vbCrLf & sql_cmd_temp, MsgBoxStyle.Exclamation)
        Return False
    End Function
    ''' <summary>
    ''' Builds UPDATE table SET col=val,... followed by the accumulated sql_where. Unlike sqlInsert,
    ''' it leaves the field queue filled after running.
    ''' </summary>
    Public Function sqlUpdate(Optional ByVal bolForceId As Boolean = False) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim sql_cmd_temp As String
        Dim i As Integer
        Dim strCampo As String = ""
        On Error GoTo L0
        sqlUpdate = False
        If sql_table = Nothing OrElse colField.Count = 0 Then Exit Function

        sql_cmd_temp = "UPDATE " & sql_table & " SET "
        For i = 1 To colFieldValue.Count
            ' For these three table/column pairs the literal gets an N prefix, making it a Unicode
            ' string, e.g. NOTE= N'text'.
            If ((colField.Item(i).ToString.ToUpper = "NOTE") And (sql_table.ToUpper = "ARTICOLI")) _
                Or ((colField.Item(i).ToString.ToUpper = "MESSAGGIO") And (sql_table.ToUpper = "MARKETING")) _
                Or ((colField.Item(i).ToString.ToUpper = "DESCRIZIONE") And (sql_table.ToUpper = "CAUSALI")) Then
                strCampo &= colField.Item(i) & "= N" & colFieldValue.Item(i) & ","
            Else
                strCampo &= colField.Item(i) & "=" & colFieldValue.Item(i) & ","
            End If
        Next
        strCampo = Left(strCampo, Len(strCampo) - 1)
        sql_cmd_temp &= " " & strCampo
        ' An UPDATE without a condition is refused: a warning is shown and the function returns
        ' False without running.
        If sql_where = Nothing Then
            MsgBox("Manca Condizione WHERE", MsgBoxStyle.Exclamation)
            Exit Function
        End If
        sql_cmd_temp &= " " & sql_where
        If bolForceId Then
            sql_cmd_temp = "SET identity_update" & sql_table & " ON;" & vbCrLf & sql_cmd_temp & ";" & vbCrLf & "SET identity_update " & sql_table & " OFF" & vbCrLf
        End If

        cmd.Connection = sql_connection
        cmd.CommandText = sql_cmd_temp
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        Return True
L0:
        sql_ErrorNumber = Err.Number
        sql_ErrorDescription = Err.Description

        MsgBox(Err.Description & vbCrLf & vbCrLf & sql_cmd_temp, MsgBoxStyle.Exclamation)
        Return False
    End Function
    ''' <summary>
    ''' Searches the installed GDI+ encoders for an exact MIME type match and throws
    ''' ArgumentOutOfRangeException when none is found.
    ''' </summary>
    Private Function GetCodecInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim Info As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        Dim i As Integer

        For i = 0 To Info.Length - 1
            Dim ici As System.Drawing.Imaging.ImageCodecInfo = Info(i)

            If ici.MimeType = mimeType Then
                Return ici
            End If
        Next i

        Throw New ArgumentOutOfRangeException(String.Format("'{0}' not supported", mimeType))
    End Function
    ''' <summary>
    ''' Saves img to fileName as JPEG; quality is the encoder quality level, 50 by default.
    ''' </summary>
    Public Sub getCompressImageFromImage(ByVal img As System.Drawing.Image, ByVal fileName As String, Optional ByVal quality As Int64 = 50)
        Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters = _
            New System.Drawing.Imaging.EncoderParameters(1)
        myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality)
        Try
            img.Save(fileName, GetCodecInfo("image/jpeg"), myEncoderParameters)
        Catch ex As System.Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Decodes the bytes into an image, shrinks it with ResizeImage, and re-encodes it as JPEG at
    ''' the given quality into memory. The compressed bytes are returned; decode and encode
    ''' exceptions go on to the caller.
    ''' </summary>
    Public Function getCompressImageFromBinary(ByVal oImage As Byte(), Optional ByVal quality As Int64 = 50) As Byte()
        Dim myEncoderParameters As System.Drawing.Imaging.EncoderParameters = _
            New System.Drawing.Imaging.EncoderParameters(1)

        'Fixed Quality of the compressed image
        Dim bytesStreamCompress As New MemoryStream
        myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, quality)
        Try
            Dim df As New MemoryStream
            df.Write(oImage, 0, oImage.Length)

            Dim img As System.Drawing.Image

            img = System.Drawing.Image.FromStream(df)
            img = ResizeImage(img)
            img.Save(bytesStreamCompress, GetCodecInfo("image/jpeg"), myEncoderParameters)

            Dim imgTemp As System.Drawing.Image
            imgTemp = System.Drawing.Image.FromStream(bytesStreamCompress)
            df.Close()
        Catch ex As System.Exception
            Throw
        End Try
        Return bytesStreamCompress.ToArray

    End Function
    ''' <summary>
    ''' Images narrower than nMaxWidth come back unchanged. Wider ones, and ones exactly that wide,
    ''' are redrawn at nMaxWidth with the same aspect ratio: 2280x1520 gives 1140 * 1520 / 2280 =
    ''' 760, so the new image is 1140x760.
    ''' </summary>
    Public Function ResizeImage(ByVal imgOriginal As System.Drawing.Image, Optional ByVal nMaxWidth As Integer = 1140) As System.Drawing.Image
        If imgOriginal.Width < nMaxWidth Then
            Return imgOriginal
        End If
        Dim nHeight As Integer = CInt((nMaxWidth * imgOriginal.Height) / imgOriginal.Width)
        Dim newImage As System.Drawing.Bitmap = New System.Drawing.Bitmap(nMaxWidth, nHeight)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(newImage)
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
        g.DrawImage(imgOriginal, New System.Drawing.Rectangle(0, 0, nMaxWidth, nHeight))
        g.Dispose()
        Return newImage
    End Function
#End Region


#Region "Utility"


#End Region
End Class
