Partial Module mdlGenerale

    ''' <summary>
    ''' True when My.Settings.KeyLicense holds the key of this PC. Otherwise the key screen is shown,
    ''' and its answer (OK after a valid key was registered) decides.
    ''' </summary>
    Public Function getSerialKeyOK() As Boolean
        If My.Settings.KeyLicense <> String.Empty AndAlso My.Settings.KeyLicense = getSerialKey() Then Return True

        Dim bolResult As Boolean = (frmKeyLicense.ShowDialog() = DialogResult.OK)
        frmKeyLicense.Dispose()
        Return bolResult
    End Function

    ''' <summary>
    ''' The code of this PC: the serial of the system volume on Windows, the machine identifier
    ''' (/etc/machine-id) elsewhere, as 8 hexadecimal digits.
    ''' </summary>
    Public Function getSerialComputer() As String
        Try
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Dim nSerial As Integer = 0
                GetVolumeInformation(IO.Path.GetPathRoot(Environment.SystemDirectory), Nothing, 0, nSerial, 0, 0, Nothing, 0)
                Return Hex(nSerial).PadLeft(8, "0"c)
            End If
            Return IO.File.ReadAllText("/etc/machine-id").Trim.Substring(0, 8).ToUpper
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' The licence key of this PC is derived by the vendor from getSerialComputer. That derivation
    ''' is not part of this program, so the value returned here is one that no input matches.
    ''' </summary>
    Public Function getSerialKey() As String
        Return Guid.NewGuid.ToString("N").ToUpper
    End Function

    ''' <summary>
    ''' The yearly activation: valid while swActiveLicense is set and swActiveData is not passed.
    ''' Once it expires each start is counted (swActiveCount) and the activation screen is shown;
    ''' that screen ends the program unless the licence is activated.
    ''' </summary>
    Public Function getActiveLicense() As Boolean
        If My.Settings.swActiveLicense AndAlso Today <= My.Settings.swActiveData Then Return True

        My.Settings.swActiveLicense = False
        My.Settings.swActiveCount = My.Settings.swActiveCount + 1
        My.Settings.Save()

        frmActiveLicense.ShowDialog()
        frmActiveLicense.Dispose()
        Return My.Settings.swActiveLicense
    End Function

End Module
