#Region " Imports "

Option Explicit On
Option Strict Off
Imports System.Math

#End Region ' Imports

Partial Class iFeedRec
#Region " Fields "

#End Region ' Fields

#Region " Public Properties "

    ''' <summary>
    ''' Each numeric property below follows this same pattern, and every get or set looks the field
    ''' up again by its string key.
    ''' </summary>
    Public Property PheF2() As Decimal
        Get
            ' The With block evaluates the _FeedRec indexer once, so every member read inside the
            ' getter comes from that single item. The setter below instead repeats the key in each
            ' branch.
            With _FeedRec("PheF2")
                ' _PropertyName is shared state rather than a parameter, so one setting steers
                ' every property of the record. With it on BalnValue, reading PheF2 and then
                ' PhePct returns both balance values. Callers must set the mode before a read or
                ' write.
                Select Case _PropertyName
                    ' Rounding happens only on read and uses Decimal banker's rounding: with
                    ' Precision 2, a display value of 2.345 reads as 2.34 and 2.355 reads as 2.36.
                    ' Precision must lie between 0 and 28, or Math.Round throws.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    ' Balance values come back unrounded, so a balance of 2.345 reads as 2.345
                    ' where the display read would give 2.34.
                    Case ePropertyName.BalnValue : Return .BalnValue
                    ' Any mode other than DispValue or BalnValue falls through to the stored data
                    ' value, on both read and write.
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            ' The setter switches on the same mode as the getter, so a value is read back only in
            ' the mode it was written in. Writing 5 while in BalnValue mode leaves DataValue as it
            ' was.
            Select Case _PropertyName
                ' Display writes store Value unrounded, so reading it back can return a different
                ' number than was written.
                Case ePropertyName.DispValue : _FeedRec("PheF2").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("PheF2").BalnValue = Value
                ' Option Strict Off lets Value be assigned to whichever stored member the mode
                ' picks, with any conversion needed done at run time.
                Case Else : _FeedRec("PheF2").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same pattern keyed on "PhePct". The key appears four times, once in the With and once per
    ''' setter branch, and all four must match or a read and a write would reach different items.
    ''' </summary>
    Public Property PhePct() As Decimal
        Get
            With _FeedRec("PhePct")
                Select Case _PropertyName
                    ' CDec converts the stored display value first so that the Decimal overload of
                    ' Math.Round is chosen. A display value that cannot convert to Decimal throws
                    ' here instead of returning.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("PhePct").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("PhePct").BalnValue = Value
                Case Else : _FeedRec("PhePct").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' PPct reads and writes the item under the key "PPct" through the same three modes.
    ''' </summary>
    Public Property PPct() As Decimal
        Get
            With _FeedRec("PPct")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("PPct").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("PPct").BalnValue = Value
                Case Else : _FeedRec("PPct").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' With Precision 0, a display value of 12.5 reads as 12 and 13.5 reads as 14, since halves go
    ''' to the even neighbour.
    ''' </summary>
    Public Property PropionateAmt() As Decimal
        Get
            With _FeedRec("PropionateAmt")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("PropionateAmt").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("PropionateAmt").BalnValue = Value
                Case Else : _FeedRec("PropionateAmt").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' ProteinDigPct follows the pattern unchanged; only its key and the Precision stored on that
    ''' item differ from the others.
    ''' </summary>
    Public Property ProteinDigPct() As Decimal
        Get
            With _FeedRec("ProteinDigPct")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("ProteinDigPct").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("ProteinDigPct").BalnValue = Value
                Case Else : _FeedRec("ProteinDigPct").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Purchase is the only Boolean property here, so its getter and setter carry Boolean rather
    ''' than Decimal values.
    ''' </summary>
    Public Property Purchase() As Boolean
        Get
            With _FeedRec("Purchase")
                Select Case _PropertyName
                    ' Purchase is a flag, so its display value is returned as is, with no
                    ' rounding.
                    Case ePropertyName.DispValue : Return .DispValue
                    ' With no BalnValue case in the getter, reading Purchase in BalnValue mode
                    ' returns its DataValue.
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Boolean)
            Select Case _PropertyName
                ' The setter still has all three branches, matching the numeric properties.
                Case ePropertyName.DispValue : _FeedRec("Purchase").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("Purchase").BalnValue = Value
                Case Else : _FeedRec("Purchase").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' RDPPct uses the same lookup, with Precision read from the "RDPPct" item on each display
    ''' read.
    ''' </summary>
    Public Property RDPPct() As Decimal
        Get
            With _FeedRec("RDPPct")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("RDPPct").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("RDPPct").BalnValue = Value
                Case Else : _FeedRec("RDPPct").DataValue = Value
            End Select
        End Set
    End Property
    Public Property RDPUreaAmt() As Decimal
        Get
            With _FeedRec("RDPUreaAmt")
                Select Case _PropertyName
                    ' With Precision 1, a display value of 3.25 reads as 3.2 and 3.35 reads as
                    ' 3.4.
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("RDPUreaAmt").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("RDPUreaAmt").BalnValue = Value
                Case Else : _FeedRec("RDPUreaAmt").DataValue = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' RDPUreaPct closes the set. A new property added after it needs its own key in all four
    ''' places, as above.
    ''' </summary>
    Public Property RDPUreaPct() As Decimal
        Get
            With _FeedRec("RDPUreaPct")
                Select Case _PropertyName
                    Case ePropertyName.DispValue : Return Math.Round(CDec(.DispValue), .Precision)
                    Case ePropertyName.BalnValue : Return .BalnValue
                    Case Else : Return .DataValue
                End Select
            End With
        End Get
        Set(ByVal Value As Decimal)
            Select Case _PropertyName
                Case ePropertyName.DispValue : _FeedRec("RDPUreaPct").DispValue = Value
                Case ePropertyName.BalnValue : _FeedRec("RDPUreaPct").BalnValue = Value
                Case Else : _FeedRec("RDPUreaPct").DataValue = Value
            End Select
        End Set
    End Property

#End Region ' Public Properties

End Class ' iFeedRec
