''' <summary>
''' Pairs a license name with the text Translation returns for "License." plus that name, and
''' whether it is the default.
''' </summary>
Friend Class iLicenseDef
    Friend LicenseName As String = ""
    Friend LicenseTrans As String = ""
    Friend IsDefault As Boolean = False

    Friend Sub New(ByVal iLicenseName As String, Optional ByVal iIsDefault As Boolean = False)
        Me.LicenseName = iLicenseName
        Me.LicenseTrans = Translation.Translate("License." & Me.LicenseName, Me.LicenseName)
        Me.IsDefault = iIsDefault
    End Sub

End Class
