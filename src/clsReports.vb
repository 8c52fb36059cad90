' Launches eight analysis reports and holds a second report catalog for rations, plus one property
' on iDifRec. AnalysisReport's constructor looks up a report type in its own ReportDef catalog and
' keeps the supplied DataTable. It then invokes the entry's RunProcedure by name. Both entry
' methods funnel into AnalysisReport_Run, which builds the report parameters and opens an MDI
' child frmReport. RationReports follows the MixReports pattern: standard ration definitions plus
' AppSettings custom reports derived from them, rebuilt through Reload.
Option Explicit On

Imports System.Collections.Generic

Partial Class iDifRec

  ''' <summary>
  ''' _PropertyName chooses which value of the "Custom10Dif" entry is read or written, so one
  ''' property serves display, balance and data views. Any _PropertyName other than DispValue or
  ''' BalnValue falls through to DataValue.
  ''' </summary>
  Public Property Custom10Dif As Decimal
    Get
      With _TotRec("Custom10Dif")
        If _PropertyName = ePropertyName.DispValue Then
          ' Rounds to the entry's own Precision using Math.Round's default half-to-even rule. With
          ' Precision 2, 1.225 gives 1.22 and 1.235 gives 1.24.
          Return Math.Round(CDec(.DispValue), .Precision)
        ElseIf _PropertyName = ePropertyName.BalnValue Then
          Return (.BalnValue)
        Else
          Return (.DataValue)
        End If
      End With
    End Get
    Set(ByVal Value As Decimal)
      ' Stores the value exactly as given; rounding happens only when DispValue is read.
      If _PropertyName = ePropertyName.DispValue Then
        _TotRec("Custom10Dif").DispValue = Value
      ElseIf _PropertyName = ePropertyName.BalnValue Then
        _TotRec("Custom10Dif").BalnValue = Value
      Else
        _TotRec("Custom10Dif").DataValue = Value
      End If
    End Set
  End Property
End Class

Class AnalysisReport
  ''' <summary>
  ''' Each AnalysisReport builds its own catalog, so titles are translated at construction time.
  ''' </summary>
  Private _ReportDef As New ReportDef
  Private _ReportType As iReportDef
  Private _DataInt As DataTable

  Friend Sub New(ByVal ReportType As String, ByVal DataInt As Object)
    On Error GoTo DebugError

    ' An unknown ReportType jumps to the logger and no report opens; _ReportType stays Nothing.
    If _ReportDef.Contains(ReportType) Then _ReportType = _ReportDef(ReportType) Else GoTo DebugError
    ' Only a DataTable is kept. Any other value leaves _DataInt as Nothing, and the report still
    ' runs with an empty data source.
    If Not DataInt Is Nothing AndAlso TypeOf (DataInt) Is DataTable Then _DataInt = CType(DataInt, DataTable)
    ' CallByName binds late by name. Each RunProcedure string must exactly match a Public method
    ' of this class, as WithRecommended_Run and WithoutRecommended_Run are.
    If _ReportType.RunProcedure.Length > 0 Then CallByName(Me, _ReportType.RunProcedure, CallType.Method)
    Exit Sub

DebugError:
    Logging.LogError("AnalysisReport.New " & _
                     "Line " & Err().Erl, _
                     Err().Number, _
                     Err().Description, True)
  End Sub

  ''' <summary>
  ''' Used only by the RumenHealth entry.
  ''' </summary>
  Public Sub WithRecommended_Run()
    On Error GoTo DebugError

    AnalysisReport_Run(True)
    Exit Sub

DebugError:
    Logging.LogError("AnalysisReport.WithRecommended.Run " & _
                     "Line " & Err().Erl, _
                     Err().Number, _
                     Err().Description, True)
  End Sub

  ''' <summary>
  ''' Used by the other seven catalog entries.
  ''' </summary>
  Public Sub WithoutRecommended_Run()
    On Error GoTo DebugError

    AnalysisReport_Run(False)
    Exit Sub

