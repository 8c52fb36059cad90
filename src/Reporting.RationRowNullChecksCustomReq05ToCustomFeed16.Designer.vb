Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq05Null()
            Me(Me.tableRation.CustomReq05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot05Null()
            Me(Me.tableRation.CustomTot05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif05Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif05Null()
            Me(Me.tableRation.CustomDif05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName06Null()
            Me(Me.tableRation.CustomName06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM06Null()
            Me(Me.tableRation.CustomUOM06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed06Null()
            Me(Me.tableRation.CustomFeed06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon06Null()
            Me(Me.tableRation.CustomCon06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq06Null()
            Me(Me.tableRation.CustomReq06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot06Null()
            Me(Me.tableRation.CustomTot06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif06Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif06Null()
            Me(Me.tableRation.CustomDif06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName07Null()
            Me(Me.tableRation.CustomName07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM07Null()
            Me(Me.tableRation.CustomUOM07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed07Null()
            Me(Me.tableRation.CustomFeed07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon07Null()
            Me(Me.tableRation.CustomCon07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq07Null()
            Me(Me.tableRation.CustomReq07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot07Null()
            Me(Me.tableRation.CustomTot07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif07Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif07Null()
            Me(Me.tableRation.CustomDif07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName08Null()
            Me(Me.tableRation.CustomName08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM08Null()
            Me(Me.tableRation.CustomUOM08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed08Null()
            Me(Me.tableRation.CustomFeed08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon08Null()
            Me(Me.tableRation.CustomCon08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq08Null()
            Me(Me.tableRation.CustomReq08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot08Null()
            Me(Me.tableRation.CustomTot08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif08Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif08Null()
            Me(Me.tableRation.CustomDif08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName09Null()
            Me(Me.tableRation.CustomName09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM09Null()
            Me(Me.tableRation.CustomUOM09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed09Null()
            Me(Me.tableRation.CustomFeed09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon09Null()
            Me(Me.tableRation.CustomCon09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq09Null()
            Me(Me.tableRation.CustomReq09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot09Null()
            Me(Me.tableRation.CustomTot09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif09Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif09Null()
            Me(Me.tableRation.CustomDif09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName10Null()
            Me(Me.tableRation.CustomName10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM10Null()
            Me(Me.tableRation.CustomUOM10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed10Null()
            Me(Me.tableRation.CustomFeed10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon10Null()
            Me(Me.tableRation.CustomCon10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq10Null()
            Me(Me.tableRation.CustomReq10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot10Null()
            Me(Me.tableRation.CustomTot10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif10Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif10Null()
            Me(Me.tableRation.CustomDif10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName11Null()
            Me(Me.tableRation.CustomName11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM11Null()
            Me(Me.tableRation.CustomUOM11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed11Null()
            Me(Me.tableRation.CustomFeed11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon11Null()
            Me(Me.tableRation.CustomCon11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq11Null()
            Me(Me.tableRation.CustomReq11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot11Null()
            Me(Me.tableRation.CustomTot11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif11Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif11Null()
            Me(Me.tableRation.CustomDif11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName12Null()
            Me(Me.tableRation.CustomName12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM12Null()
            Me(Me.tableRation.CustomUOM12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed12Null()
            Me(Me.tableRation.CustomFeed12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon12Null()
            Me(Me.tableRation.CustomCon12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq12Null()
            Me(Me.tableRation.CustomReq12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot12Null()
            Me(Me.tableRation.CustomTot12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif12Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif12Null()
            Me(Me.tableRation.CustomDif12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName13Null()
            Me(Me.tableRation.CustomName13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM13Null()
            Me(Me.tableRation.CustomUOM13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed13Null()
            Me(Me.tableRation.CustomFeed13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon13Null()
            Me(Me.tableRation.CustomCon13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq13Null()
            Me(Me.tableRation.CustomReq13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot13Null()
            Me(Me.tableRation.CustomTot13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif13Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif13Null()
            Me(Me.tableRation.CustomDif13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName14Null()
            Me(Me.tableRation.CustomName14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM14Null()
            Me(Me.tableRation.CustomUOM14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed14Null()
            Me(Me.tableRation.CustomFeed14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon14Null()
            Me(Me.tableRation.CustomCon14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq14Null()
            Me(Me.tableRation.CustomReq14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot14Null()
            Me(Me.tableRation.CustomTot14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif14Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif14Null()
            Me(Me.tableRation.CustomDif14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName15Null()
            Me(Me.tableRation.CustomName15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM15Null()
            Me(Me.tableRation.CustomUOM15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed15Null()
            Me(Me.tableRation.CustomFeed15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon15Null()
            Me(Me.tableRation.CustomCon15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq15Null()
            Me(Me.tableRation.CustomReq15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot15Null()
            Me(Me.tableRation.CustomTot15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif15Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif15Null()
            Me(Me.tableRation.CustomDif15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName16Null()
            Me(Me.tableRation.CustomName16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM16Null()
            Me(Me.tableRation.CustomUOM16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed16Column)
        End Function
        
    End Class
    
End Class
