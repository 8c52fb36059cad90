''' <summary>
''' Holds fixed lists of regions, countries and languages, each entry pairing an internal name with
''' a display name translated at construction time. Each list class wraps a private array and offers
''' enumeration, a default lookup, a lookup by internal name, and a fresh DataTable copy for
''' binding. The module exposes one shared RegionDefs and one CountryDefs instance; a LanguageDefs
''' must be created by its user. Because display names are read once when an entry is built,
''' Translation must be ready before these lists are first touched, and later language changes are
''' not reflected in existing entries.
''' </summary>
Module Locations
    Friend Regions As New RegionDefs
    Friend Countries As New CountryDefs

End Module
Class iRegionDef
    Friend RegionName As String
    Friend RegionTrans As String = ""
    Friend IsDefault As Boolean = False
    Friend Sub New(ByVal iRegionName As String, Optional ByVal iIsDefault As Boolean = False)
        RegionName = iRegionName
        ' The translation key is "Title." plus the internal name, so "Australia" is looked up as
        ' "Title.Australia", with the plain name passed as the second argument.
        RegionTrans = Translation.Translate("Title." & RegionName, RegionName, False)
        IsDefault = iIsDefault
    End Sub
End Class
Class RegionDefs
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Built once per RegionDefs instance, so every entry's translated name is fixed from that
    ''' moment on.
    ''' </summary>
    Private eRegionDefs As iRegionDef() = New iRegionDef() { _
        New iRegionDef("US & Canada", True), _
        New iRegionDef("Australia", True), _
        New iRegionDef("Mexico & Latin America", True)}

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' Yields the entries as Object, so For Each callers need to type the loop variable as
        ' iRegionDef.
        Return eRegionDefs.GetEnumerator
    End Function

    Friend ReadOnly Property GetDefault() As iRegionDef
        Get
            ' Stays Nothing when no entry is flagged; here all three are flagged, so the first,
            ' "US & Canada", is returned.
            GetDefault = Nothing
            For Each rd As iRegionDef In eRegionDefs
                If rd.IsDefault Then
                    Return rd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property Item(ByVal RegionName As String) As iRegionDef
        Get
            ' Linear search on the internal name rather than the translated one; Nothing is
            ' returned when no name matches, and the first match wins.
            Item = Nothing
            For Each rd As iRegionDef In eRegionDefs
                If rd.RegionName = RegionName Then
                    Return rd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property DataTable() As DataTable
        Get
            ' A new table is built on every read, so a caller can edit or bind it without touching
            ' the array or other callers' copies.
            Dim t As New DataTable
            t.Columns.Add("RegionName", GetType(String))
            t.Columns.Add("RegionTrans", GetType(String))

            For Each rd As iRegionDef In eRegionDefs
                ' An empty row is appended first and then filled by addressing the last row
                ' through Count - 1.
                t.Rows.Add()
                t.Rows(t.Rows.Count - 1)("RegionName") = rd.RegionName
                t.Rows(t.Rows.Count - 1)("RegionTrans") = rd.RegionTrans
            Next
            Return t
        End Get
    End Property
End Class
Class iCountryDef
    Friend CountryName As String
    Friend CountryTrans As String = ""
    Friend CurrencySymbol As String
    Friend IsDefault As Boolean = False
    Friend Sub New(ByVal iCountryName As String, ByVal iCurrencySymbol As String, Optional ByVal iIsDefault As Boolean = False)
        CountryName = iCountryName
        CountryTrans = Translation.Translate("Title." & CountryName, CountryName, False)
        CurrencySymbol = iCurrencySymbol
        IsDefault = iIsDefault
    End Sub
End Class
Class CountryDefs
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' All four countries are flagged default, so GetDefault returns the first, "United States".
    ''' </summary>
    Private eCountryDefs As iCountryDef() = New iCountryDef() { _
        New iCountryDef("United States", "$", True), _
        New iCountryDef("Australia", "$", True), _
        New iCountryDef("Canada", "$", True), _
        New iCountryDef("Mexico", "$", True)}

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eCountryDefs.GetEnumerator
    End Function
    Friend ReadOnly Property GetDefault() As iCountryDef
        Get
            GetDefault = Nothing
            ' Scans in array order and returns the first flagged country, or Nothing if none is
            ' flagged.
            For Each cd As iCountryDef In eCountryDefs
                If cd.IsDefault Then
                    Return cd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property Item(ByVal CountryName As String) As iCountryDef
        Get
            Item = Nothing
            For Each cd As iCountryDef In eCountryDefs
                ' Matches the untranslated CountryName, so callers must pass the internal name
                ' such as "Mexico".
                If cd.CountryName = CountryName Then
                    Return cd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim t As New DataTable
            t.Columns.Add("CountryName", GetType(String))
            t.Columns.Add("CountryTrans", GetType(String))

            For Each cd As iCountryDef In eCountryDefs
                t.Rows.Add()
                t.Rows(t.Rows.Count - 1)("CountryName") = cd.CountryName
                t.Rows(t.Rows.Count - 1)("CountryTrans") = cd.CountryTrans
            Next
            Return t
        End Get
    End Property
    Friend ReadOnly Property Currencies() As DataTable
        Get
            ' Holds one column only; the currency symbol is the sole value kept per row.
            Dim t As New DataTable
            t.Columns.Add("CurrencySymbol", GetType(String))

            For Each cd As iCountryDef In eCountryDefs
                ' Reset for each country so a match found for an earlier country doesn't suppress
                ' this one.
                Dim AlreadyListed As Boolean = False
                For Each r As DataRow In t.Rows
                    ' AlreadyListed becomes True when the symbol is in the table already, so each is
                    ' added once. With the four countries all using "$", the result is a single
                    ' "$" row.
                    If r("CurrencySymbol") = cd.CurrencySymbol Then
                        AlreadyListed = True
                    End If
                Next
                If Not AlreadyListed Then
                    t.Rows.Add(New Object() {(cd.CurrencySymbol)})
                End If
            Next
            Return t
        End Get
    End Property

