''' <summary>
''' Derives two display units from a feed unit. ConUOM changes a per-volume unit to per-weight,
''' while TotUOM gives the unit of a total. For example, "g/gallon" gives ConUOM "g/lb" and TotUOM
''' "g".
''' </summary>
Friend Class iCustomHeader

    Public FieldName As String
    Public FeedUOM As String
    Public ConUOM As String
    Public TotUOM As String

    Friend Sub New(ByVal iFieldName As String, ByVal iFeedUOM As String, ByVal AmountUOM As String)
        FieldName = iFieldName
        Update(iFeedUOM, AmountUOM)
    End Sub

    Friend Sub Update(ByVal iFeedUOM As String, ByVal AmountUOM As String)

        FeedUOM = iFeedUOM

        If FeedUOM.EndsWith("/gallon") Then
            ConUOM = FeedUOM.Replace("/gallon", "/lb")
        ElseIf FeedUOM.EndsWith("/liter") Then
            ConUOM = FeedUOM.Replace("/liter", "/kg")
        Else
            ConUOM = FeedUOM
        End If

        ' Tests run in order: ppm and ppb map to mg and µg, and percentages take the amount unit.
        ' Otherwise the per-unit suffix is removed, or FeedUOM is kept unchanged.
        If FeedUOM = "ppm" Then
            TotUOM = "mg"
        ElseIf FeedUOM = "ppb" Then
            TotUOM = "µg"
        ElseIf FeedUOM.StartsWith("pct") Then
            TotUOM = AmountUOM
        ElseIf FeedUOM.EndsWith("/kg") Then
            TotUOM = FeedUOM.Replace("/kg", "")
        ElseIf FeedUOM.EndsWith("/lb") Then
            TotUOM = FeedUOM.Replace("/lb", "")
        ElseIf FeedUOM.EndsWith("/gallon") Then
            TotUOM = FeedUOM.Replace("/gallon", "")
        ElseIf FeedUOM.EndsWith("/liter") Then
            TotUOM = FeedUOM.Replace("/liter", "")
        Else
            TotUOM = FeedUOM
        End If

    End Sub

End Class
