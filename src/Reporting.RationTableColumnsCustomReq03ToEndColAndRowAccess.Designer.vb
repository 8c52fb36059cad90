Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif03Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif04Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif05Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif06Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif07Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif08Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif09Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomName19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomName19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomUOM19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomUOM19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomFeed19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomFeed19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomCon19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCon19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomReq19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomReq19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomTot19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomTot19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CustomDif19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomDif19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TabNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTabName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutName1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutName1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutTot1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutTot1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutCon1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutCon1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutName2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutTot2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutTot2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutCon2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutCon2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutName3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutTot3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutTot3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NutCon3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNutCon3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblCatalogColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblCatalog
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblRationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblRation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblClientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblClient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblPhone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblMillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblMill
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblPreparedForColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblPreparedFor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblPreparedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblPreparedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblUnits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblMarginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblMargin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblFeedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblFeed
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblFeedNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblFeedName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblFeedSeparatelyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblFeedSeparately
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblNutrientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblNutrient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lblRecommendedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlblRecommended
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rptFontSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrptFontSize
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EndColColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndCol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As RationRow
            Get
                Return CType(Me.Rows(index),RationRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRationRow(ByVal row As RationRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
