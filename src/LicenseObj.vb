''' <summary>
''' Loads and checks the application license on construction, then keeps the result in public fields
''' that other code reads. LoadLicense reads the stored license through LoadInfo and may warn that
''' expiry is near. It imports and deletes a pending license file, then repeats the license dialog
''' until a license validates or the dialog is cancelled. The default (Evaluation) type is judged
''' only by days since install; other types go through LicenseOps.ValidateLicense. ResetLicense then
''' passes the license type, login role and level to the permissions and calls UpdateStatus.
''' </summary>
Friend Class LicenseObj

    ''' <summary>
    ''' Evaluation starts warning on day 20 after install and expires on day 30; other licenses
    ''' start warning 20 days before the expiry date held in their key.
    ''' </summary>
    Private Const EvalPromptDays As Integer = 20
    Private Const EvalExpireDays As Integer = 30
    Private Const LicensePromptDays As Integer = 20
    ''' <summary>
    ''' A license file placed here is imported once by LoadLicense and then deleted.
    ''' </summary>
    Private LicenseFile As String = Repository.LocalRep.DataFolder & "\updates\nittanycow.ncl"
    Friend IsLicensed As Boolean = False
    Friend LicenseKey As String = ""
    ''' <summary>
    ''' Starts as the default type name, so nothing stored means Evaluation until LoadInfo or an
    ''' imported file sets another type.
    ''' </summary>
    Friend LicenseType As String = Licenses.GetDefault.LicenseName
    Friend LicenseExpire As Date = Nothing
    Friend LicenseUser As String = ""
    Friend LicensePwd As String = ""
    Friend LicenseCompany As String = ""

    Friend Sub New()
        Me.LoadLicense()
    End Sub

    Private Sub LoadLicense()
        On Error GoTo ErrorHandler
        Dim iPrint As Boolean = False
        Me.LoadInfo()
        Dim iDays As Integer = 0
        ' A run whose command line is UPDATE skips every expiry warning and the license dialog,
        ' but still validates and imports.
        If Command.ToUpper <> "UPDATE" Then
            If Me.LicenseType <> Licenses.GetDefault.LicenseName Or Me.LicenseKey.Length > 0 Then
                ' This branch covers a non-default type or any stored key, and warns once today is
                ' within LicensePromptDays of the key's expiry. An expiry 20 days away prompts
                ' with iDays = 20; 21 days away does not.
                If Today >= DateAdd(DateInterval.Day, -LicensePromptDays, Me.LicenseExpire) Then
                    iDays = DateDiff(DateInterval.Day, Today, Me.LicenseExpire)
                    ' The last day reports 1 instead of 0; a past expiry gives a negative count
                    ' and no prompt.
                    If iDays = 0 Then iDays = 1
                    If iDays > 0 Then
                        ' Answering Yes sets iPrint, which forces the license dialog below even
                        ' when the current license is valid.
                        If MsgBox(Translation.Translate("Error.License.Exp").Replace("$DAYSTOEXPIRE$", iDays.ToString), MsgBoxStyle.YesNo, Translation.Translate("Title.License")) = MsgBoxResult.Yes Then
                            iPrint = True
                        End If
                    End If
                End If
            Else
                ' Default type with no key: expiry is install date plus EvalExpireDays, and
                ' warnings start at EvalPromptDays. An install 25 days ago gives iDays = 5.
                Me.LicenseExpire = DateAdd(DateInterval.Day, EvalExpireDays, Repository.InstallDt)
                If Today >= DateAdd(DateInterval.Day, EvalPromptDays, Repository.InstallDt) Then
                    iDays = DateDiff(DateInterval.Day, Today, DateAdd(DateInterval.Day, EvalExpireDays, Repository.InstallDt))
                    If iDays = 0 Then iDays = 1
                    If iDays > 0 Then
                        If MsgBox(Translation.Translate("Error.License.Exp").Replace("$DAYSTOEXPIRE$", iDays.ToString), MsgBoxStyle.YesNo, Translation.Translate("Title.License")) = MsgBoxResult.Yes Then
                            iPrint = True
                        End If
                    End If
                End If
            End If
        End If

        ' Validates what LoadInfo read before any pending license file is considered.
        Me.IsLicensed = Me.ValidateLicenseKey

        ' Each line is Name=value; Split keeps only the text between the first and second '=', so
        ' a value containing '=' is cut short.
        If IO.File.Exists(Me.LicenseFile) Then
            Dim iContents As String() = IO.File.ReadAllLines(Me.LicenseFile, System.Text.Encoding.Default)
            For Each iLine As String In iContents
                If iLine.StartsWith("UserName=") Then Me.LicenseUser = iLine.Split("=")(1)
                If iLine.StartsWith("Password=") Then Me.LicensePwd = iLine.Split("=")(1)
                If iLine.StartsWith("CompanyName=") Then Me.LicenseCompany = iLine.Split("=")(1)
                If iLine.StartsWith("LicenseType=") Then Me.LicenseType = iLine.Split("=")(1)
                If iLine.StartsWith("LicenseKey=") Then Me.LicenseKey = iLine.Split("=")(1)
                ' Checked after every line, so the expiry follows the key once a full-length key
                ' has been read, whatever order the lines are in.
                If Me.LicenseKey.Length = LicenseOps.LicenseKeyLength Then
                    Me.LicenseExpire = LicenseOps.GetExpirationDate(Me.LicenseKey)
                End If
            Next
            ' The file is deleted before validation, so a file that fails is discarded rather than
            ' tried again on the next start.
            IO.File.Delete(Me.LicenseFile)
            If LicenseOps.ValidateLicense(Application.ProductName, Application.ProductVersion, Me.LicenseUser, Me.LicenseCompany, Me.LicenseType, Me.LicenseKey) Then
                ' Updates or inserts the AppLicenses row for this type with quotes doubled in
                ' every value; the password read from the file is not written.
                If Repository.LocalRep.Database.DataView("SELECT * FROM AppLicenses WHERE LicenseType='" & Me.LicenseType.Replace("'", "''") & "'").Count > 0 Then
                    Repository.LocalRep.Database.Execute("UPDATE AppLicenses SET LicenseKey='" & Me.LicenseKey.Replace("'", "''") & "',UserName='" & Me.LicenseUser.Replace("'", "''") & "',CompanyName='" & Me.LicenseCompany.Replace("'", "''") & "' WHERE LicenseType='" & Me.LicenseType.Replace("'", "''") & "'")
                Else
                    Repository.LocalRep.Database.Execute("INSERT INTO AppLicenses (LicenseType,LicenseKey,UserName,CompanyName,ReqLogin) VALUES ('" & Me.LicenseType.Replace("'", "''") & "','" & Me.LicenseKey.Replace("'", "''") & "','" & Me.LicenseUser.Replace("'", "''") & "','" & Me.LicenseCompany.Replace("'", "''") & "',0)")
                End If

                ' Stores the user or machine name from GetComputerID and makes this type the
                ' active one in AppSetup, which later LoadInfo calls read.
                Repository.ComputerID = LicenseOps.GetComputerID
                Repository.LocalRep.Database.Execute("UPDATE AppSetup SET LicenseType='" & Me.LicenseType.Replace("'", "''") & "', ComputerID='" & Repository.ComputerID.Replace("'", "''") & "'")

                Me.IsLicensed = Me.ValidateLicenseKey
                ' A successful import cancels any dialog the expiry prompt asked for.
                iPrint = False
            End If
        End If

        ' An invalid license after the dialog shows it again, and only Cancel leaves the loop;
        ' both ways end at ResetLicense.
        If (Me.IsLicensed = False Or iPrint) And Command.ToUpper <> "UPDATE" Then
Relicense:
            Dim iForm As New frmLicense
            Dim iResults As DialogResult = iForm.ShowDialog(mdiMain)
            If iResults = Windows.Forms.DialogResult.Cancel Then GoTo CancelLicense
            ' The fields are refilled from the database only here, so they are reloaded before
            ' revalidating.
            Me.LoadInfo()
            Me.IsLicensed = Me.ValidateLicenseKey
            If Me.IsLicensed = False Then GoTo Relicense
CancelLicense:
            Me.ResetLicense()
        End If

        ' A license still invalid after cancelling, or in an UPDATE run, ends the program through
        ' CloseProgram.
        If Me.IsLicensed = False Then CloseProgram()

        ' Reapplies the logged-in user's login against this license object when a user exists.
        If Me.IsLicensed AndAlso Authorization.User IsNot Nothing Then Authorization.User.ResetLogin(Nothing, Me)

        Exit Sub
' Any runtime error is logged with its line, and End stops the application at once.
ErrorHandler:
        LogError("LicenseObj.LoadLicense Line " & Err.Erl, Err.Number, Err.Description, True)
        End
    End Sub

    Friend Sub LoadInfo()
        On Error GoTo ErrorHandler
        ' The active type comes from AppSetup, and the other fields come from that type's
        ' AppLicenses row; if there is no row, the fields keep their current values.
        Dim iLicenseType As String = Repository.LocalRep.Database.DataValue("SELECT LicenseType FROM AppSetup", Me.LicenseType)

        Dim iResults As DataView = Repository.LocalRep.Database.DataView("SELECT * FROM AppLicenses WHERE LicenseType='" & iLicenseType.Replace("'", "''") & "'")
        If iResults.Count > 0 Then
            Me.LicenseType = iResults(0)("LicenseType").ToString
            Me.LicenseKey = iResults(0)("LicenseKey").ToString
            Me.LicenseUser = iResults(0)("UserName").ToString
            ' Passwords are not kept in AppLicenses, so this field is cleared on every load.
            Me.LicensePwd = ""
            Me.LicenseCompany = iResults(0)("CompanyName").ToString
        End If
        ' Runs even without a row; an empty or wrong-length key gives today's date.
        Me.LicenseExpire = LicenseOps.GetExpirationDate(Me.LicenseKey)
        iResults.Dispose()
        iResults = Nothing
        Exit Sub
ErrorHandler:
        LogError("LicenseObj.LoadInfo Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

    ''' <summary>
    ''' The default type is valid strictly before install date plus EvalExpireDays, and any key is
    ''' ignored. Other types need a key that LicenseOps.ValidateLicense accepts. Errors are logged
    ''' and return False.
    ''' </summary>
    Friend Function ValidateLicenseKey() As Boolean
        On Error GoTo ErrorHandler
        If Me.LicenseType = Licenses.GetDefault.LicenseName Then
            Return Today < DateAdd(DateInterval.Day, EvalExpireDays, Repository.InstallDt)
        Else
            Return LicenseOps.ValidateLicense(Application.ProductName, Application.ProductVersion, Me.LicenseUser, Me.LicenseCompany, Me.LicenseType, Me.LicenseKey)
        End If
