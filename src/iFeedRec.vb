' Wraps one FeedRec so callers can read and write its named fields as typed properties, while the
' mode fixed at construction chooses which value slot of each field is touched. Every property
' indexes the record by a literal field key and branches on _PropertyName. Setters write to
' DispValue, BalnValue or DataValue to match the mode. Getters read DispValue only in DispValue
' mode and otherwise read DataValue, except AcetateAmt, which also has a BalnValue branch. Two
' read-only name properties turn a stored reference into a name with a database query, and LogDate
' is held on the wrapper rather than in the record.
Partial Friend Class iFeedRec
    ''' <summary>
    ''' Kept only on this wrapper: nothing here copies it into the FeedRec or reads it from there,
    ''' so two wrappers over the same record can hold different dates.
    ''' </summary>
    Private _LogDate As DateTime
    ''' <summary>
    ''' Every property goes through this record's indexer. Being a public field, it can be
    ''' reassigned after construction, which redirects all later reads and writes to the new record.
    ''' </summary>
    Public _FeedRec As FeedRec = Nothing
    ''' <summary>
    ''' The mode every typed property tests. DataValue is only the initial value, because the
    ''' constructor always overwrites it with its argument.
    ''' </summary>
    Public _PropertyName As ePropertyName = ePropertyName.DataValue
    ''' <summary>
    ''' Stores the record and mode as given, without checks. A record passed as Nothing is not
    ''' rejected here; the first property access then throws NullReferenceException when it indexes
    ''' it.
    ''' </summary>
    Friend Sub New(ByRef iFeedRec As FeedRec, ByVal iPropertyName As ePropertyName)
        _FeedRec = iFeedRec
        _PropertyName = iPropertyName
    End Sub

    Public Property LogDate() As DateTime
        Get
            Return _LogDate
        End Get
        Set(ByVal value As DateTime)
            _LogDate = value
        End Set
    End Property


    Public Property RationID() As Integer
        Get
            ' In any mode other than DispValue, BalnValue included, the getter falls through to
            ' DataValue.
            If _PropertyName = ePropertyName.DispValue Then
                ' CDec yields a Decimal, and returning it as Integer narrows with
                ' round-half-to-even. A display value of 2.5 comes back as 2 and 3.5 as 4; a value
                ' outside Integer range throws OverflowException.
                Return CDec(_FeedRec("RationID").DispValue)
            Else
                Return _FeedRec("RationID").DataValue
            End If
        End Get
        Set(ByVal value As Integer)
            ' The setter, unlike the getter, gives BalnValue its own branch. In that mode, writing
            ' a property and reading it back returns DataValue rather than the value just written,
            ' for every field except AcetateAmt.
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("RationID").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("RationID").BalnValue = value
            Else
                _FeedRec("RationID").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MixID, FeedID and FeedOrder repeat the RationID pattern, with the same Integer narrowing on
    ''' display reads; only the field key differs.
    ''' </summary>
    Public Property MixID() As Integer
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CDec(_FeedRec("MixID").DispValue)
            Else
                Return _FeedRec("MixID").DataValue
            End If
        End Get
        Set(ByVal value As Integer)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MixID").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MixID").BalnValue = value
            Else
                _FeedRec("MixID").DataValue = value
            End If
        End Set
    End Property
    Public Property FeedID() As Integer
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CDec(_FeedRec("FeedID").DispValue)
            Else
                Return _FeedRec("FeedID").DataValue
            End If
        End Get
        Set(ByVal value As Integer)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedID").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedID").BalnValue = value
            Else
                _FeedRec("FeedID").DataValue = value
            End If
        End Set
    End Property
    Public Property FeedOrder() As Integer
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CDec(_FeedRec("FeedOrder").DispValue)
            Else
                Return _FeedRec("FeedOrder").DataValue
            End If
        End Get
        Set(ByVal value As Integer)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedOrder").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedOrder").BalnValue = value
            Else
                _FeedRec("FeedOrder").DataValue = value
            End If
        End Set
    End Property

    Public Property FeedMixed() As Boolean
        Get
            If _PropertyName = ePropertyName.DispValue Then
                ' CBool turns a numeric display value of 0 into False and any other number into
                ' True. It parses "True" and "False" text; other strings throw
                ' InvalidCastException.
                Return CBool(_FeedRec("FeedMixed").DispValue)
            Else
                Return _FeedRec("FeedMixed").DataValue
            End If
        End Get
        Set(ByVal value As Boolean)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedMixed").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedMixed").BalnValue = value
            Else
                _FeedRec("FeedMixed").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The String properties from here to ClientRef share one pattern: CStr is applied only to the
    ''' display value, and DataValue is returned as read.
    ''' </summary>
    Public Property FeedSource() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("FeedSource").DispValue)
            Else
                Return _FeedRec("FeedSource").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedSource").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedSource").BalnValue = value
            Else
                _FeedRec("FeedSource").DataValue = value
            End If
        End Set
    End Property

    Public Property FeedRef() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("FeedRef").DispValue)
            Else
                Return _FeedRec("FeedRef").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedRef").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedRef").BalnValue = value
            Else
                _FeedRec("FeedRef").DataValue = value
            End If
        End Set
    End Property
    Public Property FeedName() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("FeedName").DispValue)
            Else
                Return _FeedRec("FeedName").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedName").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedName").BalnValue = value
            Else
                _FeedRec("FeedName").DataValue = value
            End If
        End Set
    End Property
    Public Property FeedType() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("FeedType").DispValue)
            Else
                Return _FeedRec("FeedType").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedType").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedType").BalnValue = value
            Else
                _FeedRec("FeedType").DataValue = value
            End If
        End Set
    End Property
    Public Property FeedClass() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("FeedClass").DispValue)
            Else
                Return _FeedRec("FeedClass").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("FeedClass").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("FeedClass").BalnValue = value
            Else
                _FeedRec("FeedClass").DataValue = value
            End If
        End Set
    End Property

    Public Property ClientRef() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("ClientRef").DispValue)
            Else
                Return _FeedRec("ClientRef").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("ClientRef").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("ClientRef").BalnValue = value
            Else
                _FeedRec("ClientRef").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses ClientRef under the wrapper's current mode, so in DispValue mode the lookup key is the
    ''' display value, not the stored one.
    ''' </summary>
    Public ReadOnly Property ClientName() As String
        Get
            ' Single quotes in the reference are doubled before it is placed between quotes in the
            ' SQL text, so a reference A'B is sent as 'A''B' and the literal stays closed. The
            ' query runs on every read, and its result goes through CStr.
            Return CStr(Repository.ActiveRep.Database.DataValue("SELECT ClientName FROM SetClients WHERE ClientRef='" & ClientRef.Replace("'", "''") & "'", ""))
        End Get
    End Property

    Public Property MillRef() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("MillRef").DispValue)
            Else
                Return _FeedRec("MillRef").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MillRef").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MillRef").BalnValue = value
            Else
                _FeedRec("MillRef").DataValue = value
            End If
        End Set
    End Property
    Public ReadOnly Property MillName() As String
        Get
            ' Same lookup as ClientName, keyed on MillRef under the current mode and escaped the
            ' same way. Each read queries again, and nothing is cached on the wrapper.
            Return CStr(Repository.ActiveRep.Database.DataValue("SELECT MillName FROM SetMills WHERE MillRef='" & MillRef.Replace("'", "''") & "'", ""))
        End Get
    End Property

    ''' <summary>
    ''' Same Boolean handling as FeedMixed, including the CBool rules for display values.
    ''' </summary>
    Public Property Stocked() As Boolean
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CBool(_FeedRec("Stocked").DispValue)
            Else
                Return _FeedRec("Stocked").DataValue
            End If
        End Get
        Set(ByVal value As Boolean)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Stocked").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Stocked").BalnValue = value
            Else
                _FeedRec("Stocked").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the String pattern above under the MixRef key.
    ''' </summary>
    Public Property MixRef() As String
        Get
            If _PropertyName = ePropertyName.DispValue Then
                Return CStr(_FeedRec("MixRef").DispValue)
            Else
                Return _FeedRec("MixRef").DataValue
            End If
        End Get
        Set(ByVal value As String)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("MixRef").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("MixRef").BalnValue = value
            Else
                _FeedRec("MixRef").DataValue = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The only property whose getter covers all three modes, so here each mode reads back the same
    ''' slot it writes.
    ''' </summary>
    Public Property AcetateAmt() As Decimal
        Get
            If _PropertyName = ePropertyName.DispValue Then
                ' Math.Round on a Decimal rounds half to even at the field's Precision digits:
                ' with Precision 2, 1.245 reads as 1.24 and 1.255 as 1.26. A Precision outside 0
                ' to 28 throws ArgumentOutOfRangeException.
                Return Math.Round(CDec(_FeedRec("AcetateAmt").DispValue), _FeedRec("AcetateAmt").Precision)
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                ' Returned without rounding; only display reads apply Precision.
                Return _FeedRec("AcetateAmt").BalnValue
            Else
                Return _FeedRec("AcetateAmt").DataValue
            End If
        End Get
        Set(ByVal value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                ' The value is written unrounded; rounding happens only on a DispValue read.
                ' Setting 1.2345 with Precision 2 therefore reads back as 1.23 here, while the
                ' slot keeps every digit as far as this class is concerned.
                _FeedRec("AcetateAmt").DispValue = value
            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("AcetateAmt").BalnValue = value
            Else
                _FeedRec("AcetateAmt").DataValue = value
            End If
        End Set
    End Property

End Class
