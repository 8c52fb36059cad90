' Builds and indexes the pages of a supplied TabControl for one field source. The constructor
' stores its arguments, adds one TabPage per entry of Layout.Tabs(True) with a horizontal
' SplitContainer on each, and then calls LoadMenu. Each page's Tag holds its TabID, and the lookup
' properties rebuild control names from a prefix plus that Tag. A control on a page is therefore
' found only when it is named prefix & TabID. Lookups take a tab index, where -1 stands for the
' currently selected tab.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports Ionic.Zip

Partial Friend Class TabInt
#Region "Private Variables"
    Private _tbSource As eFieldSource = eFieldSource.Ration
    Private WithEvents _TabCtrl As TabControl
    Private WithEvents _FeedMenu As New ContextMenuStrip
    Private WithEvents _SummMenu As New ContextMenuStrip
    Private _UOMInt As UOMInt
    Private _SplitScrolling As Boolean = False
    Private _GridEnabled As Boolean = False
    Private _OnLastRow As Boolean = False
    Private _GridRowNum As Integer = -1
    Private _GridColNum As Integer = -1
    Private _GridDragRow As Integer = -1
    Private _GridChanging As Boolean = False
    Private _GridValidating As Boolean = False
    Private _GridResizing As Boolean = False
    Private _GridScrolling As Boolean = False
    Private _GridSortOrder() As ListSortDirection = Nothing
    Private _CustomHdrs As Collection = Nothing
    Private _shwUnMixed As Boolean = False
#End Region
#Region "Public Variables"
    Friend SelTabIndex As Integer = 0
    Friend SelRowColor As Color = Color.LightBlue
    Friend MixRowColor As Color = Color.LightGray
    Friend OvrLimitColor As Color = Color.LightPink
    Friend UsrValueColor As Color = Color.BlanchedAlmond
    Friend OutOfRangeColor As Color = Color.LightPink
    Friend OutOfRangePct As Integer = 10
#End Region
#Region "Events"
    Friend Event TabChanged As TabChangedEventHandler
#End Region

    ''' <summary>
    ''' Fields are set before LoadTab because LoadTab reads _tbSource and _TabCtrl. The ByRef
    ''' arguments are only read, so the callers' variables are never reassigned.
    ''' </summary>
    Friend Sub New(ByVal iTableSource As eFieldSource, ByRef iUOMInt As UOMInt, ByRef iTabCtrl As TabControl,
                   Optional ByVal iCustomHdrs As Collection = Nothing, Optional ByVal IsEnabled As Boolean = False)
        _tbSource = iTableSource
        _UOMInt = iUOMInt
        _TabCtrl = iTabCtrl
        _CustomHdrs = iCustomHdrs
        _GridEnabled = IsEnabled
        Call LoadTab()
        Call LoadMenu()
    End Sub

    Private Sub LoadTab()
        For Each tab As iTabDef In Layout.Tabs(True)
            ' The Custom tab is skipped only for the Mix source. With Mix and TabID "Custom", both
            ' tests are false, while any other source keeps every tab.
            If _tbSource <> eFieldSource.Mix Or tab.TabID <> "Custom" Then
                Dim TabPg As New TabPage
                TabPg.Name = "tp" & tab.TabID
                TabPg.Tag = tab.TabID
                TabPg.Text = tab.TabTrans
                Dim hSc As New SplitContainer
                hSc.Name = "sc" & tab.TabID
                hSc.Dock = DockStyle.Fill
                ' Fixing Panel1 keeps its height when the container resizes, so any change in size
                ' goes to Panel2, whose Resize handler calls GridView_Resize.
                hSc.FixedPanel = FixedPanel.Panel1
                hSc.IsSplitterFixed = False
                hSc.Orientation = Orientation.Horizontal
                hSc.SplitterWidth = 2
                ' For Mix, the top pane starts at 0 and can collapse fully. Other sources get a
                ' 40-pixel top pane that cannot be dragged smaller.
                hSc.SplitterDistance = CInt(IIf(_tbSource = eFieldSource.Mix, 0, 40))
                hSc.Panel1MinSize = CInt(IIf(_tbSource = eFieldSource.Mix, 0, 40))
                AddHandler hSc.Panel2.Resize, Sub(sender As Object, e As EventArgs) GridView_Resize()
                TabPg.Controls.Add(hSc)
                _TabCtrl.TabPages.Add(TabPg)
            End If
        Next
    End Sub

