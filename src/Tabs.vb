''' <summary>
''' Defines the interface's tabs. iTabDef holds a tab's name, a translated title and an ID with
''' special characters stripped. TabDefs keeps a fixed, ordered set of the standard tabs and hands
''' them out as a list or a two-column table, filtered by the ration-only flag. iTabLayout extends a
''' tab with the field definitions a layout binds (FeedField, ConField, ReqField, TotField and a
''' derived DifField) plus freeze and sort flags.
''' </summary>
Friend Class iTabDef
    Friend TabName As String = ""
    Friend TabTrans As String = ""
    Friend TabID As String = ""
    Friend RationOnly As Boolean = False
    Friend Sub New(ByVal iTabName As String, Optional ByVal iRationOnly As Boolean = False)
        TabName = iTabName
        ' The translation key is "Title." followed by the name, e.g. "Title.Amino Acids".
        TabTrans = Translation.Translate("Title." & TabName, TabName, False)
        TabID = StripSpecialCharacters(iTabName, False)
        RationOnly = iRationOnly
    End Sub

End Class

Friend Class TabDefs
    Implements IEnumerable
    '---Defines Standard tabs in the interface---------------------------------------------------	
    Private eTabDefs() As iTabDef = New iTabDef() {
        New iTabDef("Basic", True),
        New iTabDef("Energy"), New iTabDef("Fiber"), New iTabDef("CHO"), New iTabDef("VFA"),
        New iTabDef("Proteins"), New iTabDef("Amino Acids"), New iTabDef("Fats"),
        New iTabDef("Vitamins"), New iTabDef("Minerals"), New iTabDef("Mycotoxins"),
        New iTabDef("Custom", True), New iTabDef("Cost", True)}
    ''' <summary>
    ''' Enumerates all 13 tabs in declaration order and ignores the ration-only flag.
    ''' </summary>
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return eTabDefs.GetEnumerator
    End Function
    ''' <summary>
    ''' Default property, so TabDefs(False) yields the 10 tabs not flagged ration-only (Basic,
    ''' Custom and Cost are dropped), while TabDefs(True) yields all 13; each call builds a new list
    ''' in declaration order.
    ''' </summary>
    Default Friend ReadOnly Property List(ByVal IncludeRationTabs As Boolean) As List(Of iTabDef)
        Get
            Dim R As New List(Of iTabDef)
            For Each Tab As iTabDef In eTabDefs
                If IncludeRationTabs = True Or Tab.RationOnly = False Then R.Add(Tab)
            Next
            Return R
        End Get
    End Property

    ''' <summary>
    ''' Builds a fresh table with TabName and TabTrans string columns, one row per tab passing the
    ''' same filter as List; unlike List, it includes ration-only tabs by default.
    ''' </summary>
    Friend ReadOnly Property DataTable(Optional ByVal IncludeRationTabs As Boolean = True) As DataTable
        Get
            Dim R As New DataTable
            R.Columns.Add("TabName", GetType(String))
            R.Columns.Add("TabTrans", GetType(String))
            For Each Tab As iTabDef In eTabDefs
                If IncludeRationTabs = True Or Tab.RationOnly = False Then
                    ' Adds an empty row, then fills the last row, which is the one just added.
                    R.Rows.Add()
                    R.Rows(R.Rows.Count - 1).Item("TabName") = Tab.TabName
                    R.Rows(R.Rows.Count - 1).Item("TabTrans") = Tab.TabTrans
                End If
            Next
            Return R
        End Get
    End Property

End Class

Friend Class iTabLayout
    Inherits iTabDef
    Public FeedField As iFieldDef = Nothing
    Public ConField As iFieldDef = Nothing
    Public ReqField As iFieldDef = Nothing
    Public TotField As iFieldDef = Nothing
    Public DifField As iFieldDef = Nothing
    Public IsFrozen As Boolean = False
    Public IsSortable As Boolean = False 'Only matter if the tab is wrapped.
    Friend Sub New(ByVal iTabName As String, ByVal iFeedField As iFieldDef, ByVal iConField As iFieldDef, ByVal iReqField As iFieldDef, ByVal iTotField As iFieldDef, Optional ByVal iIsFrozen As Boolean = False, Optional ByVal iIsSortable As Boolean = False)
        ' The base constructor is called without the flag, so a layout's RationOnly is always
        ' False.
        MyBase.New(iTabName)
        FeedField = iFeedField

        ConField = iConField
        ReqField = iReqField
        TotField = iTotField
        DifField = Nothing
        ' DifField is only looked up when both the requirement and total fields exist; otherwise
        ' it stays Nothing.
        If ReqField IsNot Nothing And TotField IsNot Nothing Then
            ' The difference field's name replaces the last three characters of the requirement
            ' field's name with "Dif", e.g. "CPReq" gives "CPDif"; a name shorter than three
            ' characters raises an error.
            DifField = TabFields(ReqField.FieldName.Substring(0, ReqField.FieldName.Length - 3) & "Dif", eFieldSource.All)
        End If
        IsFrozen = iIsFrozen
        IsSortable = iIsSortable
    End Sub
End Class
