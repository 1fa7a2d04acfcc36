' Declares, for one part of a designer-generated partial form built on the Nevron NForm base, the
' controls that the designer code creates and places, plus a few private working fields the form's
' methods share. Every control field here is declared WithEvents, so any method in the class whose
' Handles clause names one of them is attached when the field is assigned and detached if the
' field is later reassigned. Renaming or removing a field therefore also breaks the Handles
' clauses that refer to it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Cells in a link column show their value as a hyperlink, but clicks are reported through the
    ''' grid's CellContentClick event, not by the column itself.
    ''' </summary>
    Friend WithEvents ColDirectory As DataGridViewLinkColumn
    Friend WithEvents NuiPanel3 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents ChkRunActive As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents TxtEndTime As Nevron.UI.WinForm.Controls.NMaskedTextBox
    Friend WithEvents TxtStartTime As Nevron.UI.WinForm.Controls.NMaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents NudTimer As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents CmdAddSchd As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents CmdShowDir As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents TxtSaveDirectory As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ClstDays As CheckedListBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtFileNameStamp As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CboProcType As System.Windows.Forms.ComboBox
    Friend WithEvents CboMapName As ComboBox
    Friend WithEvents NTooltip1 As Nevron.UI.WinForm.Controls.NTooltip
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CmdClearDates As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ClstFiles As Nevron.UI.WinForm.Controls.NListBox
    ''' <summary>
    ''' The watcher raises its Created, Changed, Deleted and Renamed events only while
    ''' EnableRaisingEvents is true. Unless its SynchronizingObject is set, those events arrive off
    ''' the UI thread, so handlers that touch controls need that property set or must use Invoke.
    ''' </summary>
    Friend WithEvents FswFileList As System.IO.FileSystemWatcher
    Friend WithEvents Label8 As Label
    Friend WithEvents NudHeadIndx As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents TsbSearchMaps As ToolStripButton
    ''' <summary>
    ''' The column fields that follow let code refer to a column by field instead of by name or
    ''' index, so the code keeps working if the columns are reordered.
    ''' </summary>
    Friend WithEvents DgvRawData As Nevron.UI.WinForm.Controls.NDataGridView
    Friend WithEvents tblid As DataGridViewTextBoxColumn
    Friend WithEvents stationlogo As DataGridViewLinkColumn
    Friend WithEvents bltype As DataGridViewTextBoxColumn
    Friend WithEvents dma As DataGridViewTextBoxColumn
    Friend WithEvents localflag As DataGridViewTextBoxColumn
    Friend WithEvents station As DataGridViewTextBoxColumn
    Friend WithEvents stanetprg As DataGridViewTextBoxColumn
    Friend WithEvents subscribers As DataGridViewTextBoxColumn
    Friend WithEvents avgage As DataGridViewTextBoxColumn
    Friend WithEvents avgincome As DataGridViewTextBoxColumn
    Friend WithEvents male As DataGridViewTextBoxColumn
    Friend WithEvents female As DataGridViewTextBoxColumn
    Friend WithEvents buyer As DataGridViewTextBoxColumn
    Friend WithEvents stationdesc As DataGridViewTextBoxColumn
    Friend WithEvents notes As DataGridViewTextBoxColumn
    Friend WithEvents simulcast As DataGridViewTextBoxColumn
    Friend WithEvents Representative As DataGridViewTextBoxColumn
    Friend WithEvents dmarank As DataGridViewTextBoxColumn
    Friend WithEvents state As DataGridViewTextBoxColumn
    Friend WithEvents affilate As DataGridViewTextBoxColumn
    Friend WithEvents directio As DataGridViewTextBoxColumn
    Friend WithEvents pgng As DataGridViewTextBoxColumn
    Friend WithEvents spend As DataGridViewTextBoxColumn
    Friend WithEvents reach As DataGridViewTextBoxColumn
    Friend WithEvents pmp As DataGridViewTextBoxColumn
    Friend WithEvents pgf As DataGridViewTextBoxColumn
    Friend WithEvents length As DataGridViewTextBoxColumn
    Friend WithEvents moddate As DataGridViewTextBoxColumn
    Friend WithEvents NTabPage5 As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents NuiPanel6 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents Label10 As Label
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents NuiPanel5 As Nevron.UI.WinForm.Controls.NUIPanel
    Friend WithEvents ChkDisRecs As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents Column20 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' For combo box columns, a cell value that is missing from the column's Items or data source
    ''' raises the grid's DataError event when the cell is formatted.
    ''' </summary>
    Friend WithEvents Column14 As DataGridViewComboBoxColumn
    Friend WithEvents Column15 As DataGridViewComboBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewComboBoxColumn
    Friend WithEvents Column17 As DataGridViewComboBoxColumn
    Friend WithEvents Column18 As DataGridViewComboBoxColumn
    Friend WithEvents Column19 As DataGridViewComboBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and the string fields start as
    ''' Nothing until they are assigned.
    ''' </summary>
    Dim StrUserPerm As String
    Dim StrSaveDir As String

    ''' <summary>
    ''' Both tables and the row start as Nothing, so any use before they are assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim DtFileProcess As DataTable
    Dim DtFileParam As DataTable
    Dim DrCurProc As DataRow
    ''' <summary>
    ''' Declared without an As clause, so it is typed Object and any member access on it is resolved
    ''' at run time.
    ''' </summary>
    Dim ClstSelectedFiles
    ''' <summary>
    ''' Starts as False until code sets it.
    ''' </summary>
    Dim BolAddFiles As Boolean
End Class
