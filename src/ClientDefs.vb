' Loads the rows of the SetClients table into an in-memory list of iClientDef records. The list
' can then be read by reference, as a quoted comma-separated string or as a two-column DataTable.
' The constructor calls Update straight away, so the list is filled from ActiveRep.Database as
' soon as it is created. Calling Update again rebuilds it for a chosen user and login level. Each
' record's IsEnabled holds whether that user may see the client, and List and DataTable filter on
' it by default.
Option Explicit On

Imports System.Data
Imports System.Data.Odbc
Imports Microsoft.Win32

Friend Class iClientDef
    Friend ClientRef As String = ""
    Friend ClientName As String = ""
    Friend PreparedBy As String = ""
    Friend PreparedFor As String = ""
    Friend IsEnabled As Boolean = False

    Friend Sub New(iClientRef As String, _
                   iClientName As String, _
                   iPreparedBy As String, _
                   iPreparedFor As String, _
                   iIsEnabled As Boolean)

        ClientRef = iClientRef
        ClientName = iClientName
        PreparedBy = iPreparedBy
        PreparedFor = iPreparedFor
        IsEnabled = iIsEnabled
    End Sub
End Class

Friend Class ClientDefs
    Implements System.Collections.IEnumerable

    Private eClientDefs As New Generic.List(Of iClientDef)
    Friend Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return eClientDefs.GetEnumerator
    End Function

    ''' <summary>
    ''' Scans the list in order and returns the first record whose ClientRef matches, or Nothing
    ''' when none does.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal ClientRef As String) As iClientDef
        Get
            Item = Nothing
            For Each def As iClientDef In eClientDefs
                If def.ClientRef = ClientRef Then
                    Item = def
                    Exit For
                End If
            Next
        End Get
    End Property

    Friend ReadOnly Property List(Optional ByVal EnabledOnly As Boolean = True) As String
        Get
            List = ""
            For Each item As iClientDef In eClientDefs
                ' When EnabledOnly is False, every record passes the test; otherwise only records
                ' with IsEnabled set are included.
                If EnabledOnly = False Or item.IsEnabled = True Then
                    ' Each reference is wrapped in single quotes with any embedded quote doubled,
                    ' and a comma goes before every entry but the first; for example, refs A and
                    ' O'Neil give 'A','O''Neil', while an empty result stays "".
                    List &= IIf(List.Length > 0, ",", "") & "'" & item.ClientRef.Replace("'", "''") & "'"
                End If
            Next
        End Get
    End Property

    Friend ReadOnly Property DataTable(Optional ByVal EnabledOnly As Boolean = True, Optional ByVal IncludeAll As Boolean = True) As DataTable
        Get
            DataTable = New DataTable
            DataTable.Columns.Add("ClientRef", GetType(String))
            DataTable.Columns.Add("ClientName", GetType(String))
            ' The optional "All" row is added before any client rows, so it is always the table's
            ' first row, with a translated display name.
            If IncludeAll = True Then
                DataTable.Rows.Add()
                DataTable.Rows(DataTable.Rows.Count - 1)("ClientRef") = "All"
                DataTable.Rows(DataTable.Rows.Count - 1)("ClientName") = Translate("Title.All", "All", False)
            End If
            For Each item As iClientDef In eClientDefs
                If EnabledOnly = False Or item.IsEnabled = True Then
                    DataTable.Rows.Add()
                    DataTable.Rows(DataTable.Rows.Count - 1)("ClientRef") = item.ClientRef
                    DataTable.Rows(DataTable.Rows.Count - 1)("ClientName") = item.ClientName
                End If
            Next
        End Get
    End Property

    Friend Sub New()
        Call Update()
    End Sub

    Friend Sub Update(Optional ByVal UserName As String = "", Optional ByVal LoginLevel As eLoginLevel = eLoginLevel.User)
        On Error GoTo ErrorHandler
        ' An empty name falls back to the logged-in user.
        If UserName.Length = 0 Then
            UserName = User.LoginUser
        End If
        ' A caller passing eLoginLevel.User explicitly cannot be told apart from the default, so
        ' that level is also replaced by the current user's level.
        If LoginLevel = eLoginLevel.User Then
            LoginLevel = User.LoginLevel
        End If
        ' The list is cleared before querying, so after a failure it holds only the clients added
        ' before the error.
        eClientDefs.Clear()
        Dim UserCount As Integer = ActiveRep.Database.DataView("SELECT * FROM AppUsers").Count
        Dim results As DataView = ActiveRep.Database.DataView("SELECT * FROM SetClients ORDER BY ClientName")
        For Each drv As DataRowView In results
            Dim IncludeClient As Boolean = False
            ' With no rows in AppUsers, or a login level above User, every client is enabled;
            ' otherwise the user's SetClientsUsers row decides.
            If UserCount = 0 Or LoginLevel > eLoginLevel.User Then
                IncludeClient = True
            Else
                IncludeClient = CBool(ActiveRep.Database.DataValue("SELECT IsEnabled FROM SetClientsUsers" & _
                                                                   " WHERE ClientRef='" & drv("ClientRef").ToString.Replace("'", "''") & "'" & _
                                                                   " AND UserName='" & UserName.Replace("'", "''") & "'" & _
                                                                   " AND IsEnabled IS NOT NULL", _
                                                                   False))
            End If
            ' A null ClientName falls back to the ClientRef, and null PreparedBy or PreparedFor
            ' become empty strings.
            Dim item As New iClientDef(CStr(drv("ClientRef")), _
                                       CStr(IIf(IsDBNull(drv("ClientName")), _
                                                drv("ClientRef"), _
                                                drv("ClientName"))), _
                                       CStr(IIf(IsDBNull(drv("PreparedBy")), "", drv("PreparedBy"))), _
                                       CStr(IIf(IsDBNull(drv("PreparedFor")), "", drv("PreparedFor"))), _
                                       IncludeClient)
            eClientDefs.Add(item)
        Next
        Exit Sub
ErrorHandler:
        ' Errors are logged here rather than raised to the caller.
        Call LogError("ClientDefs.Update Line " & CStr(Err.Erl), CStr(Err.Number), Err.Description, True)
    End Sub

End Class
