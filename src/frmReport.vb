Imports Microsoft.Reporting.WinForms
Imports System.Reflection

Friend Class frmReport
    Private ReportName As String

    Friend Sub New(ByVal ReportName As String, _
                    ByVal ReportTitle As String, _
                    ByVal ReportParameters As List(Of ReportParameter), _
                    ByVal ReportDataSources As List(Of ReportDataSource))

        ' This call is necessary because the Windows Forms designer requires it.
        InitializeComponent()

        Me.Text = ReportTitle
        Me.rvReport.LocalReport.DisplayName = ReportTitle

        ' Set the path of our report
        ' If the path doesn't end with rdlc then append the extension;
        ' either way the report is taken from the common "reports" path
        If (ReportName.Length > 0) Then
            ' The extension check ignores case, so "Feed.RDLC" gets no second ".rdlc". An empty
            ' name leaves ReportPath unset.
            If (ReportName.ToString.ToLower.EndsWith(".rdlc")) Then
                Me.rvReport.LocalReport.ReportPath = _
                    Repository.LocalRep.DataFolder & "\reports\" & ReportName
            Else
                Me.rvReport.LocalReport.ReportPath = _
                    Repository.LocalRep.DataFolder & "\reports\" & ReportName & ".rdlc"
            End If
        End If

        ' Set Report Parameters
        If ReportParameters.Count > 0 Then
            Me.rvReport.LocalReport.SetParameters(ReportParameters)
        End If

        ' Set Report Data Sources
        If ReportDataSources.Count > 0 Then
            For Each d As ReportDataSource In ReportDataSources
                Me.rvReport.LocalReport.DataSources.Add(d)
            Next
        End If
    End Sub

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
On Error GoTo Err_Handler
        Me.Cursor = Cursors.WaitCursor

        ' Set up handler for SubReports
        AddHandler Me.rvReport.LocalReport.SubreportProcessing, AddressOf SetSubDataSource

        Me.rvReport.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

        Me.Cursor = Cursors.Default
        Exit Sub

' Any failure while loading disposes the form instead of showing it.
Err_Handler:
        Me.Cursor = Cursors.Default
        LogError("frmReport.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Me.Dispose()
        Exit Sub
    End Sub

    Private Sub frmReport_Unload() Handles Me.FormClosing
On Error GoTo Err_Handler
        ' Tables are disposed and detached before the LocalReport is disposed, so the report no
        ' longer holds them.
        For Each ds As ReportDataSource In Me.rvReport.LocalReport.DataSources
            If (TypeOf ds.Value Is DataTable) Then
                CType(ds.Value, DataTable).Dispose()
                ds.Value = Nothing
            End If
        Next
        Me.rvReport.LocalReport.Dispose()
        Me.rvReport.Dispose()
        ' From here on rvReport is Nothing, and any later handler touching it would throw.
        Me.rvReport = Nothing

        Me.Dispose()
        Exit Sub

Err_Handler:
        Me.Dispose()
        Exit Sub
    End Sub

    Friend Event SubreportProcessing As SubreportProcessingEventHandler

    Friend Sub SetSubDataSource(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        ' At run time subreports are initially not connected to their data sources
        ' Therefore we set data sources for the subreports by the name of the datasource
        ' ... which is why in designer give the data source the same name as the table
        For Each ds As ReportDataSource In Me.rvReport.LocalReport.DataSources
            ' Every data source of the main report goes to each subreport, so a subreport finds
            ' its table only through a matching data source name.
            e.DataSources.Add(ds)
        Next
    End Sub

    Protected Sub DisableFormat(ByRef viewer As ReportViewer, ByVal formatName As String)
On Error GoTo Err_Handler
        'Retrieve the previewService
        Dim previewServiceField As FieldInfo = viewer.LocalReport.GetType().GetField("m_previewService", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Dim listRenderingExtensionsMethod As MethodInfo = previewServiceField.FieldType.GetMethod("ListRenderingExtensions", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        ' This reads private members of LocalReport by name. If any is missing, the error jumps to
        ' the end and no format is hidden.
        Dim previewService As Object = previewServiceField.GetValue(viewer.LocalReport)
        'Get the name of all supported export formats
        Dim renderingExtensions As IList = DirectCast(listRenderingExtensionsMethod.Invoke(previewService, Nothing), IList)
        ' The Name property is taken from the first extension's type, which assumes the list is
        ' non-empty and every entry shares that type.
        Dim nameProperty As PropertyInfo = renderingExtensions(0).[GetType]().GetProperty("Name", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        For Each extension As Object In renderingExtensions
            If [String].Compare(nameProperty.GetValue(extension, Nothing).ToString(), formatName, True) = 0 Then
                ' Both flags are cleared to hide the format, and only the first name match is
                ' changed.
                Dim isVisible As FieldInfo = extension.[GetType]().GetField("m_isVisible", BindingFlags.Instance Or BindingFlags.NonPublic)
                isVisible.SetValue(extension, False)
                'Render extension should be hidden
                Dim isExposedExtrnal As FieldInfo = extension.[GetType]().GetField("m_isExposedExternally", BindingFlags.Instance Or BindingFlags.NonPublic)
                isExposedExtrnal.SetValue(extension, False)
                Exit For
            End If
        Next
Err_Handler:
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
