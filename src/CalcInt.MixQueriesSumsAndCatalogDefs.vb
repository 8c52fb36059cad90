' Resolves which plain ingredient feeds make up a mix, whether a feed sits in a mix, and totals of
' feed fields, for CalcInt; it also keeps a per-user list of catalogs. GetMixNut works one of two
' ways. When Rat is set it follows FeedRef to MixRef links. When only Mix is set it follows MixID
' links looked up in MixMixes. Both ways grow a key set until a pass adds nothing, then return the
' unmixed feeds linked to any key in it. SumOf and SumOfDM read a named property from every
' unmixed feed, and CatalogDefs loads its catalogs from the database through Update when built.
Option Explicit On
Partial Friend Class CalcInt
    ''' <summary>
    ''' Returns an empty list when Feeds is empty or when neither Rat nor Mix is set.
    ''' </summary>
    Private Function GetMixNut(ByVal Feed As iFeedRec) As List(Of iFeedRec)
        On Error GoTo Err_
        Dim MixNuts As New List(Of iFeedRec)
        If Feeds.Count > 0 Then
            If Rat IsNot Nothing Then
                'Rat
                Dim FeedRefLst As Collection
                FeedRefLst = New Collection
                ' The collection is keyed by FeedRef, so Contains tests keys; it is seeded with
                ' Feed's own ref as the root mix.
                FeedRefLst.Add(Feed.FeedRef, Feed.FeedRef)
                Dim Done As Boolean
                Done = True
                ' Each pass adds any mixed feed whose MixRef is already in the set, a sub-mix used
                ' inside a known mix. Example: A holds mix B, which holds mix C. B and C are added
                ' across one or two passes, depending on list order, and a final pass adding
                ' nothing ends the loop. The loop ends because each repeat needs a new key and
                ' Feeds is finite.
                Do
                    Done = True
                    For Each NFd As iFeedRec In Feeds
                        If Not NFd.FeedID = Feed.FeedID And
                                NFd.FeedMixed And
                                FeedRefLst.Contains(NFd.MixRef) And
                                Not FeedRefLst.Contains(NFd.FeedRef) Then
                            FeedRefLst.Add(NFd.FeedRef, NFd.FeedRef)
                            Done = False
                        End If
                    Next
                Loop Until Done = True
                For Each NFd As iFeedRec In Feeds
                    ' Only unmixed rows are kept, so sub-mix rows never appear beside their own
                    ' ingredients.
                    If Not NFd.FeedMixed And FeedRefLst.Contains(NFd.MixRef) Then
                        MixNuts.Add(NFd)
                    End If
                Next
            Else
                'Mix
                If Me.Mix IsNot Nothing Then
                    Dim MixLst As Collection
                    MixLst = New Collection
                    ' Feed's own rows carry the MixID of the mix it heads; Feed.MixID is the mix it
                    ' sits in.
                    For Each NFd As iFeedRec In GetMixLst(Feed)
                        ' The guard keeps keys unique, since Collection.Add raises on a duplicate
                        ' key.
                        If Not MixLst.Contains(NFd.MixID) Then MixLst.Add(NFd.MixID, NFd.MixID)
                    Next
                    Dim Done As Boolean
                    Done = True
                    ' Same expansion by MixID: each mixed feed inside a known mix has its own
                    ' headed mix looked up. That mix is added unless it is Feed's enclosing mix or
                    ' already present.
                    Do
                        Done = True
                        For Each NFd As iFeedRec In Feeds
                            If NFd.FeedMixed Then
                                Dim MixID As Integer
                                ' A query runs for every mixed feed on every pass; 0 is the value
                                ' when MixMixes has no row, and doubled quotes keep the literal
                                ' intact.
                                MixID = Repository.ActiveRep.Database.DataValue("SELECT MixID FROM MixMixes WHERE FeedRef='" & NFd.FeedRef.Replace("'", "''") & "'", 0)
                                If Not MixID = Feed.MixID And
                                        NFd.FeedMixed And
                                        MixLst.Contains(NFd.MixID) And
                                        Not MixLst.Contains(MixID) Then
                                    MixLst.Add(MixID, MixID)
                                    Done = False
                                End If
                            End If
                        Next
                    Loop Until Done = True
                    For Each NFd As iFeedRec In Feeds
                        ' Collects unmixed feeds whose MixID is in the set, the ingredients of
                        ' Feed's mix and its sub-mixes.
                        If Not NFd.FeedMixed And MixLst.Contains(NFd.MixID) Then
                            MixNuts.Add(NFd)
                        End If
                    Next
                End If
            End If
        End If
        Return MixNuts
        Exit Function
Err_:
        Logging.LogError("CalcInt.GetMixLst Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function
    Private Function GetIsAMix(ByRef Feed As iFeedRec) As Boolean
        On Error GoTo Err_
        Return Feed.FeedMixed
        Exit Function
Err_:
        Logging.LogError("CalcInt.GetIsAMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function
    ''' <summary>
    ''' If both Mix and Rat are set, the Rat check can only turn the result on, never off.
    ''' </summary>
    Private Function GetIsInMix(ByRef Feed As iFeedRec) As Boolean
        On Error GoTo Err_
        Dim InMix As Boolean
        InMix = False
        If Me.Mix IsNot Nothing Then
            ' In Mix mode a feed counts as in a mix when its MixID differs from the current mix's
            ' own MixID, meaning it belongs to a sub-mix.
            If Feed.MixID <> Mix("MixID").DataValue Then InMix = True
        End If
        If Rat IsNot Nothing Then
            If Feed.MixRef.Length > 0 Then
                InMix = True
            End If
        End If
        Return InMix
        Exit Function
