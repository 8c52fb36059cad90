' Defines the fixed sets of analysis tabs and analysis fields and wraps single field definitions
' as value holders for numbers or text. AnalysisTabDefs and AnalysisFieldDefs each hold one array
' built at construction and expose it by enumeration, as a List, or as a two-column DataTable.
' Each field inherits from its tab, so it carries a TabID that the field lists filter on.
' iAnalysisNum and iAnalysisStr copy a definition and add a value. The numeric one converts
' between the stored unit and the display unit chosen through the UOMInt passed in.
Imports NittanyCow.Globals
''' <summary>
''' One analysis tab: its internal name, its translated caption, a key made from the name, and
''' whether it shows recommendations.
''' </summary>
Friend Class iAnalysisTab
    Public TabName As String = ""
    Public TabTrans As String = ""
    Public TabID As String = ""
    Public Recommend As Boolean = False

    Friend Sub New(ByVal iTabName As String, Optional ByVal iTransName As String = "", Optional ByVal iIncludeRecommendation As Boolean = False)
        TabName = iTabName
        ' The translation key is always "Title." plus the tab name. The fallback text is
        ' iTransName, or the tab name when iTransName is empty; for example ("RumenHealth", "Rumen
        ' Health") looks up "Title.RumenHealth" with default "Rumen Health".
        TabTrans = Translate("Title." & iTabName, IIf(iTransName.Length = 0, iTabName, iTransName), False)
        ' TabID is the value that AnalysisFieldDefs.List and DataTable compare against, so callers
        ' filtering by tab must pass this stripped form, not the raw name.
        TabID = StripSpecialCharacters(iTabName, False)
        Recommend = iIncludeRecommendation
    End Sub

End Class

