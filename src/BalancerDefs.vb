''' <summary>
''' Define the fixed lists the balancer works from. One list has an entry per nutrient-source slot
''' with its default feed. The other has an entry per ration constraint with its requirement and
''' total field names and the tolerated percentage below and above the requirement. Both collections
''' keep their entries in a private array, enumerate it directly and expose a List copy. The
''' balancer-list copy first refreshes each entry's feed from the SetBalnFeeds table, changing the
''' shared entry objects themselves. Display text comes from Translation and falls back to the
''' untranslated reference or name.
''' </summary>
Public Class iBalnListDef

    Public NutrientRef As String = ""
    Public NutrientTrans As String = ""
    Public FeedRef As String = ""
    Public FeedName As String = ""
    Public FeedTrans As String = ""
    Public TotFields As New Collection


    ''' <summary>
    ''' An empty iFeedRef skips the database lookup and leaves both names empty; otherwise the feed
    ''' name is read from SetFeeds, with single quotes doubled so the reference stays inside the SQL
    ''' literal.
    ''' </summary>
    Public Sub New(ByVal iNutrientRef As String, _
                   ByVal iFeedRef As String, _
                   ByVal TotalFieldList As String)
        NutrientRef = iNutrientRef
        NutrientTrans = Translation.Translate("Title." & iNutrientRef, iNutrientRef)
        FeedRef = iFeedRef
        If iFeedRef.Length = 0 Then
            FeedName = ""
            FeedTrans = ""
        Else
            FeedName = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedName FROM SetFeeds WHERE FeedRef='" & iFeedRef.Replace("'", "''") & "'"))
            FeedTrans = Translation.Translate("Feed." & FeedRef, FeedName)
        End If

        ' Each field name is also its Collection key, so a repeated name in the pipe-separated
        ' list makes Add fail.
        For Each fldname As String In TotalFieldList.Split("|"c)
            TotFields.Add(fldname, fldname)
        Next

    End Sub


End Class

Public Class BalnListDefs
    Implements IEnumerable

    ''' <summary>
    ''' Built once per instance; entries with an empty feed reference get one only if SetBalnFeeds
    ''' holds a row for that nutrient when List is read.
    ''' </summary>
    Private eBalnListDefs() As iBalnListDef = _
     {New iBalnListDef("FatSrc", "143", ""), _
      New iBalnListDef("AASrc", "315", ""), _
      New iBalnListDef("MetSrc", "", ""), _
      New iBalnListDef("LysSrc", "", ""), _
      New iBalnListDef("CaPSrc", "59", ""), _
      New iBalnListDef("CaSrc", "176", ""), _
      New iBalnListDef("PSrc", "202", ""), _
      New iBalnListDef("MgSrc", "183", ""), _
      New iBalnListDef("ClSrc", "282", ""), _
      New iBalnListDef("NaSrc", "292", ""), _
      New iBalnListDef("KSrc", "250", ""), _
      New iBalnListDef("SSrc", "62", ""), _
      New iBalnListDef("TMSrc", "341", ""), _
      New iBalnListDef("SeSrc", "284", ""), _
      New iBalnListDef("VitADSrc", "351", ""), _
      New iBalnListDef("VitESrc", "352", "")}

#Region "Enumerators"
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = eBalnListDefs.GetEnumerator
    End Function

    Public ReadOnly Property List() As System.Collections.Generic.List(Of iBalnListDef)
        Get
            Dim li As New List(Of iBalnListDef)
            Dim iFeedRef As String

            ' Each call queries the database once per entry, and again for the name when the feed
            ' changed. Because it edits the array's own objects, later enumeration through
            ' GetEnumerator also sees the refreshed feeds.
            For Each iListDef As iBalnListDef In eBalnListDefs
                'check for changes in balancer list, instead of stored list.
                iFeedRef = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedRef FROM SetBalnFeeds WHERE NutrientRef='" & iListDef.NutrientRef.Replace("'", "''") & "'", ""))
                ' An empty result keeps the existing feed; the name and translation are refreshed
                ' only when the reference actually differs.
                If iFeedRef.Length > 0 And iFeedRef <> iListDef.FeedRef Then
                    iListDef.FeedRef = iFeedRef
                    iListDef.FeedName = CStr(Repository.ActiveRep.Database.DataValue("SELECT FeedName FROM SetFeeds WHERE FeedRef='" & iListDef.FeedRef.Replace("'", "''") & "'"))
                    iListDef.FeedTrans = Translation.Translate("Feed." & iListDef.FeedRef, iListDef.FeedName)
                End If

                li.Add(iListDef)
            Next

            Return li
        End Get
    End Property
#End Region

End Class

Friend Class iConstraintDef

    Friend ConstraintName As String = ""
    Friend ConstraintTrans As String = ""
    Friend ReqField As String = ""
    Friend TotField As String = ""
    ''' <summary>
    ''' Percentages relative to the requirement, both 5 unless given; they are stored as passed,
    ''' with no range check.
    ''' </summary>
    Friend PctBelowReq As Decimal = 5
    Friend PctAboveReq As Decimal = 5

    Friend Sub New(ByVal iConstraintName As String, _
                   ByVal iReqField As String, _
                   ByVal iTotField As String, _
                   Optional ByVal iPctBelowReq As Decimal = 5, _
                   Optional ByVal iPctAboveReq As Decimal = 5)
        ConstraintName = iConstraintName
        ConstraintTrans = Translation.Translate("Title." & ConstraintName, ConstraintName)
        ReqField = iReqField
        TotField = iTotField
        PctBelowReq = iPctBelowReq
        PctAboveReq = iPctAboveReq
    End Sub

End Class

Friend Class ConstraintDefs
    Implements IEnumerable

    ''' <summary>
    ''' NDF and NDFForage share NDFReq but total different fields, so lookups by TotField can tell
    ''' them apart.
    ''' </summary>
    Private eConstraintDefs() As iConstraintDef = _
     {New iConstraintDef("DM", "DMReq", "DMAmtTot", 5, 5), _
      New iConstraintDef("NDF", "NDFReq", "NDFTot", 5, 5), _
      New iConstraintDef("NDFForage", "NDFReq", "NDFForTot", 5, 5), _
      New iConstraintDef("Nel", "NelReq", "NelTot", 5, 5), _
      New iConstraintDef("CP", "CPReq", "CPTot", 5, 5)}

#Region "Enumerators"
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = eConstraintDefs.GetEnumerator
    End Function

    ''' <summary>
    ''' A new list on each call, but it holds the same constraint objects, so edits to its items
    ''' change the shared definitions.
    ''' </summary>
    Friend ReadOnly Property List() As System.Collections.Generic.List(Of iConstraintDef)
        Get
            Dim li As New List(Of iConstraintDef)
            For Each iConst As iConstraintDef In eConstraintDefs
                li.Add(iConst)
            Next
            Return li
        End Get
    End Property

    ''' <summary>
    ''' Matches either the constraint name or its total field and returns the first hit in array
    ''' order, or Nothing when neither matches; for example both "NDFForage" and "NDFForTot" return
    ''' the third entry.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal ConstraintName As String) As iConstraintDef
        Get
            Item = Nothing
            For Each iConst As iConstraintDef In eConstraintDefs
                If iConst.ConstraintName = ConstraintName Or iConst.TotField = ConstraintName Then
                    Item = iConst
                    Exit For
                End If
            Next
        End Get
    End Property
#End Region


End Class