ErrorHandler:
        LogError("LicenseObj.ValidateLicenseKey Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Missing arguments fall back to Authorization's user and license. With no user, the role is
    ''' -1 and the level is User; with no license, the default type is used. The permissions are
    ''' updated and UpdateStatus runs; the result is True, or False after an error is logged.
    ''' </summary>
    Friend Function ResetLicense(Optional ByRef iUser As UserObj = Nothing, Optional ByRef iLicense As LicenseObj = Nothing)
        On Error GoTo ErrorHandler
        If iUser Is Nothing Then iUser = Authorization.User
        If iLicense Is Nothing Then iLicense = Authorization.License
        Dim iLoginRole As Integer = -1
        If iLoginRole = -1 AndAlso iUser IsNot Nothing Then iLoginRole = iUser.LoginRole
        Dim iLoginLevel As eLoginLevel = eLoginLevel.User
        If iUser IsNot Nothing Then iLoginLevel = iUser.LoginLevel
        Dim iLicenseType As String = Licenses.GetDefault.LicenseName
        If iLicense IsNot Nothing Then iLicenseType = iLicense.LicenseType
        If Authorization.Permissions IsNot Nothing Then Authorization.Permissions.Update(iLicenseType, iLoginRole, iLoginLevel)
        UpdateStatus()
        Return True
ErrorHandler:
        LogError("LicenseObj.ResetLicense Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

End Class
