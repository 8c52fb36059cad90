''' <summary>
''' Gives typed access to one breed record, where each property reads and writes the record item
''' stored under the same string key. The mode passed to the constructor decides whether properties
''' work on an item's DispValue, BalnValue or DataValue, so several wrappers over one record can
''' show different views of it. Display reads are rounded: integer fields to whole numbers, decimal
''' fields to the item's own Precision. Setters store the given value as is, with no rounding or
''' checks.
''' </summary>
Friend Class iBreedRec 
    ''' <summary>
    ''' Every property indexes this record by key, so it must be set before any property is used.
    ''' </summary>
    Friend _BreedRec As BreedRec = Nothing 
    ''' <summary>
    ''' The only constructor replaces this default, so the mode is always the one the caller passes.
    ''' </summary>
    Private _PropertyName As ePropertyName = ePropertyName.DataValue


    ''' <summary>
    ''' Nothing is checked here, so a missing record shows up only at the first property access.
    ''' </summary>
    Friend  Sub New (byRef iBreedRec As BreedRec, iPropertyName As ePropertyName)
        _BreedRec = iBreedRec
        _PropertyName = iPropertyName
    End Sub

    ''' <summary>
    ''' The getter has no BalnValue branch, so in BalnValue mode it returns DataValue while the
    ''' setter writes BalnValue. BreedName, BreedType and LactationNo follow the same pattern.
    ''' </summary>
    Public property BreedID As Integer 
        Get
            Dim RetVar = _BreedRec("BreedID")
            If _PropertyName = ePropertyName.DispValue
               ' Math.Round without a mode rounds halves to even before the result becomes an
               ' Integer. For example, DispValue 2.5 gives 2 and 3.5 gives 4.
               Return Math.Round(RetVar.DispValue, 0)
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                ' DispValue is tested first, then BalnValue, and any other mode falls through to
                ' DataValue.
                _BreedRec("BreedID").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("BreedID").BalnValue= Value
            Else
                _BreedRec("BreedID").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Text fields are returned exactly as stored, since rounding does not apply.
    ''' </summary>
    Public property BreedName As String 
        Get
            Dim RetVar = _BreedRec("BreedName")
            If _PropertyName = ePropertyName.DispValue
               Return RetVar.DispValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("BreedName").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("BreedName").BalnValue= Value
            Else
                _BreedRec("BreedName").DataValue= Value
            End If
        End Set
    End Property
    Public property BreedType As String 
        Get
            Dim RetVar = _BreedRec("BreedType")
            If _PropertyName = ePropertyName.DispValue
               Return RetVar.DispValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("BreedType").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("BreedType").BalnValue= Value
            Else
                _BreedRec("BreedType").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' LactationNo uses the same half-to-even whole-number rounding as BreedID in display mode.
    ''' </summary>
    Public property LactationNo As Integer 
        Get
            Dim RetVar = _BreedRec("LactationNo")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, 0)
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("LactationNo").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("LactationNo").BalnValue= Value
            Else
                _BreedRec("LactationNo").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Decimal properties have a getter branch for each mode that matches the setter, so a value
    ''' written in any mode reads back from the same slot.
    ''' </summary>
    Public property BodyWeight As Decimal 
        Get
            Dim RetVar = _BreedRec("BodyWeight")
            If _PropertyName = ePropertyName.DispValue
               ' Precision is read from each item, so every field keeps its own number of
               ' decimals. For example, Precision 1 turns 612.46 into 612.5 and 612.25 into 612.2,
               ' because halves round to even.
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                ' The value is stored unrounded, so a read in DispValue mode can differ from what
                ' was set. For example, with Precision 1, setting 612.46 reads back as 612.5.
                _BreedRec("BodyWeight").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("BodyWeight").BalnValue= Value
            Else
                _BreedRec("BodyWeight").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows BodyWeight's pattern under the key "MilkProduction".
    ''' </summary>
    Public property MilkProduction As Decimal 
        Get
            Dim RetVar = _BreedRec("MilkProduction")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("MilkProduction").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("MilkProduction").BalnValue= Value
            Else
                _BreedRec("MilkProduction").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The same rounding holds. For example, with Precision 2, a DispValue of 3.875 reads as 3.88.
    ''' </summary>
    Public property MilkFatPct As Decimal 
        Get
            Dim RetVar = _BreedRec("MilkFatPct")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("MilkFatPct").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("MilkFatPct").BalnValue= Value
            Else
                _BreedRec("MilkFatPct").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the same three-mode pattern under the key "MilkProteinPct".
    ''' </summary>
    Public property MilkProteinPct As Decimal 
        Get
            Dim RetVar = _BreedRec("MilkProteinPct")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("MilkProteinPct").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("MilkProteinPct").BalnValue= Value
            Else
                _BreedRec("MilkProteinPct").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The keys keep their leading "m", and each must match the record's item name exactly, since
    ''' lookup is by string.
    ''' </summary>
    Public property mBodyWeight As Decimal 
        Get
            Dim RetVar = _BreedRec("mBodyWeight")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("mBodyWeight").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("mBodyWeight").BalnValue= Value
            Else
                _BreedRec("mBodyWeight").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the same pattern under the key "mCalfWeight". Display reads round to that item's
    ''' Precision.
    ''' </summary>
    Public property mCalfWeight As Decimal 
        Get
            Dim RetVar = _BreedRec("mCalfWeight")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("mCalfWeight").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("mCalfWeight").BalnValue= Value
            Else
                _BreedRec("mCalfWeight").DataValue= Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the last field of the record, using the same read and write rules as the other
    ''' decimal properties.
    ''' </summary>
    Public property mGain As Decimal 
        Get
            Dim RetVar = _BreedRec("mGain")
            If _PropertyName = ePropertyName.DispValue
               Return Math.Round(RetVar.DispValue, RetVar.Precision)
            Else If _PropertyName = ePropertyName.BalnValue
               Return RetVar.BalnValue
            Else
               Return RetVar.DataValue
            End If

        End Get
        Set
            If _PropertyName = ePropertyName.DispValue 
                _BreedRec("mGain").DispValue= Value
            Else If _PropertyName = ePropertyName.BalnValue
                _BreedRec("mGain").BalnValue= Value
            Else
                ' Any mode other than DispValue or BalnValue writes DataValue, matching the
                ' getter's final branch.
                _BreedRec("mGain").DataValue= Value
            End If
        End Set
    End Property
End Class
