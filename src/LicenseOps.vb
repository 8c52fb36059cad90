''' <summary>
''' Builds and checks license keys made from the product name, major version, license type, an
''' expiry date and the user name, and ties an install to a machine or user name. CreateLicense
''' assembles a key from character-code sums and date digits, and GetExpirationDate reads the six
''' date digits back out. ValidateLicense accepts a key only if it has the fixed length, is not past
''' its date and equals the key CreateLicense rebuilds from the same inputs and recovered date.
''' ValidateComputer compares the stored computer ID with GetComputerID.
''' </summary>
Friend Module LicenseOps

    ''' <summary>
    ''' Keys of any other length fail validation, and GetExpirationDate treats them as expiring
    ''' today.
    ''' </summary>
    Friend Const LicenseKeyLength As Integer = 27

    ''' <summary>
    ''' The key has four dash-separated groups. They are: the product-name code sum plus the
    ''' two-digit major version; the type's first-letter code plus its four-digit code sum; the
    ''' first three date digits plus a three-digit yy+MM+dd sum; and the last three date digits plus
    ''' the first three digits of the user's code sum. The company argument is not used. An empty
    ''' type or a non-numeric major version raises an error and returns an empty string.
    ''' </summary>
    Private Function CreateLicense(ByVal iProductName As String, ByVal iProductVersion As String, ByVal iLicenseUser As String, ByVal iLicenseCompany As String, ByVal iLicenseType As String, ByVal iExpirationDate As Date) As String
        On Error GoTo ErrorHandler
        Dim i1 As String = ConvertToASCII(iProductName, True)
        Dim i2 As String = iProductVersion
        Dim i3 As String = Format(CInt(ConvertToASCII(iLicenseType, True)), "0000")
        Dim i4 As String = ConvertToASCII(iLicenseType.Substring(0, 1))
        Dim i5 As String = Format(iExpirationDate, "yyMMdd")
        Dim i6 As String = Format(CInt(Format(iExpirationDate, "yy")) + CInt(Format(iExpirationDate, "MM")) + CInt(Format(iExpirationDate, "dd")), "000")
        Dim i7 As String = ConvertToASCII(iLicenseUser, True)
        If i7.Length > 3 Then i7 = i7.Substring(0, 3)
        Return i1 & Format(CInt(i2.Split(".")(0)), "00") & "-" & i4 & i3 & "-" & i5.Substring(0, 3) & i6 & "-" & i5.Substring(3, 3) & i7
ErrorHandler:
        Return ""
    End Function

    Friend Function ValidateLicense(ByVal iProductName As String, ByVal iProductVersion As String, ByVal iLicenseUser As String, ByVal iLicenseCompany As String, ByVal iLicenseType As String, ByVal iLicenseKey As String) As Boolean
        On Error GoTo ErrorHandler
        ' With the command line LogLicense, the inputs, recovered expiry and rebuilt key are
        ' written to a log under the user's documents folder; any other run deletes that log.
        If Command.ToUpper = "LogLicense".ToUpper Then
            Dim iLogFile As New IO.StreamWriter(Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\My NittanyCow\improve\LicenseLog.txt")
            iLogFile.WriteLine("")
            iLogFile.WriteLine("ProductName=" & iProductName)
            iLogFile.WriteLine("ProductVersion=" & iProductVersion)
            iLogFile.WriteLine("LicenseType=" & iLicenseType)
            iLogFile.WriteLine("LicenseUser=" & iLicenseUser)
            iLogFile.WriteLine("LicenseCompany=" & iLicenseCompany)
            iLogFile.WriteLine("LicenseKey=" & iLicenseKey)
            ' Written as True when the length is wrong.
            iLogFile.WriteLine("LengthCheck=" & (iLicenseKey.Length <> LicenseKeyLength).ToString)
            Dim iLicExp As Date = GetExpirationDate(iLicenseKey)
            Dim iLicenseExpire As Date = iLicExp.ToString
            iLogFile.WriteLine("ExpirationDate=" & iLicenseExpire)
            iLogFile.WriteLine("LicenseExpire=" & Format(iLicenseExpire, "yyMMdd"))
            iLogFile.WriteLine("LicenseExpireCheck=" & Format(CInt(Format(iLicenseExpire, "yy")) + CInt(Format(iLicenseExpire, "MM")) + CInt(Format(iLicenseExpire, "dd")), "000"))
            iLogFile.WriteLine("LicenseCheck=" & CreateLicense(iProductName, iProductVersion, iLicenseUser, iLicenseCompany, iLicenseType, GetExpirationDate(iLicenseKey)).ToString)
            iLogFile.Close()
            iLogFile.Dispose()
            iLogFile = Nothing
        Else
            If IO.File.Exists(Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\My NittanyCow\improve\LicenseLog.txt") Then IO.File.Delete(Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\My NittanyCow\improve\LicenseLog.txt")
        End If

        Dim iResults As Boolean = True
        ' The checks run in order and the rest are skipped once one fails; the expiry day itself
        ' still passes because the test is strictly greater than.
        If iResults AndAlso iLicenseKey.Length <> LicenseKeyLength Then iResults = False
        If iResults AndAlso Today > GetExpirationDate(iLicenseKey) Then iResults = False
        ' The key's own date is fed back in, so the key passes only if every group, checksum
        ' included, matches what CreateLicense produces for this product, version, type and user.
        If iResults AndAlso iLicenseKey <> CreateLicense(iProductName, iProductVersion, iLicenseUser, iLicenseCompany, iLicenseType, GetExpirationDate(iLicenseKey)) Then iResults = False
        Return iResults
ErrorHandler:
        Return False
    End Function

    ''' <summary>
    ''' Returns each character's Asc code joined together, or their sum when ReturnSumm is set: "AB"
    ''' gives "6566", or "131" as a sum. An empty input gives "" or "0".
    ''' </summary>
    Private Function ConvertToASCII(ByVal InputString As String, Optional ByVal ReturnSumm As Boolean = False) As String
        On Error GoTo ErrorHandler
        Dim iResults As String = ""
        Dim iChr As Integer = 0
        Dim iSumm As Integer = 0
        Dim i As Integer

        For i = 1 To InputString.Length
            iChr = Asc(Mid(InputString, i, 1))
            iResults += iChr.ToString
            iSumm += iChr
        Next

        If ReturnSumm Then
            Return iSumm.ToString
        Else
            Return iResults
        End If
ErrorHandler:
        Return ""
    End Function

    ''' <summary>
    ''' Joins three characters from position 15 and three from position 22 into six digits: digits
    ''' 1-2 go to iPattern, 3-4 to iDay and 5-6 to iMonth. The culture's short date pattern is then
    ''' filled in, with month tokens taking iDay, day tokens iMonth and year tokens iPattern. The
    ''' result is parsed if IsDate accepts it; otherwise the default Date is returned. A
    ''' wrong-length key returns today.
    ''' </summary>
    Friend Function GetExpirationDate(ByVal LicenseKey As String) As System.DateTime
        On Error GoTo ErrorHandler
        Dim iDate As Date = Nothing
        If LicenseKey.Length = LicenseKeyLength Then
            Dim iYear As String = Mid(LicenseKey, 15, 3) & Mid(LicenseKey, 22, 3)
            Dim iDay As Integer = CInt(Mid(iYear, 3, 2))
            Dim iMonth As Integer = CInt(Mid(iYear, 5, 2))
            Dim iPattern As Integer = CInt(Mid(iYear, 1, 2))
            Dim sDateFormat As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            ' The three passes replace the longer token forms first, so MMM, MM and M, DD and D,
            ' and YYYY and YY each receive a single value.
            sDateFormat = sDateFormat.ToUpper.Replace("MMM", iDay.ToString).Replace("DD", iMonth.ToString).Replace("YYYY", iPattern.ToString)
            sDateFormat = sDateFormat.ToUpper.Replace("MM", iDay.ToString).Replace("DD", iMonth.ToString).Replace("YYYY", iPattern.ToString)
            sDateFormat = sDateFormat.ToUpper.Replace("M", iDay.ToString).Replace("D", iMonth.ToString).Replace("YY", iPattern.ToString)
            If IsDate(sDateFormat) Then iDate = sDateFormat
        Else
            iDate = Today()
        End If
        Return iDate
ErrorHandler:
        Return iDate
    End Function

    ''' <summary>
    ''' Academic and Network licenses bind to the Windows user name and every other type to the
    ''' machine name; the result is empty while no license object exists.
    ''' </summary>
    Friend Function GetComputerID() As String
        On Error GoTo ErrorHandler
        Dim iResults As String = ""
        If Authorization.License Is Nothing = False Then
            If Authorization.License.LicenseType.ToLower = "academic" Or Authorization.License.LicenseType.ToLower = "network" Then
                iResults = My.User.Name
            Else
                iResults = My.Computer.Name
            End If
        End If
        Return iResults
ErrorHandler:
        Return iResults
    End Function

    ''' <summary>
    ''' Compares only when both a stored computer ID and a license key exist; otherwise the check
    ''' passes.
    ''' </summary>
    Friend Function ValidateComputer() As Boolean
        On Error GoTo ErrorHandler
        Dim iResults As Boolean = True
        If Repository.ComputerID.Length > 0 And Authorization.License.LicenseKey.Length > 0 Then
            iResults = Repository.ComputerID = LicenseOps.GetComputerID
        End If
        Return iResults
ErrorHandler:
        Return iResults
    End Function

End Module