DebugError:
    Logging.LogError("AnalysisReport.WithoutRecommended.Run " & _
                     "Line " & Err().Erl, _
                     Err().Number, _
                     Err().Description, True)
  End Sub

  ''' <summary>
  ''' Assembles everything the shared AnalysisReport.rdlc needs: one data source, layout parameters,
  ''' and translated captions.
  ''' </summary>
  Friend Sub AnalysisReport_Run(ByVal ShowRecommended As Boolean)
    On Error GoTo DebugError
    Dim tmpfrmReport As frmReport
    Dim ReportParams As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
    Dim ReportDatas As New List(Of Microsoft.Reporting.WinForms.ReportDataSource)

    ' The name "Reporting_Ration" must match the dataset name the .rdlc expects, or the report
    ' cannot bind its data.
    ReportDatas.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Reporting_Ration", _DataInt))
    ReportParams.Clear()
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("FontSize", Repository.FontSize, True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", _ReportType.ReportTrans, True))
    ' The Boolean is converted to the string "True" or "False", which is how the report receives
    ' the flag.
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("ShowRecommended", ShowRecommended, True))

    ' Captions are sent as parameters so the report text follows the current translation. Each key
    ' falls back to the English text shown when no translation exists.
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Date", Translation.Translate("Label.Date", "Date", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Catalog", Translation.Translate("Label.Catalog", "Catalog", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Ration", Translation.Translate("Label.Ration", "Ration", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Units", Translation.Translate("Label.Units", "Units", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Phone", Translation.Translate("Label.Phone", "Phone", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Client", Translation.Translate("Label.Client", "Client", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedBy", Translation.Translate("Label.PreparedBy", "Prepared By", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("PreparedFor", Translation.Translate("Label.PreparedFor", "Prepared For", False), True))

    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Nutrient", Translation.Translate("Title.Nutrient", "Nutrient", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Value", Translation.Translate("Title.Value", "Value", False), True))
    ReportParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("Recommended", Translation.Translate("Title.Recommended", "Recommended", False), True))

    ' The form receives the file name and the translated title, not the internal report name.
    tmpfrmReport = New frmReport(_ReportType.ReportFile, _
                                 _ReportType.ReportTrans, _
                                 ReportParams, ReportDatas)
    ' Show is non-modal, so this method returns at once while the form, parented to mdiMain, keeps
    ' the parameters and data.
    tmpfrmReport.MdiParent = mdiMain
    tmpfrmReport.Show()
    Exit Sub

