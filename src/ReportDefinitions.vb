''' <summary>
''' Holds report metadata and per-report option lists. Each report definition carries a report file
''' and the names of the procedures used to run, set options for, customise and save it. A second
''' constructor makes a renamed definition from a standard one and records the standard name.
''' Options are kept in a keyed collection, one per name. Each option is tagged with a source kind
''' and an enabled flag, and options are read back filtered by source as a list, a two-column table
''' or a count.
''' </summary>
Public Module ReportDefinitions
    Public Class iReportDef
        Public StandardName As String = ""
        Public ReportName As String = ""
        Public ReportTrans As String = ""
        Public ReportFile As String = ""
        Public RunProcedure As String = ""
        Public OptProcedure As String = ""
        Public CustProcedure As String = ""
        Public SaveProcedure As String = ""


        ''' <summary>
        ''' Builds a standard definition: StandardName and ReportName both take the given name, and
        ''' the display title is looked up under the key "Title." plus the name, with the name
        ''' itself passed as the fallback argument. Procedures that are not given default to empty
        ''' strings.
        ''' </summary>
        Sub New(ByVal iReportName As String, ByVal iReportFile As String, ByVal iRunProcedure As String, Optional ByVal iOptProcedure As String = "", Optional ByVal iCustProcedure As String = "", Optional ByVal iSaveProcedure As String = "")
            StandardName = iReportName
            ReportName = iReportName
            ReportTrans = Translate("Title." & ReportName, ReportName, False)
            ReportFile = iReportFile
            RunProcedure = iRunProcedure
            OptProcedure = iOptProcedure
            CustProcedure = iCustProcedure
            SaveProcedure = iSaveProcedure
        End Sub
        ''' <summary>
        ''' Builds a renamed copy of an existing definition. The file and all four procedure names
        ''' are copied, and StandardName comes from the source's ReportName. The display title is
        ''' the new name as given, not looked up. Copying "Summary" as "My Summary" gives
        ''' StandardName "Summary", with ReportName and ReportTrans both "My Summary".
        ''' </summary>
        Sub New(ByVal iReportName As String, ByVal stdReportDef As iReportDef)
            StandardName = stdReportDef.ReportName
            ReportName = iReportName
            ReportTrans = iReportName
            ReportFile = stdReportDef.ReportFile
            RunProcedure = stdReportDef.RunProcedure
            OptProcedure = stdReportDef.OptProcedure
            CustProcedure = stdReportDef.CustProcedure
            SaveProcedure = stdReportDef.SaveProcedure
        End Sub
    End Class
    Public Class iReportOpt
        ''' <summary>
        ''' Stays Ration only until the constructor sets the real source.
        ''' </summary>
        Private _OptSrc As iReportSource = iReportSource.Ration
        Private _OptName As String = ""
        Private _OptTrans As String = ""
        Private _Enabled As Boolean = True
        Public Sub New(ByVal iOptSrc As iReportSource, ByVal iOptName As String, ByVal iOptTrans As String, ByVal iEnabled As Boolean)
            _OptSrc = iOptSrc
            _OptName = iOptName
            _OptTrans = iOptTrans
            _Enabled = iEnabled
        End Sub
        ''' <summary>
        ''' Typed as String, so the enum value is returned as its numeric text; Analysis gives "2".
        ''' </summary>
        Public ReadOnly Property OptSource() As String
            Get
                Return _OptSrc
            End Get
        End Property
        Public ReadOnly Property OptName() As String
            Get
                Return _OptName
            End Get
        End Property
        Public ReadOnly Property OptTrans() As String
            Get
                Return _OptTrans
            End Get
        End Property
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property
    End Class
    Public Class iReportOpts
        ''' <summary>
        ''' Each option is stored under its OptName as the key. VB Collection keys compare
        ''' case-insensitively, so names that differ only in case collide.
        ''' </summary>
        Private _ReportOpt As New Microsoft.VisualBasic.Collection
        Private _OptCount As Integer = 0
        ''' <summary>
        ''' Default indexer: opts("Name") tells whether an option with that name exists and does not
        ''' return the option; use Item to fetch it.
        ''' </summary>
        Default Public ReadOnly Property Contains(ByVal iOptName As String) As Boolean
            Get
                Return _ReportOpt.Contains(iOptName)
            End Get
        End Property
        ''' <summary>
        ''' Returns Nothing for an absent name instead of throwing.
        ''' </summary>
        Public ReadOnly Property Item(ByVal iOptName As String) As iReportOpt
            Get
                If _ReportOpt.Contains(iOptName) Then
                    Return CType(_ReportOpt.Item(iOptName), iReportOpt)
                Else
                    Return Nothing
                End If
            End Get
        End Property
        ''' <summary>
        ''' Walks every option in insertion order and keeps those whose source matches. With
        ''' EnabledOnly False, disabled options are kept too.
        ''' </summary>
        Public ReadOnly Property List(ByVal OptSource As iReportSource, Optional ByVal EnabledOnly As Boolean = True) As List(Of iReportOpt)
            Get
                Dim lList As New List(Of iReportOpt)
                Dim chkOpt As iReportOpt
                For Each chkOpt In _ReportOpt
                    If chkOpt.OptSource = OptSource Then
                        If chkOpt.Enabled Or EnabledOnly = False Then lList.Add(chkOpt)
                    End If
                Next
                Return lList
            End Get
        End Property
        ''' <summary>
        ''' Builds a new table with OptName and OptTrans string columns, one row per enabled option
        ''' of the given source. Disabled options are left out here regardless of any flag.
        ''' </summary>
        Public ReadOnly Property DataTable(ByVal OptSource As iReportSource) As DataTable
            Get
                Dim OptsTable As New DataTable
                Dim OptRow As DataRow
                OptsTable.Columns.Add("OptName", GetType(String))
                OptsTable.Columns.Add("OptTrans", GetType(String))
                Dim chkOpt As iReportOpt
                For Each chkOpt In _ReportOpt
                    If chkOpt.OptSource = OptSource And chkOpt.Enabled Then
                        ' Rows.Add with no values appends an empty row and returns it, and that
                        ' row is then filled in place.
                        OptRow = OptsTable.Rows.Add
                        OptRow("OptName") = chkOpt.OptName
                        OptRow("OptTrans") = chkOpt.OptTrans
                    End If
                Next
                Return OptsTable
            End Get
        End Property
        ''' <summary>
        ''' Applies the same source and enabled filter as DataTable, so the result equals that
        ''' table's row count.
        ''' </summary>
        Public ReadOnly Property Count(ByVal OptSource As iReportSource) As Integer
            Get
                Dim OptsCount As Integer = 0
                Dim chkOpt As iReportOpt
                For Each chkOpt In _ReportOpt
                    If chkOpt.OptSource = OptSource And chkOpt.Enabled Then
                        OptsCount += 1
                    End If
                Next
                Return OptsCount
            End Get
        End Property
        ''' <summary>
        ''' Duplicate names are ignored: the first option added under a name stays, and later Add
        ''' calls with that name change nothing.
        ''' </summary>
        Public Sub Add(ByVal iOptSource As iReportSource, ByVal iOptName As String, ByVal iOptTrans As String, ByVal iEnabled As Boolean)
            If _ReportOpt.Contains(iOptName) = False Then
                _ReportOpt.Add(New iReportOpt(iOptSource, iOptName, iOptTrans, iEnabled), iOptName)
                _OptCount += 1
            End If
        End Sub
        ''' <summary>
        ''' Deleting a name that is not present does nothing.
        ''' </summary>
        Public Sub Del(ByVal iOptName As String)
            If _ReportOpt.Contains(iOptName) Then
                _ReportOpt.Remove(iOptName)
                _OptCount -= 1
            End If
        End Sub
        Public Sub Clear()
            _ReportOpt.Clear()
        End Sub
    End Class
    Public Enum iReportSource As Integer
        Ration = 1
        Analysis = 2
        Mix = 3
    End Enum
End Module
