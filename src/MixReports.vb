' Keeps the mix report catalog: six fixed standard definitions, plus custom reports read from the
' AppSettings table, each built from the standard definition it targets. StandardDefs must exist
' before ReportDefs is built, because the iReportDefs constructor reads StandardDefs for its
' starting list and for the SQL exclusion list. The field declarations keep that order, since
' module field initializers run top to bottom. Reload rebuilds in the same order.
Option Explicit On

Imports System.Collections.Generic

Public Module MixReports
  Friend StandardDefs As New iStandardDefs
  Friend ReportDefs As New iReportDefs
  Friend ReportOpts As New ReportDefinitions.iReportOpts

  ''' <summary>
  ''' Rebuilds ReportDefs so custom reports saved to AppSettings since the last build are picked up.
  ''' With True, StandardDefs is replaced first, so the new ReportDefs reads the fresh instance.
  ''' </summary>
  Friend Sub Reload(Optional ByVal ReloadStandardDefs As Boolean = False)
    If ReloadStandardDefs Then StandardDefs = New iStandardDefs
    ReportDefs = New iReportDefs
    ReportOpts = New ReportDefinitions.iReportOpts
  End Sub

#Region "   Standard"
  Public Class iStandardDefs
    Implements IEnumerable

    ''' <summary>
    ''' Mix List is the only entry whose last three constructor arguments are empty strings.
    ''' </summary>
    Private eReportDef() As ReportDefinitions.iReportDef = { _
        New ReportDefinitions.iReportDef("Mix List", "RationList.rdlc", "MixList_Run", "", "", ""), _
        New ReportDefinitions.iReportDef("Mix Report", "RationReport.rdlc", "MixReport_Run", "MixReport_Opt", "MixReport_Cust", "MixReport_Save"), _
        New ReportDefinitions.iReportDef("Mix Configuration Report", "MixConfig.rdlc", "MixConfig_Run", "MixConfig_Opt", "MixConfig_Cust", "MixConfig_Save"), _
        New ReportDefinitions.iReportDef("Mix Analysis Report", "MixAnalysis.rdlc", "MixAnalysis_Run", "MixAnalysis_Opt", "MixAnalysis_Cust", "MixAnalysis_Save"), _
        New ReportDefinitions.iReportDef("Custom Mix Report", "RationCustom.rdlc", "MixCustom_Run", "MixCustom_Opt", "MixCustom_Cust", "MixCustom_Save"), _
        New ReportDefinitions.iReportDef("Custom Mix Summary", "RationSummary.rdlc", "MixSummary_Run", "MixSummary_Opt", "MixSummary_Cust", "MixSummary_Save")}

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return eReportDef.GetEnumerator
    End Function

    ''' <summary>
    ''' Matches on either the display name or the .rdlc file name, and the first match in array
    ''' order wins. When neither matches, the property returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal ReportName As String) As ReportDefinitions.iReportDef
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef = Nothing

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Or _
             tmpReportDef.ReportFile = ReportName Then
            Item = tmpReportDef
            Exit For
          End If
        Next
      End Get
    End Property

    ''' <summary>
    ''' Checks ReportName only, so a file name that Item would resolve still gives False here.
    ''' </summary>
    Public ReadOnly Property Contains(ByVal ReportName As String) As Boolean
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Then
            Contains = True
            Exit For
          End If
        Next
      End Get
    End Property

    ''' <summary>
    ''' Builds a new list on each call. iReportDefs can then append custom entries to it without
    ''' changing the fixed array.
    ''' </summary>
    Public ReadOnly Property List() As List(Of ReportDefinitions.iReportDef)
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef
        Dim tmpList As New List(Of ReportDefinitions.iReportDef)

        For Each tmpReportDef In eReportDef
          tmpList.Add(tmpReportDef)
        Next
        Return tmpList
      End Get
    End Property

    ''' <summary>
    ''' Produces a SQL IN-list of quoted names with embedded quotes doubled, e.g. 'Mix List','Mix
    ''' Report',... for all six entries.
    ''' </summary>
    Public ReadOnly Property ReportNames() As String
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef
        Dim tmpReportNames As String = ""

        For Each tmpReportDef In eReportDef
          tmpReportNames += IIf(tmpReportNames.Length > 0, ",", "") & "'" & _
                            tmpReportDef.ReportName.Replace("'", "''") & "'"
        Next
        Return tmpReportNames
      End Get
    End Property
  End Class

  Public Class iReportDefs
    Private eReportDef As List(Of ReportDefinitions.iReportDef)

    ''' <summary>
    ''' Starts from a copy of the standard list. It then adds custom reports in SettingName order,
    ''' skipping any whose name is already a standard name (excluded by the SQL).
    ''' </summary>
    Public Sub New()
      eReportDef = StandardDefs.List
      For Each tmpDataRowView As DataRowView In Repository.LocalRep.Database.DataView( _
          "SELECT SettingName,SettingTarget " & _
          "FROM AppSettings " & _
          "WHERE SettingType='Report' " & _
          "AND SettingName NOT IN (" & StandardDefs.ReportNames & ") " & _
          "ORDER BY SettingName")
        ' A row is added only when its SettingTarget names a standard report and its SettingName
        ' is not yet in this list. Duplicate rows therefore add once, and a target naming another
        ' custom report is ignored.
        If StandardDefs.Contains(tmpDataRowView("SettingTarget")) And _
           Not Contains(tmpDataRowView("SettingName")) Then _
           eReportDef.Add(New ReportDefinitions.iReportDef(tmpDataRowView("SettingName").ToString, _
                                                           StandardDefs(tmpDataRowView("SettingTarget"))))
      Next
    End Sub

    Default Public ReadOnly Property Item(ByVal ReportName As String) As ReportDefinitions.iReportDef
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef = Nothing

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Then
            Item = tmpReportDef
            Exit For
          End If
        Next
      End Get
    End Property

    Public ReadOnly Property Contains(ByVal ReportName As String) As Boolean
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Then
            Contains = True
            Exit For
          End If
        Next
      End Get
    End Property

    ''' <summary>
    ''' Returns one row per definition, standard entries first and then custom ones, with the
    ''' internal name beside its translated title.
    ''' </summary>
    Public ReadOnly Property DataTable() As DataTable
      Get
        Dim tmpReportDef As ReportDefinitions.iReportDef, tmpDataTable As New DataTable

        tmpDataTable.Columns.Add("ReportName", Type.GetType("System.String"))
        tmpDataTable.Columns.Add("ReportTrans", Type.GetType("System.String"))
        For Each tmpReportDef In eReportDef
          tmpDataTable.Rows.Add()
          tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("ReportName") = tmpReportDef.ReportName
          tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("ReportTrans") = tmpReportDef.ReportTrans
        Next
        Return tmpDataTable
      End Get
    End Property
  End Class
#End Region
End Module
