' Contract for a database back end. String queries yield a DataView, an editable intDataBind, a
' single value with an optional default, or an Integer from Execute or BatchUpdate. A backup
' region adds export, import, cleanup and version update.
Option Strict On
Option Explicit On 

Interface intDatabase
    Sub Dispose()
    Function DataView(ByVal strQuery As String) As DataView
    Function DataBind(ByVal strQuery As String) As intDataBind
    Function DataValue(ByVal strQuery As String, Optional ByVal objDefaultVal As Object = Nothing) As Object
    Function Execute(ByVal strQuery As String) As Integer
    Function BatchUpdate(ByVal strTable As String, ByVal strQuery As List(Of String)) As Integer
#Region "Backup & Restore"
    Function Export(ByVal ExportName As String) As String
    Function Import(ByVal ImportName As String) As Boolean
    Sub CleanupDatabase()
    Sub UpdateVersion(ByVal CurrentVersion As String)
#End Region
End Interface
