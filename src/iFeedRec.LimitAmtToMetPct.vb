Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Partial Class iFeedRec

#Region "Properties"
    ''' <summary>
    ''' All Decimal properties here share this pattern and differ only in the field key. A key that
    ''' does not match a field of FeedRec is not caught here.
    ''' </summary>
    Public Property LimitAmt() As Decimal
        Get
            ' The getter looks up the field once into X and reads only the one value chosen by the
            ' current _PropertyName, so a caller must set _PropertyName before reading. The setter
            ' looks up the field again in whichever branch it takes.
            Dim X = _FeedRec("LimitAmt")
            ' The display form is rounded on read with Decimal banker's rounding. For example,
            ' 2.345 at Precision 2 gives 2.34, not 2.35. Precision must be 0 to 28, or Math.Round
            ' throws. CDec throws if DispValue cannot convert to Decimal.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            ' The balance form is returned as stored, with no rounding, unlike the display form
            ' above.
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            ' Any _PropertyName other than DispValue or BalnValue falls through to here, so
            ' DataValue is the default form.
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            ' A display value is stored as given. Rounding happens only when it is read back, so a
            ' later read can differ from what was written.
            If _PropertyName = ePropertyName.DispValue Then
                ' A write changes only the selected form. The field's other two forms keep their
                ' old values, so DispValue, BalnValue and DataValue can differ until each is set.
                _FeedRec("LimitAmt").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LimitAmt").BalnValue = value
            Else
                ' As in the getter, any mode other than the two named ones writes DataValue.
                _FeedRec("LimitAmt").DataValue = value
            End If
        End Set
    End Property

    Public Property LysF1() As Decimal
        Get
            Dim X = _FeedRec("LysF1")
            ' Math.Round on a Decimal sends ties to the even digit. With Precision 0, a stored
            ' display value of 0.5 reads as 0 and 1.5 reads as 2.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LysF1").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LysF1").BalnValue = value
            Else
                _FeedRec("LysF1").DataValue = value
            End If
        End Set
    End Property

    Public Property LysF2() As Decimal
        Get
            ' The key string is written separately in the getter and in each of the three setter
            ' branches, so renaming the field means changing all four.
            Dim X = _FeedRec("LysF2")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LysF2").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LysF2").BalnValue = value
            Else
                _FeedRec("LysF2").DataValue = value
            End If
        End Set
    End Property

    Public Property LysPct() As Decimal
        Get
            Dim X = _FeedRec("LysPct")
            ' The rounded value is worked out on every read from the field's current Precision.
            ' Changing Precision therefore changes what this returns, even with no new write.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("LysPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("LysPct").BalnValue = value
            Else
                _FeedRec("LysPct").DataValue = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This field is a String, so its display form is returned as is, with no rounding or
    ''' Precision.
    ''' </summary>
    Public Property McrbCPAmt() As String
        Get
            ' No CDec or Math.Round is applied here, so this read has no numeric conversion that
            ' could throw.
            Dim X = _FeedRec("McrbCPAmt")
            ' This getter has no BalnValue branch, so any non-display read returns DataValue.
            If _PropertyName = ePropertyName.DispValue Then Return X.DispValue
            Return X.DataValue
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("McrbCPAmt").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' The setter has a BalnValue branch that the getter lacks. A value written in that
                ' mode goes to BalnValue, while a read in the same mode returns DataValue.
                _FeedRec("McrbCPAmt").BalnValue = value
            Else
                _FeedRec("McrbCPAmt").DataValue = value
            End If
        End Set
    End Property

    Public Property MEEnr() As Decimal
        Get
            Dim X = _FeedRec("MEEnr")
            ' Precision is taken from the field X, so each property rounds to its own number of
            ' places. A display value of 12.25 at Precision 1 reads as 12.2.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MEEnr").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MEEnr").BalnValue = value
            Else
                _FeedRec("MEEnr").DataValue = value
            End If
        End Set
    End Property

    Public Property MetF1() As Decimal
        Get
            Dim X = _FeedRec("MetF1")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MetF1").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MetF1").BalnValue = value
            Else
                _FeedRec("MetF1").DataValue = value
            End If
        End Set
    End Property

    Public Property MetF2() As Decimal
        Get
            Dim X = _FeedRec("MetF2")
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MetF2").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MetF2").BalnValue = value
            Else
                _FeedRec("MetF2").DataValue = value
            End If
        End Set
    End Property

    Public Property MetPct() As Decimal
        Get
            Dim X = _FeedRec("MetPct")
            ' A display value of 0.2345 at Precision 3 reads as 0.234, because the tie goes to the
            ' even last digit.
            If _PropertyName = ePropertyName.DispValue Then Return Math.Round(CDec(X.DispValue), X.Precision)
            If _PropertyName = ePropertyName.BalnValue Then Return X.BalnValue
            Return X.DataValue
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MetPct").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MetPct").BalnValue = value
            Else
                ' Like the other setters, this writes one form and leaves the display and balance
                ' forms of MetPct unchanged.
                _FeedRec("MetPct").DataValue = value
            End If
        End Set
    End Property


#End Region

End Class
