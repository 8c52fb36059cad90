Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot15() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot15' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif15() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif15' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomFeed16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomFeed16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomFeed16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomFeed16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomCon16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomCon16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCon16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomCon16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomReq16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomReq16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomReq16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomReq16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif16' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomFeed17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomFeed17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomFeed17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomFeed17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomCon17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomCon17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCon17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomCon17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomReq17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomReq17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomReq17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomReq17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif17' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomFeed18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomFeed18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomFeed18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomFeed18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomCon18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomCon18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCon18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomCon18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomReq18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomReq18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomReq18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomReq18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif18' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomName19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomName19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomName19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomName19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomUOM19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomUOM19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomUOM19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomUOM19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomFeed19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomFeed19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomFeed19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomFeed19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomCon19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomCon19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomCon19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomCon19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomReq19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomReq19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomReq19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomReq19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomTot19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomTot19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomTot19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomTot19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomDif19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.CustomDif19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomDif19' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.CustomDif19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TabName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.TabNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TabName' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.TabNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutName1' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutTot1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutTot1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutTot1' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutTot1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutCon1() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutCon1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutCon1' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutCon1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutName2' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutTot2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutTot2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutTot2' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutTot2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutCon2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutCon2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutCon2' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutCon2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutName3' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutTot3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutTot3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutTot3' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutTot3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NutCon3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.NutCon3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NutCon3' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.NutCon3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblDate' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblCatalog() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblCatalogColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblCatalog' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblCatalogColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblRation() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblRationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblRation' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblRationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblClient() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblClientColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblClient' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblClientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblPhone' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblPhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblMill() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblMillColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblMill' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblMillColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lblPreparedFor() As String
            Get
                Try 
                    Return CType(Me(Me.tableRation.lblPreparedForColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lblPreparedFor' in table 'Ration' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRation.lblPreparedForColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
