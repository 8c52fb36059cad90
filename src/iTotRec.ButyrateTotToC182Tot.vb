Imports System.Data.SqlClient
Imports System.Math
Imports NittanyCow.Utilities

Partial Class iTotRec

#Region "Public Properties"


    ''' <summary>
    ''' The other totals below repeat this same three-way read and write under their own keys, so a
    ''' change to one usually belongs in all.
    ''' </summary>
    Public Property ButyrateTot() As Decimal
        Get
            ' Declared As Object, so DispValue, BalnValue, DataValue and Precision are resolved at
            ' run time. A wrong member name fails only when this line runs.
            Dim fld As Object = _TotRec("ButyrateTot")

            ' _PropertyName is an instance field, not an argument, so whatever mode it holds when
            ' this runs decides the member for this read and for every other total read through
            ' the same instance.
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal rounds halves to even. With Precision 2, 2.345 gives
                ' 2.34 and 2.355 gives 2.36. A Precision outside 0 to 28 throws.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Balance and data values are returned as stored, without rounding.
                Return fld.BalnValue
            Else
                ' Every mode other than DispValue and BalnValue ends up here, so the raw data
                ' value is the fallback for any unrecognised setting.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            ' The setter mirrors the getter's test, so a value written under one mode is read back
            ' only while _PropertyName still holds that mode.
            If _PropertyName = ePropertyName.DispValue Then
                ' The display value is stored as given, and rounding happens only when it is read
                ' back.
                _TotRec("ButyrateTot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Only the balance member changes here, and the display and data members of this
                ' entry keep their old values because nothing copies between them.
                _TotRec("ButyrateTot").BalnValue = value
            Else
                ' Exactly one branch runs per write, so each set does a single lookup on _TotRec
                ' and touches a single member.
                _TotRec("ButyrateTot").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as ButyrateTot, keyed on C120Tot.
    ''' </summary>
    Public Property C120Tot() As Decimal
        Get
            ' Nothing checks the key before use, so a caller of C120Tot gets whatever _TotRec's
            ' indexer does with a name it lacks.
            Dim fld As Object = _TotRec("C120Tot")

            If _PropertyName = ePropertyName.DispValue Then
                ' With Precision 0, a stored 2.5 reads as 2 and 3.5 reads as 4, because halves go
                ' to the even neighbour.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                ' If DispValue and DataValue both hold 1.234 with Precision 2, display mode reads
                ' 1.23 while this path returns 1.234.
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("C120Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C120Tot").BalnValue = value
            Else
                _TotRec("C120Tot").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' C140Tot through C182Tot repeat C120Tot's shape, and only the key string differs among them.
    ''' </summary>
    Public Property C140Tot() As Decimal
        Get
            Dim fld As Object = _TotRec("C140Tot")

            If _PropertyName = ePropertyName.DispValue Then
                ' CDec converts the late-bound display value before rounding, and a value CDec
                ' cannot convert throws InvalidCastException here.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("C140Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C140Tot").BalnValue = value
            Else
                _TotRec("C140Tot").DataValue = value
            End If
        End Set
    End Property
    Public Property C160Tot() As Decimal
        Get
            Dim fld As Object = _TotRec("C160Tot")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' A BalnValue with no conversion to Decimal fails at this return, not at the
                ' moment it was stored.
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("C160Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C160Tot").BalnValue = value
            Else
                _TotRec("C160Tot").DataValue = value
            End If
        End Set
    End Property
    Public Property C161Tot() As Decimal
        Get
            Dim fld As Object = _TotRec("C161Tot")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' Precision plays no part in a write. Storing 1.005 with Precision 2 keeps 1.005,
                ' and the next display read returns 1.00.
                _TotRec("C161Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C161Tot").BalnValue = value
            Else
                _TotRec("C161Tot").DataValue = value
            End If
        End Set
    End Property
    Public Property C180Tot() As Decimal
        Get
            Dim fld As Object = _TotRec("C180Tot")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("C180Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C180Tot").BalnValue = value
            Else
                _TotRec("C180Tot").DataValue = value
            End If
        End Set
    End Property
    Public Property C181Tot() As Decimal
        Get
            Dim fld As Object = _TotRec("C181Tot")

            If _PropertyName = ePropertyName.DispValue Then
                ' At Precision 28 the display value comes back unchanged, because a Decimal never
                ' carries more than 28 fractional digits.
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' A display-mode write leaves DataValue as it was, so a later data-mode read of
                ' C181Tot still sees the earlier number.
                _TotRec("C181Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C181Tot").BalnValue = value
            Else
                _TotRec("C181Tot").DataValue = value
            End If
        End Set
    End Property
    Public Property C182Tot() As Decimal
        Get
            ' The getter reads one entry object and picks a member from it, so the lookup is the
            ' same whichever mode is active.
            Dim fld As Object = _TotRec("C182Tot")

            If _PropertyName = ePropertyName.DispValue Then
                Return Math.Round(CDec(fld.DispValue), fld.Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fld.BalnValue
            Else
                Return fld.DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _TotRec("C182Tot").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _TotRec("C182Tot").BalnValue = value
            Else
                ' This is the last branch: under any mode other than the two tested above, the
                ' write goes to the raw data value.
                _TotRec("C182Tot").DataValue = value
            End If
        End Set
    End Property

#End Region

End Class