''' <summary>
''' The fixed catalogue of analysis tabs, in the order callers enumerate and display them.
''' </summary>
Friend Class AnalysisTabDefs : Implements IEnumerable
    ''' <summary>
    ''' Array order is the display order. Only RumenHealth passes True for the recommendation flag,
    ''' so every other tab has Recommend False.
    ''' </summary>
    Private eAnalysisTabs() As iAnalysisTab = _
     New iAnalysisTab() _
     {New iAnalysisTab("RumenHealth", "Rumen Health", True), _
      New iAnalysisTab("NitrogenEfficiency", "Nitrogen Efficiency"), _
      New iAnalysisTab("EnvironmentalImpact", "Environmental Impact"), _
      New iAnalysisTab("MineralAnalysis", "Mineral Analysis"), _
      New iAnalysisTab("FattyAcidAnalysis", "Fatty Acid Analysis"), _
      New iAnalysisTab("AminoAcidAnalysis", "Amino Acid Analysis"), _
      New iAnalysisTab("ProductivityAnalysis", "Productivity Analysis"), _
      New iAnalysisTab("MycotoxinAnalysis", "Mycotoxin Analysis")}

    ''' <summary>
    ''' Enumerates the array directly, so For Each over this class yields iAnalysisTab items
    ''' untyped.
    ''' </summary>
    Friend Function GetEnumerator() As IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eAnalysisTabs.GetEnumerator
    End Function

    ''' <summary>
    ''' Returns a new list on each call, so callers may add or remove items without touching the
    ''' shared array; the tab objects themselves are still shared.
    ''' </summary>
    Friend ReadOnly Property List() As List(Of iAnalysisTab)
        Get
            Dim tList As New List(Of iAnalysisTab)
            Dim Tab As iAnalysisTab
            For Each Tab In eAnalysisTabs
                tList.Add(Tab)
            Next
            Return tList
        End Get
    End Property

    ''' <summary>
    ''' Builds a fresh two-column table of internal name and translated caption, one row per tab in
    ''' array order, suitable for binding.
    ''' </summary>
    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim tDataTable As New DataTable
            tDataTable.Columns.Add("TabName", GetType(String))
            tDataTable.Columns.Add("TabTrans", GetType(String))
            Dim Tab As iAnalysisTab
            For Each Tab In eAnalysisTabs
                tDataTable.Rows.Add()
                ' Rows.Add() appends an empty row, and the new row is always the last one, so it
                ' is filled through index Count - 1.
                tDataTable.Rows(tDataTable.Rows.Count - 1)("TabName") = Tab.TabName
                tDataTable.Rows(tDataTable.Rows.Count - 1)("TabTrans") = Tab.TabTrans
            Next
            Return tDataTable
        End Get
    End Property

End Class

''' <summary>
''' A field definition that inherits from the tab class, so each field carries its tab's name,
''' caption and TabID alongside its own name, type, precision and unit.
''' </summary>
Friend Class iAnalysisField : Inherits iAnalysisTab
    Public AnalysisName As String = ""
    Public AnalysisTrans As String = ""
    Public AnalysisType As eFieldType = eFieldType.eDecimal
    Public SystemType As Type = GetType(System.Decimal)
    Public Precision As Integer = 4
    Public UOMName As String = ""
    Public UOMType As eUOMType = eUOMType.Number
    Public Recommended As String = ""

    ''' <summary>
    ''' Copy constructor used by iAnalysisNum and iAnalysisStr. AnalysisTrans is copied rather than
    ''' looked up again.
    ''' </summary>
    Friend Sub New(ByVal AnalysisField As iAnalysisField)
        ' Only the tab name is passed on, so TabTrans is translated again with the tab name as
        ' fallback, and Recommend takes its default False.
        MyBase.New(AnalysisField.TabName)
        AnalysisName = AnalysisField.AnalysisName
        AnalysisTrans = AnalysisField.AnalysisTrans
        AnalysisType = AnalysisField.AnalysisType
        SystemType = AnalysisField.SystemType
        Precision = AnalysisField.Precision
        UOMName = AnalysisField.UOMName
        UOMType = AnalysisField.UOMType
        Recommended = AnalysisField.Recommended
    End Sub
    Friend Sub New(ByVal iTabName As String, ByVal iAnalysisName As String, _
        ByVal iAnalysisType As eFieldType, ByVal iPrecision As Integer, _
        ByVal iUOMName As String, Optional ByVal iRecommendedValue As String = "", _
        Optional ByVal AnalysisNameForTranslation As String = "")
        ' The base tab is built from the name alone, so TabTrans falls back to the raw tab name
        ' when no translation exists.
        MyBase.New(iTabName)
        AnalysisName = iAnalysisName
        ' When AnalysisNameForTranslation is given, it replaces the short name in both the key and
        ' the fallback. For example, NDFForPctDM looks up "Title.Percent of Forage NDF as % of
        ' DMI" and defaults to that same text.
        AnalysisTrans = Translate("Title." & IIf(AnalysisNameForTranslation.Length > 0, AnalysisNameForTranslation, AnalysisName), _
                        IIf(AnalysisNameForTranslation.Length > 0, AnalysisNameForTranslation, AnalysisName), False)
        AnalysisType = iAnalysisType
        ' Maps the field type to the .NET type used for data columns. Any value not listed keeps
        ' the Decimal default set on the field.
        Select Case iAnalysisType
            Case eFieldType.eBoolean
                SystemType = GetType(System.Boolean)
            Case eFieldType.eDateTime
                SystemType = GetType(System.DateTime)
            Case eFieldType.eDecimal
                SystemType = GetType(System.Decimal)
            Case eFieldType.eInteger
                SystemType = GetType(System.Int32)
            Case eFieldType.eString
                SystemType = GetType(System.String)
        End Select
        Precision = iPrecision
        UOMName = iUOMName
        ' The unit category is looked up from the unit name, so it always matches UOMName; for
        ' example "kg" or "pct" resolve through UOMs.Type.
        UOMType = UOMs.Type(iUOMName)
        Recommended = iRecommendedValue
    End Sub
End Class

''' <summary>
''' The fixed catalogue of analysis fields, grouped by tab, with lookup by name and filtering by
''' tab.
''' </summary>
Friend Class AnalysisFieldDefs : Implements IEnumerable
    ''' <summary>
    ''' Each entry gives the tab, internal name, field type, decimal places, stored unit,
    ''' recommended range as display text, and the text used for translation. Tab names here must
    ''' match the tab definitions for the TabID filters to find them.
    ''' </summary>
    Private eAnalysisFieldDefs() As iAnalysisField = _
        New iAnalysisField() _
        {New iAnalysisField("RumenHealth", "ADFForTot", eFieldType.eDecimal, 2, "kg", "", "Amount of ADF from forage"), _
         New iAnalysisField("RumenHealth", "NDFForPctDM", eFieldType.eDecimal, 2, "pct", "24% - 28%", "Percent of Forage NDF as % of DMI"), _
         New iAnalysisField("RumenHealth", "NDFForPctNDF", eFieldType.eDecimal, 2, "pct", "70% - 85%", "Percent of Forage NDF as % of Total NDF"), _
         New iAnalysisField("RumenHealth", "NDFForPctBwt", eFieldType.eDecimal, 2, "pct", ".75% - .95%", "Percent of Forage NDF as % of Bwt"), _
         New iAnalysisField("RumenHealth", "NDFPctBwt", eFieldType.eDecimal, 2, "pct", "1.1% - 1.3%", "Percent of Total NDF as % of Bwt"), _
         New iAnalysisField("RumenHealth", "AcetatePropionate", eFieldType.eDecimal, 2, "pct", "> 2.5", "Acetate:Propionate Ratio"), _
         New iAnalysisField("RumenHealth", "pRumenpH", eFieldType.eDecimal, 2, "-", "> 6.0", "Average Daily Predicted Rumen PH"), _
         New iAnalysisField("RumenHealth", "ForCon", eFieldType.eString, 0, "-", "", "Forage:Concentration Ratio"), _
         New iAnalysisField("RumenHealth", "ForConAdj", eFieldType.eString, 0, "-", "", "Adjusted Forage:Concentration Ratio"), _
         New iAnalysisField("NitrogenEfficiency", "NConsumed", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen consumed"), _
         New iAnalysisField("NitrogenEfficiency", "NAccretion", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen retained in body"), _
         New iAnalysisField("NitrogenEfficiency", "NMilk", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen excreted in milk"), _
         New iAnalysisField("NitrogenEfficiency", "NMobilized", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen mobilized"), _
         New iAnalysisField("NitrogenEfficiency", "NManure", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen excreted in manure"), _
         New iAnalysisField("NitrogenEfficiency", "NUrine", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen excreted in urine"), _
         New iAnalysisField("NitrogenEfficiency", "NConceptus", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen retained by the fetus"), _
         New iAnalysisField("NitrogenEfficiency", "NMUN", eFieldType.eDecimal, 2, "g", "", "Milk Urea Nitrogen"), _
         New iAnalysisField("NitrogenEfficiency", "MilkNEfficiency", eFieldType.eDecimal, 2, "-", "", "Milk Nitrogen Efficiency"), _
         New iAnalysisField("NitrogenEfficiency", "NEfficiency", eFieldType.eDecimal, 2, "-", "", "Overall Nitrogen Efficiency"), _
         New iAnalysisField("EnvironmentalImpact", "ManureDM", eFieldType.eDecimal, 2, "kg", "", "Amount of manure produced per day on a dry matter basis"), _
         New iAnalysisField("EnvironmentalImpact", "ManureWet", eFieldType.eDecimal, 2, "kg", "", "Amount of manure produced per day on a wet basis"), _
         New iAnalysisField("EnvironmentalImpact", "UrineVol", eFieldType.eDecimal, 2, "liter", "", "Amount of urine produced per day"), _
         New iAnalysisField("EnvironmentalImpact", "NExcreted", eFieldType.eDecimal, 2, "g", "", "Grams of nitrogen excreted per cow per day"), _
         New iAnalysisField("EnvironmentalImpact", "PExcreted", eFieldType.eDecimal, 2, "g", "", "Grams of phosphorous excreted per cow per day"), _
         New iAnalysisField("EnvironmentalImpact", "KExcreted", eFieldType.eDecimal, 2, "g", "", "Grams of potassium excreted per cow per day"), _
         New iAnalysisField("EnvironmentalImpact", "AmmoniaLoss", eFieldType.eDecimal, 2, "g", "", "Ammonia volitilization loss (g)"), _
         New iAnalysisField("MineralAnalysis", "CaPRatio", eFieldType.eDecimal, 2, "pct", "", "Calcium:Phosphorous ratio"), _
         New iAnalysisField("MineralAnalysis", "CaMgRatio", eFieldType.eDecimal, 2, "pct", "", "Calcium:Magnesium ratio"), _
         New iAnalysisField("MineralAnalysis", "KCaRatio", eFieldType.eDecimal, 2, "pct", "", "Potassium:Calcium ratio"), _
         New iAnalysisField("MineralAnalysis", "NSRatio", eFieldType.eDecimal, 2, "pct", "", "Nitrogen:Sulfur ratio"), _
         New iAnalysisField("MineralAnalysis", "AnionCation", eFieldType.eDecimal, 2, "pct", "", "Anion-Cation balance"), _
         New iAnalysisField("FattyAcidAnalysis", "pCLA", eFieldType.eDecimal, 2, "g", "", "Predicted CLA excreted in milk (g)"), _
         New iAnalysisField("FattyAcidAnalysis", "PUFA", eFieldType.eDecimal, 2, "g", "", "Polyunsaturated fatty acid in diet (g)"), _
         New iAnalysisField("FattyAcidAnalysis", "SFA", eFieldType.eDecimal, 2, "g", "", "Saturated fatty acids consumed per day (g)"), _
         New iAnalysisField("FattyAcidAnalysis", "USFA", eFieldType.eDecimal, 2, "g", "", "Unsaturated fatty acids consumed per day (g)"), _
         New iAnalysisField("FattyAcidAnalysis", "LinoleicAcid", eFieldType.eDecimal, 2, "g", "", "Linoleic acid consumed per day (g)"), _
         New iAnalysisField("AminoAcidAnalysis", "MetMP", eFieldType.eDecimal, 2, "pct", "", "Met as percent of MP"), _
         New iAnalysisField("AminoAcidAnalysis", "LysMP", eFieldType.eDecimal, 2, "pct", "", "Lys as percent of MP"), _
         New iAnalysisField("AminoAcidAnalysis", "HisMP", eFieldType.eDecimal, 2, "pct", "", "His as percent of MP"), _
         New iAnalysisField("AminoAcidAnalysis", "LysMet", eFieldType.eDecimal, 2, "pct", "", "Lys-Met Ratio"), _
         New iAnalysisField("ProductivityAnalysis", "NENitCow", eFieldType.eDecimal, 2, "-", "", "Energy available based on digestibility of feed components"), _
         New iAnalysisField("ProductivityAnalysis", "pMilk", eFieldType.eDecimal, 2, "kg", "", "Predicted milk production based on energy"), _
         New iAnalysisField("ProductivityAnalysis", "pMilkFat", eFieldType.eDecimal, 2, "pct", "", "Predicted milk fat percent"), _
         New iAnalysisField("ProductivityAnalysis", "pMilkTP", eFieldType.eDecimal, 2, "pct", "", "Predicted milk true protein percent"), _
         New iAnalysisField("ProductivityAnalysis", "pMilkCP", eFieldType.eDecimal, 2, "pct", "", "Predicted milk crude protein percent"), _
         New iAnalysisField("ProductivityAnalysis", "PMUN", eFieldType.eDecimal, 2, "g", "", "Milk Urea Nitrogen"), _
         New iAnalysisField("MycotoxinAnalysis", "MycoIndex", eFieldType.eDecimal, 2, "pct", "", "Mycotoxin index"), _
         New iAnalysisField("MycotoxinAnalysis", "MycoProb", eFieldType.eDecimal, 2, "pct", "", "Probability of economic damage due to mycotoxins"), _
         New iAnalysisField("MycotoxinAnalysis", "FusIndex", eFieldType.eDecimal, 2, "pct", "", "Fusarium index"), _
         New iAnalysisField("MycotoxinAnalysis", "FusProb", eFieldType.eDecimal, 2, "pct", "", "Probability of economic damage due to fusarium toxins")}

    ''' <summary>
    ''' Enumerates the definitions in array order as untyped items.
    ''' </summary>
    Friend Function GetEnumerator() As IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eAnalysisFieldDefs.GetEnumerator
    End Function

    ''' <summary>
    ''' Linear search by internal name that returns the first match. An unknown name returns
    ''' Nothing, so callers must check before use.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal AnalysisField As String) As iAnalysisField
        Get
            Dim tAnalysisFieldDef As iAnalysisField = Nothing
            Dim MyAnalysisField As iAnalysisField
            For Each MyAnalysisField In eAnalysisFieldDefs
                If MyAnalysisField.AnalysisName = AnalysisField Then
                    tAnalysisFieldDef = MyAnalysisField
                    Exit For
                End If
            Next
            Return tAnalysisFieldDef
        End Get
    End Property

    Friend ReadOnly Property List(Optional ByVal TabID As String = "") As List(Of iAnalysisField)
        Get
            Dim tList As New List(Of iAnalysisField)
            Dim MyAnalysisField As iAnalysisField
            For Each MyAnalysisField In eAnalysisFieldDefs
                ' An empty TabID returns every field. Otherwise only fields whose stripped TabID
                ' equals the argument are kept, and a value that matches nothing gives an empty
                ' list.
                If TabID.Length = 0 Or MyAnalysisField.TabID = TabID Then tList.Add(MyAnalysisField)
            Next
            Return tList
        End Get
    End Property

    ''' <summary>
    ''' Same filter as List, but it returns name and translated caption in a new table, in array
    ''' order.
    ''' </summary>
    Friend ReadOnly Property DataTable(Optional ByVal TabID As String = "") As DataTable
        Get
            Dim tDataTable As New DataTable
            tDataTable.Columns.Add("AnalysisName", GetType(System.String))
            tDataTable.Columns.Add("AnalysisTrans", GetType(System.String))
            Dim MyAnalysisField As iAnalysisField
            For Each MyAnalysisField In eAnalysisFieldDefs
                If TabID.Length = 0 Or MyAnalysisField.TabID = TabID Then
                    tDataTable.Rows.Add()
                    tDataTable.Rows(tDataTable.Rows.Count - 1)("AnalysisName") = MyAnalysisField.AnalysisName
                    tDataTable.Rows(tDataTable.Rows.Count - 1)("AnalysisTrans") = MyAnalysisField.AnalysisTrans
                End If
            Next
            Return tDataTable
        End Get
    End Property

End Class

''' <summary>
''' Numeric analysis value. The value is stored in the field's own unit (UOMName) and converted to
''' the user's preferred unit only for display.
''' </summary>
Friend Class iAnalysisNum : Inherits iAnalysisField
    ''' <summary>
    ''' Holds the preferences object given to the constructor. DispValue reads its amount, energy
    ''' and bulk units on every get and set, so it must not be Nothing.
    ''' </summary>
    Private _UOMInt As UOMInt = Nothing
    Private _FieldValue As Decimal = 0

    Public Property DataValue() As Decimal
        Get
            ' Any error is logged with the property name, and the getter then returns 0 instead of
            ' raising.
            On Error GoTo eRoutine
            Return _FieldValue
eRoutine:       LogError("iAnalysisField.DataValue.Get Line " & Err.Erl, Err.Number, Err.Description, True)
            Return 0
        End Get
        Set(ByVal value As Decimal)
            On Error GoTo eRoutine
            _FieldValue = value
            Exit Property
eRoutine:       LogError("iAnalysisField.DataValue.Set Line " & Err.Erl, Err.Number, Err.Description, True)
        End Set
    End Property

    Public Property DispValue() As Decimal
        Get
            ' UOMs.ConvertUOM picks the display unit for UOMName from the preferences. The stored
            ' value is then converted from UOMName to that unit, passing 15 to ConvertUOMValue.
            Dim tDispValue As Decimal = ConvertUOMValue(_FieldValue, UOMName, UOMs.ConvertUOM(UOMName, _
                _UOMInt.AmountUOM, _UOMInt.EnergyUOM, _UOMInt.BulkUOM), 15)
            ' FormatNumber rounds to the field's Precision with a leading zero, no parentheses and
            ' digit grouping; for example 12.3456 at Precision 2 becomes 12.35. The result is
            ' converted back to Decimal on return.
            Return FormatNumber(IIf(tDispValue = 0, 0, tDispValue), Precision, TriState.True, TriState.False, TriState.True)
        End Get
        Set(ByVal value As Decimal)
            ' The reverse of the getter: the value is taken as being in the display unit and
            ' converted back to UOMName, so DataValue always stays in the stored unit.
            Dim tDispValue As Decimal = ConvertUOMValue(value, UOMs.ConvertUOM(UOMName, _
                _UOMInt.AmountUOM, _UOMInt.EnergyUOM, _UOMInt.BulkUOM), UOMName, 15)
            _FieldValue = tDispValue
        End Set
    End Property

    Friend Sub New(ByVal iFieldDef As iAnalysisField, ByRef iUOMInt As UOMInt, Optional ByVal iValue As Decimal = 0)
        MyBase.New(iFieldDef)
        _UOMInt = iUOMInt
        ' A zero argument leaves the field at its initial 0, so passing 0 and omitting the value
        ' give the same result.
        If iValue <> 0 Then _FieldValue = iValue
    End Sub

End Class

''' <summary>
''' Text analysis value, such as a forage-to-concentrate ratio. Display and stored forms are the
''' same string, with no unit conversion.
''' </summary>
Friend Class iAnalysisStr : Inherits iAnalysisField
    Private _UOMInt As UOMInt = Nothing
    Private _FieldValue As String = ""

    Public Property DataValue() As String
        Get
            ' On an error the getter logs it, and the 0 it returns is converted to a string.
            On Error GoTo eRoutine
            Return _FieldValue
eRoutine:       LogError("iAnalysisField.DataValue.Get Line " & Err.Erl, Err.Number, Err.Description, True)
            Return 0
        End Get
        Set(ByVal value As String)
            On Error GoTo eRoutine
            _FieldValue = value
            Exit Property
eRoutine:       LogError("iAnalysisField.DataValue.Set Line " & Err.Erl, Err.Number, Err.Description, True)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the stored string directly, so DispValue and DataValue are interchangeable
    ''' here.
    ''' </summary>
    Public Property DispValue() As String
        Get
            Return _FieldValue
        End Get
        Set(ByVal value As String)
            _FieldValue = value
        End Set
    End Property

    ''' <summary>
    ''' The initial value is taken as a Decimal. A nonzero value is stored as its string form, and
    ''' zero leaves the field as an empty string.
    ''' </summary>
    Friend Sub New(ByVal iFieldDef As iAnalysisField, ByRef iUOMInt As UOMInt, Optional ByVal iValue As Decimal = 0)
        MyBase.New(iFieldDef)
        _UOMInt = iUOMInt
        If iValue <> 0 Then _FieldValue = iValue
    End Sub

End Class
