' Declares controls and form-level state for a designer-generated partial NForm class: toolbar
' items, combo boxes, data grid columns, a DataTable and four strings. Each control field is
' declared WithEvents, so any method with a Handles clause naming that control is attached to its
' events when the field is assigned. No logic runs in this part of the class.
Imports System.ComponentModel
Imports System.Data.Common
Imports Google.Apis.Util
Imports Microsoft.VisualBasic.FileIO
Imports MySqlConnector
Imports Nevron.UI.WinForm.Controls
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TxtCmntNote As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    ''' <summary>
    ''' The toolbar button and the three combo boxes and text box that follow are ToolStrip items,
    ''' not ordinary controls, so they sit only in a ToolStrip and are laid out by that strip.
    ''' </summary>
    Friend WithEvents TsbRunQuery As ToolStripButton
    Friend WithEvents TsCboParameters As ToolStripComboBox
    Friend WithEvents TsCboExpression As ToolStripComboBox
    Friend WithEvents TsTxtValue As ToolStripTextBox
    Friend WithEvents TsCboFilter As ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents TsbDelete As ToolStripButton
    Friend WithEvents TsCboSelections As ToolStripComboBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents TsbReset As ToolStripButton
    Friend WithEvents Column29 As DataGridViewTextBoxColumn
    Friend WithEvents Column30 As DataGridViewTextBoxColumn
    Friend WithEvents ColValue As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These ComboBoxes are standard WinForms controls, unlike the Nevron NTextBox and NButton, so
    ''' their styling does not follow the NForm theme.
    ''' </summary>
    Friend WithEvents CboStnLogo As ComboBox
    Friend WithEvents CboAffilate As ComboBox
    Friend WithEvents CboState As ComboBox
    Friend WithEvents CboDMA As ComboBox
    Friend WithEvents CboLanguage As ComboBox
    Friend WithEvents CboBuyer As ComboBox
    Friend WithEvents CboStations As ComboBox
    Friend WithEvents CboRep As ComboBox
    Friend WithEvents CboStnNetdesc As ComboBox
    Friend WithEvents CboMarkets As ComboBox
    Friend WithEvents TsmExpImpFrmt As ToolStripMenuItem
    Friend WithEvents TsmExpStnDesc As ToolStripMenuItem
    Friend WithEvents CmdAddStation As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents tblid As DataGridViewTextBoxColumn
    ''' <summary>
    ''' As a DataGridViewLinkColumn, this column shows its cells as links. Clicks on them arrive
    ''' through the grid's CellContentClick event, not through an event on the column.
    ''' </summary>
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

    ''' <summary>
    ''' Dim at class level is Private. The table is Nothing until it is assigned, so reading its
    ''' rows or columns before then throws NullReferenceException.
    ''' </summary>
    Dim DtStations As DataTable
    ''' <summary>
    ''' These strings start as Nothing. The VB = operator treats that as equal to "", but calling a
    ''' String method on them throws.
    ''' </summary>
    Dim StrUserPerm As String
    Dim StrComments As String
    Dim StrNotes As String
    Dim strCmntNote As String
End Class