#Region "Tab Controls"
    ''' <summary>
    ''' Finds the control named Prefix plus the Tag of tab TabIndex; -1 means the selected tab.
    ''' Returns Nothing where the control is not built.
    ''' </summary>
    Private Function TabCtrlFind(ByVal Prefix As String, ByVal TabIndex As Integer) As Control
        On Error GoTo ErrHandler

        ' SelectedIndex is -1 when no page is selected, so that case returns Nothing instead of
        ' indexing the pages.
        If TabIndex = -1 Then TabIndex = _TabCtrl.SelectedIndex
        If TabIndex < 0 Then Return Nothing

        ' Searches the page and all nested controls by name. For example, prefix "feed" on a page
        ' tagged "Main" looks for "feedMain", and only the first match is used.
        Dim tbCtrls() As Control = _TabCtrl.TabPages(TabIndex).Controls.Find(Prefix & CStr(_TabCtrl.TabPages(TabIndex).Tag), True)
        If tbCtrls.Length = 0 Then Return Nothing
        Return tbCtrls(0)

' An index past the last page makes TabPages throw and lands here. The error is logged and Nothing
' is returned to the caller.
ErrHandler:
        LogError("TabInt.TabCtrlFind Line " & Err.Erl, CStr(Err.Number), Err.Description, True)
        Return Nothing
    End Function

    Default Friend ReadOnly Property Item(ByVal TabIndex As Integer) As SplitContainer
        Get
            ' TryCast also gives Nothing when the named control is not a SplitContainer. As the
            ' default property, tabs(i) returns page i's container, and -1 returns the selected
            ' page's container.
            Return TryCast(TabCtrlFind("sc", TabIndex), SplitContainer)
        End Get
    End Property

    Friend ReadOnly Property HdrPanel(Optional ByVal TabIndex As Integer = -1) As Panel
        Get
            Return TryCast(TabCtrlFind("hp", TabIndex), Panel)
        End Get
    End Property

    Friend ReadOnly Property RationHeader(Optional ByVal TabIndex As Integer = -1) As Label
        Get
            Return TryCast(TabCtrlFind("hr", TabIndex), Label)
        End Get
    End Property

    Friend ReadOnly Property CostHeader(Optional ByVal TabIndex As Integer = -1) As Label
        Get
            Return TryCast(TabCtrlFind("hc", TabIndex), Label)
        End Get
    End Property

    Friend ReadOnly Property SummPanel(Optional ByVal TabIndex As Integer = -1) As Panel
        Get
            Return TryCast(TabCtrlFind("sp", TabIndex), Panel)
        End Get
    End Property

    Friend ReadOnly Property FeedGrid(Optional ByVal TabIndex As Integer = -1) As DataGridView
        Get
            Return TryCast(TabCtrlFind("feed", TabIndex), DataGridView)
        End Get
    End Property

    Friend ReadOnly Property ConGrid(Optional ByVal TabIndex As Integer = -1) As DataGridView
        Get
            Return TryCast(TabCtrlFind("con", TabIndex), DataGridView)
        End Get
    End Property

    Friend ReadOnly Property TotGrid(Optional ByVal TabIndex As Integer = -1) As DataGridView
        Get
            Return TryCast(TabCtrlFind("tot", TabIndex), DataGridView)
        End Get
    End Property

    Friend ReadOnly Property ReqGrid(Optional ByVal TabIndex As Integer = -1) As DataGridView
        Get
            Return TryCast(TabCtrlFind("req", TabIndex), DataGridView)
        End Get
    End Property

    Friend ReadOnly Property DifGrid(Optional ByVal TabIndex As Integer = -1) As DataGridView
        Get
            Return TryCast(TabCtrlFind("dif", TabIndex), DataGridView)
        End Get
    End Property
#End Region
End Class
