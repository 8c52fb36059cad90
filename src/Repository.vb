''' <summary>
''' Holds settings shared across the program: connection mode, first-run and install details,
''' display preferences, regional units, and the local and active repository objects. Its one method
''' turns a dotted version string into a single integer so versions can be compared as numbers.
''' </summary>
Module Repository

#Region "Variables"

    '----------------
    ' Connection Mode
    '----------------
    Friend PreLoadTables As String = "SetFeeds|SetBreeds|SetClients|SetMills|SetSamples"

    Friend Connection As eConnectMode = eConnectMode.Local

    Friend IsFirstTime As Boolean = True
    Friend IsNetRepAvail As Boolean = False

    Friend ComputerID As String = ""
    Friend InstallDt As Date = Nothing
    Friend InstallVs As String = ""

    Friend Disclaimer As Boolean = False
    Friend Improvement As Boolean = True
    Friend ColorCode As Boolean = True

    'regional settings and units
    Friend LanguageName As String = "English"
    Friend RegionName As String = "United States"
    Friend CountryName As String = "United States"
    Friend CurrencySymbol As String = "$"
    Friend AmountUOM As String = "kg"
    Friend EnergyUOM As String = "mcal/kg"
    Friend BulkUOM As String = "tonne"
    Friend FontSize As String = "10pt"

    Friend WithEvents LocalRep As RepositoryObj
    Friend WithEvents ActiveRep As RepositoryObj

#End Region

#Region "Methods"

    Friend Function VersionToInteger(ByVal VersionStr As String) As Integer

        On Error GoTo Err_Handler

        Dim VersionInt As Integer = 0

        ' A string without a dot gives 0 for every part, so "3" converts to 0; with a dot, any
        ' part that is absent defaults to 0.
        Dim MajorStr As Integer = If(VersionStr.Contains(".") AndAlso VersionStr.Split(New Char() {"."c}).Length > 0, VersionStr.Split(New Char() {"."c})(0), 0)
        Dim MinorStr As Integer = If(VersionStr.Contains(".") AndAlso VersionStr.Split(New Char() {"."c}).Length > 1, VersionStr.Split(New Char() {"."c})(1), 0)
        Dim RevisionStr As Integer = If(VersionStr.Contains(".") AndAlso VersionStr.Split(New Char() {"."c}).Length > 2, VersionStr.Split(New Char() {"."c})(2), 0)
        ' Each part is padded to four digits and joined, so "2.1.15" gives 200010015; a major part
        ' above 21 exceeds Integer range.
        VersionInt = CInt(Format(MajorStr, "0000") & Format(MinorStr, "0000") & Format(RevisionStr, "0000"))

        Return VersionInt
' Any failure, such as a non-numeric part or that overflow, jumps here before VersionInt is set,
' so 0 is returned.
Err_Handler:
        'Handle Error

        Return VersionInt
    End Function

#End Region


End Module
