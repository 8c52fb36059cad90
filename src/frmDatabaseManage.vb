' Holds the control and working-state declarations for a form that backs up and restores a
' database through two tabbed, step-by-step sequences and a conversion tab. The backup and restore
' sequences use the same step names: Begin, Ration, Mix, Feed, Sample, Client, Mill and Final.
' Each record step has All/Select radio buttons, a grid whose second column is a checkbox, and
' Cancel, Prev and Next buttons, and ration, mix, feed and sample also have filter drop-downs.
' Every control is declared Friend WithEvents, so methods in this partial class can bind to its
' events with Handles clauses. The private fields at the end give each direction and each record
' kind a DataView, a Collection and filter lists or tables, and all of them start as Nothing or
' False.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDatabaseManage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Container disposes every component added to it when it is itself disposed, so components
    ''' registered here share the form's lifetime without separate cleanup.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A plain Private field rather than WithEvents, so no Handles clause can bind to events of the
    ''' Database object. It is Nothing until assigned, so any member that dereferences it needs an
    ''' instance to be set first or it throws a NullReferenceException.
    ''' </summary>
    Private BackupRep As Database
    ''' <summary>
    ''' A TabControl raises Selecting before the page changes and SelectedIndexChanged after it. A
    ''' handler that must block a switch, for example while a step is unfinished, belongs on
    ''' Selecting and sets e.Cancel.
    ''' </summary>
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpBackup As System.Windows.Forms.TabPage
    Friend WithEvents tpRestore As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The backup steps are TabPages of one TabControl, so a step is shown by setting SelectedTab
    ''' or SelectedIndex. Clicking a tab header also changes the page unless a Selecting handler
    ''' cancels the change.
    ''' </summary>
    Friend WithEvents tabBackup As System.Windows.Forms.TabControl
    Friend WithEvents tpBackupBegin As System.Windows.Forms.TabPage
    Friend WithEvents tpBackupRation As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A SplitContainer always has exactly two panels, Panel1 and Panel2. Setting its
    ''' SplitterDistance to a value that breaks the panels' minimum sizes throws, so code that moves
    ''' the splitter needs to stay within the container's current size.
    ''' </summary>
    Friend WithEvents scBackupBegin As System.Windows.Forms.SplitContainer
    Friend WithEvents scBackupFinal As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The numbered Label fields carry no meaning in their names, so a label's role has to be found
    ''' from its Text or placement rather than from the field name.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents butBackupFinish As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tpBackupFinal As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text returns an empty string rather than Nothing when the box is blank. An emptiness
    ''' check on txtBackupFile therefore works with String.IsNullOrEmpty or a Length test, and text
    ''' typed by hand bypasses whatever the button does.
    ''' </summary>
    Friend WithEvents butBackupFile As System.Windows.Forms.Button
    Friend WithEvents txtBackupFile As System.Windows.Forms.TextBox
    Friend WithEvents lblArchiveFile As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons with AutoCheck on clear each other only when they share the same parent
    ''' container. CheckedChanged fires twice per switch, once for the button being cleared and once
    ''' for the one being set, so a handler should read Checked instead of assuming a transition.
    ''' </summary>
    Friend WithEvents rbBackupSelect As System.Windows.Forms.RadioButton
    Friend WithEvents butBackupBegin As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbBackupAll As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The ration step repeats the pattern of the begin step's container: a step-level
    ''' SplitContainer, with a second one, scBackupRationContent, declared for the grid.
    ''' </summary>
    Friend WithEvents scBackupRation As System.Windows.Forms.SplitContainer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents butBackupRationPrev As System.Windows.Forms.Button
    Friend WithEvents butBackupRationNext As System.Windows.Forms.Button
    Friend WithEvents butBackupFinalPrev As System.Windows.Forms.Button
    ''' <summary>
    ''' All/Select pair for rations. The same naming pattern repeats for mix, feed, sample, client
    ''' and mill, on both the backup and restore sides.
    ''' </summary>
    Friend WithEvents rbBackupRationAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbBackupRationSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Ration filters are mill, client, type and catalog. A ComboBox with nothing chosen reports
    ''' SelectedIndex -1 and SelectedItem Nothing, so filter code has to treat that state as no
    ''' filter or guard against it before reading the value.
    ''' </summary>
    Friend WithEvents ddBackupRationMill As System.Windows.Forms.ComboBox
    Friend WithEvents lblMillRef As System.Windows.Forms.Label
    Friend WithEvents ddBackupRationClient As System.Windows.Forms.ComboBox
    Friend WithEvents lblClientRef As System.Windows.Forms.Label
    Friend WithEvents ddBackupRationType As System.Windows.Forms.ComboBox
    Friend WithEvents lblRationType As System.Windows.Forms.Label
    Friend WithEvents ddBackupRationCatalog As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatalog As System.Windows.Forms.Label
    Friend WithEvents lblFilterInstructions As System.Windows.Forms.Label
    Friend WithEvents scBackupRationContent As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The grid's columns are declared as fields further down, so code can address them by field
    ''' rather than by a numeric index that shifts if columns are reordered.
    ''' </summary>
    Friend WithEvents gvBackupRation As System.Windows.Forms.DataGridView
    Friend WithEvents tpBackupMix As System.Windows.Forms.TabPage
    Friend WithEvents scBackupMix As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Mix filters swap the ration step's catalog filter for a source filter. The mix and feed
    ''' steps share the same four filter kinds: mill, client, type and source.
    ''' </summary>
    Friend WithEvents ddBackupMixMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ddBackupMixClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ddBackupMixType As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ddBackupMixSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents rbBackupMixSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents rbBackupMixAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents scBackupMixContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvBackupMix As System.Windows.Forms.DataGridView
    Friend WithEvents butBackupMixPrev As System.Windows.Forms.Button
    Friend WithEvents butBackupMixNext As System.Windows.Forms.Button
    ''' <summary>
    ''' The ration grid declares an ID column, a checkbox column, and date, name and catalog text
    ''' columns. A checkbox cell's Value can be Nothing or DBNull before it is first set, and a
    ''' click stays an uncommitted edit until the cell is left or CommitEdit is called, so reading
    ''' the value right after a click can return the previous state.
    ''' </summary>
    Friend WithEvents gvBackupRation_RationID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupRation_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupRation_RationDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupRation_RationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupRation_CatalogName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The mix grid has the same ID, checkbox, date and name columns as the ration grid, but no
    ''' catalog column.
    ''' </summary>
    Friend WithEvents gvBackupMix_MixID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupMix_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupMix_MixDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupMix_MixName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpBackupFeed As System.Windows.Forms.TabPage
    Friend WithEvents scBackupFeed As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Feed filters match the mix step's kinds: mill, client, type and source.
    ''' </summary>
    Friend WithEvents ddBackupFeedMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ddBackupFeedClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ddBackupFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ddBackupFeedSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents rbBackupFeedSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents rbBackupFeedAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents scBackupFeedContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvBackupFeed As System.Windows.Forms.DataGridView
    Friend WithEvents butBackupFeedPrev As System.Windows.Forms.Button
    Friend WithEvents butBackupFeedNext As System.Windows.Forms.Button
    Friend WithEvents tpBackupSample As System.Windows.Forms.TabPage
    Friend WithEvents scBackupSample As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Sample filters replace the source filter with a lab filter, keeping mill, client and type.
    ''' </summary>
    Friend WithEvents ddBackupSampleMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ddBackupSampleClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ddBackupSampleType As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ddBackupSampleLab As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents rbBackupSampleSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents rbBackupSampleAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents scBackupSampleContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvBackupSample As System.Windows.Forms.DataGridView
    Friend WithEvents butBackupSamplePrev As System.Windows.Forms.Button
    Friend WithEvents butBackupSampleNext As System.Windows.Forms.Button
    ''' <summary>
    ''' The feed grid lists an ID, a checkbox, type, reference and name, so feed rows show a type
    ''' and reference where ration and mix rows show a date.
    ''' </summary>
    Friend WithEvents gvBackupFeed_FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupFeed_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupFeed_FeedType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupFeed_FeedRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupFeed_FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The sample grid's identifying column is named FeedID rather than a sample ID. Its display
    ''' columns are lab name, feed type and feed name.
    ''' </summary>
    Friend WithEvents gvBackupSample_FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupSample_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupSample_LabName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupSample_FeedType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupSample_FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpBackupClient As System.Windows.Forms.TabPage
    Friend WithEvents tpBackupMill As System.Windows.Forms.TabPage
    Friend WithEvents scBackupClient As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The client and mill steps declare only the All/Select radio pair and a grid, with no filter
    ''' drop-downs, unlike the four record steps before them.
    ''' </summary>
    Friend WithEvents rbBackupClientSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents rbBackupClientAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents scBackupClientContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvBackupClient As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Client grid columns are ID, checkbox, reference and name. The mill grid below uses the same
    ''' four-column shape.
    ''' </summary>
    Friend WithEvents gvBackupClient_ClientID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupClient_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupClient_ClientRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupClient_ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butBackupClientPrev As System.Windows.Forms.Button
    Friend WithEvents butBackupClientNext As System.Windows.Forms.Button
    Friend WithEvents scBackupMill As System.Windows.Forms.SplitContainer
    Friend WithEvents rbBackupMillSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents rbBackupMillAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents scBackupMillContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvBackupMill As System.Windows.Forms.DataGridView
    Friend WithEvents gvBackupMill_MillID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupMill_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvBackupMill_MillRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBackupMill_MillName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents butBackupMillPrev As System.Windows.Forms.Button
    Friend WithEvents butBackupMillNext As System.Windows.Forms.Button
    ''' <summary>
    ''' There is a separate Cancel button per backup step name, Begin through Final. One handler can
    ''' serve them all by listing every button in a single comma-separated Handles clause. A button
    ''' assigned to the form's CancelButton property also responds to the Esc key.
    ''' </summary>
    Friend WithEvents butBackupCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupRationCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupMixCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupFeedCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupSampleCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupClientCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupMillCancel As System.Windows.Forms.Button
    Friend WithEvents butBackupFinalCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The restore side mirrors the backup side step for step, with its own TabControl and TabPages
    ''' named tpRestore plus the step name.
    ''' </summary>
    Friend WithEvents tabRestore As System.Windows.Forms.TabControl
    Friend WithEvents tpRestoreBegin As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreRation As System.Windows.Forms.TabPage
    Friend WithEvents scRestoreBegin As System.Windows.Forms.SplitContainer
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents butRestoreCancel As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' The restore begin step has the same All/Select pair as the backup begin step, and the same
    ''' radio-button rules apply.
    ''' </summary>
    Friend WithEvents rbRestoreSelect As System.Windows.Forms.RadioButton
    Friend WithEvents butRestoreBegin As System.Windows.Forms.Button
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreAll As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Same Button-and-TextBox pairing as the backup file field. The TextBox can be typed into
    ''' directly, so its text can differ from anything the button put there.
    ''' </summary>
    Friend WithEvents butRestoreFile As System.Windows.Forms.Button
    Friend WithEvents txtRestoreFile As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents tpRestoreMix As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreFeed As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreSample As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreClient As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreMill As System.Windows.Forms.TabPage
    Friend WithEvents tpRestoreFinal As System.Windows.Forms.TabPage
    Friend WithEvents scRestoreRation As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Restore ration filters use the same four kinds as backup: mill, client, type and catalog.
    ''' </summary>
    Friend WithEvents ddRestoreRationMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreRationClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreRationType As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreRationCatalog As System.Windows.Forms.ComboBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreRationSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreRationAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared among the restore ration fields under the generic name SplitContainer2, where the
    ''' matching backup field is scBackupRationContent. Code must refer to it by this name.
    ''' </summary>
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreRation As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreRationCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreRationPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreRationNext As System.Windows.Forms.Button
    ''' <summary>
    ''' One SplitContainer per restore step name, matching the backup side's scBackup fields.
    ''' </summary>
    Friend WithEvents scRestoreMix As System.Windows.Forms.SplitContainer
    Friend WithEvents scRestoreFeed As System.Windows.Forms.SplitContainer
    Friend WithEvents scRestoreSample As System.Windows.Forms.SplitContainer
    Friend WithEvents scRestoreClient As System.Windows.Forms.SplitContainer
    Friend WithEvents scRestoreMill As System.Windows.Forms.SplitContainer
    Friend WithEvents scRestoreFinal As System.Windows.Forms.SplitContainer
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' Final restore step buttons: Cancel, Prev and Finish. They match the backup final step's
    ''' Cancel, Prev and butBackupFinish.
    ''' </summary>
    Friend WithEvents butRestoreFinalCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreFinalPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreFinish As System.Windows.Forms.Button
    Friend WithEvents Label75 As System.Windows.Forms.Label
    ''' <summary>
    ''' Restore mix filters, with mill, client, type and source as on the backup side.
    ''' </summary>
    Friend WithEvents ddRestoreMixMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreMixClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreMixType As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreMixSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreMixSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreMixAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents scRestoreMixContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreMix As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreMixCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreMixPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreMixNext As System.Windows.Forms.Button
    ''' <summary>
    ''' Restore feed filters, the same four kinds as restore mix.
    ''' </summary>
    Friend WithEvents ddRestoreFeedMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreFeedClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreFeedType As System.Windows.Forms.ComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreFeedSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreFeedSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreFeedAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents scRestoreFeedContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreFeed As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreFeedCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreFeedPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreFeedNext As System.Windows.Forms.Button
    ''' <summary>
    ''' Restore sample filters, with a lab drop-down in place of source.
    ''' </summary>
    Friend WithEvents ddRestoreSampleMill As System.Windows.Forms.ComboBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreSampleClient As System.Windows.Forms.ComboBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreSampleType As System.Windows.Forms.ComboBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents ddRestoreSampleLab As System.Windows.Forms.ComboBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreSampleSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreSampleAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents scRestoreSampleContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreSample As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreSampleCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreSamplePrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreSampleNext As System.Windows.Forms.Button
    ''' <summary>
    ''' As on the backup side, the restore client and mill steps declare only the All/Select pair
    ''' and a grid, with no filters.
    ''' </summary>
    Friend WithEvents rbRestoreClientSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreClientAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreMillSelect As System.Windows.Forms.RadioButton
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents rbRestoreMillAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents scRestoreClientContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreClient As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreClientCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreClientPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreClientNext As System.Windows.Forms.Button
    Friend WithEvents scRestoreMillContent As System.Windows.Forms.SplitContainer
    Friend WithEvents gvRestoreMill As System.Windows.Forms.DataGridView
    Friend WithEvents butRestoreMillCancel As System.Windows.Forms.Button
    Friend WithEvents butRestoreMillPrev As System.Windows.Forms.Button
    Friend WithEvents butRestoreMillNext As System.Windows.Forms.Button
    ''' <summary>
    ''' The restore grids repeat the backup grids' columns in the same declared order. Ration has
    ''' five columns, mix four, feed five, sample five, client four and mill four. A column change
    ''' on one side needs the same change on the other to keep the two sides aligned.
    ''' </summary>
    Friend WithEvents gvRestoreRation_RationID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreRation_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreRation_RationDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreRation_RationName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreRation_CatalogName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMix_MixID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMix_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreMix_MixDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMix_MixName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreFeed_FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreFeed_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreFeed_FeedType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreFeed_FeedRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreFeed_FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreSample_FeedID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreSample_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreSample_LabName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreSample_FeedType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreSample_FeedName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreClient_ClientID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreClient_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreClient_ClientRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreClient_ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMill_MillID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMill_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents gvRestoreMill_MillRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvRestoreMill_MillName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A third area outside the backup and restore sequences. It declares two buttons and has no
    ''' grids, filters or state fields of its own among these declarations.
    ''' </summary>
    Friend WithEvents tpConvert As System.Windows.Forms.TabPage
    Friend WithEvents butConvertSQL As System.Windows.Forms.Button
    Friend WithEvents butCleanUp As System.Windows.Forms.Button
    ''' <summary>
    ''' Boolean fields start as False. isBackupLoaded and isRestoreLoaded are separate flags, so the
    ''' backup and restore sides can each be loaded or unloaded independently of the other.
    ''' </summary>
    Private _Halt As Boolean
    Private isBackupLoaded As Boolean
    Private isRestoreLoaded As Boolean

    ''' <summary>
    ''' One DataView per backup record kind, matching the six backup grids. A DataView filters and
    ''' sorts the rows of its DataTable through RowFilter and Sort without deleting anything from
    ''' the table. A malformed RowFilter throws, and a quote inside a string value must be doubled:
    ''' the value A'B is written 'A''B'.
    ''' </summary>
    Private dbBackupRation As DataView
    Private dbBackupMix As DataView
    Private dbBackupFeed As DataView
    Private dbBackupSample As DataView
    Private dbBackupClient As DataView
    Private dbBackupMill As DataView

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based, so a Collection with three items has indexes 1
    ''' to 3 and Item(0) throws. Adding an item under a key that is already present throws
    ''' ArgumentException, so code that toggles keyed entries should test Contains(key) before Add
    ''' and then Remove by key.
    ''' </summary>
    Private selBackupRation As Collection
    Private selBackupMix As Collection
    Private selBackupFeed As Collection
    Private selBackupSample As Collection
    Private selBackupClient As Collection
    Private selBackupMill As Collection

    ''' <summary>
    ''' ArrayList stores Object, so values read back need a cast or conversion. Contains compares
    ''' with Equals, so a boxed Integer 5 and the String "5" are different entries. Source lists
    ''' exist only for mix and feed, and type lists only for mix, feed and sample.
    ''' </summary>
    Private lstBackupMixSource As ArrayList
    Private lstBackupFeedSource As ArrayList
    Private lstBackupMixType As ArrayList
    Private lstBackupFeedType As ArrayList
    Private lstBackupSampleType As ArrayList

    ''' <summary>
    ''' On the backup side only client and mill get their own DataTable fields, beside the per-kind
    ''' DataViews.
    ''' </summary>
    Private dtBackupClient As DataTable
    Private dtBackupMill As DataTable

    ''' <summary>
    ''' Restore DataViews, one per record kind, with the same RowFilter and Sort rules as the backup
    ''' views.
    ''' </summary>
    Private dbRestoreRation As DataView
    Private dbRestoreMix As DataView
    Private dbRestoreFeed As DataView
    Private dbRestoreSample As DataView
    Private dbRestoreClient As DataView
    Private dbRestoreMill As DataView

    ''' <summary>
    ''' Restore-side Collections follow the same 1-based, unique-key rules as the backup-side ones.
    ''' </summary>
    Private selRestoreRation As Collection
    Private selRestoreMix As Collection
    Private selRestoreFeed As Collection
    Private selRestoreSample As Collection
    Private selRestoreClient As Collection
    Private selRestoreMill As Collection

    ''' <summary>
    ''' Restore filter lists have the same split as the backup lists: sources for mix and feed,
    ''' types for mix, feed and sample.
    ''' </summary>
    Private lstRestoreMixSource As ArrayList
    Private lstRestoreFeedSource As ArrayList
    Private lstRestoreMixType As ArrayList
    Private lstRestoreFeedType As ArrayList
    Private lstRestoreSampleType As ArrayList

    ''' <summary>
    ''' The restore side adds a catalog table that the backup side has no counterpart for, giving
    ''' three restore DataTables against two for backup.
    ''' </summary>
    Private dtRestoreCatalog As DataTable
    Private dtRestoreClient As DataTable
    Private dtRestoreMill As DataTable

End Class
