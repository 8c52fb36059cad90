''' <summary>
''' Loads mill definitions from the SetMills table and marks each as enabled or disabled for a user.
''' The results can be looked up by reference, joined into a quoted comma-separated string, or
''' returned as a two-column DataTable. Update rebuilds the private list from scratch, and the
''' constructor calls it so a new instance is filled at once. Every property reads that shared list,
''' so each one reflects the most recent Update.
''' </summary>
Friend Class iMillDef
    Friend MillRef As String = ""
    Friend MillName As String = ""
    Friend IsEnabled As Boolean = False
    Friend Sub New(iMillRef As String, iMillName As String, iIsEnabled As Boolean)
        MillRef = iMillRef
        MillName = iMillName
        IsEnabled = iIsEnabled
    End Sub
End Class

Friend Class MillDefs
    Implements IEnumerable
    Private eMillDefs As New List(Of iMillDef)
    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return eMillDefs.GetEnumerator
    End Function
    ''' <summary>
    ''' Linear search by exact reference. The first match wins, and Nothing is returned when no mill
    ''' matches.
    ''' </summary>
    Default Friend ReadOnly Property Item(MillRef As String) As iMillDef
        Get
            Dim MillDef As iMillDef = Nothing
            For Each i As iMillDef In eMillDefs
                If i.MillRef = MillRef Then
                    MillDef = i
                    Exit For
                End If
            Next
            Return MillDef
        End Get
    End Property
    Friend ReadOnly Property List(Optional EnabledOnly As Boolean = True) As String
        Get
            Dim s As String = ""
            For Each i As iMillDef In eMillDefs
                If (Not EnabledOnly) Or i.IsEnabled Then
                    ' Each reference is wrapped in single quotes with embedded quotes doubled, so
                    ' refs A and O'B give 'A','O''B'. An empty string is returned when no mill
                    ' qualifies.
                    s &= IIf(s.Length > 0, ",", "") & "'" & i.MillRef.Replace("'", "''") & "'"
                End If
            Next
            Return s
        End Get
    End Property
    Friend ReadOnly Property DataTable(Optional EnabledOnly As Boolean = True, Optional IncludeAll As Boolean = True) As DataTable
        Get
            Dim dt As New DataTable
            dt.Columns.Add("MillRef", GetType(String))
            dt.Columns.Add("MillName", GetType(String))
            ' The optional "All" row is added before any mill rows, so it is always the first row.
            If IncludeAll Then
                dt.Rows.Add()
                dt.Rows(dt.Rows.Count - 1)("MillRef") = "All"
                dt.Rows(dt.Rows.Count - 1)("MillName") = Translation.Translate("Title.All", "All", False)
            End If
            For Each i As iMillDef In eMillDefs
                If (Not EnabledOnly) Or i.IsEnabled Then
                    dt.Rows.Add()
                    dt.Rows(dt.Rows.Count - 1)("MillRef") = i.MillRef
                    dt.Rows(dt.Rows.Count - 1)("MillName") = i.MillName
                End If
            Next
            Return dt
        End Get
    End Property

    Friend Sub New()
        Update()
    End Sub
    ''' <summary>
    ''' Passing User as LoginLevel is treated the same as passing nothing, so the current login
    ''' level replaces it.
    ''' </summary>
    Friend Sub Update(Optional ByVal UserName As String = "", Optional LoginLevel As eLoginLevel = eLoginLevel.User)
        On Error GoTo ErrorHandler
        If UserName.Length = 0 Then UserName = Authorization.User.LoginUser
        If LoginLevel = eLoginLevel.User Then LoginLevel = Authorization.User.LoginLevel
        ' The list is cleared first, so if an error occurs part-way the list keeps only the mills
        ' read before the failure.
        eMillDefs.Clear()
        Dim dv As DataView
        Dim userCount As Integer = Repository.ActiveRep.Database.DataView("SELECT * FROM AppUsers").Count
        dv = Repository.ActiveRep.Database.DataView("SELECT * FROM SetMills ORDER BY MillName")
        For Each dr As DataRowView In dv
            Dim isEnabled As Boolean = False
            ' For example, with three rows in AppUsers and a User-level login, each mill's flag is
            ' read from SetMillsUsers.
            If userCount = 0 Or LoginLevel > eLoginLevel.User Then
                'Default all mills to enabled if user count is 0 meaning no users defined
                'or if login level is above user
                isEnabled = True
            Else
                isEnabled = CBool(Repository.ActiveRep.Database.DataValue("SELECT IsEnabled FROM SetMillsUsers WHERE MillRef='" & dr("MillRef").ToString.Replace("'", "''") & "' AND UserName='" & UserName.Replace("'", "''") & "' AND IsEnabled IS NOT NULL", False))
            End If
            ' When MillName is null, the reference is used as the display name.
            Dim MillDef As New iMillDef(CStr(dr("MillRef")), IIf(IsDBNull(dr("MillName")), dr("MillRef"), dr("MillName")), isEnabled)
            eMillDefs.Add(MillDef)
        Next
        dv.Dispose()
        dv = Nothing

        Exit Sub

ErrorHandler:
        Logging.LogError("MillDefs.Update Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub
End Class
