' Exposes eight numeric feed attributes of iFeedRec as Decimal properties, each backed by the
' _FeedRec entry whose key matches the property name. Every getter and setter checks the shared
' _PropertyName selector to decide whether it works on the entry's DispValue, BalnValue or
' DataValue. Callers must therefore set _PropertyName before touching a property, and the same
' property can yield three different numbers. Only the display path is rounded, and only on read.
' With Option Strict Off, conversions between the entry values and Decimal happen implicitly at
' run time.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Class iFeedRec


    ''' <summary>
    ''' Any _PropertyName other than DispValue or BalnValue falls through to DataValue, so an
    ''' unexpected selector reads and writes the underlying data value.
    ''' </summary>
    Public Property StarchPct() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("StarchPct")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    ' DispValue is converted with CDec before rounding, and Math.Round on a
                    ' Decimal uses banker's rounding: with Precision 2, a stored 12.345 returns
                    ' 12.34 while 12.355 returns 12.36.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    ' The balance and data paths return the stored value unrounded, so they can
                    ' carry more places than the display path.
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            ' Writes are stored unrounded; a display value set to 1.23456 is kept whole and is
            ' trimmed to Precision only when read back through the getter.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("StarchPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("StarchPct").BalnValue = Value
            Else
                _FeedRec("StarchPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same three-way selection as StarchPct, against the "StarchDegAmt" entry; the key string is
    ''' the only link to the stored field, so renaming the property does not move its data.
    ''' </summary>
    Public Property StarchDegAmt() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("StarchDegAmt")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    ' Precision is read from each entry, so two properties read in display mode
                    ' can round to different numbers of places.
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            ' This setter assigns only the member chosen by _PropertyName, so one write does not
            ' fill all three values of the entry.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("StarchDegAmt").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("StarchDegAmt").BalnValue = Value
            Else
                _FeedRec("StarchDegAmt").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the same selector pattern on the "StarchDegPct" entry; a typo in any of its six key
    ''' strings would split the getter and setter onto different entries.
    ''' </summary>
    Public Property StarchDegPct() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("StarchDegPct")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("StarchDegPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("StarchDegPct").BalnValue = Value
            Else
                _FeedRec("StarchDegPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the "StarchDigPct" entry, with display reads rounded to that entry's
    ''' Precision.
    ''' </summary>
    Public Property StarchDigPct() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("StarchDigPct")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("StarchDigPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("StarchDigPct").BalnValue = Value
            Else
                _FeedRec("StarchDigPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the "SugarPct" entry; the getter and setter must agree on _PropertyName for
    ''' a written value to be read back.
    ''' </summary>
    Public Property SugarPct() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("SugarPct")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("SugarPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("SugarPct").BalnValue = Value
            Else
                _FeedRec("SugarPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the "T2Rat" entry, returned as Decimal like the other properties here.
    ''' </summary>
    Public Property T2Rat() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("T2Rat")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("T2Rat").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("T2Rat").BalnValue = Value
            Else
                _FeedRec("T2Rat").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the "TDNPct" entry; the display path rounds on read and the other two
    ''' return the stored value.
    ''' </summary>
    Public Property TDNPct() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("TDNPct")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("TDNPct").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("TDNPct").BalnValue = Value
            Else
                _FeedRec("TDNPct").DataValue = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the "ThrF1" entry, the last property in this part of the class.
    ''' </summary>
    Public Property ThrF1() As Decimal
        Get

            ' get the current value from the underlying field

            With _FeedRec("ThrF1")

                ' prepare the return, according to what is requested.

                If _PropertyName = ePropertyName.DispValue Then
                    Return Math.Round(CDec(.DispValue), .Precision)
                ElseIf _PropertyName = ePropertyName.BalnValue Then
                    Return .BalnValue
                Else
                    Return .DataValue
                End If
            End With

        End Get
        Set(ByVal Value As Decimal)
            ' Setting in display mode changes only DispValue; a later read in data mode still
            ' returns the previous DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ThrF1").DispValue = Value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ThrF1").BalnValue = Value
            Else
                _FeedRec("ThrF1").DataValue = Value
            End If
        End Set
    End Property


End Class
