Partial Public Class Reporting
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed16Null()
            Me(Me.tableRation.CustomFeed16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon16Null()
            Me(Me.tableRation.CustomCon16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq16Null()
            Me(Me.tableRation.CustomReq16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot16Null()
            Me(Me.tableRation.CustomTot16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif16Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif16Null()
            Me(Me.tableRation.CustomDif16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName17Null()
            Me(Me.tableRation.CustomName17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM17Null()
            Me(Me.tableRation.CustomUOM17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed17Null()
            Me(Me.tableRation.CustomFeed17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon17Null()
            Me(Me.tableRation.CustomCon17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq17Null()
            Me(Me.tableRation.CustomReq17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot17Null()
            Me(Me.tableRation.CustomTot17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif17Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif17Null()
            Me(Me.tableRation.CustomDif17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName18Null()
            Me(Me.tableRation.CustomName18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM18Null()
            Me(Me.tableRation.CustomUOM18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed18Null()
            Me(Me.tableRation.CustomFeed18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon18Null()
            Me(Me.tableRation.CustomCon18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq18Null()
            Me(Me.tableRation.CustomReq18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot18Null()
            Me(Me.tableRation.CustomTot18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif18Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif18Null()
            Me(Me.tableRation.CustomDif18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomName19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomName19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomName19Null()
            Me(Me.tableRation.CustomName19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomUOM19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomUOM19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomUOM19Null()
            Me(Me.tableRation.CustomUOM19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomFeed19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomFeed19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomFeed19Null()
            Me(Me.tableRation.CustomFeed19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomCon19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomCon19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomCon19Null()
            Me(Me.tableRation.CustomCon19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomReq19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomReq19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomReq19Null()
            Me(Me.tableRation.CustomReq19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomTot19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomTot19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomTot19Null()
            Me(Me.tableRation.CustomTot19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomDif19Null() As Boolean
            Return Me.IsNull(Me.tableRation.CustomDif19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomDif19Null()
            Me(Me.tableRation.CustomDif19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTabNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.TabNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTabNameNull()
            Me(Me.tableRation.TabNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutName1Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutName1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutName1Null()
            Me(Me.tableRation.NutName1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutTot1Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutTot1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutTot1Null()
            Me(Me.tableRation.NutTot1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutCon1Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutCon1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutCon1Null()
            Me(Me.tableRation.NutCon1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutName2Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutName2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutName2Null()
            Me(Me.tableRation.NutName2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutTot2Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutTot2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutTot2Null()
            Me(Me.tableRation.NutTot2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutCon2Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutCon2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutCon2Null()
            Me(Me.tableRation.NutCon2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutName3Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutName3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutName3Null()
            Me(Me.tableRation.NutName3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutTot3Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutTot3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutTot3Null()
            Me(Me.tableRation.NutTot3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNutCon3Null() As Boolean
            Return Me.IsNull(Me.tableRation.NutCon3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNutCon3Null()
            Me(Me.tableRation.NutCon3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblDateNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblDateNull()
            Me(Me.tableRation.lblDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblCatalogNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblCatalogColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblCatalogNull()
            Me(Me.tableRation.lblCatalogColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblRationNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblRationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblRationNull()
            Me(Me.tableRation.lblRationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblClientNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblClientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblClientNull()
            Me(Me.tableRation.lblClientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblPhoneNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblPhoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblPhoneNull()
            Me(Me.tableRation.lblPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblMillNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblMillColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblMillNull()
            Me(Me.tableRation.lblMillColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblPreparedForNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblPreparedForColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblPreparedForNull()
            Me(Me.tableRation.lblPreparedForColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblPreparedByNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblPreparedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblPreparedByNull()
            Me(Me.tableRation.lblPreparedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblUnitsNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblUnitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblUnitsNull()
            Me(Me.tableRation.lblUnitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblCostNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblCostColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblCostNull()
            Me(Me.tableRation.lblCostColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblMarginNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblMarginColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblMarginNull()
            Me(Me.tableRation.lblMarginColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblFeedNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblFeedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblFeedNull()
            Me(Me.tableRation.lblFeedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblFeedNameNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblFeedNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblFeedNameNull()
            Me(Me.tableRation.lblFeedNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblFeedSeparatelyNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblFeedSeparatelyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblFeedSeparatelyNull()
            Me(Me.tableRation.lblFeedSeparatelyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblNutrientNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblNutrientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblNutrientNull()
            Me(Me.tableRation.lblNutrientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblValueNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblValueNull()
            Me(Me.tableRation.lblValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IslblRecommendedNull() As Boolean
            Return Me.IsNull(Me.tableRation.lblRecommendedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetlblRecommendedNull()
            Me(Me.tableRation.lblRecommendedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrptFontSizeNull() As Boolean
            Return Me.IsNull(Me.tableRation.rptFontSizeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrptFontSizeNull()
            Me(Me.tableRation.rptFontSizeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEndColNull() As Boolean
            Return Me.IsNull(Me.tableRation.EndColColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEndColNull()
            Me(Me.tableRation.EndColColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub RationRowChangeEventHandler(ByVal sender As Object, ByVal e As RationRowChangeEvent)
End Class
