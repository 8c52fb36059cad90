' Declares, inside TabInt and with Friend access, the delegate signatures for the class's grid and
' tab callbacks, so outside the class they are named as TabInt.<name>. Every delegate in the class
' except TabChangedEventHandler takes a DataGridView ByRef as its first parameter, so a handler
' can reassign the caller's grid variable as well as change the grid.
Partial Class TabInt

    Friend Delegate Sub GridLabelEventHandler(ByRef GridView As DataGridView, _
         ByVal FldLayout As iTabLayout, ByVal FieldName As String, ByVal FieldUOM As String)
    Friend Delegate Sub RecalculateEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer))
    Friend Delegate Sub GridRowChangeEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer)
    Friend Delegate Sub UnMixEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer)
    Friend Delegate Sub LabSampleEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer))
    Friend Delegate Sub ShowMixedEventHandler(ByRef GridView As DataGridView, _
        ByVal UnMixed As Boolean)
    Friend Delegate Sub ShowMixEventHandler(ByRef GridView As DataGridView, _
        ByVal MixRef As String)
    Friend Delegate Sub GridRowDoubleClickEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer)
    ''' <summary>
    ''' This is the only delegate in the class with no grid; it passes the tab's index and its
    ''' TabPage, the page ByRef.
    ''' </summary>
    Friend Delegate Sub TabChangedEventHandler(ByVal TabIndex As Integer, _
            ByRef TabPage As TabPage)
    Friend Delegate Sub GridSortEventHandler(ByRef GridView As DataGridView, _
        ByVal SortField As String, ByVal SortOrder As ComponentModel.ListSortDirection)
    Friend Delegate Sub SwapEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer))
    Friend Delegate Sub UseValueEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal FldLayout As iTabLayout, _
        ByVal ValDisplay As eValueDisplay)
    Friend Delegate Sub GridChangedEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal FldLayout As iTabLayout)
    Friend Delegate Sub DeleteEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer))
    Friend Delegate Sub CreateMixEventHandler(ByRef GridView As DataGridView, _
        ByRef GridRows As DataGridViewSelectedRowCollection, ByVal MixRef As String, _
        ByVal MixName As String, ByVal FeedType As String, ByVal FeedClass As String)
    Friend Delegate Sub CopyToSetFeedsEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer), ByVal FeedSource As String)
    Friend Delegate Sub CopyToMixesEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As List(Of Integer), ByVal FeedSource As String)
    Friend Delegate Sub EditFeedEventHandler(ByRef GridView As DataGridView, _
        ByVal RowIndex As Integer)
    Friend Delegate Sub GridDataBoundEventHandler(ByRef GridView As DataGridView)

End Class

''' <summary>
''' Declared at namespace level rather than in TabInt, with the usual sender and EventArgs shape, so
''' it is referenced without the TabInt prefix.
''' </summary>
Friend Delegate Sub RationChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
