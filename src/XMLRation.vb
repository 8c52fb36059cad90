' Recognises a ration import file by its first line. Both functions lowercase that line and
' require an XML declaration that names version 1.0 and UTF-8 encoding. IsValid turns the result
' into True or False, and GetVersion maps the same test to XMLVs10 or Unknown.
Partial Module XMLRation
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean
        On Error GoTo ErrorHandler

        IsValid = False
        ' Both sides are lowercased, so encoding="utf-8" also passes, but single-quoted attributes
        ' such as version='1.0' fail. An empty array returns False, and an error such as a Nothing
        ' array goes to the handler, which also returns False.
        If FileTxt.Length > 0 AndAlso (FileTxt(0).ToString.ToLower().StartsWith("<?xml") And _
            FileTxt(0).ToString.ToLower().Contains("version=""1.0""".ToLower()) And _
            FileTxt(0).ToString.ToLower().Contains("encoding=""UTF-8""".ToLower())) Then
            IsValid = True
        End If

        Exit Function
ErrorHandler:
        LogError("RationImport.XMLRation.IsValid Line " & Err.Erl, Err.Number, Err.Description, True)
        IsValid = False
    End Function

    Friend Function GetVersion(ByVal FileTxt() As String) As eRationImport
        On Error GoTo ErrorHandler

        GetVersion = eRationImport.Unknown

        ' This is the same first-line test as IsValid, so every file that IsValid accepts gets
        ' XMLVs10.
        If FileTxt.Length > 0 AndAlso (FileTxt(0).ToString.ToLower().StartsWith("<?xml") And _
            FileTxt(0).ToString.ToLower().Contains("version=""1.0""".ToLower()) And _
            FileTxt(0).ToString.ToLower().Contains("encoding=""UTF-8""".ToLower())) Then
            GetVersion = eRationImport.XMLVs10
        End If

        Exit Function
ErrorHandler:
        LogError("RationImport.XMLRation.GetVersion Line " & Err.Erl, Err.Number, Err.Description, True)
        GetVersion = eRationImport.Unknown
    End Function
End Module
