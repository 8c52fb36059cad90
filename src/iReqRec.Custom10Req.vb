' Exposes the "Custom10Req" entry of _TotRec as a Decimal, reading or writing its display, balance
' or data value according to the current _PropertyName mode.
Partial Friend Class iReqRec
    Public Property Custom10Req() As Decimal
        Get
            Dim LTot As Object
            LTot = _TotRec("Custom10Req")
            If _PropertyName = ePropertyName.DispValue Then
                ' Only the display value is rounded, to the entry's own Precision; for example,
                ' 2.345 with Precision 2 returns 2.34.
                Return Math.Round(CDec(LTot.DispValue), LTot.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return LTot.BalnValue
            Else
                Return LTot.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The setter picks its target the same way the getter does, but stores display values
            ' unrounded.
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("Custom10Req").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("Custom10Req").BalnValue = value
            Else
                _TotRec("Custom10Req").DataValue = value
            End If
        End Set
    End Property
End Class
