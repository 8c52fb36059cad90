''' <summary>
''' Holds the fixed set of four license definitions and exposes them in three ways. It can enumerate
''' them in declaration order, return the default entry or an entry matched by LicenseName, and
''' build a new two-column DataTable of names and translated names for binding. Evaluation is the
''' only entry flagged as default. Both lookups scan the array in order, stop at the first match and
''' return Nothing when nothing matches. Each instance builds its own list, so every LicenseTrans is
''' fixed by the translation in effect when the instance was created.
''' </summary>
Friend Class LicenseDefs
    Implements IEnumerable

    Private eLicenseDefs() As iLicenseDef = {New iLicenseDef("Academic", False), New iLicenseDef("Evaluation", True), New iLicenseDef("Network", False), New iLicenseDef("Standard", False)}

    Friend Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Me.eLicenseDefs.GetEnumerator
    End Function

    Friend ReadOnly Property GetDefault() As iLicenseDef
        Get
            Dim iResults As iLicenseDef = Nothing
            For Each LicenseDef As iLicenseDef In Me.eLicenseDefs
                If LicenseDef.IsDefault Then
                    iResults = LicenseDef
                    Exit For
                End If
            Next
            Return iResults
        End Get
    End Property

    Friend ReadOnly Property Item(ByVal LicenseName As String) As iLicenseDef
        Get
            Dim iResults As iLicenseDef = Nothing
            For Each LicenseDef As iLicenseDef In Me.eLicenseDefs
                If LicenseDef.LicenseName = LicenseName Then
                    iResults = LicenseDef
                    Exit For
                End If
            Next
            Return iResults
        End Get
    End Property

    Friend ReadOnly Property DataTable() As DataTable
        Get
            Dim iResults As New DataTable
            iResults.Columns.Add("LicenseName", GetType(String))
            iResults.Columns.Add("LicenseTrans", GetType(String))
            Dim iRow As Integer
            For Each LicenseDef As iLicenseDef In Me.eLicenseDefs
                iResults.Rows.Add()
                iRow = iResults.Rows.Count - 1
                iResults.Rows(iRow).Item("LicenseName") = LicenseDef.LicenseName
                iResults.Rows(iRow).Item("LicenseTrans") = LicenseDef.LicenseTrans
            Next
            Return iResults
        End Get
    End Property

End Class
