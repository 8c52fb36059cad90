''' <summary>
''' Provides the fixed requirement sets. Each iReqDef keeps a name and the title Translation gives
''' for the key "Title." plus that name. ReqDefs holds Default and Pasture in that order. It can be
''' enumerated, looked up by exact name, or turned into a two-column table of names and titles.
''' </summary>
Friend Class iReqDef

    Friend ReqName As String = ""
    Friend ReqTrans As String = ""

    Friend Sub New(ByVal iReqName As String)

        ReqName = iReqName
        ReqTrans = Translation.Translate("Title." & ReqName, ReqName, False)

    End Sub

End Class

Friend Class ReqDefs
    Implements IEnumerable

    Private eReqDefs() As iReqDef = {New iReqDef("Default"), New iReqDef("Pasture")}

    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = eReqDefs.GetEnumerator
    End Function

    Default Friend ReadOnly Property Item(ByVal ReqName As String) As iReqDef
        Get
            ' An unknown name returns Nothing.
            Item = Nothing
            For Each iReqDef In eReqDefs
                If iReqDef.ReqName = ReqName Then
                    Item = iReqDef
                    Exit For
                End If
            Next
        End Get
    End Property

    Friend ReadOnly Property DataTable() As DataTable
        Get

            DataTable = New DataTable
            DataTable.Columns.Add("ReqName", GetType(String))
            DataTable.Columns.Add("ReqTrans", GetType(String))

            For Each iReqDef In eReqDefs

                ' Rows follow the order of the array, one row per definition.
                DataTable.Rows.Add()
                DataTable.Rows(DataTable.Rows.Count - 1).Item("ReqName") = iReqDef.ReqName
                DataTable.Rows(DataTable.Rows.Count - 1).Item("ReqTrans") = iReqDef.ReqTrans

            Next (iReqDef)

        End Get
    End Property

End Class
