''' <summary>
''' A single shared TransferDefs instance holds the fixed list of data sets that can be exported and
''' imported, each with a file name and default-selection flags. Each definition stores a translated
''' display title made when it is built. Lookups accept either the set name or its file name. The
''' whole list, or a chosen subset, can be turned into a two-column DataTable for binding to list
''' controls.
''' </summary>
Module Transfer
    Friend Transfers As New TransferDefs
End Module

Friend Class iTransferDef
    Friend ExportName As String = ""
    Friend ExportTrans As String = ""
    Friend ExportFile As String = ""
    Friend ExportDefault As Boolean = False
    Friend ImportDefault As Boolean = False

    Friend Sub New(ByVal iExportName As String, ByVal iExportFile As String, ByVal iExportDefault As Boolean, ByVal iImportDefault As Boolean)
        Me.ExportName = iExportName
        ' Falls back to the plain set name when no "Title." translation is found, so ExportTrans
        ' is the text shown to users.
        Me.ExportTrans = Translate("Title." & iExportName, iExportName, False)
        Me.ExportFile = iExportFile
        Me.ExportDefault = iExportDefault
        Me.ImportDefault = iImportDefault
    End Sub
End Class

Friend Class TransferDefs
    Implements IEnumerable

    ''' <summary>
    ''' Array order is the order rows appear in DataTable and in enumeration; only the first four
    ''' are preselected for export, while all seven are preselected for import.
    ''' </summary>
    Friend eTransferDef() As iTransferDef = New iTransferDef() { _
                New iTransferDef("Catalogs", "Catalogs.ncd", True, True), _
                New iTransferDef("Rations", "Rations.ncd", True, True), _
                New iTransferDef("Mixes", "Mixes.ncd", True, True), _
                New iTransferDef("Feeds", "Feeds.ncd", True, True), _
                New iTransferDef("Samples", "Samples.ncd", False, True), _
                New iTransferDef("Clients", "Clients.ncd", False, True), _
                New iTransferDef("Mills", "Mills.ncd", False, True)}

    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.eTransferDef.GetEnumerator()
    End Function

    Default Friend ReadOnly Property Contains(ByVal ExportName As String) As Boolean
        Get
            Contains = False

            For Each xTransferDef As TorroVik.iTransferDef In Me.eTransferDef
                ' A match is either the set name compared with = or the file name compared after
                ' lowering both sides, so "mixes.NCD" finds the Mixes entry.
                If xTransferDef.ExportName = ExportName Or xTransferDef.ExportFile.ToLower = ExportName.ToLower Then
                    Contains = True
                    Exit For
                End If
            Next
        End Get
    End Property

    Friend ReadOnly Property Item(ByVal ExportName As String) As TorroVik.iTransferDef
        Get
            ' Stays Nothing when no entry matches; otherwise the first match in array order is
            ' returned.
            Item = Nothing

            For Each xTransferDef As TorroVik.iTransferDef In Me.eTransferDef
                If xTransferDef.ExportName = ExportName Or xTransferDef.ExportFile.ToLower = ExportName.ToLower Then
                    Item = xTransferDef
                    Exit For
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' An omitted or empty LimitList means every definition is included; otherwise only names that
    ''' are keys in the Collection pass the check.
    ''' </summary>
    Friend ReadOnly Property DataTable(Optional ByVal LimitList As Microsoft.VisualBasic.Collection = Nothing) As System.Data.DataTable
        Get
            If LimitList Is Nothing Then
                LimitList = New Microsoft.VisualBasic.Collection
            End If

            DataTable = New DataTable
            DataTable.Columns.Add("ExportName", GetType(String))
            DataTable.Columns.Add("ExportTrans", GetType(String))

            For Each xTransferDef As TorroVik.iTransferDef In Me.eTransferDef
                If LimitList.Count = 0 Or LimitList.Contains(xTransferDef.ExportName) Then
                    ' Adds a blank row first, then fills the last row, which is the one just
                    ' added.
                    DataTable.Rows.Add()
                    DataTable.Rows(DataTable.Rows.Count - 1).Item("ExportName") = xTransferDef.ExportName
                    DataTable.Rows(DataTable.Rows.Count - 1).Item("ExportTrans") = xTransferDef.ExportTrans
                End If
            Next
        End Get
    End Property

End Class