Err_:
        Logging.LogError("CalcInt.GetIsInMix Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function
    ''' <summary>
    ''' Mix rows are skipped so their values are not counted on top of their ingredients; with no
    ''' feeds the result is 0.
    ''' </summary>
    Private Function SumOf(ByRef FieldName As String) As Decimal
        On Error GoTo Err_
        SumOf = 0
        For Each iFe As iFeedRec In Feeds
            If Not iFe.FeedMixed Then
                ' CallByName reads the property late-bound, so FieldName must match an iFeedRec
                ' property name exactly.
                SumOf += CallByName(iFe, FieldName, CallType.Get)
            End If
        Next
        Exit Function
Err_:
        Logging.LogError("CalcInt.SumOf Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function
    Private Function SumOfDM(ByRef FieldName As String) As Decimal
        On Error GoTo Err_
        SumOfDM = 0
        For Each iFe As iFeedRec In Feeds
            If Not iFe.FeedMixed Then
                ' Each value is weighted by the feed's DMAmt, e.g. 10 with DMAmt 2.5 adds 25.
                SumOfDM += (CallByName(iFe, FieldName, CallType.Get) * iFe.DMAmt)
            End If
        Next
        Exit Function
Err_:
        Logging.LogError("CalcInt.SumOfDM Line " & Err.Erl, Err.Number, Err.Description, True)
    End Function
    Private Enum HeaderAction
        None
        Created
        Updated
    End Enum
End Class
Friend Class iCatalogDef
    ''' <summary>
    ''' The constructor's integer ID is stored in this String field, so comparisons against it rely
    ''' on implicit conversion.
    ''' </summary>
    Friend CatalogID As String = ""
    Friend CatalogName As String = ""
    Friend IsEnabled As Boolean = False
    Friend Sub New(ByVal iCatalogID As Integer, ByVal iCatalogName As String, ByVal iIsEnabled As Boolean)
        CatalogID = iCatalogID
        CatalogName = iCatalogName
        IsEnabled = iIsEnabled
    End Sub
End Class
Friend Class CatalogDefs : Implements System.Collections.IEnumerable
    Private eCatalogDefs As List(Of iCatalogDef)
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eCatalogDefs.GetEnumerator
    End Function
    ''' <summary>
    ''' Linear search returning the first match, or Nothing when no ID matches.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal CatalogID As Integer) As iCatalogDef
        Get
            Dim Ret As iCatalogDef
            Ret = Nothing
            For Each Au As iCatalogDef In eCatalogDefs
                If Au.CatalogID = CatalogID Then
                    Ret = Au
                    Exit For
                End If
            Next
            Return Ret
        End Get
    End Property
    ''' <summary>
    ''' Comma-separated IDs, e.g. enabled IDs 3 and 7 give "3,7"; empty when none qualify. Passing
    ''' False includes disabled catalogs too.
    ''' </summary>
    Friend ReadOnly Property List(Optional ByVal EnabledOnly As Boolean = True) As String
        Get
            Dim Ret As String
            Ret = ""
            For Each Au As iCatalogDef In eCatalogDefs
                If Not EnabledOnly Or Au.IsEnabled Then
                    Ret &= IIf(Ret.Length > 0, ",", "") & Au.CatalogID
                End If
            Next
            Return Ret
        End Get
    End Property
    Friend ReadOnly Property DataTable(Optional ByVal EnabledOnly As Boolean = True, Optional ByVal IncludeAll As Boolean = False,
                                       Optional ByVal IncludeNew As Boolean = False) As DataTable
        Get
            Dim dt As New DataTable
            dt.Columns.Add("CatalogID", GetType(Integer))
            dt.Columns.Add("CatalogName", GetType(String))
            ' Placeholder rows come before real ones, New first and then All. Both carry ID 0, so
            ' they are told apart only by their translated names.
            If IncludeNew Then
                dt.Rows.Add()
                dt.Rows(dt.Rows.Count - 1)("CatalogID") = 0
                dt.Rows(dt.Rows.Count - 1)("CatalogName") = Translation.Translate("Title.NewCatalog", "New Catalog", False)
            End If
            If IncludeAll Then
                dt.Rows.Add()
                dt.Rows(dt.Rows.Count - 1)("CatalogID") = 0
                dt.Rows(dt.Rows.Count - 1)("CatalogName") = Translation.Translate("Title.All", "All", False)
            End If
            For Each ct As iCatalogDef In eCatalogDefs
                If Not EnabledOnly Or ct.IsEnabled Then
                    dt.Rows.Add()
                    dt.Rows(dt.Rows.Count - 1)("CatalogID") = ct.CatalogID
                    dt.Rows(dt.Rows.Count - 1)("CatalogName") = ct.CatalogName
                End If
            Next
            Return dt
        End Get
    End Property
    Friend Sub New()
        eCatalogDefs = New List(Of iCatalogDef)
        ' The list is filled at construction from the current user's rights.
        Update()
    End Sub
    ''' <summary>
    ''' An empty UserName or a User level falls back to the logged-in user's values, so passing
    ''' eLoginLevel.User explicitly still takes the current user's level.
    ''' </summary>
    Friend Sub Update(Optional ByVal UserName As String = "", Optional ByVal LoginLevel As eLoginLevel = eLoginLevel.User)
        On Error GoTo Err_
        If UserName.Length = 0 Then UserName = Authorization.User.LoginUser
        If LoginLevel = eLoginLevel.User Then LoginLevel = Authorization.User.LoginLevel
        ' The list is cleared before reloading; a failure midway leaves it partly filled.
        eCatalogDefs.Clear()
        Dim AppUserCount As Integer
        AppUserCount = Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers").Count
        For Each dr As DataRowView In Repository.ActiveRep.Database.DataView("SELECT * FROM RatCatalogs ORDER BY CatalogName")
            Dim IsE As Boolean = False
            ' With no rows in AppUsers, or any level other than User, every catalog is enabled.
            ' Otherwise the user's RatCatalogsUsers flag decides, and it is False when no non-null
            ' row exists.
            If AppUserCount = 0 Or LoginLevel <> eLoginLevel.User Then
                IsE = True
            Else
                IsE = Repository.ActiveRep.Database.DataValue("SELECT IsEnabled FROM RatCatalogsUsers WHERE CatalogID=" & dr("CatalogID") _
                                                              & " AND UserName='" & UserName.Replace("'", "''") _
                                                              & "' AND IsEnabled IS NOT NULL", False)
            End If
            eCatalogDefs.Add(New iCatalogDef(dr("CatalogID"), dr("CatalogName"), IsE))
        Next
        Exit Sub
Err_:
        Logging.LogError("CalcInt.Catalogs New Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
