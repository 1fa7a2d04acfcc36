' Declares the designer-side fields of a report form that derives from the Nevron NForm. Its
' controls include toolbar items for entering a value, picking a selection and adding, importing,
' resetting, saving and deleting filters. It also declares a parameter tree view with expand,
' collapse, check and uncheck buttons, context menus with date, date-time and date-range format
' choices, and grid columns that describe scheduled runs. Every control is declared WithEvents, so
' handlers can attach through Handles clauses. Three private fields hold the filter, table and
' permission state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The value text box and selection combo sit on the same toolbar as the filter buttons that
    ''' follow.
    ''' </summary>
    Friend WithEvents TsTxtValue As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TsCboSelections As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsbAddFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbDelete As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' TsbExpand, TsbColapse, TsbCheck and TsbUnCheck on ToolStrip2 are declared alongside this
    ''' tree.
    ''' </summary>
    Friend WithEvents TvParams As Nevron.UI.WinForm.Controls.NTreeViewEx
    Friend WithEvents CboFileType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' Menu holding select-all and unselect-all items.
    ''' </summary>
    Friend WithEvents CmsSelClrMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsmUnSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each format combo is hosted inside the menu next to its date, date-time or date-range item,
    ''' so the choice can be made without opening a separate dialog.
    ''' </summary>
    Friend WithEvents CmsFileOpts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsmDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsCboDateFrmt As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmDateTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsCboDatetimeFrmt As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmDateRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsCboDateRangeFrmt As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmClient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmProduct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbRefReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents NuiPanel2 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbColapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsbCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsbUnCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents EbSelectParams As Nevron.UI.WinForm.Controls.NExplorerBar
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly, and it only ticks while Enabled is True.
    ''' </summary>
    Friend WithEvents TmrAutoProcess As System.Windows.Forms.Timer
    ''' <summary>
    ''' The button column raises the grid's CellContentClick event rather than a Click event of its
    ''' own, so execution has to be detected there by column.
    ''' </summary>
    Friend WithEvents ColExec As DataGridViewButtonColumn
    Friend WithEvents ColActive As DataGridViewCheckBoxColumn
    Friend WithEvents ColMaxResults As DataGridViewTextBoxColumn
    Friend WithEvents ColInterval As DataGridViewTextBoxColumn
    Friend WithEvents ColLastRun As DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColProcess As DataGridViewTextBoxColumn
    Friend WithEvents ColDays As DataGridViewComboBoxColumn
    Friend WithEvents ColDateRange As DataGridViewComboBoxColumn
    Friend WithEvents ColPrevDays As DataGridViewTextBoxColumn
    Friend WithEvents ColDayCount As DataGridViewTextBoxColumn
    Friend WithEvents ColPrevWeeks As DataGridViewTextBoxColumn
    Friend WithEvents ColWeekCount As DataGridViewTextBoxColumn
    Friend WithEvents ColStartTime As DataGridViewTextBoxColumn
    Friend WithEvents ColEndTime As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A link column raises CellContentClick when its link text is clicked.
    ''' </summary>
    Friend WithEvents ColDirectory As DataGridViewLinkColumn
    Friend WithEvents ColFilter As DataGridViewTextBoxColumn
    Friend WithEvents ColSendType As DataGridViewComboBoxColumn
    Friend WithEvents ColSendTo As DataGridViewTextBoxColumn
    Friend WithEvents CboTimeZone As ComboBox

#Region "Class Variables"
    ''' <summary>
    ''' An array declared without bounds stays Nothing until ReDim or assignment, so reading its
    ''' Length first needs a Nothing check.
    ''' </summary>
    Private AStrFilters() As String        'Array of the filter columns
    ''' <summary>
    ''' Starts as Nothing for the same reason as AStrFilters.
    ''' </summary>
    Private AStrSelTbls() As String
    ''' <summary>
    ''' Starts as Nothing until the form's code assigns it.
    ''' </summary>
    Private StrUserPerm As String       'Track the user permision hased on this forms components
#End Region
End Class
