' Stand-in for Microsoft.Reporting.WinForms, the report viewer that no package registry here serves.
' It renders no .rdlc layouts: it shows what a report is given, its title, its parameters and each
' data source's table as a grid, so that a report's data can be seen and checked on screen.
Imports System.Collections.Generic
Imports System.Data
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        Percent
        PageWidth
        FullPage
    End Enum

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)
        Public Property Visible As Boolean = True

        Public Sub New(ByVal name As String, ByVal value As Object, Optional ByVal visible As Boolean = True)
            Me.Name = name
            Me.Values.Add(If(value Is Nothing, Nothing, Convert.ToString(value)))
            Me.Visible = visible
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)

    Public Class LocalReport
        Implements IDisposable
        Public Property DisplayName As String
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public ReadOnly Property Parameters As New List(Of ReportParameter)
        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                Me.Parameters.RemoveAll(Function(x) x.Name = p.Name)
                Me.Parameters.Add(p)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            DataSources.Clear()
        End Sub
    End Class

    Public Class ReportViewer
        Inherits Control
        Public Property ShowDocumentMapButton As Boolean
        Public Property ZoomMode As ZoomMode
        Public Property AutoSizeMode As AutoSizeMode
        Public ReadOnly Property LocalReport As New LocalReport
        Private ReadOnly _Pages As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_Pages)
        End Sub

        ''' <summary>Lays out the title, the parameters and each data source's table.</summary>
        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
            _Pages.TabPages.Clear()
            Dim params As New DataTable("Parameters")
            params.Columns.Add("Name")
            params.Columns.Add("Value")
            params.Rows.Add("Title", LocalReport.DisplayName)
            For Each p As ReportParameter In LocalReport.Parameters
                params.Rows.Add(p.Name, String.Join(", ", p.Values))
            Next
            AddPage(LocalReport.DisplayName, params)
            For Each ds As ReportDataSource In LocalReport.DataSources
                Dim table As DataTable = TryCast(ds.Value, DataTable)
                If table Is Nothing AndAlso TypeOf ds.Value Is DataView Then table = CType(ds.Value, DataView).ToTable()
                If table IsNot Nothing Then AddPage(ds.Name, table)
            Next
        End Sub

        Private Sub AddPage(ByVal title As String, ByVal table As DataTable)
            Dim page As New TabPage(title)
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = table}
            page.Controls.Add(grid)
            _Pages.TabPages.Add(page)
        End Sub
    End Class

End Namespace
