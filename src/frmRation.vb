' Holds the control fields and disposal logic for a Windows Forms form whose inputs cover animal
' age, days to calving and in milk, milk price, units of measure, currency and a ration date,
' along with feed, mix and options menu commands and a tabbed nutrient view. The controls are
' declared WithEvents, so handlers elsewhere in the partial class can bind to them with Handles
' clauses. The form also keeps references to a FormInt, a RatInt, a TabInt and two selection
' dialogs, and exposes a RationChanged event for listeners outside the form.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its own resources even if disposing
        ' the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, where disposing is True,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets other code in this assembly reach the controls and lets this class
    ''' attach handlers declaratively; reassigning a field moves its Handles bindings to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents txtAgeAtFresh As System.Windows.Forms.TextBox
    Friend WithEvents lblAgeInMonths As System.Windows.Forms.Label
    Friend WithEvents txtAgeInMonths As System.Windows.Forms.TextBox
    Friend WithEvents lblDaysToCalf As System.Windows.Forms.Label
    Friend WithEvents txtDaysToCalf As System.Windows.Forms.TextBox
    Friend WithEvents lblDaysInMilk As System.Windows.Forms.Label
    Friend WithEvents txtDaysInMilk As System.Windows.Forms.TextBox
    Friend WithEvents sepOptionsAnalysis As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsScan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtRationDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ddEnergyUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnergyUOM As System.Windows.Forms.Label
    Friend WithEvents ddAmountUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmountUOM As System.Windows.Forms.Label
    Friend WithEvents ddCurrencySymbol As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrencySymbol As System.Windows.Forms.Label
    Friend WithEvents chkCalculateNel As System.Windows.Forms.CheckBox
    Friend WithEvents sepFeeds As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFeeds As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuFeedsAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ddRequirement As System.Windows.Forms.ComboBox
    Friend WithEvents lblRequirement As System.Windows.Forms.Label
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents toolStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabNutrients As System.Windows.Forms.TabControl
    Friend WithEvents lblMilkPrice As System.Windows.Forms.Label
    Friend WithEvents txtMilkPrice As System.Windows.Forms.TextBox
    Friend WithEvents mnuOptionsBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuOptionsAnalysis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMixesAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsFinish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOptionsScan As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptionsRecalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPricePer As System.Windows.Forms.Label
    Friend WithEvents mnuFeedsEdit As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' _FormInt is not declared WithEvents, so any events it raises cannot be bound with Handles,
    ''' unlike _RatInt and _TabInt below.
    ''' </summary>
    Private _FormInt As FormInt
    Private WithEvents _RatInt As RatInt
    Private WithEvents _TabInt As TabInt

    ''' <summary>
    ''' Handles bindings for these dialogs only fire once an instance is assigned; while a field is
    ''' Nothing, no handler is attached.
    ''' </summary>
    Private WithEvents dlgCatalogSelect As frmCatalogSelect
    Private WithEvents dlgRationSelect As frmRationSelect

    ''' <summary>
    ''' The handler signature comes from the RationChangedEventHandler delegate, and subscribers
    ''' attach with AddHandler or Handles.
    ''' </summary>
    Event RationChanged As RationChangedEventHandler
End Class
