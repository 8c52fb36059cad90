''' <summary>
''' Holds the shared requirements definitions and finds a free ration name. The name is returned
''' unchanged if unused, otherwise " 1", " 2" and so on are appended until no row matches, within
''' CatalogID when non-zero. For example, "Dry" taken becomes "Dry 1". On error, the name plus "0"
''' is returned.
''' </summary>
Module Ration
    Friend Requirements As New ReqDefs

    Friend Function NextRationName(ByVal RationName As String, Optional ByVal CatalogID As Integer = 0) As String
        On Error GoTo ErrorHandler
        Dim mCount As Integer = 0
        Dim mName As String = RationName
        While Repository.ActiveRep.Database.DataView("SELECT * FROM RatRations WHERE RationName='" & mName.ToString.Replace("'", "''") & "'" & IIf(CatalogID = 0, "", " AND CatalogID=" & CatalogID.ToString)).Count > 0
            mCount += 1
            mName = RationName & " " & mCount.ToString
        End While
        Return mName
ErrorHandler:
        Logging.LogError("Ration.NextRationName Line " & Err.Erl, Err.Number, Err.Description, True)
        Return RationName & "0"
    End Function
End Module
