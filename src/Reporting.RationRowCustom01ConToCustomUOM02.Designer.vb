Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom01Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom01ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom01ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom01Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom01ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom01ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom01Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom01TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom01TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom01Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom01DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom01Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom01DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom02Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom02ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom02ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom02Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom02ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom02ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom02Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom02TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom02TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom02Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom02DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom02Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom02DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom03Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom03ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom03ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom03Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom03ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom03ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom03Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom03TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom03TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom03Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom03DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom03Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom03DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom04Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom04ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom04ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom04Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom04ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom04ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom04Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom04TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom04TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom04Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom04DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom04Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom04DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom05Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom05ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom05ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom05Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom05ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom05ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom05Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom05TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom05TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom05Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom05DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom05Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom05DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom06Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom06ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom06ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom06Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom06ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom06ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom06Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom06TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom06TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom06Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom06DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom06Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom06DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom07Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom07ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom07ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom07Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom07ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom07ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom07Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom07TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom07TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom07Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom07DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom07Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom07DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom08Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom08ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom08ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom08Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom08ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom08ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom08Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom08TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom08TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom09ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom09ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom08Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom08DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom08Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom08DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom09ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom09ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom09TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom09TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom09Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom09DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom09Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom09DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10Con() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom10ConColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom10ConColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10Req() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom10ReqColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom10ReqColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10Tot() As Decimal
            Get
                Return CType(Me(Me.tableRation.Custom10TotColumn),Decimal)
            End Get
            Set
                Me(Me.tableRation.Custom10TotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Custom10Dif() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRation.Custom10DifColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custom10Dif' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Custom10DifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RationHeader() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.RationHeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RationHeader' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.RationHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FeedFlag() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRation.FeedFlagColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FeedFlag' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.FeedFlagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutVal() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutValColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutVal' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutValColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutRec() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutRecColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutRec' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutRecColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header1' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header2' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header3' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header4() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header4' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header5() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header5' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header6() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header6' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header7() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header7' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Header8() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.Header8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Header8' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.Header8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomFeed01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomFeed01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomFeed01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomFeed01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomCon01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomCon01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCon01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomCon01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomReq01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomReq01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomReq01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomReq01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif01() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif01Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif01' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName02() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName02' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM02() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM02' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM02Column) = value
            End Set
        End Property
        
    End Class
    
End Class