DebugError:
    Logging.LogError("AnalysisReport.AnalysisReport.Run " & _
                     "Line " & Err().Erl, _
                     Err().Number, _
                     Err().Description, True)
  End Sub

  ''' <summary>
  ''' Describes one analysis report: internal name, translated title, layout file, and the method
  ''' name run by the constructor.
  ''' </summary>
  Friend Class iReportDef
    Friend ReportName As String = ""
    Friend ReportTrans As String = ""
    Friend ReportFile As String = ""
    Friend RunProcedure As String = ""

    Friend Sub New(ByVal iReportName As String, ByVal iReportFile As String, _
                                                ByVal iRunProcedure As String)
      ReportName = iReportName
      ' For "RumenHealth", the lookup key is "Title.RumenHealth", and the title falls back to
      ' "RumenHealth" when that key has no translation.
      ReportTrans = Translation.Translate("Title." & ReportName, ReportName, False)
      ReportFile = iReportFile
      RunProcedure = iRunProcedure
    End Sub
  End Class

  Friend Class ReportDef
    Implements IEnumerable

    ''' <summary>
    ''' All eight entries share AnalysisReport.rdlc, so they differ only in title, data, and whether
    ''' ShowRecommended is True, which happens for RumenHealth alone.
    ''' </summary>
    Private eReportDef() As iReportDef = {New iReportDef("RumenHealth", "AnalysisReport.rdlc", "WithRecommended_Run"), _
                                          New iReportDef("NitrogenEfficiency", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("EnvironmentalImpact", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("MineralAnalysis", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("FattyAcidAnalysis", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("AminoAcidAnalysis", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("ProductivityAnalysis", "AnalysisReport.rdlc", "WithoutRecommended_Run"), _
                                          New iReportDef("MycotoxinAnalysis", "AnalysisReport.rdlc", "WithoutRecommended_Run")}

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return eReportDef.GetEnumerator
    End Function

    ''' <summary>
    ''' Matches on ReportName only and returns Nothing on a miss. The constructor therefore checks
    ''' Contains before calling it.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal ReportName As String) As iReportDef
      Get
        Dim tmpReportDef As iReportDef = Nothing

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Then
            Item = tmpReportDef
            Exit For
          End If
        Next
      End Get
    End Property

    Friend ReadOnly Property Contains(ByVal ReportName As String) As Boolean
      Get
        Dim tmpReportDef As iReportDef

        For Each tmpReportDef In eReportDef
          If tmpReportDef.ReportName = ReportName Then
            Contains = True
            Exit For
          End If
        Next
      End Get
    End Property

    ''' <summary>
    ''' Unlike the module catalogs, this table also carries the layout file column.
    ''' </summary>
    Friend ReadOnly Property DataTable() As DataTable
      Get
        Dim tmpReportDef As iReportDef, tmpDataTable As New DataTable

        tmpDataTable.Columns.Add("ReportName", Type.GetType("System.String"))
        tmpDataTable.Columns.Add("ReportTrans", Type.GetType("System.String"))
        tmpDataTable.Columns.Add("ReportFile", Type.GetType("System.String"))
        For Each tmpReportDef In eReportDef
          tmpDataTable.Rows.Add()
          tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("ReportName") = tmpReportDef.ReportName
          tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("ReportTrans") = tmpReportDef.ReportTrans
          tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("ReportFile") = tmpReportDef.ReportFile
        Next
        Return tmpDataTable
      End Get
    End Property
  End Class
End Class

''' <summary>
''' Provides the ration counterpart of MixReports, with the same field order requirement and the
''' same Reload behaviour, over its own standard list.
''' </summary>
Public Module RationReports
  Friend StandardDefs As New iStandardDefs
  Friend ReportDefs As New iReportDefs
  Friend ReportOpts As New ReportDefinitions.iReportOpts

  Friend Sub Reload(Optional ByVal ReloadStandardDefs As Boolean = False)
    If ReloadStandardDefs Then StandardDefs = New iStandardDefs
    ReportDefs = New iReportDefs
    ReportOpts = New ReportDefinitions.iReportOpts
  End Sub

#Region "   Standard"
  Public Class iStandardDefs
    Implements IEnumerable

    ''' <summary>
    ''' Mix Configuration Report and its MixConfig procedures appear here exactly as in the mix
    ''' catalog. Ration List is the only entry with empty last arguments.
    ''' </summary>
    Private eReportDef() As ReportDefinitions.iReportDef = { _
        New ReportDefinitions.iReportDef("Ration List", "RationList.rdlc", "RationList_Run", "", "", ""), _
        New ReportDefinitions.iReportDef("Ration Report", "RationReport.rdlc", "RationReport_Run", "RationReport_Opt", "RationReport_Cust", "RationReport_Save"), _
        New ReportDefinitions.iReportDef("Group Feed Sheet", "RationFeeding.rdlc", "RationFeeding_Run", "RationFeeding_Opt", "RationFeeding_Cust", "RationFeeding_Save"), _
        New ReportDefinitions.iReportDef("Mix Configuration Report", "MixConfig.rdlc", "MixConfig_Run", "MixConfig_Opt", "MixConfig_Cust", "MixConfig_Save"), _
        New ReportDefinitions.iReportDef("Custom Ration Report", "RationCustom.rdlc", "RationCustom_Run", "RationCustom_Opt", "RationCustom_Cust", "RationCustom_Save"), _
        New ReportDefinitions.iReportDef("Custom Ration Summary", "RationSummary.rdlc", "RationSummary_Run", "RationSummary_Opt", "RationSummary_Cust", "RationSummary_Save")}

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
      Return eReportDef.GetEnumerator
    End Function

    ''' <summary>
    ''' Name or file name may be passed, and the first match wins. Because RationReport.rdlc belongs
    ''' to one entry here, a file lookup returns Ration Report.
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
    ''' Yields 'Ration List','Ration Report','Group Feed Sheet',... and doubles any single quote so
    ''' the SQL literal stays intact.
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
    ''' The AppSettings query is identical to the mix version. Only the exclusion list differs, so a
    ''' custom report named like a standard ration report is never loaded.
    ''' </summary>
    Public Sub New()
      eReportDef = StandardDefs.List
      For Each tmpDataRowView As DataRowView In Repository.LocalRep.Database.DataView(
          "SELECT SettingName,SettingTarget " & _
          "FROM AppSettings " & _
          "WHERE SettingType='Report' " & _
          "AND SettingName NOT IN (" & StandardDefs.ReportNames & ") " & _
          "ORDER BY SettingName")
        ' For example, a row with SettingName "Custom A" and SettingTarget "Ration Report" adds a
        ' definition built from Ration Report. A row whose target is "Custom A" is ignored.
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
    ''' Lists standard rations first, then custom ones in SettingName order, with internal name and
    ''' translated title.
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
