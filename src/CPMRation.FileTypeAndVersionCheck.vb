' Decides whether a text file is a CPM dairy ration file and which of its formats it uses, by
' examining only the first line; any error is logged and gives the negative result.
Partial Module CPMRation
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean
        On Error GoTo L0
        IsValid = False
        If FileTxt.Length > 0 AndAlso FileTxt(0).Trim.ToUpper.StartsWith("CPMDAIRY") Then IsValid = True

        Exit Function
L0:
        LogError("RationImport.CPMRation.IsValid Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
    Friend Function GetVersion(ByVal FileTxt() As String) As eRationImport
        On Error GoTo L0
        GetVersion = eRationImport.Unknown
        If FileTxt.Length > 0 Then
            If FileTxt(0).Trim.ToUpper.StartsWith("CPMDAIRY32 VERSION = ") Then
                ' For a first line such as "CPMDAIRY32 Version = 3.0", the text after "=" is
                ' "3.0", which starts with "3.", so the result is CPMVs30; anything else stays
                ' Unknown.
                If FileTxt(0).Split("=")(1).Trim.StartsWith("3.") Then GetVersion = eRationImport.CPMVs30
            End If
        End If
        Exit Function
L0:
        LogError("RationImport.CPMRation.GetVersion Line " & Err.Erl, Err.Number, Err.Description, True)
        Return eRationImport.Unknown
    End Function

End Module