End Class
Class iLanguageDef
    Friend LanguageName As String
    Friend LanguageTrans As String = ""
    Friend IsDefault As Boolean = False
    Friend Sub New(ByVal iLanguageName As String, Optional ByVal iIsDefault As Boolean = False)
        LanguageName = iLanguageName
        LanguageTrans = Translation.Translate("Title." & LanguageName, LanguageName, False)
        ' If the translated text comes back empty, the internal name is used so the language
        ' always has a display label.
        If LanguageTrans.Length = 0 Then LanguageTrans = LanguageName
        IsDefault = iIsDefault
    End Sub
End Class
Class LanguageDefs
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Only "English" is flagged, so it is what GetDefault returns.
    ''' </summary>
    Private eLanguageDefs As iLanguageDef() = New iLanguageDef() { _
        New iLanguageDef("English", True), _
        New iLanguageDef("Spanish", False)}

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eLanguageDefs.GetEnumerator
    End Function


    Friend ReadOnly Property GetDefault() As iLanguageDef
        Get
            GetDefault = Nothing
            For Each cd As iLanguageDef In eLanguageDefs
                If cd.IsDefault Then
                    Return cd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property Item(ByVal LanguageName As String) As iLanguageDef
        Get
            Item = Nothing
            For Each cd As iLanguageDef In eLanguageDefs
                ' Compares against LanguageName, so "Spanish" is found by that string even when
                ' its translated label differs.
                If cd.LanguageName = LanguageName Then
                    Return cd
                End If
            Next
        End Get
    End Property
    Friend ReadOnly Property DataTable() As DataTable
        Get
            ' Like the other DataTable properties, returns a fresh two-column copy holding
            ' internal and translated names.
            Dim t As New DataTable
            t.Columns.Add("LanguageName", GetType(String))
            t.Columns.Add("LanguageTrans", GetType(String))

            For Each cd As iLanguageDef In eLanguageDefs
                t.Rows.Add()
                t.Rows(t.Rows.Count - 1)("LanguageName") = cd.LanguageName
                t.Rows(t.Rows.Count - 1)("LanguageTrans") = cd.LanguageTrans
            Next
            Return t
        End Get
    End Property

End Class
